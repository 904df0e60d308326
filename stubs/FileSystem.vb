' Stand-in for two members of Visual Basic's run-time library that fail under Mono, compiled into
' the program only where it is built off Windows. Mono's My.Computer.FileSystem.DeleteFile(file,
' UIOption, RecycleOption) deletes a directory instead of the file and throws, and its GetDriveInfo
' knows no drive letters. This FileSystem takes both calls where Form1 makes them and hands every
' other member that Form1 calls straight to the real one. The drive is a device and is not rebuilt:
' drive letter X stands for the folder named "X:\" in the working directory.
Namespace My

    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property FileSystem As New MonoFileSystem
    End Class

    Friend Class MonoFileSystem
        Private ReadOnly echt As MyServices.FileSystemProxy = New Devices.ServerComputer().FileSystem

        Public Function DirectoryExists(directory As String) As Boolean
            Return echt.DirectoryExists(directory)
        End Function

        Public Sub CreateDirectory(directory As String)
            echt.CreateDirectory(directory)
        End Sub

        Public Function FileExists(file As String) As Boolean
            Return echt.FileExists(file)
        End Function

        Public Function GetFileInfo(file As String) As System.IO.FileInfo
            Return echt.GetFileInfo(file)
        End Function

        Public Function OpenTextFileWriter(file As String, append As Boolean) As System.IO.StreamWriter
            Return echt.OpenTextFileWriter(file, append)
        End Function

        Public Function ReadAllText(file As String) As String
            Return echt.ReadAllText(file)
        End Function

        Public Sub WriteAllText(file As String, text As String, append As Boolean)
            echt.WriteAllText(file, text, append)
        End Sub

        Public Sub DeleteFile(file As String, showUI As FileIO.UIOption, recycle As FileIO.RecycleOption)
            System.IO.File.Delete(file)
        End Sub

        ''' <summary>The DriveInfo of the mounted file system that holds the drive's folder.</summary>
        Public Function GetDriveInfo(drive As String) As System.IO.DriveInfo
            Dim ordner As String = System.IO.Path.GetFullPath(drive)
            If Not System.IO.Directory.Exists(ordner) Then
                Throw New System.IO.DriveNotFoundException("Could not find the drive '" & drive & "'.")
            End If
            Return System.IO.DriveInfo.GetDrives().Where(Function(d) ordner.StartsWith(d.Name.TrimEnd("/"c) & "/")) _
                .OrderBy(Function(d) d.Name.Length).Last()
        End Function
    End Class
End Namespace
