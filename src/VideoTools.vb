' Removes the audio track from an mp4 by running ffmpeg.exe from the application folder, and
' throws if ffmpeg is missing or exits with a nonzero code.
Imports System.Diagnostics
Imports System.IO

Public Class VideoTools

    Public Shared Sub RimuoviAudioMp4(ByVal inputFile As String, ByVal outputFile As String)
        ' Percorso assoluto di ffmpeg.exe nella cartella dell'app
        Dim ffmpegPath As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ffmpeg.exe")
        If Not File.Exists(ffmpegPath) Then
            Throw New FileNotFoundException("Impossibile trovare ffmpeg.exe nella cartella dell'applicazione.")
        End If

        ' -c:v copy keeps the video stream without re-encoding, -an drops the audio, and -y
        ' overwrites an existing output file.
        Dim args As String = $"-i ""{inputFile}"" -c:v copy -an -y ""{outputFile}"""

        Dim psi As New ProcessStartInfo With {
            .FileName = ffmpegPath,
            .Arguments = args,
            .UseShellExecute = False,
            .CreateNoWindow = True,
            .RedirectStandardOutput = True,
            .RedirectStandardError = True
        }

        Using p As New Process
            p.StartInfo = psi
            p.Start()
            ' Standard error is read to the end before WaitForExit, so ffmpeg does not stall on a
            ' full pipe, and the text becomes the exception detail.
            Dim erroreFFmpeg As String = p.StandardError.ReadToEnd
            p.WaitForExit()
            If p.ExitCode <> 0 Then
                Throw New Exception($"Errore durante l'elaborazione del video. Dettagli: {erroreFFmpeg}")
            End If
        End Using
    End Sub

End Class
