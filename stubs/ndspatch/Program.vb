' Stand-in for ndspatch, a patcher for an older boot method that no package provides: "ndspatch rom"
' reads the ROM, leaves it as it is, and reports what it read and that no patch was applied.
Module Program
    Function Main(ByVal args() As String) As Integer
        Try
            Dim rom() As Byte = File.ReadAllBytes(args(0))
            Console.WriteLine("ROM:        " & args(0))
            Console.WriteLine("Title:      " & Encoding.ASCII.GetString(rom, 0, 12).TrimEnd(ChrW(0)))
            Console.WriteLine("Game code:  " & Encoding.ASCII.GetString(rom, &HC, 4).TrimEnd(ChrW(0)))
            Console.WriteLine("Size:       {0} bytes", rom.Length)
            Console.WriteLine("No patch was applied: the ROM is left as it is.")
        Catch ex As Exception
            Console.WriteLine("error: " & ex.Message)
            Return 1
        End Try
        Return 0
    End Function
End Module
