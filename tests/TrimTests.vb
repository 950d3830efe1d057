''' <summary>Trim: the trimmer through trimrom.bat.</summary>
Public Class TrimTests

    <Fact>
    Public Sub TrimCutsThePaddingOnYesOnlyAndSaysWhenNothingIsLeft()
        Run(Sub(main)
                Dim trimmed() As Byte = NewRom("TRIM")
                ' Adding 0x1000 zero bytes after the 704-byte ROM makes 4800 bytes, the size the
                ' report gives.
                Dim padded() As Byte = trimmed.Concat(New Byte(&HFFF) {}).ToArray()
                Dim rom As String = Staged(main, "TRIM", padded)
                Dim dialogs As New Dialogs(Press("No"), Press("Yes"), Press("Yes"))
                ' After No the staged ROM is unchanged, yet current.nds holds a copy of it.
                main.Button3.PerformClick()
                Assert.Equal(padded, File.ReadAllBytes(rom))
                Assert.Equal(padded, File.ReadAllBytes(Work & "current.nds"))
                main.Button3.PerformClick()
                Assert.Equal(trimmed, File.ReadAllBytes(rom))
                Assert.Contains("trimmed from 4800 to 704 bytes", File.ReadAllText(Work & "trim.txt"))
                ' The third press finds the ROM already at 704 bytes, so Yes is answered but the
                ' file stays the same.
                main.Button3.PerformClick()
                dialogs.Done()
                Assert.Equal(trimmed, File.ReadAllBytes(rom))
                Assert.Contains("nothing to trim", File.ReadAllText(Work & "trim.txt"))
            End Sub)
    End Sub

End Class
