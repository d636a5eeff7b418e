Imports System.IO
Imports System.Text.RegularExpressions


''' <summary>
''' Main window. It downloads one video with yt-dlp into dirdown and then shows the saved file's
''' path and size.
''' </summary>
Public Class Form1

    Dim dirdown As String
    Dim nname As String
    ''' <summary>
    ''' While True, FormClosing cancels every close. Button3 and the Esci menu set it to False just
    ''' before calling Close.
    ''' </summary>
    Dim chiudo As Boolean
    ''' <summary>
    ''' Set only after a download that returns a path. A failed download keeps the previous value,
    ''' so the labels keep showing the earlier file.
    ''' </summary>
    Private percorsoFileCompleto As String

    ''' <summary>
    ''' Removes one extra dotted suffix left by yt-dlp stream names, e.g. "clip.f137.mp4" becomes
    ''' "clip.mp4". Only a trailing ".f" followed by digits, as yt-dlp names a format, is removed.
    ''' </summary>
    Private Sub puli()
        If String.IsNullOrEmpty(percorsoFileCompleto) Then Exit Sub

        ' Estrai la directory e il nome del file dal percorso completo
        Dim cartella As String = System.IO.Path.GetDirectoryName(percorsoFileCompleto)

        Dim nomeFile As String = System.IO.Path.GetFileNameWithoutExtension(percorsoFileCompleto)
        Dim extensione As String = System.IO.Path.GetExtension(percorsoFileCompleto)

        ' Rimuovi l'estensione originale dal nome del file (se presente)
        Dim nomeFilePuliti As String = System.Text.RegularExpressions.Regex.Replace(nomeFile, "\.f[0-9]+$", "")

        ' Ricostruisci il nome completo del file senza l'estensione duplicata
        Dim nomeFileCorretto As String = nomeFilePuliti & extensione

        ' Ricostruisci il percorso completo del file con il nome corretto
        percorsoFileCompleto = System.IO.Path.Combine(cartella, nomeFileCorretto)

    End Sub

    ''' <summary>
    ''' False disables the file actions and clears the result labels while a download runs. True
    ''' also normalizes the path and shows its size.
    ''' </summary>
    Private Sub SPEC(B As Boolean)
        Button1.Enabled = B
        Button2.Enabled = B
        FileToolStripMenuItem.Enabled = B
        Label4.Text = "Dimensione Video: MB : "
        Label3.Text = ""
        If B = True Then
            puli()
            Label3.Text = percorsoFileCompleto

            If File.Exists(percorsoFileCompleto) Then
                Dim dimensione As Single = New System.IO.FileInfo(percorsoFileCompleto).Length
                ' Bytes to MB, e.g. 52428800 / 1024 / 1024 = 50.00. Format uses the current
                ' culture's decimal separator.
                dimensione = dimensione / 1024 / 1024
                Dim dimensioneTesto As String = Format(dimensione, "0.00") ' Utilizza la funzione Format per ottenere il risultato desiderato  
                Label4.Text = "Dimensione Video: MB : " & dimensioneTesto

            Else
                Label4.Text = "File non trovato per il calcolo delle dimensioni."

            End If

        End If

    End Sub
    ''' <summary>
    ''' Called from the Task.Run worker. Invoke blocks the reader thread until the UI thread has set
    ''' the value.
    ''' </summary>
    Private Sub InviaAggiornamentoProgressBar(valore As Integer)
        If ProgressBar1.InvokeRequired Then
            ProgressBar1.Invoke(New Action(Sub()
                                               ProgressBar1.Value = valore
                                               ProgressBar1.Refresh()
                                           End Sub))
        Else
            ProgressBar1.Value = valore
            ProgressBar1.Refresh()
        End If
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Built from the profile folder, so this path may not exist. The newest-mp4 lookup in
        ' ScaricaVideoAsync checks Directory.Exists first.
        dirdown = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Downloads")
        Label1.Text = dirdown
        chiudo = True

    End Sub

    Private Async Sub btnDownload_Click(sender As Object, e As EventArgs) Handles btndownload.Click
        ' Runs before validation so the old file cannot be opened mid-download. Every exit path
        ' calls SPEC(True) again.
        SPEC(False)
        Dim videoUrl As String = txtUrl.Text.Trim()

        ' Validazione base (puoi aggiungere controlli più sofisticati)
        If String.IsNullOrEmpty(videoUrl) Then
            MessageBox.Show("Inserisci un URL di YouTube valido.", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SPEC(True)
            Exit Sub
        End If

        ' Rimuovi parametri playlist
        Try
            ' Se il link contiene la playlist, lo taglio alla radice del singolo video
            If videoUrl.Contains("?list=") Then
                ' Everything from the list parameter onward is dropped, including any later
                ' parameters. For example, "watch?v=abc&list=xyz&t=5" becomes "watch?v=abc".
                videoUrl = videoUrl.Split(New String() {"?list="}, StringSplitOptions.None)(0)
            ElseIf videoUrl.Contains("&list=") Then
                videoUrl = videoUrl.Split(New String() {"&list="}, StringSplitOptions.None)(0)
            End If
        Catch ex As Exception
            ' Ignora eventuali errori di formato nel taglio della stringa
        End Try


        ' Disabilita controlli durante il download
        btndownload.Enabled = False
        txtUrl.Enabled = False

        ' Reimposta la progress bar
        ProgressBar1.Value = 0

        ' The Finally block always re-enables the controls and resets the bar, whether the
        ' download succeeds or fails.
        Try
            ' Esegui lo scaricamento in un thread separato
            Dim risultato As String = Await ScaricaVideoAsync(videoUrl)


            ' Verifica se il percorso del file scaricato è stato ottenuto
            If Not String.IsNullOrEmpty(risultato) Then
                ' Aggiorna il percorso del file completo con il nome del file scaricato
                percorsoFileCompleto = risultato

                ' Ottieni il nome del file
                nname = System.IO.Path.GetFileName(percorsoFileCompleto)

                ' Messaggio di successo
                MessageBox.Show($"Download completato con successo!{Environment.NewLine}File salvato: {nname}", "Successo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' An empty result is raised as an error so the success box never shows without a
                ' file.
                Throw New Exception("Impossibile determinare il nome del file salvato.")
            End If

        Catch ex As Exception
            MessageBox.Show($"Errore durante il download: {ex.Message}", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally

            ' Riabilita i controlli
            btndownload.Enabled = True
            txtUrl.Enabled = True
            ProgressBar1.Value = 0
            SPEC(True)
        End Try

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Using fbd As New FolderBrowserDialog()
            fbd.Description = "Seleziona la cartella di destinazione"
            fbd.ShowNewFolderButton = True

            ' On cancel, dirdown stays unchanged.
            If fbd.ShowDialog() = DialogResult.OK Then
                dirdown = fbd.SelectedPath
                Label1.Text = dirdown
            End If
        End Using

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            esegui(percorsoFileCompleto)

        Catch ex As Exception
            ' Any exception from esegui shows this same message.
            MsgBox("Il file non esiste o il percorso è vuoto!", MsgBoxStyle.Exclamation)
        End Try

    End Sub
    Private Sub ApriYouTubeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ApriYouTubeToolStripMenuItem.Click

        ' Apre YouTube nel browser predefinito
        Dim processo As New ProcessStartInfo("https://www.youtube.com") With {.UseShellExecute = True}
        Process.Start(processo)

    End Sub

    Private Sub GestioneVideoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GestioneVideoToolStripMenuItem.Click
        Form2.Show()

    End Sub

    Private Sub UnisciVideoMP4ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UnisciVideoMP4ToolStripMenuItem.Click
        unione.Show()

    End Sub

    Private Sub EsciToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EsciToolStripMenuItem.Click
        SPEC(False)
        chiudo = False
        Close()

    End Sub

    Private Sub INFOToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles INFOToolStripMenuItem.Click
        AboutBox1.ShowDialog()

    End Sub
    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If chiudo = True Then
            MessageBox.Show("Usare l'apposito tasto!")
            e.Cancel = True

        End If


    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        SPEC(False)
        chiudo = False
        Close()

    End Sub


    ''' <summary>
    ''' Returns the full path of the mp4, or an empty string if none is found. Errors are rethrown
    ''' with only their message.
    ''' </summary>
    Private Async Function ScaricaVideoAsync(videoUrl As String) As Task(Of String)
        Dim nomeFile As String = ""
        Try
            Await Task.Run(Sub()
                               Try
                                   Dim percorsoYtDlp As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "yt-dlp.exe")
                                   If Not File.Exists(percorsoYtDlp) Then
                                       Throw New Exception("File 'yt-dlp.exe' non trovato nella cartella dell'applicazione.")
                                   End If

                                   ' The quotes are stripped from the URL so it cannot end its
                                   ' quoted argument. "--" makes yt-dlp read the URL as a URL even
                                   ' if it starts with "-". --recode-video mp4 keeps the output an
                                   ' .mp4, which the filename detection below relies on.
                                   Dim processStartInfo As New ProcessStartInfo With {
                                        .FileName = percorsoYtDlp,
                                        .Arguments = $"--js-runtimes ""deno"" -f ""bv*+ba/b"" --merge-output-format mp4 --recode-video mp4 --no-playlist -o ""{System.IO.Path.Combine(dirdown, "%(title)s.%(ext)s")}"" -- ""{videoUrl.Replace("""", "")}""",
                                        .UseShellExecute = False,
                                        .CreateNoWindow = True,
                                        .RedirectStandardOutput = True,
                                        .RedirectStandardError = True,
                                        .StandardOutputEncoding = System.Text.Encoding.UTF8
                                   }
                                   Using processoYtDlp As New Process()
                                       processoYtDlp.StartInfo = processStartInfo
                                       processoYtDlp.Start()
                                       ' Stderr is read alongside stdout, so that many warnings
                                       ' cannot fill its pipe and stop yt-dlp.
                                       Dim erroriYtDlp = processoYtDlp.StandardError.ReadToEndAsync()

                                       ' Leggi l'output in tempo reale
                                       Using reader = processoYtDlp.StandardOutput
                                           ' Stdout is read to the end before WaitForExit so the
                                           ' redirected pipe is drained while the process runs.
                                           While Not reader.EndOfStream
                                               Dim line As String = reader.ReadLine()

                                               ' --- Rilevazione nome file (yt-dlp 2024+) ---
                                               If (line.Contains("[Merger]") OrElse line.Contains("[download] Destination:")) AndAlso line.EndsWith(".mp4", StringComparison.OrdinalIgnoreCase) Then
                                                   Try
                                                       ' Cerca il percorso di destinazione
                                                       Dim startIndex As Integer = line.IndexOf(":") + 1
                                                       ' Se è una merge, cerchiamo il "into "
                                                       If line.Contains("Merging formats into") Then
                                                           ' In a Merger line, the first ":" may be the drive
                                                           ' letter of the path, so the path starts after "into
                                                           ' ". A Destination line has its ":" right after the
                                                           ' word "Destination".
                                                           startIndex = line.IndexOf("into ") + 5
                                                       End If

                                                       Dim pathTrovato As String = line.Substring(startIndex).Replace("""", "").Trim()

                                                       ' Se il percorso restituito da yt-dlp è relativo (solo il nome del file), combinalo con la dirdown
                                                       If IO.Path.IsPathRooted(pathTrovato) Then
                                                           nomeFile = pathTrovato
                                                       Else
                                                           nomeFile = IO.Path.Combine(dirdown, pathTrovato)
                                                       End If
                                                   Catch
                                                       ' Silenzia errori di parsing stringa
                                                   End Try
                                               End If

                                               ' --- Calcolo e aggiornamento progress bar ---
                                               If line.Contains("[download]") AndAlso line.Contains("%") Then
                                                   Try
                                                       ' Takes the first number directly before "%". For
                                                       ' example, "[download]  42.7% of 10.00MiB" gives
                                                       ' 42.7, which is floored to 42. Each stream restarts
                                                       ' at 0. Parsing uses InvariantCulture because the
                                                       ' percentage is written with a dot.
                                                       Dim corrispondenza As Match = Regex.Match(line, "(\d+(\.\d+)?)(?=%)")
                                                       If corrispondenza.Success Then
                                                           Dim percento As Double = Convert.ToDouble(corrispondenza.Value, System.Globalization.CultureInfo.InvariantCulture)
                                                           Dim percentoIntero As Integer = CInt(Math.Floor(percento))

                                                           ' Invoca aggiornamento thread-safe
                                                           InviaAggiornamentoProgressBar(percentoIntero)
                                                       End If
                                                   Catch
                                                       ' Silenzia errori di parsing numerico
                                                   End Try
                                               End If
                                           End While
                                       End Using


                                       ' Called after stdout reaches EOF, so ExitCode is
                                       ' available.
                                       processoYtDlp.WaitForExit()

                                       If processoYtDlp.ExitCode <> 0 Then
                                           ' Stderr is used only on failure, to build the error
                                           ' message.
                                           Dim errorOutput As String = erroriYtDlp.Result

                                           Throw New Exception($"yt-dlp ha riscontrato un problema: {errorOutput}")

                                       End If
                                   End Using
                               Catch ex As Exception
                                   Throw New Exception(ex.Message)
                               End Try
                           End Sub)

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try

        ' Se nomeFile è ancora vuoto (mancata cattura dallo stream), individua l'ultimo mp4 nella dirdown
        If String.IsNullOrEmpty(nomeFile) AndAlso Directory.Exists(dirdown) Then
            Dim dirInfo As New DirectoryInfo(dirdown)
            Dim ultimoFile = dirInfo.GetFiles("*.mp4").OrderByDescending(Function(f) f.LastWriteTime).FirstOrDefault()
            If ultimoFile IsNot Nothing Then nomeFile = ultimoFile.FullName
        End If
        Return nomeFile

    End Function

End Class
