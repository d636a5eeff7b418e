Imports System.IO
Imports System.Threading
Imports Download_URL

Public Class DownloadTest

    ''' <summary>What btnDownload_Click runs beneath its message boxes: ScaricaVideoAsync, then SPEC.</summary>
    Private Shared Function Scarica(principale As Form1, cartella As String, url As String) As String
        ' Setting dirdown replaces the folder that the folder dialog would have chosen.
        Imposta(principale, "dirdown", cartella)
        ' With no synchronization context, the awaits inside ScaricaVideoAsync resume on pool
        ' threads. Blocking on Result from the test thread therefore cannot deadlock waiting for a
        ' message loop.
        SynchronizationContext.SetSynchronizationContext(Nothing)
        ' Because Result is used, any failure arrives wrapped in an AggregateException, as the
        ' second test expects.
        Return CType(Chiama(principale, "ScaricaVideoAsync", url), Task(Of String)).Result
    End Function

    <Fact>
    Sub Download_SalvaNellaCartellaScelta_LaFinestraMostraPercorsoEDimensione()
        Dim cartella = CartellaNuova()
        Dim originale = Clip(cartella, "clip.mp4")
        Dim destinazione = Directory.CreateDirectory(Path.Combine(cartella, "scaricati")).FullName
        Using server As New ServerLocale(originale), principale As New Form1()
            ' The URL ends in /clip.mp4, the only path ServerLocale answers with the file.
            Dim salvato = Scarica(principale, destinazione, server.Indirizzo & "clip.mp4")

            Assert.Equal(Path.Combine(destinazione, "clip.mp4"), salvato)
            Assert.Equal(File.ReadAllBytes(originale), File.ReadAllBytes(salvato))
            ' After a finished download the progress bar is expected at 100.
            Assert.Equal(100, principale.ProgressBar1.Value)

            ' SPEC works from percorsoFileCompleto, so that field is set to the saved file first.
            Imposta(principale, "percorsoFileCompleto", salvato)
            Chiama(principale, "SPEC", True)
            Assert.Equal(salvato, principale.Label3.Text)
            ' The size is shown in megabytes, computed as bytes / 1024 / 1024 and formatted with
            ' two decimals.
            Assert.Equal("Dimensione Video: MB : " & Format(New FileInfo(salvato).Length / 1024 / 1024, "0.00"), principale.Label4.Text)
        End Using
    End Sub

    <Fact>
    Sub Download_UrlCheIlServerNonHa_ErroreDiYtDlp()
        Dim cartella = CartellaNuova()
        Using server As New ServerLocale(Clip(cartella, "clip.mp4")), principale As New Form1()
            ' ServerLocale answers 404 for manca.mp4. The error must start with the yt-dlp prefix
            ' and carry that status code.
            Dim errore = Assert.Throws(Of AggregateException)(Function() Scarica(principale, cartella, server.Indirizzo & "manca.mp4"))
            Assert.StartsWith("yt-dlp ha riscontrato un problema", errore.InnerException.Message)
            Assert.Contains("404", errore.InnerException.Message)
        End Using
    End Sub

    <Fact>
    Sub Spec_TogliIlSuffissoDelFormatoLasciatoDaYtDlp()
        Using principale As New Form1()
            ' For "clip.f137.mp4" the label must show "clip.mp4", with the ".f137" part dropped.
            ' No such file exists, so the size label reports that the file was not found.
            Imposta(principale, "percorsoFileCompleto", Path.Combine("video", "clip.f137.mp4"))
            Chiama(principale, "SPEC", True)
            Assert.Equal(Path.Combine("video", "clip.mp4"), principale.Label3.Text)
            Assert.Equal("File non trovato per il calcolo delle dimensioni.", principale.Label4.Text)

            ' "Episodio 1.5.mp4" has a dot-and-number part that must be kept. The file is 1048576
            ' bytes (New Byte(1048575) has that many elements), which is exactly 1.00 MB.
            Dim episodio = Path.Combine(CartellaNuova(), "Episodio 1.5.mp4")
            File.WriteAllBytes(episodio, New Byte(1048575) {})
            Imposta(principale, "percorsoFileCompleto", episodio)
            Chiama(principale, "SPEC", True)
            Assert.Equal(episodio, principale.Label3.Text)
            Assert.Equal("Dimensione Video: MB : " & Format(1.0, "0.00"), principale.Label4.Text)
        End Using
    End Sub

End Class
