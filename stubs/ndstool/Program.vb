' Stand-in for ndstool, the NDS ROM tool, with only what dsbuff's batch files call:
'   ndstool -i rom                  prints the header's fields, offsets, sizes and CRCs
'   ndstool -x rom <parts>          extracts the ROM into its parts
'   ndstool -c rom <parts>          builds a ROM from its parts
' where <parts> are -h header.bin -9 arm9.bin -7 arm7.bin -y9 y9.bin -y7 y7.bin -t banner.bin,
' -y the overlay folder and -d the file system's folder. Formats: the NDS header, FNT, FAT and
' overlay tables of public format documentation.
Module Program
    Private ReadOnly parts As New Dictionary(Of String, String)
    Private rom() As Byte

    Function Main(ByVal args() As String) As Integer
        ' Arguments are taken strictly in flag-value pairs, so a flag given without a value shifts
        ' every later pair; ndstool itself parses each option on its own.
        For i As Integer = 0 To args.Length - 2 Step 2
            parts(args(i)) = args(i + 1)
        Next
        Try
            If parts.ContainsKey("-i") Then
                Info(parts("-i"))
            ElseIf parts.ContainsKey("-x") Then
                Extract(parts("-x"))
            ElseIf parts.ContainsKey("-c") Then
                Build(parts("-c"))
            Else
                Console.WriteLine("usage: ndstool -i rom | -x rom <parts> | -c rom <parts>")
                Return 1
            End If
        Catch ex As Exception
            Console.WriteLine("error: " & ex.Message)
            Return 1
        End Try
        Return 0
    End Function

    Private Function Word(ByVal offset As Integer) As Integer
        Return BitConverter.ToInt32(rom, offset)
    End Function

    Private Function Half(ByVal offset As Integer) As Integer
        Return BitConverter.ToUInt16(rom, offset)
    End Function

    ''' <summary>
    ''' Prints only these fields, whereas ndstool's -i lists more of the header.
    ''' </summary>
    Private Sub Info(ByVal file As String)
        rom = IO.File.ReadAllBytes(file)
        Console.WriteLine("{0,-22}{1}", "Game title", Encoding.ASCII.GetString(rom, 0, 12).TrimEnd(ChrW(0)))
        Console.WriteLine("{0,-22}{1}", "Game code", Encoding.ASCII.GetString(rom, &HC, 4).TrimEnd(ChrW(0)))
        Console.WriteLine("{0,-22}{1}", "Maker code", Encoding.ASCII.GetString(rom, &H10, 2).TrimEnd(ChrW(0)))
        Console.WriteLine("{0,-22}0x{1:X2}", "Unit code", rom(&H12))
        Console.WriteLine("{0,-22}{1}", "ROM version", rom(&H1E))
        Dim names() As String = {"ARM9 ROM offset", "ARM9 entry address", "ARM9 RAM address", "ARM9 size",
                                 "ARM7 ROM offset", "ARM7 entry address", "ARM7 RAM address", "ARM7 size",
                                 "FNT offset", "FNT size", "FAT offset", "FAT size",
                                 "ARM9 overlay offset", "ARM9 overlay size", "ARM7 overlay offset", "ARM7 overlay size"}
        For i As Integer = 0 To names.Length - 1
            Console.WriteLine("{0,-22}0x{1:X8}", names(i), Word(&H20 + 4 * i))
        Next
        Console.WriteLine("{0,-22}0x{1:X8}", "Banner offset", Word(&H68))
        Console.WriteLine("{0,-22}0x{1:X8}", "Total used ROM size", Word(&H80))
        Console.WriteLine("{0,-22}0x{1:X8}", "Header size", Word(&H84))
        Console.WriteLine("{0,-22}0x{1:X8}", "File size", rom.Length)
        Console.WriteLine("{0,-22}0x{1:X4}", "Logo CRC", Half(&H15C))
        Dim crc As Integer = Crc16(rom, 0, &H15E)
        Console.WriteLine("{0,-22}0x{1:X4} ({2})", "Header CRC", Half(&H15E), If(crc = Half(&H15E), "OK", "computed 0x" & crc.ToString("X4")))
    End Sub

    Private Sub Save(ByVal part As String, ByVal offset As Integer, ByVal length As Integer)
        Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(part)))
        Using file As New FileStream(part, FileMode.Create)
            file.Write(rom, offset, length)
        End Using
    End Sub

    ''' <summary>
    ''' Every part option (-h, -9, -7, -y9, -y7, -y, -d, and -t when there is a banner) must be
    ''' given, or the lookup throws; ndstool itself extracts only the parts that are named.
    ''' </summary>
    Private Sub Extract(ByVal file As String)
        rom = IO.File.ReadAllBytes(file)
        Save(parts("-h"), 0, &H200)
        Save(parts("-9"), Word(&H20), Word(&H2C))
        Save(parts("-7"), Word(&H30), Word(&H3C))
        Save(parts("-y9"), Word(&H50), Word(&H54))
        Save(parts("-y7"), Word(&H58), Word(&H5C))
        ' The banner is always cut at 0x840 bytes, the size of the first banner version, whereas
        ' ndstool sizes it from the banner's version field.
        If Word(&H68) <> 0 Then Save(parts("-t"), Word(&H68), &H840)
        Directory.CreateDirectory(parts("-y"))
        For Each table In {&H50, &H58}
            For entry As Integer = Word(table) To Word(table) + Word(table + 4) - 32 Step 32
                SaveFile(Overlay(Word(entry + &H18)), Word(entry + &H18))
            Next
        Next
        ExtractFolder(&HF000, parts("-d"))
    End Sub

    ''' <summary>Writes the file whose start and end the FAT holds for id.</summary>
    Private Sub SaveFile(ByVal name As String, ByVal id As Integer)
        Dim fat As Integer = Word(&H48) + id * 8
        Save(name, Word(fat), Word(fat + 4) - Word(fat))
    End Sub

    Private Function Overlay(ByVal id As Integer) As String
        Return Path.Combine(parts("-y"), "overlay_" & id.ToString("D4") & ".bin")
    End Function

    ''' <summary>Writes one FNT directory, its sub-table read entry by entry, into folder.</summary>
    Private Sub ExtractFolder(ByVal id As Integer, ByVal folder As String)
        Directory.CreateDirectory(folder)
        Dim fnt As Integer = Word(&H40)
        Dim entry As Integer = fnt + (id And &HFFF) * 8
        Dim position As Integer = fnt + Word(entry)
        Dim file As Integer = Half(entry + 4)
        Do While rom(position) <> 0
            Dim length As Integer = rom(position) And &H7F
            Dim name As String = Path.Combine(folder, Encoding.ASCII.GetString(rom, position + 1, length))
            If rom(position) > &H80 Then
                ExtractFolder(Half(position + 1 + length), name)
                position += 3 + length
            Else
                SaveFile(name, file)
                file += 1
                position += 1 + length
            End If
        Loop
    End Sub

    ''' <summary>Lays a part out at the next 0x200 boundary and returns its offset.</summary>
    Private Function Put(ByVal output As Stream, ByVal data() As Byte) As Integer
        output.SetLength((output.Length + &H1FF) And Not &H1FF)
        output.Position = output.Length
        Dim offset As Integer = CInt(output.Position)
        output.Write(data, 0, data.Length)
        Return offset
    End Function

    Private Function Part(ByVal name As String) As Byte()
        Return If(IO.File.Exists(parts(name)), IO.File.ReadAllBytes(parts(name)), New Byte() {})
    End Function

    Private Sub Build(ByVal file As String)
        ' The header file is required here, whereas ndstool itself builds a default header when -h
        ' is not given.
        rom = IO.File.ReadAllBytes(parts("-h"))
        Dim output As New MemoryStream()
        output.SetLength(&H4000)
        Dim arm9() As Byte = Part("-9"), arm7() As Byte = Part("-7"), y9() As Byte = Part("-y9"), y7() As Byte = Part("-y7")
        SetWords(&H20, Put(output, arm9), &H2C, arm9.Length)
        SetWords(&H50, If(y9.Length = 0, 0, Put(output, y9)), &H54, y9.Length)
        SetWords(&H30, Put(output, arm7), &H3C, arm7.Length)
        SetWords(&H58, If(y7.Length = 0, 0, Put(output, y7)), &H5C, y7.Length)

        ' Overlays keep the file IDs that their tables give; the file system's files follow them.
        Dim files As New List(Of String)
        For Each table In {y9, y7}
            For entry As Integer = 0 To table.Length - 32 Step 32
                Dim id As Integer = BitConverter.ToInt32(table, entry + &H18)
                Do While files.Count <= id
                    files.Add(Nothing)
                Loop
                files(id) = Overlay(id)
            Next
        Next
        Dim fnt() As Byte = BuildFnt(files)
        SetWords(&H40, Put(output, fnt), &H44, fnt.Length)
        Dim fat(files.Count * 8 - 1) As Byte
        Dim fatOffset As Integer = Put(output, fat)
        Dim banner() As Byte = Part("-t")
        SetWords(&H48, fatOffset, &H4C, fat.Length, &H68, If(banner.Length = 0, 0, Put(output, banner)))
        For id As Integer = 0 To files.Count - 1
            Dim data() As Byte = IO.File.ReadAllBytes(files(id))
            Dim start As Integer = Put(output, data)
            BitConverter.GetBytes(start).CopyTo(fat, id * 8)
            BitConverter.GetBytes(start + data.Length).CopyTo(fat, id * 8 + 4)
        Next
        output.Position = fatOffset
        output.Write(fat, 0, fat.Length)
        SetWords(&H80, CInt(output.Length), &H84, &H4000)
        BitConverter.GetBytes(Crc16(rom, 0, &H15E)).CopyTo(rom, &H15E)
        output.Position = 0
        output.Write(rom, 0, &H200)
        IO.File.WriteAllBytes(file, output.ToArray())
    End Sub

    ''' <summary>Sets header words, given as offset, value, offset, value...</summary>
    Private Sub SetWords(ByVal ParamArray pairs() As Integer)
        For i As Integer = 0 To pairs.Length - 1 Step 2
            BitConverter.GetBytes(pairs(i + 1)).CopyTo(rom, pairs(i))
        Next
    End Sub

    ''' <summary>
    ''' The FNT of the -d folder: directories numbered breadth first from the root (0xF000), each
    ''' sub-table listing its files, then its folders, by name; file IDs follow on from files.
    ''' </summary>
    Private Function BuildFnt(ByVal files As List(Of String)) As Byte()
        Dim folders As New List(Of String) From {parts("-d")}
        Dim parents As New List(Of Integer) From {0}
        Dim counts As New List(Of Integer)
        Dim subTables As New List(Of Byte())
        Dim firstFile As Integer = files.Count
        Dim index As Integer = 0
        Do While index < folders.Count
            Dim table As New MemoryStream()
            Dim count As Integer = 0
            If Directory.Exists(folders(index)) Then
                For Each file In Directory.GetFiles(folders(index)).OrderBy(Function(f) f, StringComparer.Ordinal)
                    WriteName(table, 0, Path.GetFileName(file))
                    files.Add(file)
                    count += 1
                Next
                For Each folder In Directory.GetDirectories(folders(index)).OrderBy(Function(f) f, StringComparer.Ordinal)
                    WriteName(table, &H80, Path.GetFileName(folder))
                    table.Write(BitConverter.GetBytes(CUShort(&HF000 + folders.Count)), 0, 2)
                    folders.Add(folder)
                    parents.Add(&HF000 + index)
                Next
            End If
            table.WriteByte(0)
            subTables.Add(table.ToArray())
            counts.Add(count)
            index += 1
        Loop
        ' The main table: sub-table offset, first file ID, parent ID (for the root, the count).
        Dim fnt As New MemoryStream()
        Dim subOffset As Integer = folders.Count * 8
        parents(0) = folders.Count
        For index = 0 To folders.Count - 1
            fnt.Write(BitConverter.GetBytes(subOffset), 0, 4)
            fnt.Write(BitConverter.GetBytes(CUShort(firstFile)), 0, 2)
            fnt.Write(BitConverter.GetBytes(CUShort(parents(index))), 0, 2)
            subOffset += subTables(index).Length
            firstFile += counts(index)
        Next
        For Each table In subTables
            fnt.Write(table, 0, table.Length)
        Next
        Return fnt.ToArray()
    End Function

    Private Sub WriteName(ByVal table As Stream, ByVal kind As Integer, ByVal name As String)
        Dim bytes() As Byte = Encoding.ASCII.GetBytes(name)
        table.WriteByte(CByte(kind + bytes.Length))
        table.Write(bytes, 0, bytes.Length)
    End Sub
End Module
