' Stand-in for dlditool: "dlditool driver rom" patches a DLDI driver into the ROM's DLDI section,
' as the DLDI format of public documentation gives it, and says how it went.
Module Program
    Private ReadOnly Marker() As Byte = {&HED, &HA5, &H8D, &HBF, &H20, &H43, &H68, &H69, &H73, &H68, &H6D, 0}

    ''' <summary>
    ''' Without two arguments, args(0) or args(1) throws, and the Catch below prints the index
    ''' error, whereas dlditool itself prints its usage text.
    ''' </summary>
    Function Main(ByVal args() As String) As Integer
        Try
            Dim driver() As Byte = File.ReadAllBytes(args(0))
            Dim rom() As Byte = File.ReadAllBytes(args(1))
            Dim section As Integer = Find(rom)
            If section < 0 Then
                Console.WriteLine("ERROR: This file does not have a DLDI section")
                Return 1
            End If
            Dim space As Integer = 1 << rom(section + &HF)
            Dim size As Integer = 1 << driver(&HD)
            If size > space Then
                Console.WriteLine("ERROR: Not enough space for patch. Available {0} bytes, need {1} bytes", space, size)
                Return 1
            End If
            Console.WriteLine("Old driver:  " & Name(rom, section))
            Console.WriteLine("New driver:  " & Name(driver, 0))

            ' The driver moves from its own data start to that of the section it replaces.
            Dim start As Long = Word(driver, &H40)
            Dim relocation As Long = Word(rom, section + &H40) - start
            Dim patch(size - 1) As Byte
            driver.CopyTo(patch, 0)
            patch(&HF) = rom(section + &HF)
            For field As Integer = &H40 To &H7C Step 4
                If field <> &H60 AndAlso field <> &H64 Then SetWord(patch, field, Word(driver, field) + relocation)
            Next
            Dim flags As Integer = driver(&HE)
            Dim fixes() As Integer = {1, &H40, 2, &H48, 4, &H50}
            For i As Integer = 0 To fixes.Length - 1 Step 2
                If (flags And fixes(i)) <> 0 Then
                    For offset As Long = Word(driver, fixes(i + 1)) - start To Word(driver, fixes(i + 1) + 4) - start - 4 Step 4
                        Dim value As Long = Word(patch, CInt(offset))
                        If value >= start AndAlso value < Word(driver, &H44) Then SetWord(patch, CInt(offset), value + relocation)
                    Next
                End If
            Next
            If (flags And 8) <> 0 Then
                Array.Clear(patch, CInt(Word(driver, &H58) - start), CInt(Word(driver, &H5C) - Word(driver, &H58)))
            End If
            patch.CopyTo(rom, section)
            File.WriteAllBytes(args(1), rom)
            Console.WriteLine("Patched successfully")
            Return 0
        Catch ex As Exception
            Console.WriteLine("ERROR: " & ex.Message)
            Return 1
        End Try
    End Function

    ''' <summary>Where the section's marker (magic word and " Chishm") starts, or -1.</summary>
    Private Function Find(ByVal rom() As Byte) As Integer
        For position As Integer = 0 To rom.Length - Marker.Length
            Dim length As Integer = 0
            Do While length < Marker.Length AndAlso rom(position + length) = Marker(length)
                length += 1
            Loop
            If length = Marker.Length Then Return position
        Next
        Return -1
    End Function

    Private Function Name(ByVal data() As Byte, ByVal section As Integer) As String
        Return Encoding.ASCII.GetString(data, section + &H10, 48).TrimEnd(ChrW(0))
    End Function

    Private Function Word(ByVal data() As Byte, ByVal offset As Integer) As Long
        Return BitConverter.ToUInt32(data, offset)
    End Function

    Private Sub SetWord(ByVal data() As Byte, ByVal offset As Integer, ByVal value As Long)
        BitConverter.GetBytes(CUInt(value And &HFFFFFFFFL)).CopyTo(data, offset)
    End Sub
End Module
