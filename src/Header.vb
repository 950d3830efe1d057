Imports System.IO
''' <summary>
''' Header editor for the ROM named in Form1.TextBox1. Save writes the three descriptive fields in
''' place, zero-padded, then applies the fixes ticked in HeaderOpts (headeropt.txt, character N
''' for CheckBox N+1), the header CRC last so that it covers the other changes.
''' </summary>
Public Class Header

    Private Sub Header_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 0x160 bytes: the header up to and including the CRC at 0x15E. A shorter file leaves the
        ' rest of the array zero.
        Dim head(&H15F) As Byte
        Using rom As New FileStream(Form1.TextBox1.Text, FileMode.Open, FileAccess.Read)
            rom.Read(head, 0, head.Length)
        End Using
        ' The title is 12 bytes at 0, the game code 4 at 0xC and the maker code 2 at 0x10. These
        ' are the same spans that Save rewrites.
        TextBox1.Text = Field(head, &H0, 12)
        TextBox2.Text = Field(head, &HC, 4)
        TextBox3.Text = Field(head, &H10, 2)
    End Sub

    Private Function Field(ByVal head() As Byte, ByVal offset As Integer, ByVal length As Integer) As String
        ' Only trailing zero bytes are dropped; a zero inside the span stays in the text.
        Return System.Text.Encoding.ASCII.GetString(head, offset, length).TrimEnd(Chr(0))
    End Function

    Private Sub PutField(ByVal head() As Byte, ByVal offset As Integer, ByVal value As String, ByVal length As Integer)
        ' A fresh array is all zeros, so a shorter value is zero-padded and a longer one is cut to
        ' length. For example, "NEW" in 12 bytes gives N, E, W and nine zeros.
        Dim text(length - 1) As Byte
        Dim chars() As Byte = System.Text.Encoding.ASCII.GetBytes(value)
        Array.Copy(chars, text, Math.Min(chars.Length, length))
        Array.Copy(text, 0, head, offset, length)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' No headeropt.txt means no fixes.
        Dim opt As String = "00000"
        ' The file must hold at least five characters, because each fix below reads one of them
        ' with Substring.
        If My.Computer.FileSystem.FileExists("C:\dsbuff\headeropt.txt") Then
            opt = My.Computer.FileSystem.ReadAllText("C:\dsbuff\headeropt.txt")
        End If
        Dim head(&H15F) As Byte
        Using rom As New FileStream(Form1.TextBox1.Text, FileMode.Open, FileAccess.ReadWrite)
            rom.Read(head, 0, head.Length)
            PutField(head, &H0, TextBox1.Text, 12)
            PutField(head, &HC, TextBox2.Text, 4)
            PutField(head, &H10, TextBox3.Text, 2)
            ' The total used ROM size becomes the file's present length. A 0x200-byte file gives
            ' 00 02 00 00 on a little-endian machine.
            If opt.Substring(1, 1) <> "0" Then Array.Copy(BitConverter.GetBytes(CUInt(rom.Length)), 0, head, &H80, 4)
            If opt.Substring(2, 1) <> "0" Then head(&H12) = 0
            If opt.Substring(3, 1) <> "0" Then Array.Copy(BitConverter.GetBytes(CUInt(&H4000)), 0, head, &H84, 4)
            ' Sets the logo CRC to 0xCF56, stored low byte first as 56 CF on a little-endian
            ' machine.
            If opt.Substring(4, 1) <> "0" Then Array.Copy(BitConverter.GetBytes(CUShort(&HCF56)), 0, head, &H15C, 2)
            ' The CRC covers bytes 0 to 0x15D, so it is computed after every other edit and
            ' includes them.
            If opt.Substring(0, 1) <> "0" Then Array.Copy(BitConverter.GetBytes(Crc16(head, 0, &H15E)), 0, head, &H15E, 2)
            ' Read left the position at 0x160, so the stream goes back to 0 and the whole block is
            ' written over the bytes it came from.
            rom.Position = 0
            rom.Write(head, 0, head.Length)
        End Using
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The dialog is modal. The options it saves go to headeropt.txt, which the next Save
        ' reads.
        HeaderOpts.ShowDialog()
    End Sub

End Class
