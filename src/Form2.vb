' Converts a chosen MP4 with ffmpeg.exe from the application folder into a smaller MP4, an MP3 of
' its sound, an MP4 without audio, or an MP4 whose sound is replaced by an MP3. Each menu action
' first clears state with rese, then fills the shared path fields through APRI, APRI0 and Salva,
' and stops on an empty or identical path. Compression and MP3 extraction run on
' BackgroundWorker1, which turns ffmpeg's status text into percentages, and finale then shows the
' output size and reduction. Audio removal calls VideoTools directly, and audio replacement runs
' ffmpeg through an Async method.
Imports System.ComponentModel
Imports System.IO
Imports System.Text.RegularExpressions

Public Class Form2
    ''' <summary>
    ''' Shared between DoWork, which creates, disposes and clears it, and KillFFmpeg, which stops it
    ''' on cancel; it is Nothing whenever no compression or extraction is running.
    ''' </summary>
    Dim ffmpegProcess As Process = Nothing
    ''' <summary>
    ''' filei, fileo and fmp hold the source video, output and MP3 paths; each action empties them
    ''' first, so an empty string after a dialog means the user cancelled it.
    ''' </summary>
    Dim filei As String
    Dim fileo As String
    Dim fmp As String
    Dim cartellaApp As String
    ''' <summary>
    ''' 0 selects MP4 output and 1 selects MP3 output, both for Salva's filter and for DoWork's
    ''' ffmpeg arguments.
    ''' </summary>
    Dim tipoUscita As Integer
    ''' <summary>
    ''' Quality number pasted after -crf as text; for example the default "30" yields "-crf 30".
    ''' </summary>
    Dim valore As String
    ''' <summary>
    ''' Built by GetVideoDuration on the worker thread and copied into Label13 on each progress
    ''' report.
    ''' </summary>
    Dim tempi As String
    ''' <summary>
    ''' True from Load onward, which makes FormClosing refuse to close; only the two exit handlers
    ''' set it to False just before calling Close.
    ''' </summary>
    Dim chiudo0 As Boolean
    ''' <summary>
    ''' METTI_AUDIO stores its ffmpeg path and three file paths here; RecuperaDurataVideo reads the
    ''' ffmpeg path and the code after the Await reads the output path.
    ''' </summary>
    Dim videoPathGlobal As String = ""
    Dim audioPathGlobal As String = ""
    Dim outputPathGlobal As String = ""
    Dim ffmpegPathGlobal As String = ""
    Dim totaleSecondiVideo As Double = 0


    ''' <summary>
    ''' Runs a compression in this order: clear the form, ask for the source, ask for the
    ''' destination, and only when both are valid and different start BackgroundWorker1, whose
    ''' DoWork reads filei, fileo, tipoUscita and valore.
    ''' </summary>
    Private Sub ela_compress()
        'ELABORA
        filei = ""
        fileo = ""
        fmp = ""
        ' rese runs before Label10 and tipoUscita are set, because it blanks Label10 and puts
        ' tipoUscita back to 0.
        rese()
        INFOToolStripMenuItem.Enabled = False
        Label10.Text = "Video MP4 - Compresso"
        tipoUscita = 0
        MessageBox.Show("Scegliere Video originale MP4 da comprimere...")
        'apro
        APRI()
        ' APRI leaves filei empty when its dialog is cancelled, which ends the operation here.
        If filei = "" Then
            MessageBox.Show("File non valido! operazione ANNULLATA!")
            Call rese()
            Exit Sub
        End If
        'salvo
        MessageBox.Show("Salva Video MP4 cpmpresso...")
        Salva()
        If fileo = "" Then
            MessageBox.Show("File non valido! operazione ANNULLATA!")
            Call rese()
            Exit Sub
        End If
        ' Equal paths are refused so that ffmpeg is not asked to write over the file it is
        ' reading.
        If filei = fileo Then
            MessageBox.Show("File non validi perchè coincidenti! operazione ANNULLATA!")
            Call rese()
            Exit Sub
        End If
        Label13.Text = ""
        ' The menu that starts new runs is disabled, so RunWorkerAsync is not called again while
        ' the worker is busy, which BackgroundWorker would reject with an exception.
        Button2.Enabled = False
        OperazioneToolStripMenuItem.Enabled = False
        ButtonCancel.Enabled = True
        ProgressBar1.Value = 0
        NumericUpDown1.Enabled = False

        ' Both flags must be on before the worker starts: ReportProgress and CancelAsync throw on
        ' a BackgroundWorker that lacks them.
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        BackgroundWorker1.RunWorkerAsync()

    End Sub


    ''' <summary>
    ''' Shows an MP4 open dialog; on OK it stores the path in filei and writes the size in MB to
    ''' Label4, which finale later parses back as the original size.
    ''' </summary>
    Private Sub APRI()
        Using dlgApri As OpenFileDialog = New OpenFileDialog()

            dlgApri.Title = "Seleziona VIDEO MP4"
            dlgApri.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            dlgApri.Filter = "File Video (*.mp4)|*.mp4"
            dlgApri.FilterIndex = 1
            dlgApri.RestoreDirectory = True

            If dlgApri.ShowDialog() = DialogResult.OK Then
                filei = dlgApri.FileName

                ' Recupera le dimensioni del file
                Dim infoFile As New FileInfo(filei)
                ' Dividing bytes by 1,048,576 gives megabytes; for example 15,728,640 bytes become
                ' 15, shown as "15".
                Dim dimensioneFile As Double = infoFile.Length / (1024 * 1024)

                Label4.Text = Math.Round(dimensioneFile, 2)
                Label6.Text = filei
            End If
        End Using
    End Sub
    ''' <summary>
    ''' Asks for the output path with a filter chosen by tipoUscita, .mp4 for 0 and .mp3 otherwise;
    ''' on cancel fileo keeps the empty value the caller set, which the caller treats as abort.
    ''' </summary>
    Private Sub Salva()
        ' Istanzia un nuovo SaveFileDialog
        Using dlgSalva As New SaveFileDialog()

            If tipoUscita = 0 Then
                'VIDEO salvo

                ' Imposta le proprietà del dialogo di salvataggio del file
                dlgSalva.Title = "Salva mp4 compresso"
                dlgSalva.Filter = "File video (*mp4)|*.mp4"
                dlgSalva.FilterIndex = 1
                dlgSalva.RestoreDirectory = True
            Else
                'AUDIO salvo
                ' Imposta le proprietà del dialogo di salvataggio del file
                dlgSalva.Title = "Salva mp4 compresso"
                dlgSalva.Filter = "File video (*mp3)|*.mp3"
                dlgSalva.FilterIndex = 1
                dlgSalva.RestoreDirectory = True
            End If

            ' Mostra il dialogo e verifica se l'utente ha selezionato "Salva"
            If dlgSalva.ShowDialog() = DialogResult.OK Then
                Try
                    ' Ottieni il nome-percorso del file selezionato
                    fileo = dlgSalva.FileName
                    Label7.Text = fileo
                Catch ex As Exception
                    MessageBox.Show("Errore durante il salvataggio: " & ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Called after a successful run: reads the output size from disk into Label5, re-enables the
    ''' controls, and computes the reduction from the two size labels. Example: Label4 "50" and
    ''' Label5 "12.5" give (50 − 12.5) / 50 × 100 = 75, shown as "75.00%".
    ''' </summary>
    Private Sub finale()
        'dimensione file audio/video
        Dim infoFile As New FileInfo(fileo)
        Dim dimensioneFile As Double = infoFile.Length / (1024 * 1024)
        Label5.Text = Math.Round(dimensioneFile, 2)

        ProgressBar1.Value = 0
        OperazioneToolStripMenuItem.Enabled = True
        NumericUpDown1.Enabled = True
        ButtonCancel.Enabled = False
        Label1.Text = "....."

        Button2.Enabled = True
        ' Both sizes are read back from label text, so the percentage uses values already rounded
        ' to two decimals.
        Dim dimensioneOriginale = CDbl(Label4.Text)
        Dim dimensioneNuova = CDbl(Label5.Text)
        Dim riduzione As Double = dimensioneOriginale - dimensioneNuova
        riduzione = riduzione / dimensioneOriginale
        riduzione = riduzione * 100.0
        Dim percentuale As String = riduzione.ToString("F2")
        Label9.Text = percentuale + "%"
        VisualizzaToolStripMenuItem.Enabled = True
        INFOToolStripMenuItem.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs on the worker thread: measures the source duration, builds the ffmpeg command for
    ''' tipoUscita, starts ffmpeg, and reads its error stream line by line, turning each "time="
    ''' stamp into a percentage until the stream ends or a cancel is requested.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)

        ' cartellaApp ends with "\" (set in Load), so ffmpeg.exe is expected in the application
        ' folder.
        Dim ffmpegPath As String = cartellaApp & "ffmpeg.exe"
        Dim inputFile As String = filei
        Dim outputFile As String = fileo


        Dim duration As TimeSpan = GetVideoDuration(ffmpegPath, inputFile)
        ' GetVideoDuration returns zero when it finds no Duration line; one second is used instead
        ' so the percentage never divides by zero. With that fallback any stamp of 2 seconds or
        ' more would give 200 or more, which the cap below holds at 100.
        If duration.TotalSeconds = 0 Then duration = TimeSpan.FromSeconds(1)

        Dim arguments As String
        ' tipoUscita 0 produces a compressed MP4 and tipoUscita 1 produces an MP3. Salva reads the
        ' same flag to pick its file filter.
        If tipoUscita = 0 Then
            arguments = String.Format("-i ""{0}"" -vcodec libx264 -crf 30 -acodec aac -y ""{1}""", inputFile, outputFile)
            ' The quality is injected by replacing the "-crf 30" placeholder with valore, so a "30"
            ' in a file path stays as it is. valore is set to "30" in Load and changed in
            ' NumericUpDown1_ValueChanged, within the designer range of 23 to 45.
            arguments = Replace(arguments, "-crf 30", "-crf " & valore) ' sostituisco la qualità
        Else
            ' -vn drops the video stream and the MP3 is encoded at a fixed 128 kbit/s; valore
            ' plays no part in this command.
            arguments = String.Format("-i ""{0}"" -vn -acodec libmp3lame -b:a 128k ""{1}"" -y", inputFile, outputFile)
        End If


        ' UseShellExecute must be False for redirection to work. Standard input is redirected so
        ' KillFFmpeg can write "q" to it, and ffmpeg's status lines arrive on standard error.
        Dim startInfo As New ProcessStartInfo With {
            .FileName = ffmpegPath,
            .Arguments = arguments,
            .UseShellExecute = False,
            .CreateNoWindow = True,
            .RedirectStandardError = True, ' ffmpeg scrive il progresso su StandardError
            .RedirectStandardInput = True  ' Abilita l'input
        }


        ' Kept in the field rather than a local so KillFFmpeg, called from the cancel check below,
        ' reaches the same process.
        ffmpegProcess = New Process With {.StartInfo = startInfo}


        Try
            ffmpegProcess.Start()

            Using reader As StreamReader = ffmpegProcess.StandardError
                While Not reader.EndOfStream
                    ' Cancellation is only seen between lines, so a click on Cancel takes effect
                    ' when ffmpeg next writes to its error stream.
                    If worker.CancellationPending Then
                        ' Termina ffmpeg in modo pulito
                        KillFFmpeg()
                        e.Cancel = True
                        ' Exit Sub still runs the Finally block, which disposes the process and
                        ' clears the field.
                        Exit Sub
                    End If


                    Dim line As String = reader.ReadLine()


                    If line.Contains("time=") Then

                        ' Hours, minutes and whole seconds are used and the hundredths group is
                        ' dropped. Example: "time=00:01:30.45" against a 180-second duration gives
                        ' 90 / 180 × 100 = 50.
                        Dim matchTempo As Match = Regex.Match(line, "time=(\d{2}):(\d{2}):(\d{2})\.(\d{2})")
                        If matchTempo.Success Then
                            Dim hours As Integer = Integer.Parse(matchTempo.Groups(1).Value)
                            Dim minutes As Integer = Integer.Parse(matchTempo.Groups(2).Value)
                            Dim seconds As Integer = Integer.Parse(matchTempo.Groups(3).Value)
                            Dim currentTime As New TimeSpan(0, hours, minutes, seconds)

                            ' Calcola la percentuale di progresso
                            Dim progressPercentage As Integer = CInt((currentTime.TotalSeconds / duration.TotalSeconds) * 100)

                            ' Previeni valori superiori al 100%
                            If progressPercentage > 100 Then progressPercentage = 100

                            ' Segnala il progresso al thread principale
                            worker.ReportProgress(progressPercentage)
                        End If
                    End If
                End While
            End Using

            ' The error stream has been read to its end by now, so waiting cannot stall on a full
            ' pipe; the exit code is then checked.
            ffmpegProcess.WaitForExit()
            ' A damaged or unsupported input makes ffmpeg exit with an error and no usable output.
            If ffmpegProcess.ExitCode <> 0 Then Throw New Exception("ffmpeg è terminato con il codice " & ffmpegProcess.ExitCode)

        Catch ex As Exception
            ' The error reaches RunWorkerCompleted as e.Error, so finale() does not run.
            Throw New Exception("Errore durante la compressione: " & ex.Message)
        Finally
            ' Clearing the field after disposal turns any later KillFFmpeg call into a no-op.
            If ffmpegProcess IsNot Nothing Then
                ffmpegProcess.Dispose()
                ffmpegProcess = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Raised on the UI thread, so the controls can be set here; tempi is copied on every report
    ''' and shows the duration text once GetVideoDuration has built it.
    ''' </summary>
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged

        ProgressBar1.Value = e.ProgressPercentage
        Label1.Text = e.ProgressPercentage & "%"
        Label13.Text = tempi
    End Sub

    ''' <summary>
    ''' Re-enables the main controls, then branches: a cancel resets the whole form through rese, an
    ''' error only shows its message and keeps paths and labels as they are, and success fills the
    ''' bar and calls finale.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted


        ButtonCancel.Enabled = False
        OperazioneToolStripMenuItem.Enabled = True
        INFOToolStripMenuItem.Enabled = True
        Button2.Enabled = True

        If e.Cancelled Then
            rese()
            ProgressBar1.Value = 0

            MessageBox.Show("Compressione annullata dall'utente.", "Annullato", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf e.Error IsNot Nothing Then
            MessageBox.Show("Si è verificato un errore: " & e.Error.Message)
        Else
            ProgressBar1.Value = 100

            MessageBox.Show("Compressione completata con successo!", "Successo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            finale()
        End If
    End Sub
    ''' <summary>
    ''' Asks ffmpeg to stop by writing "q" to its standard input and kills it if it is still running
    ''' after one second. Any exception, for example from a process that ended in between, is
    ''' swallowed so DoWork can go on to mark the work as cancelled.
    ''' </summary>
    Private Sub KillFFmpeg()
        Try
            If ffmpegProcess IsNot Nothing AndAlso Not ffmpegProcess.HasExited Then
                ' Invia il comando 'q' all'input standard
                ffmpegProcess.StandardInput.WriteLine("q")

                ' Aspetta che il processo termini (massimo 1000 ms)
                If Not ffmpegProcess.WaitForExit(1000) Then
                    ffmpegProcess.Kill() ' Termina forzatamente il processo
                End If

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs ffmpeg with only an input, reads its whole error stream and parses the "Duration:
    ''' hh:mm:ss.cc" line into whole seconds, also building tempi. The exit code is not checked
    ''' because only the printed text is used; with no match it returns TimeSpan.Zero and leaves
    ''' tempi unchanged.
    ''' </summary>
    Private Function GetVideoDuration(ffmpegPath As String, filePath As String) As TimeSpan
        Dim duration As TimeSpan = TimeSpan.Zero
        Dim startInfo As New ProcessStartInfo With {
        .FileName = ffmpegPath,
        .Arguments = String.Format("-i ""{0}""", filePath),
        .UseShellExecute = False,
        .CreateNoWindow = True,
        .RedirectStandardError = True
        }

        Using proc As Process = Process.Start(startInfo)
            ' Reading all output before WaitForExit keeps ffmpeg from blocking on a full pipe.
            Dim output As String = proc.StandardError.ReadToEnd()
            proc.WaitForExit()

            Dim matchDurata As Match = Regex.Match(output, "Duration:\s(\d{2}):(\d{2}):(\d{2})\.(\d{2})")
            If matchDurata.Success Then
                Dim hours As Integer = Integer.Parse(matchDurata.Groups(1).Value)
                Dim minutes As Integer = Integer.Parse(matchDurata.Groups(2).Value)
                Dim seconds As Integer = Integer.Parse(matchDurata.Groups(3).Value)
                duration = New TimeSpan(0, hours, minutes, seconds)
                ' Str puts a leading space before non-negative numbers, so 0 h 3 min 5 s becomes
                ' "Tempo: 0: 3: 5".
                tempi = "Tempo:" & Str(hours) & ":" & Str(minutes) & ":" & Str(seconds)
            End If
        End Using

        Return duration
    End Function


    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        If BackgroundWorker1.IsBusy Then
            BackgroundWorker1.CancelAsync()
            ' CancelAsync only raises a flag. The worker stops on its next loop pass, and the UI is
            ' reset in RunWorkerCompleted, so the menu stays disabled while the worker is busy.
        End If
    End Sub


    ''' <summary>
    ''' Sets chiudo0 so a title-bar close is refused, fixes the folder that holds ffmpeg.exe with a
    ''' trailing backslash, and gives valore its default before any ValueChanged event.
    ''' </summary>
    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        chiudo0 = True
        cartellaApp = Application.StartupPath & "\"
        valore = "30"
        Me.Text = My.Application.Info.Title & " - " & String.Format("Versione {0}", My.Application.Info.Version.ToString)
    End Sub

    ''' <summary>
    ''' Follows the same steps as ela_compress but for MP3 output; the quality control is still
    ''' disabled during the run even though the MP3 command does not use valore.
    ''' </summary>
    Private Sub ela_audio()
        'audio

        filei = ""
        fileo = ""
        rese()
        INFOToolStripMenuItem.Enabled = False
        ' tipoUscita must be set after rese(), because rese() puts it back to 0.
        tipoUscita = 1
        Label10.Text = "Video MP4 - Audio MP3"
        MessageBox.Show("Scegliere Video originale MP4 da comprimere in formato AUDIO MP3...")
        'apro
        APRI()
        If filei = "" Then
            MessageBox.Show("File non valido! operazione ANNULLATA!")
            Call rese()
            Exit Sub
        End If
        'salvo
        MessageBox.Show("Salva Audio MP3 compresso...")
        Salva()
        If fileo = "" Then
            MessageBox.Show("File non valido! operazione ANNULLATA!")
            Call rese()
            Exit Sub
        End If
        If filei = fileo Then
            MessageBox.Show("File non validi perchè coincidenti! operazione ANNULLATA!")
            Call rese()
            Exit Sub
        End If

        OperazioneToolStripMenuItem.Enabled = False
        NumericUpDown1.Enabled = False
        ButtonCancel.Enabled = True
        ProgressBar1.Value = 0
        Label13.Text = "Tempo:"

        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        BackgroundWorker1.RunWorkerAsync()

    End Sub


    ''' <summary>
    ''' Clears paths and results back to the idle state.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        rese()
    End Sub
    ''' <summary>
    ''' This resets paths, mode and UI to the idle state. Callers that need tipoUscita other than 0
    ''' must set it after this call.
    ''' </summary>
    Private Sub rese()
        ' Playback is stopped before the paths are cleared, since NuovoFileToolStripMenuItem_Click
        ' may have pointed the player at fileo.
        AxWindowsMediaPlayer1.Ctlcontrols.stop()
        fileo = ""
        filei = ""
        fmp = ""
        tipoUscita = 0

        OperazioneToolStripMenuItem.Enabled = True
        NumericUpDown1.Enabled = True
        ProgressBar1.Value = 0
        ButtonCancel.Enabled = False
        Label1.Text = ""

        Label6.Text = ""
        Label7.Text = ""
        Label4.Text = ""
        Label5.Text = ""
        Label9.Text = "%"
        Label10.Text = ""
        Label13.Text = "Tempo:"
        VisualizzaToolStripMenuItem.Enabled = False
        INFOToolStripMenuItem.Enabled = True

    End Sub

    Private Sub ComprimereVideoMP4ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComprimereVideoMP4ToolStripMenuItem.Click
        ela_compress()
    End Sub


    Private Sub ComprimereVideoMP4InAudioMP3ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComprimereVideoMP4InAudioMP3ToolStripMenuItem.Click
        ela_audio()
    End Sub

    ''' <summary>
    ''' chiudo0 is cleared just before Close so FormClosing lets this close go through.
    ''' </summary>
    Private Sub EsciToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EsciToolStripMenuItem.Click
        rese()
        chiudo0 = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' The Decimal value is converted to text, so 28 becomes "28", ready to paste after -crf.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged
        valore = NumericUpDown1.Value
    End Sub


    Private Sub OriginaleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OriginaleToolStripMenuItem.Click
        esegui(filei)
    End Sub

    ''' <summary>
    ''' Plays the output in the player control; fileo is empty after rese or before any output has
    ''' been chosen.
    ''' </summary>
    Private Sub NuovoFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NuovoFileToolStripMenuItem.Click
        AxWindowsMediaPlayer1.URL = fileo
    End Sub

    Private Sub INFOToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles INFOToolStripMenuItem.Click
        AboutBox1.ShowDialog()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        rese()
        chiudo0 = False
        Me.Close()
    End Sub
    ''' <summary>
    ''' Any close while chiudo0 is True, including the title-bar button, is cancelled with a
    ''' message.
    ''' </summary>
    Private Sub Form2_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If chiudo0 = True Then
            MessageBox.Show("Usare l'apposito tasto!")
            e.Cancel = True
        End If
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        Call ela_audio_off()
    End Sub

    ''' <summary>
    ''' Removes the audio track by calling VideoTools.RimuoviAudioMp4 on the UI thread, so the
    ''' window waits with a wait cursor until the call returns; finale then reports the size
    ''' reduction against the source.
    ''' </summary>
    Private Sub ela_audio_off()
        'audio off
        filei = ""
        fileo = ""
        rese()
        INFOToolStripMenuItem.Enabled = False
        Label10.Text = "Video MP4"
        tipoUscita = 0
        MessageBox.Show("Scegliere Video originale MP4 ..")
        'apro
        APRI()
        If filei = "" Then
            MessageBox.Show("File non valido! operazione ANNULLATA!")
            Call rese()
            Exit Sub
        End If
        'salvo
        MessageBox.Show("Salva Video MP4 senza audio...")
        Salva()

        If fileo = "" Then
            MessageBox.Show("File non valido! operazione ANNULLATA!")
            Call rese()
            Exit Sub
        End If
        If filei = fileo Then
            MessageBox.Show("File non validi perchè coincidenti! operazione ANNULLATA!")
            Call rese()
            Exit Sub
        End If
        Label13.Text = ""
        Button2.Enabled = False
        OperazioneToolStripMenuItem.Enabled = False
        ButtonCancel.Enabled = True
        ProgressBar1.Value = 0
        NumericUpDown1.Enabled = False
        Try
            ' Modifica il cursore del mouse o mostra un'indicazione di caricamento
            Me.Cursor = Cursors.WaitCursor

            ' Chiama la funzione di rimozione audio
            VideoTools.RimuoviAudioMp4(filei, fileo)

            ' Ripristina il cursore del mouse
            Me.Cursor = Cursors.Default

            ButtonCancel.Enabled = False
            OperazioneToolStripMenuItem.Enabled = True
            INFOToolStripMenuItem.Enabled = True


            ' finale runs before the success message; if it throws, for example because FileInfo
            ' finds no output file, the Catch below shows that error instead.
            finale()
            MessageBox.Show("Audio rimosso con successo!", "Operazione Completata", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            ' Ripristina il cursore del mouse
            Me.Cursor = Cursors.Default
            ' The Catch restores the cursor and controls without calling finale, so the result
            ' labels keep their earlier values.
            ButtonCancel.Enabled = False
            OperazioneToolStripMenuItem.Enabled = True
            INFOToolStripMenuItem.Enabled = True
            Button2.Enabled = True

            MessageBox.Show($"Si è verificato un errore: {ex.Message}", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces a video's sound with an MP3: asks for the video, the MP3 and the output in that
    ''' order, stops on any cancelled dialog, then starts METTI_AUDIO.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        'MP4-MP3
        filei = ""
        fileo = ""
        fmp = ""
        rese()
        INFOToolStripMenuItem.Enabled = False
        Label10.Text = "Video MP4"
        tipoUscita = 0
        MessageBox.Show("Scegliere Video originale MP4 ..")
        'apro
        APRI()
        If filei = "" Then
            MessageBox.Show("File non valido! operazione ANNULLATA!")
            Call rese()
            Exit Sub
        End If
        'apro MP3
        MessageBox.Show("Scegliere traccia MP3 ..")
        ' APRI0 sets only fmp and touches no labels, so the chosen MP3 path is not shown on the
        ' form.
        APRI0()

        If fmp = "" Then
            MessageBox.Show("File non valido! operazione ANNULLATA!")
            Call rese()
            Exit Sub
        End If

        'salvo
        MessageBox.Show("Salva Video MP4 con audio...")
        Salva()
        'controllo
        If fileo = "" Then
            MessageBox.Show("File non valido! operazione ANNULLATA!")
            Call rese()
            Exit Sub
        End If
        If filei = fileo Or fmp = "" Then
            MessageBox.Show("File non validi perchè coincidenti! operazione ANNULLATA!")
            Call rese()
            Exit Sub
        End If

        Label13.Text = ""
        Button2.Enabled = False
        OperazioneToolStripMenuItem.Enabled = False
        ButtonCancel.Enabled = True
        NumericUpDown1.Enabled = False
        Try

            Me.Cursor = Cursors.WaitCursor
            Label10.Text = "Inserimento Audio"

            ' METTI_AUDIO is an Async Sub, so it returns here at its Await; the lines below
            ' re-enable the controls while ffmpeg is still running, and ffmpeg's result or error
            ' is reported inside METTI_AUDIO rather than by this Catch.
            Call METTI_AUDIO()

            ' Ripristina il cursore


            Me.Cursor = Cursors.Default
            ButtonCancel.Enabled = False
            OperazioneToolStripMenuItem.Enabled = True
            INFOToolStripMenuItem.Enabled = True
            VisualizzaToolStripMenuItem.Enabled = True
            Button2.Enabled = True

            ProgressBar2.Enabled = False


        Catch ex As Exception

            Me.Cursor = Cursors.Default

            ButtonCancel.Enabled = False
            OperazioneToolStripMenuItem.Enabled = True
            INFOToolStripMenuItem.Enabled = True
            VisualizzaToolStripMenuItem.Enabled = True

            ProgressBar2.Enabled = False

        End Try
    End Sub
    ''' <summary>
    ''' Works like APRI but for an MP3, storing the path only in fmp; a cancel leaves fmp empty,
    ''' which the caller treats as abort.
    ''' </summary>
    Private Sub APRI0()
        Using dlgApri As OpenFileDialog = New OpenFileDialog()

            dlgApri.Title = "Seleziona VIDEO MP3"
            dlgApri.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            dlgApri.Filter = "File Audio (*.mp3)|*.mp3"
            dlgApri.FilterIndex = 1
            dlgApri.RestoreDirectory = True

            If dlgApri.ShowDialog() = DialogResult.OK Then
                fmp = dlgApri.FileName
            End If
        End Using
    End Sub

    ' Metodo per recuperare la durata del video tramite FFmpeg
    Private Function RecuperaDurataVideo(video As String) As Double
        ' Runs ffmpegPathGlobal, which METTI_AUDIO sets, on the given file and converts the first
        ' Duration line to whole seconds. Example: "Duration: 01:02:03.50" gives 3600 + 120 + 3 =
        ' 3723; any exception or missing match gives 0.
        Try
            ' Usa FFmpeg per ottenere la durata del video
            Dim psi As New ProcessStartInfo() With {
                .FileName = ffmpegPathGlobal,
                .Arguments = $"-i ""{video}""",
                .UseShellExecute = False,
                .CreateNoWindow = True,
                .RedirectStandardError = True
            }

            Using proc As Process = Process.Start(psi)
                Dim output As String = proc.StandardError.ReadToEnd()
                proc.WaitForExit()

                Dim matchDurata As Match = Regex.Match(output, "Duration:\s*(\d+):(\d+):(\d+)")
                If matchDurata.Success Then
                    Dim ore As Integer = Integer.Parse(matchDurata.Groups(1).Value)
                    Dim minuti As Integer = Integer.Parse(matchDurata.Groups(2).Value)
                    Dim secondi As Integer = Integer.Parse(matchDurata.Groups(3).Value)
                    ' Ritorna la durata in secondi
                    Return ore * 3600 + minuti * 60 + secondi
                End If
            End Using
        Catch
            ' Gestione degli errori nel recupero della durata
        End Try
        Return 0 ' Se non è possibile recuperare la durata, ritorna 0
    End Function


    ''' <summary>
    ''' Merges without blocking the UI: builds the ffmpeg command from filei, fmp and fileo, runs it
    ''' inside Task.Run while a marquee bar spins, and afterwards shows either success with the new
    ''' size in Label5 or ffmpeg's error text.
    ''' </summary>
    Private Async Sub METTI_AUDIO()
        ' Esegui il comando in un thread separato
        ProgressBar2.Style = ProgressBarStyle.Marquee
        ProgressBar2.Visible = True

        ffmpegPathGlobal = IO.Path.Combine(Application.StartupPath, "ffmpeg.exe")
        videoPathGlobal = filei
        audioPathGlobal = fmp
        outputPathGlobal = fileo


        ' Preparazione del comando FFmpeg
        Dim arguments As String = $"-y -i ""{filei}"" -stream_loop -1 -i ""{fmp}"" -map 0:v:0 -map 1:a:0 -c:v copy -c:a aac -shortest ""{fileo}"""

        ' In the command above, -stream_loop -1 repeats the MP3 endlessly and -shortest ends the
        ' output with the video, so a 60-second video with a 25-second MP3 gets the MP3 played
        ' about 2.4 times. -c:v copy keeps the video stream unencoded, and the maps take the first
        ' video stream of the MP4 and the first audio stream of the MP3.
        Dim startInfo As New ProcessStartInfo()
        startInfo.FileName = ffmpegPathGlobal
        startInfo.Arguments = arguments
        startInfo.UseShellExecute = False
        startInfo.CreateNoWindow = True
        startInfo.RedirectStandardError = True

        ' Eseguire FFmpeg in background
        Dim result = Await Task.Run(
            Function()
                ' -1 remains when Process.Start throws, so a failed launch is handled as an error
                ' below.
                Dim exitCode As Integer = -1
                Dim output As String = ""
                Try
                    Using proc As Process = Process.Start(startInfo)
                        ' All output is read before WaitForExit so the pipe cannot fill; the text
                        ' is kept to show if the exit code is not zero.
                        output = proc.StandardError.ReadToEnd()
                        proc.WaitForExit()
                        exitCode = proc.ExitCode
                    End Using
                Catch ex As Exception
                    ' ffmpeg could not be started: the message is shown as ffmpeg's error.
                    output = ex.Message
                End Try
                Return Tuple.Create(exitCode, output)
            End Function)

        ' Gestione del progresso e del completamento
        ProgressBar2.Visible = False

        ' The Await resumes on the UI thread, so labels and message boxes can be used here; Item1
        ' is the exit code and Item2 the error text.
        If result.Item1 = 0 Then
            MsgBox("File unito con successo!", vbInformation, "Completato")

            ' Calcolo e aggiornamento dell'interfaccia utente
            Dim infoFile As New FileInfo(outputPathGlobal)
            Dim dimensioneFile As Double = infoFile.Length / (1024 * 1024)
            Label5.Text = Math.Round(dimensioneFile, 2)
        Else
            MsgBox("Errore durante l'elaborazione: " & result.Item2, vbCritical, "Errore")
            ProgressBar2.Visible = False
        End If
    End Sub
End Class
