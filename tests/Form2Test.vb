Imports System.Collections.Concurrent
Imports System.ComponentModel
Imports System.IO
Imports System.Threading
Imports Download_URL

Public Class Form2Test

    ''' <summary>Form2 after Load, with the files that its dialogs would have chosen.</summary>
    Private Shared Function Preparato(ingresso As String, uscita As String, tipoUscita As Integer) As Form2
        ' This must run before Form2 exists, so that Application.StartupPath is the tests' folder,
        ' where ffmpeg.exe lies beside DownloadURL.exe.
        ComeIlProgramma()
        Dim gestione As New Form2()
        ' Load is run by hand because the form is never shown. filei, fileo and tipoUscita take
        ' the values the file dialogs and the output choice would have set.
        Chiama(gestione, "Form2_Load", Nothing, EventArgs.Empty)
        Imposta(gestione, "filei", ingresso)
        Imposta(gestione, "fileo", uscita)
        Imposta(gestione, "tipoUscita", tipoUscita)
        ' Both flags are set here so that ReportProgress and CancelAsync work even when DoWork is
        ' invoked directly.
        gestione.BackgroundWorker1.WorkerReportsProgress = True
        gestione.BackgroundWorker1.WorkerSupportsCancellation = True
        Return gestione
    End Function

    ''' <summary>Keeps what the BackgroundWorker posts back instead of running it on a form thread.</summary>
    Private Class Posta
        Inherits SynchronizationContext
        Public ReadOnly Arrivi As New BlockingCollection(Of Object)
        ''' <summary>
        ''' BackgroundWorker posts its ProgressChangedEventArgs and RunWorkerCompletedEventArgs as
        ''' the state. Queueing them lets the test inspect each one, and the form's own handlers for
        ''' them never run.
        ''' </summary>
        Public Overrides Sub Post(d As SendOrPostCallback, state As Object)
            Arrivi.Add(state)
        End Sub
    End Class

    <Fact>
    Sub Comprimi_AlValoreCompressioneScelto_ProgressoDimensioniERiduzione()
        Dim cartella = Directory.CreateDirectory(Path.Combine(CartellaNuova(), "anno2030")).FullName
        Dim ingresso = Clip(cartella, "originale.mp4")
        Dim uscita = Path.Combine(cartella, "compresso30.mp4")
        Using gestione = Preparato(ingresso, uscita, 0)
            ' The value 40 is expected in the x264 settings that libx264 writes as text into the
            ' output, hence the search for "crf=40.0".
            gestione.NumericUpDown1.Value = 40
            ' Label4 gets the input size in MB, rounded to two places, in the same way Label5 is
            ' checked for the output.
            gestione.Label4.Text = Math.Round(New FileInfo(ingresso).Length / (1024 * 1024), 2)

            ' DoWork runs synchronously on the test thread, with the worker as sender.
            Chiama(gestione, "BackgroundWorker1_DoWork", gestione.BackgroundWorker1, New DoWorkEventArgs(Nothing))

            ' CR characters are removed because ffprobe lines may end in CRLF.
            Assert.Equal("h264,video,320,240" & vbLf & "aac,audio", Flussi(uscita).Replace(vbCr, ""))
            Assert.Contains("crf=40.0", File.ReadAllText(uscita))
            Assert.Equal(100, gestione.ProgressBar1.Value)
            ' A 2-second clip must read "Tempo: 0: 0: 2", with each unit unpadded.
            Assert.Equal("Tempo: 0: 0: 2", gestione.Label13.Text)
            ' finale is called by hand because no RunWorkerCompleted handler runs here.
            Chiama(gestione, "finale")
            Assert.Equal(Math.Round(New FileInfo(uscita).Length / (1024 * 1024), 2).ToString(), gestione.Label5.Text)
            Assert.EndsWith("%", gestione.Label9.Text)

            Chiama(gestione, "NuovoFileToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            Assert.Equal(uscita, gestione.AxWindowsMediaPlayer1.URL)

            ' Overwriting the input with text makes the compression fail. The error comes back as
            ' a TargetInvocationException from reflection, and its inner exception carries the
            ' message prefix.
            File.WriteAllText(ingresso, "non è un video")
            Dim errore = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Chiama(gestione, "BackgroundWorker1_DoWork", gestione.BackgroundWorker1, New DoWorkEventArgs(Nothing)))
            Assert.StartsWith("Errore durante la compressione: ", errore.InnerException.Message)
        End Using
    End Sub

    <Fact>
    Sub Comprimi_InAudioMp3_SoloLAudio()
        Dim cartella = CartellaNuova()
        Dim uscita = Path.Combine(cartella, "audio.mp3")
        ' A tipoUscita of 1 asks for mp3, so the output must hold one audio stream only; 0 is used
        ' for mp4 video.
        Using gestione = Preparato(Clip(cartella, "originale.mp4"), uscita, 1)
            Chiama(gestione, "BackgroundWorker1_DoWork", gestione.BackgroundWorker1, New DoWorkEventArgs(Nothing))
            Assert.Equal("mp3,audio", Flussi(uscita))
        End Using
    End Sub

    <Fact>
    Sub Annulla_FermaUnaCompressioneInCorso()
        Dim cartella = CartellaNuova()
        Dim lungo = Path.Combine(cartella, "lungo.mp4")
        ' Noise keeps libx264 writing the output steadily, so a run that goes on after Annulla is seen.
        Dim breve = Path.Combine(cartella, "breve.mp4")
        ' The 2-second clip is encoded with noise. It is then repeated 29 more times without
        ' re-encoding, for 30 plays of about 60 seconds, long enough to cancel mid-run.
        Esegui("ffmpeg", $"-v error -f lavfi -i testsrc=s=640x360:r=25:d=2,noise=alls=40:allf=t -c:v libx264 -preset ultrafast -pix_fmt yuv420p ""{breve}""")
        Esegui("ffmpeg", $"-v error -stream_loop 29 -i ""{breve}"" -c copy ""{lungo}""")
        Dim posta As New Posta()
        Using gestione = Preparato(lungo, Path.Combine(cartella, "compresso.mp4"), 0)
            gestione.NumericUpDown1.Value = 23
            ' Disabled beforehand, so the test can show that ButtonCancel_Click does not enable it
            ' again.
            gestione.OperazioneToolStripMenuItem.Enabled = False
            ' Set on the test thread before RunWorkerAsync, because BackgroundWorker captures the
            ' current context when it starts. From then on its posts land in posta.
            SynchronizationContext.SetSynchronizationContext(posta)
            gestione.BackgroundWorker1.RunWorkerAsync()
            Dim arrivo As Object = Nothing
            Do
                ' Each wait allows up to 60 seconds. Items are skipped until progress reaches 5%,
                ' so ffmpeg is surely encoding when Annulla is clicked.
                Assert.True(posta.Arrivi.TryTake(arrivo, 60000))
            Loop Until TypeOf arrivo Is ProgressChangedEventArgs AndAlso CType(arrivo, ProgressChangedEventArgs).ProgressPercentage >= 5

            Chiama(gestione, "ButtonCancel_Click", Nothing, EventArgs.Empty)
            Assert.False(gestione.OperazioneToolStripMenuItem.Enabled)
            Do
                Assert.True(posta.Arrivi.TryTake(arrivo, 60000))
            Loop Until TypeOf arrivo Is RunWorkerCompletedEventArgs
            Assert.True(CType(arrivo, RunWorkerCompletedEventArgs).Cancelled)
            Dim compresso As New FileInfo(Path.Combine(cartella, "compresso.mp4"))
            Dim dimensione = compresso.Length
            ' The size is read, then read again one second later. An unchanged size shows that
            ' ffmpeg itself stopped, not only the worker.
            Thread.Sleep(1000)
            compresso.Refresh()
            Assert.Equal(dimensione, compresso.Length)
            ' Reset so that later tests on this thread do not post into posta.
            SynchronizationContext.SetSynchronizationContext(Nothing)
        End Using
    End Sub

    <Fact>
    Sub EliminaAudio_VideoCopiatoSenzaAudio()
        Dim cartella = CartellaNuova()
        Dim uscita = Path.Combine(cartella, "muto.mp4")
        ' Only the video stream must remain, at its original 320x240.
        VideoTools.RimuoviAudioMp4(Clip(cartella, "originale.mp4"), uscita)
        Assert.Equal("h264,video,320,240", Flussi(uscita))
    End Sub

    <Fact>
    Sub InserisciAudio_Mp3RipetutoFinoAllaDurataDelVideo()
        Dim cartella = CartellaNuova()
        Dim mp3 = Path.Combine(cartella, "traccia.mp3")
        ' A 1-second mp3 against a 3-second silent video.
        Esegui("ffmpeg", $"-v error -f lavfi -i sine=d=1 -c:a libmp3lame ""{mp3}""")
        Dim uscita = Path.Combine(cartella, "con audio.mp4")
        Dim posta As New Posta()
        Using gestione = Preparato(Clip(cartella, "muto.mp4", secondi:=3, audio:=False), uscita, 0)
            ' fmp is the mp3 that METTI_AUDIO is expected to add.
            Imposta(gestione, "fmp", mp3)
            SynchronizationContext.SetSynchronizationContext(posta)
            Chiama(gestione, "METTI_AUDIO")
            ' The first item posted to the context is taken as the sign that METTI_AUDIO has
            ' finished.
            Assert.True(posta.Arrivi.TryTake(Nothing, 60000))
            SynchronizationContext.SetSynchronizationContext(Nothing)
        End Using
        Assert.Equal("h264,video,320,240" & vbLf & "aac,audio", Flussi(uscita).Replace(vbCr, ""))
        Dim durata = Esegui("ffprobe", $"-v error -select_streams a -show_entries stream=duration -of csv=p=0 ""{uscita}""")
        ' An audio length of 2.9 to 3.1 seconds shows the 1-second mp3 was repeated to the video's
        ' 3 seconds.
        Assert.InRange(Double.Parse(durata, Globalization.CultureInfo.InvariantCulture), 2.9, 3.1)
    End Sub

End Class
