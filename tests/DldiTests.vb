''' <summary>DLDI: the card menu's handlers run dlditool with the card's driver on the ROM.</summary>
Public Class DldiTests
    ''' <summary>
    ''' Offset of the DLDI section in the whole ROM file, where the asserts read it; DldiRom puts
    ''' the section at 0x80 of the ARM9.
    ''' </summary>
    Private Const Section As Integer = &H280

    ''' <summary>A ROM whose ARM9 (at 0x2000000 in memory) holds a DLDI section with 2^space bytes at 0x80.</summary>
    Private Shared Function DldiRom(ByVal space As Byte) As Byte()
        Dim arm9(&H47F) As Byte
        Ascii("ARM9 code").CopyTo(arm9, 0)
        ' The magic word is written low byte first (ED A5 8D BF), followed by the string at 0x84
        ' and the zero that the fresh array leaves at 0x8B. These are the twelve bytes dlditool's
        ' Find looks for.
        BitConverter.GetBytes(&HBF8DA5EDUI).CopyTo(arm9, &H80)
        Ascii(" Chishm").CopyTo(arm9, &H84)
        ' Section bytes 0x0C, 0x0D and 0x0F hold the version, the section's size exponent and the
        ' allocated space that dlditool compares with the driver's size. A space of 10 gives 1024
        ' bytes; 7 gives 128.
        arm9(&H8C) = 1 : arm9(&H8D) = space : arm9(&H8F) = space
        Ascii("Default (No interface)").CopyTo(arm9, &H90)
        ' Data start and end at section offsets 0x40 and 0x44, as they would be for a section at
        ' 0x80 of an ARM9 at 0x2000000. dlditool moves the driver by the difference from its own
        ' start.
        BitConverter.GetBytes(&H2000080).CopyTo(arm9, &HC0)
        BitConverter.GetBytes(&H2000100).CopyTo(arm9, &HC4)
        Return NewRom("DLDI", arm9)
    End Function

    ''' <summary>
    ''' Presses OK on the single message box, opens the DLDI menu from Button4 and takes its first
    ''' item, AceKard+, then returns that box's text.
    ''' </summary>
    Private Shared Function Patch(ByVal main As Form1, ByVal rom() As Byte) As String
        Staged(main, "DLDI", rom)
        Dim dialogs As New Dialogs(Press("OK"))
        main.Button4.PerformClick()
        main.DLDIItem1.PerformClick()
        Return dialogs.Done()(0)
    End Function

    <Fact>
    Public Sub CardPatchesItsDriverIntoTheSectionAndMovesItsAddresses()
        Run(Sub(main)
                Assert.Equal("Successfully patched the file with the AceKard+ DLDI Driver!", Patch(main, DldiRom(10)))
                Dim rom() As Byte = File.ReadAllBytes(main.TextBox1.Text)
                Assert.Equal("ACEK", System.Text.Encoding.ASCII.GetString(rom, Section + &H60, 4))
                Assert.StartsWith("AceKard+", System.Text.Encoding.ASCII.GetString(rom, Section + &H10, 48))
                ' The space byte keeps the ROM's value of 10, not the driver's own.
                Assert.Equal(10, rom(Section + &HF))
                Assert.Equal(&H2000080, BitConverter.ToInt32(rom, Section + &H40))
                Assert.Equal(&H2000100, BitConverter.ToInt32(rom, Section + &H68))
                ' The driver's GOT holds one address into the driver: it moves too.
                Assert.Equal(&H2000100, BitConverter.ToInt32(rom, Section + &H88))
            End Sub)
    End Sub

    <Fact>
    Public Sub RomWithoutSectionOrSpaceIsLeftAsItIs()
        Run(Sub(main)
                Dim plain() As Byte = NewRom("PLAIN")
                Assert.Equal("No DLDI section is present in this file! Patching not required.", Patch(main, plain))
                Assert.Equal(plain, File.ReadAllBytes(main.TextBox1.Text))
                Dim small() As Byte = DldiRom(7)
                ' A space of 7 is 128 bytes against the driver's 256, so dlditool's error reaches
                ' the message and the ROM is left untouched.
                Assert.Contains("Not enough space for patch. Available 128 bytes, need 256 bytes", Patch(main, small))
                Assert.Equal(small, File.ReadAllBytes(main.TextBox1.Text))
            End Sub)
    End Sub

End Class
