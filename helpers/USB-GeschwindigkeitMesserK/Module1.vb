''' <summary>
''' Write helper of USB-GeschwindigkeitMesser: copies 1.txt to the comma-terminated target path in
''' 1.usbgm, then leaves 2.usbgm in its folder, which ends the write phase in Form1.Timer1_Tick.
''' </summary>
Module Module1

    Sub Main()
        Dim ziel As String = My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\1.usbgm")
        System.IO.File.Copy("1.txt", ziel.Substring(0, ziel.IndexOf(",")), True)
        My.Computer.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\2.usbgm", "", False)
    End Sub

End Module
