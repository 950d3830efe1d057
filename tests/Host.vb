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
                   DirectCast(field("openSaveButton"), Button).PerformClick()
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
