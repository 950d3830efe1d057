' Stand-in for the ROM trimmer: "trim rom" cuts the ROM file in place to the total used ROM size
' that its header gives at 0x080, and says what it did.
Module Program
    Function Main(ByVal args() As String) As Integer
        Try
            Using rom As New FileStream(args(0), FileMode.Open, FileAccess.ReadWrite)
                Dim header(&H83) As Byte
                rom.Read(header, 0, header.Length)
                Dim used As Long = BitConverter.ToUInt32(header, &H80)
                Dim before As Long = rom.Length
                If used >= before Then
                    Console.WriteLine("{0}: {1} bytes, all of them used: nothing to trim.", args(0), before)
                Else
                    rom.SetLength(used)
                    Console.WriteLine("{0}: trimmed from {1} to {2} bytes.", args(0), before, used)
                End If
            End Using
        Catch ex As Exception
            Console.WriteLine("error: " & ex.Message)
            Return 1
        End Try
        Return 0
    End Function
End Module
