Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program as a user would: each test runs on a thread of its own as the program's UI
''' thread, in the Windows host's working folder, on an emptied work folder, with Form1 started.
''' </summary>
Friend Module Host
    Friend Const WorkingFolder As String = "/srv/dsbuff/host"
    Friend Const Work As String = "/dsbuff/"
    Friend ReadOnly Temp As String = Path.Combine(Path.GetTempPath(), "dsbuff-tests")

    Friend Sub Run(ByVal body As Action(Of Form1), Optional ByVal beforeStart As Action = Nothing)
        Dim failure As Exception = Nothing
        Dim ui As New Thread(
            Sub()
                Try
                    Directory.SetCurrentDirectory(WorkingFolder)
                    For Each entry In Directory.GetFiles(Work)
                        File.Delete(entry)
                    Next
                    For Each folder In Directory.GetDirectories(Work).Concat({Temp}).Where(AddressOf Directory.Exists)
                        Directory.Delete(folder, True)
                    Next
                    Directory.CreateDirectory(Temp)
                    If beforeStart IsNot Nothing Then beforeStart()
                    Dim main As Form1 = Global.d_s_b_u_f_f.My.MyProject.Forms.Form1
                    main.Show()
                    body(main)
                    main.Close()
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        Assert.True(ui.Join(180000), "the test's UI thread did not finish")
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Presses a button of a message box or dialog by its caption.</summary>
    Friend Function Press(ByVal caption As String) As Action(Of Form)
        Return Sub(dialog) dialog.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = caption).PerformClick()
    End Function

    ''' <summary>Types a path into an open or save dialog and presses Open or Save.</summary>
    Friend Function Choose(ByVal fileDialog As FileDialog, ByVal file As String) As Action(Of Form)
        Return Sub(dialog)
                   Dim field = Function(name As String) GetType(FileDialog).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(fileDialog)
                   DirectCast(field("fileNameComboBox"), ComboBox).Text = file
                   ' Clicked once this answer returns, so that a prompt it opens is answered in turn.
                   dialog.BeginInvoke(New Action(AddressOf DirectCast(field("openSaveButton"), Button).PerformClick))
               End Sub
    End Function

    ''' <summary>A header of 0x200 bytes: title, game code, maker code and unit code set.</summary>
    Friend Function NewHeader(ByVal title As String) As Byte()
        Dim head(&H1FF) As Byte
        Text.Encoding.ASCII.GetBytes(title).CopyTo(head, 0)
        Text.Encoding.ASCII.GetBytes("ABCD01").CopyTo(head, &HC)
        head(&H12) = 2
        Return head
    End Function

    Friend Function Ascii(ByVal text As String) As Byte()
        Return System.Text.Encoding.ASCII.GetBytes(text)
    End Function

    ''' <summary>
    ''' A small ROM: ARM9 (given, or a short text), ARM7, an ARM9 overlay table with one overlay
    ''' (file 0), and the files readme.txt (1) and sound/a.bin (2), each part on 16 bytes.
    ''' </summary>
    Friend Function NewRom(ByVal title As String, Optional ByVal arm9() As Byte = Nothing) As Byte()
        Dim fnt As New List(Of Byte)
        fnt.AddRange(BitConverter.GetBytes(16)) : fnt.AddRange({1, 0, 2, 0})
        fnt.AddRange(BitConverter.GetBytes(36)) : fnt.AddRange({2, 0, 0, &HF0})
        fnt.Add(10) : fnt.AddRange(Ascii("readme.txt")) : fnt.Add(&H85) : fnt.AddRange(Ascii("sound")) : fnt.AddRange({1, &HF0, 0})
        fnt.Add(5) : fnt.AddRange(Ascii("a.bin")) : fnt.Add(0)
        Dim parts()() As Byte = {If(arm9, Ascii("ARM9 code of ROM")), Ascii("ARM7 code"), New Byte(31) {}, fnt.ToArray(), New Byte(23) {},
                                 Ascii("overlay!"), Ascii("Hello, ROM!"), Ascii("sound data")}
        Dim offsets(parts.Length) As Integer
        offsets(0) = &H200
        For i As Integer = 0 To parts.Length - 1
            offsets(i + 1) = (offsets(i) + parts(i).Length + 15) And Not 15
        Next
        Dim rom(offsets(parts.Length) - 1) As Byte
        NewHeader(title).CopyTo(rom, 0)
        For i As Integer = 0 To parts.Length - 1
            parts(i).CopyTo(rom, offsets(i))
        Next
        For i As Integer = 0 To 2
            BitConverter.GetBytes(offsets(5 + i)).CopyTo(rom, offsets(4) + 8 * i)
            BitConverter.GetBytes(offsets(5 + i) + parts(5 + i).Length).CopyTo(rom, offsets(4) + 8 * i + 4)
        Next
        Dim fields() As Integer = {&H20, offsets(0), &H2C, parts(0).Length, &H30, offsets(1), &H3C, parts(1).Length, &H50, offsets(2), &H54, 32,
                                   &H40, offsets(3), &H44, parts(3).Length, &H48, offsets(4), &H4C, 24, &H80, rom.Length}
        For i As Integer = 0 To fields.Length - 1 Step 2
            BitConverter.GetBytes(fields(i + 1)).CopyTo(rom, fields(i))
        Next
        Return rom
    End Function

    ''' <summary>The ROM's part whose offset and size the header holds at field and field + 12.</summary>
    Friend Function Part(ByVal rom() As Byte, ByVal field As Integer) As Byte()
        Return rom.Skip(BitConverter.ToInt32(rom, field)).Take(BitConverter.ToInt32(rom, field + 12)).ToArray()
    End Function

    ''' <summary>Presses ">" the given number of times.</summary>
    Friend Sub Shift(ByVal main As Form1, ByVal times As Integer)
        For i As Integer = 1 To times
            main.Button7.PerformClick()
        Next
    End Sub

    ''' <summary>Writes a small ROM to the temporary folder and puts its path in Form1, as browsing does.</summary>
    Friend Function Staged(ByVal main As Form1, ByVal title As String, Optional ByVal rom() As Byte = Nothing) As String
        Dim file As String = Path.Combine(Temp, title & ".nds")
        IO.File.WriteAllBytes(file, If(rom, NewRom(title)))
        main.TextBox1.Text = file
        Return file
    End Function

    ''' <summary>The header CRC as the format gives it: CRC-16 (0xA001, from 0xFFFF) of 0x000-0x15D.</summary>
    Friend Function HeaderCrc(ByVal rom() As Byte) As Integer
        Dim crc As Integer = &HFFFF
        For Each b In rom.Take(&H15E)
            crc = crc Xor b
            For bit As Integer = 1 To 8
                crc = If((crc And 1) = 1, (crc >> 1) Xor &HA001, crc >> 1)
            Next
        Next
        Return crc
    End Function
