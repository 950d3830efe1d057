''' <summary>
''' Keeps five checkbox settings in a text file as a string of 0/1 characters, one per box in order:
''' loading fills the boxes from the file, creating it as "00000" if absent, and the button writes
''' the current states back and closes the form.
''' </summary>
Public Class HeaderOpts

    Private Sub HeaderOpts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If My.Computer.FileSystem.FileExists("C:\dsbuff\headeropt.txt") = True Then
        Else
            My.Computer.FileSystem.WriteAllText("C:\dsbuff\headeropt.txt", "00000", False)
        End If
        Dim opt As String = My.Computer.FileSystem.ReadAllText("C:\dsbuff\headeropt.txt")
        ' Each character is compared with the number 0, so the file must hold at least five
        ' digits; any nonzero digit checks its box, e.g. "10100" checks boxes 1 and 3.
        If opt.Substring(0, 1) = 0 Then CheckBox1.Checked = False Else CheckBox1.Checked = True
        If opt.Substring(1, 1) = 0 Then CheckBox2.Checked = False Else CheckBox2.Checked = True
        If opt.Substring(2, 1) = 0 Then CheckBox3.Checked = False Else CheckBox3.Checked = True
        If opt.Substring(3, 1) = 0 Then CheckBox4.Checked = False Else CheckBox4.Checked = True
        If opt.Substring(4, 1) = 0 Then CheckBox5.Checked = False Else CheckBox5.Checked = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim opt As String = ""
        ' Characters are appended in the same box order that loading reads them.
        If CheckBox1.Checked = True Then opt = opt & "1" Else opt = opt & "0"
        If CheckBox2.Checked = True Then opt = opt & "1" Else opt = opt & "0"
        If CheckBox3.Checked = True Then opt = opt & "1" Else opt = opt & "0"
        If CheckBox4.Checked = True Then opt = opt & "1" Else opt = opt & "0"
        If CheckBox5.Checked = True Then opt = opt & "1" Else opt = opt & "0"

        ' False replaces the file rather than appending.
        My.Computer.FileSystem.WriteAllText("C:\dsbuff\headeropt.txt", opt, False)

        Me.Close()

    End Sub

End Class
