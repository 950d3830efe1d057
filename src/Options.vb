''' <summary>
''' Edits C:\dsbuff\options.txt: twelve "1"/"0" flags in the order of Form1.DLDIOptions (AceKard+
''' first, SuperCard DS last) followed by the Drive folder.
''' </summary>
Public Class Options

    Private Function Cards() As CheckBox()
        Return New CheckBox() {CheckBox1, CheckBox2, CheckBox3, CheckBox4, CheckBox5, CheckBox6, CheckBox7, CheckBox8, CheckBox9, CheckBox10, CheckBox11, CheckBox12}
    End Function

    Private Sub Options_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim opt As String = My.Computer.FileSystem.ReadAllText("C:\dsbuff\options.txt")
        Dim boxes() As CheckBox = Cards()
        For i As Integer = 0 To 11
            boxes(i).Checked = opt.Substring(i, 1) = "1"
        Next
        TextBox1.Text = opt.Substring(12)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim opt As String = ""
        For Each card As CheckBox In Cards()
            If card.Checked = True Then opt = opt & "1" Else opt = opt & "0"
        Next
        ' False overwrites the file; Form1 then shows only the ticked drivers.
        My.Computer.FileSystem.WriteAllText("C:\dsbuff\options.txt", opt & TextBox1.Text, False)
        Form1.FilterDLDI("C:\dsbuff\options.txt")
        Me.Close()
    End Sub

End Class
