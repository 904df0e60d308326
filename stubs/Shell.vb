' Stand-in for Visual Basic's Shell, compiled into the program only where it is built off Windows:
' Mono starts only files with the run bit, and the helpers that Form1 has just written lack it, so
' the real Shell throws FileNotFoundException. This Shell takes Form1's calls and has Mono run the
' helper. Mono names a process after the file of its runtime, so the helper runs under a copy of the
' runtime that bears the helper's name (made once in the working folder), and prgbeenden finds it by
' that name as it does on Windows. The window style has no meaning here.
Module MonoShell

    Public Function Shell(pathName As String, style As AppWinStyle) As Integer
        Dim laufzeit As String = System.IO.Path.GetFullPath(System.IO.Path.GetFileNameWithoutExtension(pathName))
        If Not System.IO.File.Exists(laufzeit) Then
            System.IO.File.Copy(Process.GetCurrentProcess().MainModule.FileName, laufzeit)
        End If
        Return Process.Start(New ProcessStartInfo(laufzeit, """" & pathName & """") With {.UseShellExecute = False}).Id
    End Function

End Module