End Module

''' <summary>
''' Answers the modal dialogs that open while a job runs, in turn, the newest first, and keeps the
''' text of each message box it saw.
''' </summary>
Friend Class Dialogs
    Private WithEvents Timer As New System.Windows.Forms.Timer With {.Interval = 50}
    Private ReadOnly pending As New Queue(Of Action(Of Form))
    Private ReadOnly answered As New List(Of Form)
    Friend ReadOnly Messages As New List(Of String)

    Friend Sub New(ByVal ParamArray answers() As Action(Of Form))
        For Each answer In answers
            pending.Enqueue(answer)
        Next
        Timer.Start()
    End Sub

    Private Sub Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer.Tick
        ' A save dialog shown again is the same form, to be answered again.
        answered.RemoveAll(Function(f) Not f.Visible)
        Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not answered.Contains(f))
        If dialog Is Nothing Then Return
        answered.Add(dialog)
        Dim text = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Messages.Add(If(text Is Nothing, dialog.Text, CStr(text.GetValue(dialog))))
        If pending.Count = 0 Then
            Messages.Add("unexpected dialog")
            dialog.Close()
        Else
            pending.Dequeue()(dialog)
        End If
    End Sub

    ''' <summary>Stops answering: every answer must have been used, and no other dialog seen.</summary>
    Friend Function Done() As List(Of String)
        Timer.Stop()
        Assert.Empty(pending)
        Assert.DoesNotContain("unexpected dialog", Messages)
        Return Messages
    End Function
End Class
