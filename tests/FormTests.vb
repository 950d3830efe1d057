Imports System.Drawing

''' <summary>The jobs that run inside the program: start, browse, shift, Options, Header, Drive.</summary>
Public Class FormTests

    ''' <summary>
    ''' Strips a leading byte-order mark, so that text written with or without one compares equal.
    ''' </summary>
    Private Shared Function ReadText(ByVal name As String) As String
        Return File.ReadAllText(name).TrimStart(ChrW(&HFEFF))
    End Function

    <Fact>
    Public Sub StartWritesOptionsAndAppliesFlagsAndSkin()
        Run(Sub(main)
                ' The prepared options.txt survives start unchanged. Its second flag is 0, so of
                ' these two items only DLDIItem2 is hidden.
                Assert.Equal("101111111111E:\roms", ReadText(Work & "options.txt"))
                Assert.True(main.DLDIItem1.Available)
                Assert.False(main.DLDIItem2.Available)
                ' A 5 by 5 skin/info.png replaces Button2's image, while Button3, with no skin
                ' file prepared, keeps a 48 by 48 image.
                Assert.Equal(New Size(5, 5), main.Button2.Image.Size)
                Assert.Equal(New Size(48, 48), main.Button3.Image.Size)
                Assert.Equal("Display info on the ROM.", main.ButtonHelp.GetToolTip(main.Button2))
            End Sub,
            Sub()
                File.WriteAllText(Work & "options.txt", "101111111111E:\roms")
                Directory.CreateDirectory(Work & "skin")
                Using skin As New Bitmap(5, 5)
                    skin.Save(Work & "skin/info.png", Imaging.ImageFormat.Png)
                End Using
            End Sub)
        ' This run gets no preparation, so the assertions show what start writes on its own: every
        ' flag set with C:\ as the Drive folder, every menu item shown, and skin/howto.txt
        ' created.
        Run(Sub(main)
                Assert.Equal("111111111111C:\", ReadText(Work & "options.txt"))
                Assert.True(main.DLDIItem12.Available)
                Assert.True(File.Exists(Work & "skin/howto.txt"))
            End Sub)
    End Sub

    <Fact>
    Public Sub BrowseShowsAndStagesTheRom()
        Run(Sub(main)
                Dim rom As String = Path.Combine(Temp, "game.nds")
                File.WriteAllBytes(rom, NewHeader("BROWSED"))
                ' An older current.nds exists so that the byte comparison below proves browsing
                ' overwrites it.
                File.WriteAllText(Work & "current.nds", "an older ROM")
                Dim dialogs As New Dialogs(Choose(main.FindNDS, rom))
                main.Button1.PerformClick()
                dialogs.Done()
                Assert.Equal(rom, main.TextBox1.Text)
                Assert.Equal(File.ReadAllBytes(rom), File.ReadAllBytes(Work & "current.nds"))
            End Sub)
    End Sub

    <Fact>
    Public Sub ShiftStopsAtBothEndsAndTooltipsFollow()
        Run(Sub(main)
                Dim captions = Function() String.Join(",", {main.Button2.Text, main.Button3.Text, main.Button4.Text, main.Button5.Text, main.Button6.Text})
                ' Button9 steps back; at the first captions it changes nothing.
                main.Button9.PerformClick()
                Assert.Equal("Info,Trim,DLDI,UnPack,Pack", captions())
                ' Drive is on Button6 after six shifts in the Drive test and is still there after
                ' these seven, so the seventh has nothing left to move. The seven Button9 clicks
                ' below likewise end on the first captions.
                Shift(main, 7)
                Assert.Equal("NDSPatch,CrashMe,Arm7,Header,Drive", captions())
                ' Tooltips go with the caption, not the button: Button6 is Drive here and Pack
                ' after shifting back.
                Assert.Equal("Send the ROM to your specified location;flashcard.", main.ButtonHelp.GetToolTip(main.Button6))
                Assert.Equal("Patch the ROM for older purposes.", main.ButtonHelp.GetToolTip(main.Button2))
                For i As Integer = 1 To 7
                    main.Button9.PerformClick()
                Next
                Assert.Equal("Info,Trim,DLDI,UnPack,Pack", captions())
                Assert.Equal("Compile files into working ROM image.", main.ButtonHelp.GetToolTip(main.Button6))
            End Sub)
    End Sub

    <Fact>
    Public Sub OptionsSaveRewritesOptionsAndTheMenu()
        Run(Sub(main)
                Dim shown As String = ""
                Dim dialogs As New Dialogs(
                    Sub(dialog)
                        Dim options = DirectCast(dialog, Options)
                        ' Boolean & Boolean & String joins the words False and True, so the
                        ' prepared flags 0 and 1 read back as "FalseTrue" followed by the folder.
                        shown = options.CheckBox1.Checked & options.CheckBox2.Checked & options.TextBox1.Text
                        options.CheckBox1.Checked = True
                        options.CheckBox12.Checked = False
                        options.TextBox1.Text = "F:\cards"
                        ' Ticking the first box and clearing the twelfth turns 011111111111 into
                        ' 111111111110, which the menu then follows.
                        options.Button1.PerformClick()
                    End Sub)
                main.Button8.PerformClick()
                dialogs.Done()
                Assert.Equal("FalseTrueE:\", shown)
                Assert.Equal("111111111110F:\cards", ReadText(Work & "options.txt"))
                Assert.True(main.DLDIItem1.Available)
                Assert.False(main.DLDIItem12.Available)
            End Sub,
            Sub() File.WriteAllText(Work & "options.txt", "011111111111E:\"))
    End Sub

    ''' <summary>Opens the Header editor from its caption, shows what it read, and saves new fields.</summary>
    Private Shared Function EditHeader(ByVal main As Form1, ByVal rom() As Byte, Optional ByVal beforeSave As Action(Of Header) = Nothing) As String
        ' Passing Nothing skips staging, so the ROM that is already open gets edited again. Five
        ' shifts bring Header to Button6.
        If rom IsNot Nothing Then Staged(main, "HEADER", rom)
        Shift(main, 5)
        Dim shown As String = ""
        Dim dialogs As New Dialogs(
            Sub(dialog)
                Dim header = DirectCast(dialog, Header)
                shown = header.TextBox1.Text & "/" & header.TextBox2.Text & "/" & header.TextBox3.Text
                header.TextBox1.Text = "NEW"
                header.TextBox2.Text = "NTTL"
                header.TextBox3.Text = "99"
                ' beforeSave runs while the editor is open, so any options it changes apply to
                ' this same save.
                If beforeSave IsNot Nothing Then beforeSave(header)
                header.Button1.PerformClick()
            End Sub)
        main.Button6.PerformClick()
        dialogs.Done()
        Return shown
    End Function

    <Fact>
    Public Sub HeaderWritesTheFieldsAndNoFixWithoutHeaderOpt()
        Run(Sub(main)
                Dim before() As Byte = NewHeader("LONGERTITLE")
                Assert.Equal("LONGERTITLE/ABCD/01", EditHeader(main, before))
                Dim after() As Byte = File.ReadAllBytes(main.TextBox1.Text)
                ' The fields come back zero-padded to 12, 4 and 2 bytes. With no headeropt.txt,
                ' every later byte is as it was before.
                Assert.Equal("NEW" & New String(ChrW(0), 9) & "NTTL99", System.Text.Encoding.ASCII.GetString(after, 0, 18))
                Assert.Equal(before.Skip(18), after.Skip(18))
            End Sub)
    End Sub

    <Theory>
    <InlineData("01000", &H80, "00020000")>
    <InlineData("00100", &H12, "00")>
    <InlineData("00010", &H84, "00400000")>
    <InlineData("00001", &H15C, "56CF")>
    Public Sub HeaderAppliesEachFixAlone(ByVal opt As String, ByVal offset As Integer, ByVal expected As String)
        Run(Sub(main)
                Dim before() As Byte = NewHeader("FIX")
                EditHeader(main, before)
                Dim after() As Byte = File.ReadAllBytes(main.TextBox1.Text)
                ' The expected hex is in file byte order: 00020000 at 0x80 is 0x200, the file's
                ' length, and 56CF is 0xCF56.
                Assert.Equal(expected, BitConverter.ToString(after, offset, expected.Length \ 2).Replace("-", ""))
                ' Every other byte from 18 on must be unchanged, including the CRC at 0x15E,
                ' because its option character is 0.
                For i As Integer = 18 To after.Length - 1
                    If i < offset OrElse i >= offset + expected.Length \ 2 Then Assert.Equal(before(i), after(i))
                Next
            End Sub,
            Sub() File.WriteAllText(Work & "headeropt.txt", opt))
    End Sub

    <Fact>
    Public Sub HeaderChecksumCoversTheOtherFixes()
        Run(Sub(main)
                EditHeader(main, NewHeader("CRC"))
                Dim after() As Byte = File.ReadAllBytes(main.TextBox1.Text)
                ' With all five options set, the size fix wrote 0x200, and the CRC checked next
                ' was computed over that value.
                Assert.Equal(&H200, BitConverter.ToInt32(after, &H80))
                Assert.Equal(HeaderCrc(after), CInt(BitConverter.ToUInt16(after, &H15E)))
            End Sub,
            Sub() File.WriteAllText(Work & "headeropt.txt", "11111"))
    End Sub

    <Fact>
    Public Sub HeaderOptsBoxesRoundTripThroughHeaderOpt()
        Run(Sub(main)
                Dim ticked As String = ""
                Dim tick As Action(Of Header) =
                    Sub(header)
                        ' Opens HeaderOpts from the editor, records its five boxes as 1s and 0s,
                        ' ticks the first and third, and saves, all before the editor's own Save
                        ' runs.
                        Dim opts As New Dialogs(
                            Sub(dialog)
                                Dim headerOpts = DirectCast(dialog, HeaderOpts)
                                ticked &= String.Concat({headerOpts.CheckBox1, headerOpts.CheckBox2, headerOpts.CheckBox3, headerOpts.CheckBox4, headerOpts.CheckBox5}.Select(Function(box) If(box.Checked, "1", "0")))
                                headerOpts.CheckBox1.Checked = True
                                headerOpts.CheckBox3.Checked = True
                                headerOpts.Button1.PerformClick()
                            End Sub)
                        header.Button2.PerformClick()
                        opts.Done()
                    End Sub
                EditHeader(main, NewHeader("OPTS"), tick)
                ' Boxes 1 and 3 are saved as characters 0 and 2, which select the CRC and
                ' unit-code fixes.
                Assert.Equal("10100", ReadText(Work & "headeropt.txt"))
                ' Five Button9 clicks undo EditHeader's five shifts, so the next call finds Header
                ' on Button6 again.
                For i As Integer = 1 To 5
                    main.Button9.PerformClick()
                Next
                EditHeader(main, Nothing, tick)
                ' The first opening had no headeropt.txt and showed every box clear; the second
                ' showed the 10100 saved before.
                Assert.Equal("0000010100", ticked)
            End Sub)
    End Sub

    <Fact>
    Public Sub DriveCopiesTheRomOnceThenReportsTheError()
        Run(Sub(main)
                Dim rom As String = Staged(main, "DRIVE", NewHeader("DRIVE"))
                Directory.CreateDirectory(Path.Combine(Temp, "card"))
                ' Every flag is set, with the card folder as the Drive folder.
                File.WriteAllText(Work & "options.txt", "111111111111" & Path.Combine(Temp, "card"))
                Shift(main, 6)
                ' Answers two message boxes in turn; Done returns their texts in that order.
                Dim dialogs As New Dialogs(Press("OK"), Press("OK"))
                main.Button6.PerformClick()
                ' The copy made by the first click has the staged ROM's bytes.
                Assert.Equal(File.ReadAllBytes(rom), File.ReadAllBytes(Path.Combine(Temp, "card", "DRIVE.nds")))
                ' With the copy now in place, the second click yields the error message.
                main.Button6.PerformClick()
                Dim messages = dialogs.Done()
                Assert.Equal("ROM send to drive!", messages(0))
                Assert.StartsWith("Error in sending to Drive!", messages(1))
            End Sub)
    End Sub

End Class
