''' <summary>
''' Non-modal progress window. The operations set Label1 to the operation and Label2 to the step,
''' then call Refresh because the UI thread is blocked while their batch file runs.
''' </summary>
Public Class Splash

End Class
