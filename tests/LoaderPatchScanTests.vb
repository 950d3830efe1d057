''' <summary>NDSLdr, NDSPatch and CrashMe: NDSLdr.bat, ndspatch.bat and crashme.bat.</summary>
Public Class LoaderPatchScanTests

    <Fact>
    Public Sub NDSLdrPutsTheLoaderBeforeTheRomOnYesAndSavesItOnNo()
        Run(Sub(main)
                Dim original() As Byte = NewRom("LOADER")
                Dim rom As String = Staged(main, "LOADER", original)
                Dim saved As String = Path.Combine(Temp, "patched.nds")
                Shift(main, 1)
                ' The six answers are used in the order the three presses open dialogs: No and
                ' then the save path for the first press, Yes for the second, and No, the same
                ' save path and OK for the third, whose OK confirms overwriting the file the first
                ' press saved.
                Dim dialogs As New Dialogs(Press("No"), Choose(main.SavePacked, saved), Press("Yes"),
                                           Press("No"), Choose(main.SavePacked, saved), Press("OK"))
                main.Button6.PerformClick()
                ' Answering No leaves the staged ROM as it was and writes the result only to the
                ' chosen file.
                Assert.Equal(original, File.ReadAllBytes(rom))
                main.Button6.PerformClick()
                ' The expected result is the ROM behind 512 zero bytes, since New Byte(511) holds
                ' indices 0 to 511.
                Dim loaded() As Byte = New Byte(511) {}.Concat(original).ToArray()
                Assert.Equal(loaded, File.ReadAllBytes(saved))
                ' Yes wrote the same bytes over the staged ROM, so the third press starts from
                ' that file, which is 512 bytes longer.
                Assert.Equal(loaded, File.ReadAllBytes(rom))
                ' Saving again over the same file, once its overwrite is confirmed.
                main.Button6.PerformClick()
                dialogs.Done()
                Assert.Equal(New Byte(511) {}.Concat(loaded), File.ReadAllBytes(saved))
            End Sub)
    End Sub

    <Fact>
    Public Sub NDSLdrKeepsTheRomWhenTheBatchWritesNoPatchedRom()
        Run(Sub(main)
                Dim rom As String = Staged(main, "LOADER")
                ' A batch that only turns echo off writes no patched.nds, which is the case this
                ' test takes.
                File.WriteAllText(Work & "NDSLdr.bat", "@echo off")
                Shift(main, 1)
                ' Each run asks once and then shows one message naming patched.nds, so messages 1
                ' and 3 are those messages and 0 and 2 are the questions.
                Dim dialogs As New Dialogs(Press("Yes"), Press("OK"), Press("OK"), Press("OK"))
                main.Button6.PerformClick()
                Assert.Equal(NewRom("LOADER"), File.ReadAllBytes(rom))
                ' The same steps from the older menu, which asks with OK/Cancel.
                main.ToolStripMenuItem5.PerformClick()
                Dim messages = dialogs.Done()
                Assert.Equal(NewRom("LOADER"), File.ReadAllBytes(rom))
                Assert.Contains("patched.nds", messages(1))
                Assert.Contains("patched.nds", messages(3))
            End Sub)
    End Sub

    <Fact>
    Public Sub NDSPatchReportsTheRomAndLeavesIt()
        Run(Sub(main)
                Dim rom As String = Staged(main, "OLDBOOT")
                Shift(main, 2)
                Dim dialogs As New Dialogs(Press("Yes"))
                main.Button6.PerformClick()
                ' Done stops the answering timer, so a modal dialog opened by the older menu entry
                ' below would stay unanswered until Run's three-minute wait fails.
                dialogs.Done()
                Dim report As String = File.ReadAllText(Work & "ndspatch.txt")
                Assert.Contains("Title:      OLDBOOT", report)
                Assert.Contains("No patch was applied", report)
                Assert.Equal(NewRom("OLDBOOT"), File.ReadAllBytes(rom))
                ' The older menu's entry reports on the chosen ROM too.
                Staged(main, "OLDMENU")
                main.ToolStripMenuItem6.PerformClick()
                Assert.Contains("Title:      OLDMENU", File.ReadAllText(Work & "ndspatch.txt"))
            End Sub)
    End Sub

    <Fact>
    Public Sub CrashMeNamesEachHitOrSaysThereIsNone()
        Run(Sub(main)
                Shift(main, 3)
                Staged(main, "RISKY", NewRom("RISKY", Ascii("installs FlashMe")))
                main.Button6.PerformClick()
                ' The ARM9 part starts at 0x200, which is 512, and FlashMe follows the nine
                ' characters of "installs ", so the hit is at 512 + 9 = 521.
                Assert.Equal("521:FlashMe", File.ReadAllText(Work & "crashmescan.txt").Trim())
                ' The older menu's entry scans the chosen ROM too.
                Staged(main, "OLDMENU", NewRom("OLDMENU", Ascii("may brick it")))
                main.ToolStripMenuItem7.PerformClick()
                ' Likewise, brick sits four characters into "may brick it", so the hit is at 512 +
                ' 4 = 516.
                Assert.Equal("516:brick", File.ReadAllText(Work & "crashmescan.txt").Trim())
                Staged(main, "SAFE")
                main.Button6.PerformClick()
                Assert.Equal("No signs of firmware writing found.", File.ReadAllText(Work & "crashmescan.txt").Trim())
            End Sub)
    End Sub

End Class
