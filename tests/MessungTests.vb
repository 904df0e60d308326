''' <summary>
''' Tests of whole measurements and their evaluation. One test runs two real passes through the
''' write and read helpers. Another starts the program unattended from a job file. A third feeds
''' chosen totals straight into the evaluation. The last refuses to start when the file is larger
''' than the free space. In each test, Lauf's timer records the message boxes. The counts of those
''' messages show how far Form1 got.
''' </summary>
Public Class MessungTests

    <Fact>
    Public Sub Messung_ZweiDurchgaengeMitDenHelfern()
        Using lauf As New Lauf(Lauf.Testdatei)
            Dim form = lauf.Starten()
            Dim schreiben As New List(Of Long), lesen As New List(Of Long), vorher As String = ""
            ' Each time Label8 leaves "lesen...", one pass has ended. The handler then keeps that
            ' pass's values from Label10 and Label15.
            AddHandler form.Label8.TextChanged,
                Sub()
                    ' TextChanged gives only the new text, so vorher keeps the previous one.
                    If vorher = "lesen..." Then
                        schreiben.Add(form.Label10.Text)
                        lesen.Add(form.Label15.Text)
                    End If
                    vorher = form.Label8.Text
                End Sub
            form.ComboBox1.SelectedItem = "E"
            ' Value 1 makes two passes, as the count of two below shows.
            form.TrackBar1.Value = 1
            form.Button1.PerformClick()

            Assert.True(lauf.Warten(Function() lauf.Meldungen.Count = 2))
            Assert.Equal("aus", form.Label8.Text)
            Assert.Equal(2, schreiben.Count)
            ' The totals in Label20 and Label19 must be the sums of the per-pass values.
            Assert.Equal(schreiben.Sum().ToString(), form.Label20.Text)
            Assert.Equal(lesen.Sum().ToString(), form.Label19.Text)
            ' The second message is the full result text.
            Assert.Equal(form.TextBox1.Text, lauf.Meldungen(1))
            Assert.Matches("Schreibgeschwindigkeit: \S+ MegaBytes/Sekunde", form.TextBox1.Text)
            ' The pattern follows the spelling and spacing of the line exactly as Form1 writes it.
            Assert.Matches("Lesegschwindigkeit: +\S+MegaBytes/Sekunde", form.TextBox1.Text)
            Assert.Matches("Wertung des USBs: \r?\nSchreibgeschwindigkeit: \S.*\r?\nLesegeschwindigkeit: \S", form.TextBox1.Text)
            ' The path is built the same way as the program builds its marker path, so both name
            ' the same file.
            Assert.StartsWith("Letzte durchführung: ", File.ReadAllText(lauf.Ordner & "\1.usbgm"))
        End Using
    End Sub

    <Fact>
    Public Sub Messung_UnbeaufsichtigtMitAuftragsdatei()
        Using lauf As New Lauf(Lauf.Testdatei)
            Dim auftrag As String = "C:\programme\DordaDex-Produkte\USB-GeschwindigkeitMesser\messung.usbgm"
            ' The job names drive E before the comma, followed by the program folder with a
            ' trailing slash.
            File.WriteAllText(auftrag, "E," & lauf.Ordner & "/")
            ' The boxes stay open, so the run must finish without anyone clicking.
            lauf.Schliessen = False
            ' Run starts the program as the exe would and returns once Form1 has closed.
            USB_GeschwindigkeitMesser.My.MyProject.Application.Run({})
            Dim form = USB_GeschwindigkeitMesser.My.MyProject.Forms.m_Form1

            Assert.True(form.IsDisposed)
            ' "Auto." marks an unattended run, where a start by hand shows "Benutzer".
            Assert.Equal("Auto.", form.Label12.Text)
            Dim rate As String = Regex.Match(form.TextBox1.Text, "Schreibgeschwindigkeit: (\S+) MegaBytes").Groups(1).Value
            Assert.NotEmpty(rate)
            ' Ergebnis.usbgm holds only the write rate, after an optional byte order mark.
            Assert.Equal(rate, File.ReadAllText("Ergebnis.usbgm").TrimStart(ChrW(&HFEFF)))
            ' The job file is removed once it has been carried out.
            Assert.False(File.Exists(auftrag))
            ' The start notice is the only message in an unattended run.
            Assert.StartsWith("BITTE SCHLIEßEN SIE ALLE ANDEREN PROGRAMME", lauf.Meldungen.Single())
        End Using
    End Sub

    <Fact>
    Public Sub Ergebnis_RateUndWertungAusDenSummen()
        Using lauf As New Lauf(Lauf.Testdatei)
            Dim form = lauf.Starten()
            form.ComboBox1.Text = "E"
            form.Label23.Text = "134217728"
            form.TrackBar1.Value = 1
            ' With two passes the rate is 18014.4 / ticks.
            Dim auswerten = Function(schreiben As String, lesen As String) As String
                                form.Label20.Text = schreiben
                                form.Label19.Text = lesen
                                form.Label8.Text = "fertig"
                                form.Timer1.Enabled = True
                                ' Timer1 turns "fertig" into the result text and then sets Label8
                                ' to "aus".
                                Assert.True(lauf.Warten(Function() form.Label8.Text = "aus"))
                                Return form.TextBox1.Text
                            End Function

            Dim ergebnis As String = auswerten("2000", "2000")
            ' For a write total of 2000, 18014.4 / 2000 gives about 9.007 MB/s. At that rate 1000
            ' MB take about 111 seconds, which is 1.8503 minutes. The same total of 2000 rates
            ' writing as very bad but reading only as bad.
            Assert.Matches("Schreibgeschwindigkeit: 9[.,]0071\d* MegaBytes", ergebnis)
            Assert.Matches("1 GB = 1[.,]8503\d* Minute", ergebnis)
            Assert.Contains("Schreibgeschwindigkeit: Sehr Schlecht! (-)" & vbCrLf & "Lesegeschwindigkeit: Schlecht!", ergebnis)
            Assert.Equal("2", form.Label21.Text)
            Assert.True(form.Button1.Enabled)
            ' A write total of 90 gives about 200 MB/s, and a read total of 56 gives about 322
            ' MB/s.
            Assert.Contains("Schreibgeschwindigkeit: Super Ultra (****)" & vbCrLf & "Lesegeschwindigkeit: Sehr gut!(**)" & vbCrLf, auswerten("90", "56"))
            ' A write total of 100 gives about 180 MB/s, one grade below 200. A read total of 6
            ' gives about 3000 MB/s.
            Assert.Contains("Schreibgeschwindigkeit: Ultra! (***)" & vbCrLf & "Lesegeschwindigkeit: Super Ultra (****)", auswerten("100", "6"))
        End Using
    End Sub

    <Fact>
    Public Sub Starten_ZuWenigSpeicherplatz()
        Using lauf As New Lauf(Lauf.Testdatei)
            Dim form = lauf.Starten()
            form.ComboBox1.SelectedItem = "E"
            ' No drive has this much free space, so the start must be refused.
            form.Label23.Text = Long.MaxValue.ToString()
            form.Button1.PerformClick()

            Assert.True(lauf.Warten(Function() lauf.Meldungen.Count = 2))
            Assert.StartsWith("Auf Laufwert E ist nicht genügend Speicherplatz(", lauf.Meldungen(1))
            Assert.False(form.Timer1.Enabled)
            ' Nothing started, so the controls that a run would lock stay usable.
            Assert.True(form.Button1.Enabled And form.ComboBox1.Enabled And form.TrackBar1.Enabled)
        End Using
    End Sub
End Class
