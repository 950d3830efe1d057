' Stand-in for one member of Visual Basic's run-time library on the Mono host: FileExists goes
' round MONO_IOMAP there, so a "C:\dsbuff\..." path that every other call finds is reported
' missing. My.Computer.FileSystem is shadowed by this class; FileExists turns the backslashes
' into slashes and every other member hands on to the real FileSystem unchanged.
Namespace My

    Partial Friend Class MyComputer
        Private ReadOnly hostFiles As New HostFileSystem

        Public Shadows ReadOnly Property FileSystem() As HostFileSystem
            Get
                Return hostFiles
            End Get
        End Property
    End Class

    Friend Class HostFileSystem
        Private ReadOnly real As Microsoft.VisualBasic.MyServices.FileSystemProxy = New Microsoft.VisualBasic.Devices.ServerComputer().FileSystem

        Public Function FileExists(ByVal file As String) As Boolean
            Return real.FileExists(file.Replace("\", "/"))
        End Function

        Public Function DirectoryExists(ByVal directory As String) As Boolean
            Return real.DirectoryExists(directory)
        End Function

        Public Sub CreateDirectory(ByVal directory As String)
            real.CreateDirectory(directory)
        End Sub

        Public Sub DeleteDirectory(ByVal directory As String, ByVal onDirectoryNotEmpty As FileIO.DeleteDirectoryOption)
            real.DeleteDirectory(directory, onDirectoryNotEmpty)
        End Sub

        Public Function ReadAllText(ByVal file As String) As String
            Return real.ReadAllText(file)
        End Function

        Public Sub WriteAllText(ByVal file As String, ByVal text As String, ByVal append As Boolean)
            real.WriteAllText(file, text, append)
        End Sub

        Public Sub WriteAllBytes(ByVal file As String, ByVal data() As Byte, ByVal append As Boolean)
            real.WriteAllBytes(file, data, append)
        End Sub

        Public Sub CopyFile(ByVal sourceFileName As String, ByVal destinationFileName As String, Optional ByVal overwrite As Boolean = False)
            real.CopyFile(sourceFileName, destinationFileName, overwrite)
        End Sub

        Public Sub DeleteFile(ByVal file As String)
            real.DeleteFile(file)
        End Sub
    End Class

End Namespace
