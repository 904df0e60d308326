''' <summary>
''' Measures a drive's write and read speed by running two helper executables through a
''' tick-counting state machine, then turns the tick totals into rated MB/s figures. On load it
''' writes an info file, stops any leftover helpers, extracts fresh copies from resources, and makes
''' sure a test file "1.txt" of just over 100,000,000 bytes exists in the working directory. It then
''' looks for a job file that starts an unattended run. Label controls hold the shared state: Label8
''' is the phase, Label10/Label15 count write/read ticks, Label20/Label19 sum them over passes,
''' Label21 counts passes left, Label23 holds the test file size, and Label12 marks "Auto." or
''' "Benutzer" mode. Timer1 advances the phases and Timer2/Timer3 count while a helper runs; each
''' phase ends when 2.usbgm appears beside the application.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Shows the version, then runs the whole startup sequence in laden; when a job file is
    ''' present, that sequence can start the measurement before the form is first shown.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label5.Text = My.Application.Info.Version.ToString
        laden()
    End Sub

    ''' <summary>
    ''' The order matters: helpers are stopped before their files are rewritten, and the test file
    ''' must exist before starten compares its size with the drive's free space.
    ''' </summary>
    Sub laden()
        Try
            ' The Then branch is empty on purpose, so the folder is only created when it is
            ' missing.
            If My.Computer.FileSystem.DirectoryExists("C:\programme\DordaDex-Produkte\USB-GeschwindigkeitMesser") Then
            Else
                My.Computer.FileSystem.CreateDirectory("C:\programme\DordaDex-Produkte\USB-GeschwindigkeitMesser")
            End If

            Dim schreibe As System.IO.StreamWriter

            ' False overwrites VN.txt on every start. Any failure in this block only shows the
            ' message box, and startup carries on.
            schreibe = My.Computer.FileSystem.OpenTextFileWriter("C:\programme\DordaDex-Produkte\USB-GeschwindigkeitMesser\VN.txt", False)
            schreibe.WriteLine(My.Application.Info.DirectoryPath)
            schreibe.WriteLine(My.Application.Info.CompanyName)
            schreibe.WriteLine(My.Application.Info.CompanyName)
            schreibe.WriteLine(My.Application.Info.Version)
            schreibe.WriteLine(Label5.Text)
            schreibe.Close()
        Catch ex As Exception
            MsgBox("Add Erorr" & vbNewLine & "Consult your dealer: support@hersteller.example", MsgBoxStyle.Critical)
        End Try

        ' A running helper would hold its executable open, so both helpers are stopped before
        ' WriteAllBytes replaces the files. Each write swallows its own failure, so an existing
        ' older copy stays in place and is what Shell later launches.
        Call prgbeenden()

        Try
            Try
                ' The relative path writes into the current directory, and Shell later launches
                ' the helpers by the same relative names, so both steps depend on that directory
                ' being unchanged.
                System.IO.File.WriteAllBytes("USB-GeschwindigkeitMesserK.exe", My.Resources.USB_GeschwindigkeitMesserK)
            Catch ex As Exception
            End Try
            Try
                System.IO.File.WriteAllBytes("USB-GeschwindigkeitMesserKL.exe", My.Resources.USB_GeschwindigkeitMesserKL)
            Catch ex As Exception
            End Try

            Try

                ' An existing file of at most 99,000,000 bytes is treated as incomplete: it is
                ' deleted and the form closes, so the next start rebuilds it. A larger file, such
                ' as the 134,217,728 bytes built below, is kept as it is.
                If My.Computer.FileSystem.FileExists("1.txt") Then

                    Dim laenge As Object
                    Dim info As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo("1.txt")
                    laenge = info.Length
                    If laenge <= 99000000 Then
                        Try
                            My.Computer.FileSystem.DeleteFile("1.txt", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                            MsgBox("Bitte starten Sie das Programm erneut!", MsgBoxStyle.Exclamation)
                            Me.Close()
                        Catch ex As Exception
                        End Try
                    End If
                Else

                    ' Starting from one byte "X", each pass appends the whole current content, so
                    ' the size doubles: 1, 2, 4 and so on. 2^26 = 67,108,864 still passes the
                    ' check, and the loop stops after 27 appends at 2^27 = 134,217,728 bytes, the
                    ' first power of two above 100,000,000.
                    My.Computer.FileSystem.WriteAllText("1.txt", "X", False)
                    Dim laenge As Object = "0"
                    Dim inhalt As Object = ""
                    While laenge <= 100000000
                        inhalt = My.Computer.FileSystem.ReadAllText("1.txt")
                        My.Computer.FileSystem.WriteAllText("1.txt", inhalt, True)
                        Dim info As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo("1.txt")
                        laenge = info.Length
                    End While

                    MsgBox("File erstellt!", MsgBoxStyle.Information)

                End If

                ' Label23 becomes the size that starten compares with free space and that the rate
                ' formula divides by 1,000,000. If anything above throws, Label23 keeps its
                ' earlier text.
                Dim infon As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo("1.txt")
                Label23.Text = infon.Length
            Catch ex As Exception

            End Try

            ' A leftover 2.usbgm would end the first write phase at once, so it is removed here
            ' and again in starten.
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\2.usbgm") Then
                My.Computer.FileSystem.DeleteFile(My.Application.Info.DirectoryPath & "\2.usbgm", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            End If

            ' The job file holds "drive,folder". The form is disabled for the whole unattended
            ' run, and Label12 switches every error handler that checks it into closing the form
            ' instead of showing messages.
            If My.Computer.FileSystem.FileExists("C:\programme\DordaDex-Produkte\USB-GeschwindigkeitMesser\messung.usbgm") Then
                Me.Enabled = False
                Dim stelle As Object = 0
                Dim zeichen As Object = ""
                Dim laufwerk As Object = ""
                Dim ordner As Object = ""
                Dim teil As Object = 0
                TextBox1.Text = My.Computer.FileSystem.ReadAllText("C:\programme\DordaDex-Produkte\USB-GeschwindigkeitMesser\messung.usbgm")
                Label12.Text = "Auto."
                ' Characters before the first comma go to laufwerk and the rest to ordner, with
                ' every comma dropped. For example, "E,D:\out\" gives laufwerk "E" and ordner
                ' "D:\out\". An empty file leaves both parts empty.
                While stelle <> TextBox1.TextLength
                    zeichen = TextBox1.Text(stelle)
                    If zeichen = "," Then
                        teil = 1
                    Else
                        If teil = 0 Then
                            laufwerk = laufwerk & zeichen
                        Else
                            ordner = ordner & zeichen
                        End If

                    End If
                    stelle = stelle + 1
                End While

                ' Label13 is later joined directly to "Ergebnis.usbgm" with no separator added, so
                ' the folder part has to end in a backslash.
                Label13.Text = ordner

                ' laufwerk is used as a single drive letter before ":\". If that drive is missing,
                ' the form closes without any message.
                If My.Computer.FileSystem.DirectoryExists(laufwerk & ":\") Then
                    ComboBox1.Text = laufwerk
                    Call starten()
                Else
                    Me.Close()
                End If
            Else
                Label12.Text = "Benutzer"
            End If
            ' This warning appears in both modes, including after an unattended run has already
            ' been started by the call above.
            MsgBox("BITTE SCHLIEßEN SIE ALLE ANDEREN PROGRAMME, " & vbNewLine & "DA DIESE MÖGLICHERWEISE DEN MESSVORGANG BEEINFLUSSEN!", MsgBoxStyle.Exclamation)
        Catch z As Exception
            If Label12.Text = "Auto." Then
                Me.Close()
            Else
                MsgBox(z.Message, MsgBoxStyle.Critical)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Scans every process twice, once per helper name, comparing in upper case. ProcessName has no
    ''' ".exe", so it is matched against the bare name. A failure partway through ends that scan
    ''' silently but still lets the second scan run. It is used both at startup and on abort.
    ''' </summary>
    Sub prgbeenden()
        Try

            Dim Prozess() As System.Diagnostics.Process = System.Diagnostics.Process.GetProcesses

            Dim i As Integer
            For i = 0 To Prozess.Length - 1

                If UCase(Prozess(i).ProcessName) = UCase("USB-GeschwindigkeitMesserK") Then
                    Prozess(i).Kill()
                End If

            Next
        Catch
        End Try

        Try

            Dim Prozess() As System.Diagnostics.Process = System.Diagnostics.Process.GetProcesses

            Dim i As Integer
            For i = 0 To Prozess.Length - 1

                If UCase(Prozess(i).ProcessName) = UCase("USB-GeschwindigkeitMesserKL") Then
                    Prozess(i).Kill()
                End If

            Next
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Only reports a drive letter with no root directory. The actual check before a run happens
    ''' again in starten.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If My.Computer.FileSystem.DirectoryExists(ComboBox1.Text & ":\") Then

        Else
            If Label12.Text = "Auto." Then
                Me.Close()
            Else
                MsgBox("Laufwert " & ComboBox1.Text & " ist nicht vorhanden!", MsgBoxStyle.Exclamation)
            End If

        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call starten()
    End Sub

    ''' <summary>
    ''' Starting a run requires the drive's free space to be strictly greater than Label23. The
    ''' late-bound comparison converts the label text to a number. Label21 gets the pass count, so
    ''' trackbar value 2 means 3 passes.
    ''' </summary>
    Sub starten()

        Try
            Label21.Text = TrackBar1.Value + 1
            Dim drv As System.IO.DriveInfo = My.Computer.FileSystem.GetDriveInfo(ComboBox1.Text & ":\")
            Dim freeSpace As Object = drv.TotalFreeSpace
            If freeSpace > Label23.Text Then
                If My.Computer.FileSystem.DirectoryExists(ComboBox1.Text & ":\") Then

                    ' Both sums are zeroed so totals from an earlier run are not carried into this
                    ' one.
                    Label20.Text = 0
                    Label19.Text = 0
                    Try
                        My.Computer.FileSystem.DeleteFile(My.Application.Info.DirectoryPath & "\2.usbgm", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                    Catch ex As Exception
                    End Try
                    ' The pass count, drive and start button stay locked during the run. Only the
                    ' "fertig" branch of Timer1_Tick unlocks them again.
                    TrackBar1.Enabled = False
                    ComboBox1.Enabled = False
                    Button1.Enabled = False
                    Timer1.Enabled = True
                Else
                    MsgBox("Laufwert " & ComboBox1.Text & " ist nicht vorhanden!", MsgBoxStyle.Critical)

                End If
            Else
                MsgBox("Auf Laufwert " & ComboBox1.Text & " ist nicht genügend Speicherplatz(" & Label23.Text & " Bytes) vorhanden um den Test durchzuführen!", MsgBoxStyle.Exclamation)
            End If

        Catch z As Exception
            If Label12.Text = "Auto." Then
                Me.Close()
            Else
                MsgBox(z.Message, MsgBoxStyle.Critical)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Each tick advances at most one phase: "aus" starts a write pass, "schreiben..." waits for
    ''' the write to end, "lesen..." waits for the read, and "fertig" computes and reports the
    ''' results.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' This is the timeout: once either counter reaches 300000 ticks, that counter's timer
            ' and Timer1 stop and both counters reset. The run ends there with no result and no
            ' message.
            If Label10.Text >= 300000 Then
                Timer2.Enabled = False
                Label8.Text = "aus"
                Timer1.Stop()
                Label10.Text = 0
                Label15.Text = 0
                Exit Sub
            End If
            If Label15.Text >= 300000 Then
                Timer3.Enabled = False
                Label8.Text = "aus"
                Timer1.Stop()
                Label10.Text = 0
                Label15.Text = 0
                Exit Sub
            End If

            ' This starts one write pass. The previous pass's test file on the target drive is
            ' removed (a missing file is ignored), and 1.usbgm is given the target path before the
            ' write helper is launched minimized. Timer2 then counts ticks into Label10.
            If Label8.Text = "aus" Then
                Try
                    My.Computer.FileSystem.DeleteFile(ComboBox1.Text & ":\1.usbgm", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                Catch ex As Exception
                End Try

                My.Computer.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\1.usbgm", ComboBox1.Text & ":\1.usbgm,", False)
                ' Form2 is shown at the start of every pass but closed only after the last one.
                Form2.Show()
                Label10.Text = 0
                Shell("USB-GeschwindigkeitMesserK.exe", AppWinStyle.MinimizedFocus)
                Timer2.Enabled = True
                Label8.Text = "schreiben..."
            ElseIf Label8.Text = "schreiben..." Then

                ' The write phase ends when 2.usbgm appears. It is deleted before the read helper
                ' starts so that the read phase waits for a fresh marker. 1.usbgm is rewritten
                ' with the same target.
                If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\2.usbgm") Then
                    Timer2.Stop()
                    Timer2.Enabled = False
                    My.Computer.FileSystem.DeleteFile(My.Application.Info.DirectoryPath & "\2.usbgm", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                    My.Computer.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\1.usbgm", ComboBox1.Text & ":\1.usbgm,", False)
                    Label15.Text = 0
                    Shell("USB-GeschwindigkeitMesserKL.exe", AppWinStyle.MinimizedFocus)
                    Timer3.Enabled = True
                    Label8.Text = "lesen..."

                End If

            ElseIf Label8.Text = "lesen..." Then

                ' When the read phase ends, both the target test file and the marker are deleted.
                ' This pass's ticks are then added to the sums in either branch.
                If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\2.usbgm") Then
                    Timer3.Stop()
                    Timer3.Enabled = False
                    My.Computer.FileSystem.DeleteFile(ComboBox1.Text & ":\1.usbgm", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                    My.Computer.FileSystem.DeleteFile(My.Application.Info.DirectoryPath & "\2.usbgm", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                    ' Label21 counts down passes. With 3 passes it goes 3→2→1; at 1 the phase
                    ' becomes "fertig", otherwise it drops by one and returns to "aus" for another
                    ' write.
                    If Label21.Text = 1 Then
                        Dim schreibsumme As Long
                        Dim lesesumme As Long
                        ' The counters are held as label text, and the Long declarations convert
                        ' them before adding.
                        Dim schreibticks As Long = Label10.Text
                        Dim leseticks As Long = Label15.Text
                        schreibsumme = Label20.Text
                        lesesumme = Label19.Text
                        schreibsumme = schreibsumme + schreibticks
                        lesesumme = lesesumme + leseticks

                        Label20.Text = schreibsumme
                        Label19.Text = lesesumme
                        Form2.Close()
                        Label8.Text = "fertig"
                    Else
                        Dim schreibsumme As Long
                        Dim lesesumme As Long
                        Dim schreibticks As Long = Label10.Text
                        Dim leseticks As Long = Label15.Text
                        schreibsumme = Label20.Text
                        lesesumme = Label19.Text
                        schreibsumme = schreibsumme + schreibticks
                        lesesumme = lesesumme + leseticks

                        Label20.Text = schreibsumme
                        Label19.Text = lesesumme
                        Label8.Text = "aus"
                        Label21.Text = Label21.Text - 1
                    End If
                End If
            ElseIf Label8.Text = "fertig" Then
                Timer1.Enabled = False
                Label8.Text = "aus"

                Dim megabyte As Object = Label23.Text / 1000000
                ' Write rate from the tick totals. megabyte is the file size in decimal megabytes;
                ' it is scaled by the pass count, divided by the ticks, multiplied by megabyte again
                ' and halved. Example: 134,217,728 bytes, 2 passes and 2000 ticks give (134.22 × 2 /
                ' 2000) × 134.22 / 2 ≈ 9.0.
                Dim schreibrate As Object = ((((megabyte * (TrackBar1.Value + 1)) / Label20.Text) * megabyte) / 2)
                ' This gives the minutes for 1000 decimal megabytes at the write rate. For
                ' example, a rate of 9.0 gives 1000 / 540 ≈ 1.85 minutes, and the result text
                ' multiplies this by 36 for the Blu-ray line.
                Dim minuten As Object = 1000 / (schreibrate * 60)
                Dim leserate As Object
                Dim schreibwertung As Object = 0

                ' Each test from 180 down to 125 stops below the threshold before it, and each later
                ' test overwrites the one before, so the last test that matches decides the rating.
                If schreibrate >= 200 Then
                    schreibwertung = "Super Ultra (****)"
                End If
                If schreibrate >= 180 AndAlso schreibrate < 200 Then
                    schreibwertung = "Ultra! (***)"
                End If
                If schreibrate >= 170 AndAlso schreibrate < 180 Then
                    schreibwertung = "Ultra! (**)"
                End If
                If schreibrate >= 150 AndAlso schreibrate < 170 Then
                    schreibwertung = "Ultra! (*)"
                End If
                If schreibrate >= 140 AndAlso schreibrate < 150 Then
                    schreibwertung = "Sehr gut!(****)"
                End If
                If schreibrate >= 125 AndAlso schreibrate < 140 Then
                    schreibwertung = "Sehr gut!(***)"
                End If
                ' A rate of exactly 125 first matches the range above, and then this test
                ' overwrites it, so 125 ends up rated "Sehr gut!(**)".
                If schreibrate <= 125 Then
                    schreibwertung = "Sehr gut!(**)"
                End If
                If schreibrate <= 115 Then
                    schreibwertung = "Sehr gut!(*)"
                End If
                If schreibrate <= 100 Then
                    schreibwertung = "Gut!(***)"
                End If
                If schreibrate <= 50 Then
                    schreibwertung = "Gut!(**)"
                End If
                If schreibrate <= 40 Then
                    schreibwertung = "Gut!(*)"
                End If
                If schreibrate <= 30 Then
                    schreibwertung = "Mittelmäßig"
                End If
                If schreibrate <= 20 Then
                    schreibwertung = "Schlecht!"
                End If
                If schreibrate <= 10 Then
                    schreibwertung = "Sehr Schlecht! (-)"
                End If
                If schreibrate <= 5 Then
                    schreibwertung = "Sehr Schlecht! (--)"
                End If
                If schreibrate <= 3 Then
                    schreibwertung = "Sehr Schlecht! (---)"
                End If


                ' The read rate uses the write formula with the read sum. For example, 134,217,728
                ' bytes, 2 passes and 200 read ticks give (134.22 × 2 / 200) × 134.22 / 2 ≈ 90.07,
                ' which the rating below turns into "Gut!(***)".
                leserate = ((((megabyte * (TrackBar1.Value + 1)) / Label19.Text) * megabyte) / 2)
                Dim lesewertung As Object = 0

                ' Like the write rating, the last matching test wins. A read rate of exactly 350
                ' falls through to "Sehr gut!(**)".
                If leserate >= 3000 Then
                    lesewertung = "Super Ultra (****)"
                End If
                If leserate >= 2500 AndAlso leserate < 3000 Then
                    lesewertung = "Ultra! (***)"
                End If
                If leserate >= 1800 AndAlso leserate < 2500 Then
                    lesewertung = "Ultra! (**)"
                End If
                If leserate >= 1000 AndAlso leserate < 1800 Then
                    lesewertung = "Ultra! (*)"
                End If
                If leserate >= 500 AndAlso leserate < 1000 Then
                    lesewertung = "Sehr gut!(****)"
                End If
                If leserate >= 350 AndAlso leserate < 500 Then
                    lesewertung = "Sehr gut!(***)"
                End If
                If leserate <= 350 Then
                    lesewertung = "Sehr gut!(**)"
                End If
                If leserate <= 200 Then
                    lesewertung = "Sehr gut!(*)"
                End If
                If leserate <= 100 Then
                    lesewertung = "Gut!(***)"
                End If
                If leserate <= 60 Then
                    lesewertung = "Gut!(**)"
                End If
                If leserate <= 50 Then
                    lesewertung = "Gut!(*)"
                End If
                If leserate <= 45 Then
                    lesewertung = "Mittelmäßig"
                End If
                If leserate <= 10 Then
                    lesewertung = "Schlecht!"
                End If
                If leserate <= 6 Then
                    lesewertung = "Sehr Schlecht! (-)"
                End If
                If leserate <= 5 Then
                    lesewertung = "Sehr Schlecht! (--)"
                End If
                If leserate <= 3 Then
                    lesewertung = "Sehr Schlecht! (---)"
                End If
                ' This check runs after both ratings are set, so a write rate of 1 or less
                ' replaces whatever write rating was chosen above.
                If schreibrate <= 1 Then
                    schreibwertung = "Sehr sehr Schlecht!" & vbNewLine & "Wir empfehlen sich einen neuen USB Stick zu kaufen oder " & vbNewLine & "einen neuen Computer zu kaufen!"
                End If
                ' The pass counter is restored so the next run starts with the full number of
                ' passes.
                Label21.Text = TrackBar1.Value + 1
                ' The photo and song times are the size divided by the write rate and then
                ' doubled. At a rate of 9.0, one 4 MB photo shows about 0.89 seconds.
                Dim ergebnis As Object = "Die Übertragungsrate auf dem Laufwerk " & ComboBox1.Text & " beträgt," & vbNewLine _
                    & vbNewLine & "Schreibgeschwindigkeit: " & schreibrate & " MegaBytes/Sekunde. " & vbNewLine & "Lesegschwindigkeit:         " & leserate & "MegaBytes/Sekunde. " _
                    & vbNewLine & vbNewLine & "Vergleich zur Schreibgeschwindigkeit: " & vbNewLine & "1 Foto(4MB) = " & (4 / schreibrate) * 2 & " Sekunde/n" & vbNewLine & "1 Song(3MB) = " & (3 / schreibrate) * 2 & " Sekunde/n" _
                    & vbNewLine & "1 GB = " & minuten & " Minute/n" & vbNewLine & "1 Blueray(36GB) = " & minuten * 36 & " Minute/n" & vbNewLine & vbNewLine & "Wertung des USBs: " & vbNewLine & "Schreibgeschwindigkeit: " & schreibwertung & vbNewLine & "Lesegeschwindigkeit: " & lesewertung & vbNewLine & vbNewLine & vbNewLine & "Vielen Dank, dass Sie USB-GeschwindigkeitMesser von DordaDex-Produkte nutzen." & vbNewLine & "www.hersteller.example"
                TextBox1.Text = ergebnis
                ' After every completed run, 1.usbgm is overwritten with the time of the last run.
                My.Computer.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\1.usbgm", "Letzte durchführung: " & Now(), False)

                ' In unattended mode, only the write rate is saved into the job's folder. The job
                ' file is deleted so the next start runs in "Benutzer" mode, and then the form
                ' closes.
                If Label12.Text = "Auto." Then
                    My.Computer.FileSystem.WriteAllText(Label13.Text & "Ergebnis.usbgm", schreibrate, False)
                    My.Computer.FileSystem.DeleteFile("C:\programme\DordaDex-Produkte\USB-GeschwindigkeitMesser\messung.usbgm", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                    Me.Close()
                Else
                    MsgBox(ergebnis, MsgBoxStyle.Information)
                End If
                TrackBar1.Enabled = True
                ComboBox1.Enabled = True
                Button1.Enabled = True
            End If
        Catch EX As Exception
            ' Timer1 is stopped first so the same error does not repeat on every tick. In
            ' "Benutzer" mode, fehler then stops all timers, stops the helpers and closes the
            ' form.
            Timer1.Enabled = False
            If Label12.Text = "Auto." Then
                Me.Close()
            Else
                MsgBox(EX.Message, MsgBoxStyle.Critical)
                Call fehler()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Each tick adds one to the write counter held as label text, so the measured time is the
    ''' count of ticks rather than seconds. Any error closes the form in both modes, because the
    ''' Me.Close below runs after either branch.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Try
            Label10.Text = Label10.Text + 1
        Catch ex As Exception
            Timer2.Enabled = False
            If Label12.Text = "Auto." Then
                Me.Close()
            Else
                MsgBox(ex.Message, MsgBoxStyle.Critical)

            End If
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies whatever the text box holds, which after a run is the result text.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            My.Computer.Clipboard.SetText(TextBox1.Text)
        Catch ex As Exception
            If Label12.Text = "Auto." Then
                Me.Close()
            Else
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Saves the result text into the root of the tested drive, overwriting any earlier file there.
    ''' An error here shows a message even in unattended mode.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            My.Computer.FileSystem.WriteAllText(ComboBox1.Text & ":\USB-Bewertung--USB-GeschwindigkeitMesserVonDordaDex-Produkte.txt", TextBox1.Text, False)
            MsgBox("gespeichert!", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try
    End Sub

    ''' <summary>
    ''' Does the same as Timer2_Tick, but counts read ticks into Label15 while the read helper runs.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        Try
            Label15.Text = Label15.Text + 1
        Catch ex As Exception
            Timer3.Enabled = False
            If Label12.Text = "Auto." Then
                Me.Close()
            Else
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End If
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the displayed pass count at the slider value plus one, so a slider value of 0 still
    ''' means one pass.
    ''' </summary>
    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        Label21.Text = TrackBar1.Value + 1
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Call fehler()
    End Sub
    ''' <summary>
    ''' Aborts a run: the three timers are stopped before the helpers are stopped, so no tick can
    ''' launch a new helper. The form then closes, both from the error path in Timer1_Tick and from
    ''' the link.
    ''' </summary>
    Sub fehler()
        Try
            Timer1.Stop()
            Timer2.Stop()
            Timer3.Stop()

            Call prgbeenden()
            MsgBox("Fehlerunterbrechung!", MsgBoxStyle.Exclamation)
            Me.Close()

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

End Class
