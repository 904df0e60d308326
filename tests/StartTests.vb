''' <summary>
''' Tests of what Form1 does at start with the test file 1.txt. Without the file, the start builds
''' it, writes both helpers from the resources, and shows two notices. A file of the wrong size is
''' taken as unfinished: it is removed and the user is asked to restart.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub Start_BautTestdateiUndSchreibtHelfer()
        Using lauf As New Lauf()
            Dim form = lauf.Starten()
            ' The built file has 134217731 bytes, three more than Lauf.Testdatei, and Label23
            ' shows that size.
            Assert.Equal(134217731L, New FileInfo("1.txt").Length)
            Assert.Equal("134217731", form.Label23.Text)
            Assert.EndsWith("1.0.0.11", File.ReadAllText("C:\programme\DordaDex-Produkte\USB-GeschwindigkeitMesser\VN.txt").TrimEnd())
            ' The helpers must match the resources byte for byte, because Form1 later starts these
            ' files.
            Assert.Equal(USB_GeschwindigkeitMesser.My.Resources.USB_GeschwindigkeitMesserK, File.ReadAllBytes("USB-GeschwindigkeitMesserK.exe"))
            Assert.Equal(USB_GeschwindigkeitMesser.My.Resources.USB_GeschwindigkeitMesserKL, File.ReadAllBytes("USB-GeschwindigkeitMesserKL.exe"))
            Assert.Equal("Benutzer", form.Label12.Text)
            Assert.Equal("File erstellt!", lauf.Meldungen(0))
            Assert.StartsWith("BITTE SCHLIEßEN SIE ALLE ANDEREN PROGRAMME", lauf.Meldungen(1))
        End Using
    End Sub

    <Fact>
    Public Sub Start_EntferntUnfertigeTestdatei()
        ' A file of 99000000 bytes is unfinished, so the start deletes it and shows only the
        ' restart request.
        Using lauf As New Lauf(99000000)
            lauf.Starten()
            Assert.False(File.Exists("1.txt"))
            Assert.Equal("Bitte starten Sie das Programm erneut!", lauf.Meldungen(0))
        End Using
    End Sub
End Class
