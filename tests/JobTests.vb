''' <summary>
''' Tests of the jobs Form1 does around a measurement: checking the chosen drive, copying and saving
''' the result, and aborting on error. Each test starts from a finished test file, so the start
''' shows exactly one notice and a count of two means one new message.
''' </summary>
Public Class JobTests

    <Fact>
    Public Sub Laufwerkspruefung_MeldetFehlendesLaufwerk()
        Using lauf As New Lauf(Lauf.Testdatei)
            Dim form = lauf.Starten()
            form.ComboBox1.SelectedItem = "Q"
            ' Only the folder "E:\" exists in the working folder, so drive Q draws a warning.
            Assert.True(lauf.Warten(Function() lauf.Meldungen.Count = 2))
            form.ComboBox1.SelectedItem = "E"
            ' The condition never holds, so this just runs the message loop for one second;
            ' selecting E must add no message.
            lauf.Warten(Function() False, 1)
            ' Skip(1) drops the start notice, leaving exactly the one warning for Q.
            Assert.Equal({"Laufwert Q ist nicht vorhanden!"}, lauf.Meldungen.Skip(1))
        End Using
    End Sub

    <Fact>
    Public Sub Kopieren_LegtErgebnisInDieZwischenablage()
        Using lauf As New Lauf(Lauf.Testdatei)
            Dim form = lauf.Starten()
            form.ComboBox1.SelectedItem = "E"
            form.TrackBar1.Value = 0
            form.Button1.PerformClick()
            ' The second message comes when the measurement ends.
            Assert.True(lauf.Warten(Function() lauf.Meldungen.Count = 2))
            lauf.Klicken(form.LinkLabel1)
            ' LinkLabel1 must put exactly the text of TextBox1 on the clipboard.
            Assert.Equal(form.TextBox1.Text, Clipboard.GetText())
        End Using
    End Sub

    <Fact>
    Public Sub Speichern_SchreibtErgebnisAufDasMedium()
        Using lauf As New Lauf(Lauf.Testdatei)
            Dim form = lauf.Starten()
            form.ComboBox1.SelectedItem = "E"
            ' No measurement runs; the result text is set directly.
            form.TextBox1.Text = "Schreibgeschwindigkeit: 9 MegaBytes/Sekunde."
            lauf.Klicken(form.LinkLabel2)
            Assert.Equal(form.TextBox1.Text, File.ReadAllText("E:\USB-Bewertung--USB-GeschwindigkeitMesserVonDordaDex-Produkte.txt"))
            Assert.Equal("gespeichert!", lauf.Meldungen.Last())
        End Using
    End Sub

    <Fact>
    Public Sub Fehler_BrichtLaufendeMessungAb()
        Using lauf As New Lauf(Lauf.Testdatei)
            Dim form = lauf.Starten()
            form.ComboBox1.SelectedItem = "E"
            form.Button1.PerformClick()
            ' The write phase has begun, so a helper process is running.
            Assert.True(lauf.Warten(Function() form.Label8.Text = "schreiben..."))
            Assert.NotEmpty(Process.GetProcesses().Where(Function(p) p.ProcessName.StartsWith("USB-GeschwindigkeitMesserK")))
            lauf.Klicken(form.LinkLabel3)

            Assert.False(form.Timer1.Enabled Or form.Timer2.Enabled Or form.Timer3.Enabled)
            ' StartsWith also matches the read helper KL, so neither helper may outlive the abort.
            Assert.Empty(Process.GetProcesses().Where(Function(p) p.ProcessName.StartsWith("USB-GeschwindigkeitMesserK")))
            Assert.Equal("Fehlerunterbrechung!", lauf.Meldungen.Last())
            ' The abort also closes Form1.
            Assert.True(form.IsDisposed)
        End Using
    End Sub
End Class
