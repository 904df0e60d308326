''' <summary>
''' Read helper of USB-GeschwindigkeitMesser: reads the whole file at the comma-terminated target
''' path in 1.usbgm, then leaves 2.usbgm in its folder, which ends the read phase in
''' Form1.Timer1_Tick.
''' </summary>
Module Module1

    Sub Main()
        Dim ziel As String = My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\1.usbgm")
        System.IO.File.ReadAllBytes(ziel.Substring(0, ziel.IndexOf(",")))
        My.Computer.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\2.usbgm", "", False)
    End Sub

End Module
