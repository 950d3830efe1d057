''' <summary>Info, UnPack, Pack and Arm7: ndstool through showinfo.bat, unpackrom.bat and packrom.bat.</summary>
Public Class NdstoolTests

    ''' <summary>
    ''' Reads one file as text from the NDS_UNPACK folder that unpacking fills under the work
    ''' folder.
    ''' </summary>
    Private Shared Function Unpacked(ByVal name As String) As String
        Return File.ReadAllText(Work & "NDS_UNPACK/" & name)
    End Function

    <Fact>
    Public Sub InfoReportsTheRomsHeader()
        Run(Sub(main)
                Staged(main, "INFOROM")
                main.Button2.PerformClick()
                Dim report As String = File.ReadAllText(Work & "nds_info.txt")
                Assert.Contains("Game title            INFOROM", report)
                ' NewRom's eight parts, each rounded up to 16 bytes from 0x200, end at 0x2C0
                ' (704), the length it writes at 0x80.
                Assert.Contains("Total used ROM size   0x000002C0", report)
                ' NewHeader leaves the CRC field at 0x15E zero, so the stored value reads 0x0000
                ' beside a computed one.
                Assert.Contains("Header CRC            0x0000 (computed 0x", report)
            End Sub)
    End Sub

    <Fact>
    Public Sub UnPackExtractsEveryPart()
        Run(Sub(main)
                Staged(main, "UNPACK")
                ' The folder is then opened, which this host cannot do: its error is answered.
                Dim dialogs As New Dialogs(Press("OK"))
                main.Button5.PerformClick()
                dialogs.Done()
                ' These are the names and contents NewRom lays out: its file name table puts
                ' readme.txt at the root and a.bin under sound, with the overlay as file 0.
                Assert.Equal("ARM9 code of ROM", Unpacked("arm9.bin"))
                Assert.Equal("ARM7 code", Unpacked("arm7.bin"))
                Assert.Equal("overlay!", Unpacked("overlay/overlay_0000.bin"))
                Assert.Equal("Hello, ROM!", Unpacked("data/readme.txt"))
                Assert.Equal("sound data", Unpacked("data/sound/a.bin"))
            End Sub)
    End Sub

    <Fact>
    Public Sub PackSavesARomThatUnpacksToTheEditedFiles()
        Run(Sub(main)
                Staged(main, "PACK")
                Dim saved As String = Path.Combine(Temp, "packed.nds")
                ' The answers come in order: the folder-opening error after the first unpack, the
                ' save path for packing, and the same error after unpacking the packed ROM.
                Dim dialogs As New Dialogs(Press("OK"), Choose(main.SavePacked, saved), Press("OK"))
                main.Button5.PerformClick()
                File.WriteAllText(Work & "NDS_UNPACK/data/sound/a.bin", "edited sound")
                ' Packing reads the edited NDS_UNPACK folder, so the packed ROM must carry the new
                ' a.bin.
                main.Button6.PerformClick()
                Dim packed() As Byte = File.ReadAllBytes(saved)
                main.TextBox1.Text = saved
                ' Unpacking the saved ROM overwrites NDS_UNPACK, so the asserts below check what
                ' the packed ROM holds and not the edited folder.
                main.Button5.PerformClick()
                dialogs.Done()
                Assert.Equal("edited sound", Unpacked("data/sound/a.bin"))
                Assert.Equal("Hello, ROM!", Unpacked("data/readme.txt"))
                Assert.Equal("overlay!", Unpacked("overlay/overlay_0000.bin"))
                Assert.Equal("ARM9 code of ROM", Unpacked("arm9.bin"))
                Assert.Equal("ARM7 code", Unpacked("arm7.bin"))
                Assert.Equal("PACK", System.Text.Encoding.ASCII.GetString(packed, 0, 4))
                ' Unlike NewRom's zero CRC, the packed header must hold the CRC computed over
                ' bytes 0x000-0x15D, and its size field at 0x80 must match the file's length.
                Assert.Equal(packed.Length, BitConverter.ToInt32(packed, &H80))
                Assert.Equal(HeaderCrc(packed), CInt(BitConverter.ToUInt16(packed, &H15E)))
            End Sub)
    End Sub

    <Fact>
    Public Sub Arm7SwapReplacesTheRomsArm7()
        Run(Sub(main)
                Dim rom As String = Staged(main, "ARM7")
                Directory.CreateDirectory(Work & "arm7")
                File.WriteAllText(Work & "arm7/arm7.bin", "another ARM7 binary")
                Shift(main, 4)
                Dim dialogs As New Dialogs(Press("Yes"))
                main.Button6.PerformClick()
                dialogs.Done()
                Dim swapped() As Byte = File.ReadAllBytes(rom)
                ' Part reads the offset from 0x30 and the size from 0x3C for ARM7, and from 0x20
                ' and 0x2C for ARM9, so the swap must rewrite the ARM7 entry and leave ARM9's as
                ' it was.
                Assert.Equal(Ascii("another ARM7 binary"), Part(swapped, &H30))
                Assert.Equal(Ascii("ARM9 code of ROM"), Part(swapped, &H20))
            End Sub)
    End Sub

    <Fact>
    Public Sub Arm7SwapWithoutArm7BinSaysSo()
        Run(Sub(main)
                Staged(main, "NOARM7")
                Shift(main, 4)
                ' Each message is followed by the error of opening the folder, which this host cannot do.
                Dim dialogs As New Dialogs(Press("OK"), Press("OK"), Press("OK"), Press("OK"))
                main.Button6.PerformClick()
                main.Button6.PerformClick()
                Dim messages = dialogs.Done()
                Assert.Equal("An arm7 file in needed to swap! Please put it in the following directory...", messages(0))
                Assert.StartsWith("File must be named 'arm7.bin' to be valid!", messages(2))
            End Sub)
    End Sub

End Class
