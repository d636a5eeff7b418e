Imports System.Diagnostics
Imports System.IO
Imports System.Threading.Tasks

Public Class VideoJoiner

    ''' <summary>
    ''' Unisce due video mp4 (anche di dimensioni e frequenze diverse) in un unico file.
    ''' Richiede ffmpeg.exe nella cartella dell'applicazione.
    ''' </summary>
    ''' <param name="video1Path">Percorso del primo video.</param>
    ''' <param name="video2Path">Percorso del secondo video.</param>
    ''' <param name="outputPath">Percorso del file di output.</param>
    ''' <returns>Un Task(Of Boolean) con True se l'elaborazione è andata a buon fine.</returns>
    Public Async Function MergeMismatchedVideosAsync(video1Path As String, video2Path As String, outputPath As String) As Task(Of Boolean)
        Dim tcs = New TaskCompletionSource(Of Boolean)()

        ' This work ends right after ffmpeg starts. The awaited result comes from tcs, which the
        ' Exited handler completes when ffmpeg finishes.
        Await Task.Run(Sub()
                           Dim ffmpegProcess As Process

                           Dim ffmpegPath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ffmpeg.exe")
                           If Not File.Exists(ffmpegPath) Then
                               ' The caller's Await then throws FileNotFoundException instead of
                               ' getting False.
                               tcs.SetException(New FileNotFoundException("Impossibile trovare ffmpeg.exe."))
                               Return
                           End If

                           ' --- Parametri di output standardizzati ---
                           ' Risoluzione a cui ridimensionare i video. 1080p è un buon formato.
                           Dim outputWidth = 1920
                           ' A 1440x1080 clip already fits inside 1920x1080, so it is padded by
                           ' 240 pixels on each side. A common size, setsar=1 and a shared fps let
                           ' concat join clips that differ.
                           Dim outputHeight = 1080
                           ' Frequenza dei fotogrammi (FPS) a cui unificare i video.
                           Dim outputFps = 30

                           ' --- Complesso di filtri per ridimensionare, paddare e unificare [Video+Audio] ---
                           ' [0:v]scale.../fps.../[v0]; ... -> Processa il video 1.
                           ' [1:v]scale.../fps.../[v1]; ... -> Processa il video 2.
                           ' [x:a]asetpts... -> Resetta i timestamp audio, evitando possibili disallineamenti.
                           ' concat... -> Unisce i flussi video e audio processati.
                           Dim filterComplex As String = String.Format(
                               "-filter_complex ""[0:v]scale={0}:{1}:force_original_aspect_ratio=decrease,pad={2}:{3}:(ow-iw)/2:(oh-ih)/2,setsar=1,fps={4},setpts=PTS-STARTPTS[v0]; ",
                               outputWidth, outputHeight, outputWidth, outputHeight, outputFps) &
                               String.Format(
                               "[1:v]scale={0}:{1}:force_original_aspect_ratio=decrease,pad={2}:{3}:(ow-iw)/2:(oh-ih)/2,setsar=1,fps={4},setpts=PTS-STARTPTS[v1]; ",
                               outputWidth, outputHeight, outputWidth, outputHeight, outputFps) &
                               "[0:a]asetpts=PTS-STARTPTS[a0]; [1:a]asetpts=PTS-STARTPTS[a1]; " &
                               "[v0][a0][v1][a1]concat=n=2:v=1:a=1[v][a]"""

                           ' --- Comando finale per ffmpeg ---
                           ' -y: Sovrascrive l'output se esiste.
                           ' -nostdin: Impedisce a ffmpeg di aspettare input da console.
                           ' -map "[v]" -map "[a]": Seleziona i flussi processati dal filter_complex.
                           ' -c:v libx264 -crf 23: Codifica il video con H.264 (buona qualità/dimensione).
                           ' -c:a aac -b:a 192k: Codifica l'audio con AAC (standard).
                           Dim args As String = String.Format(
                               "-y -nostdin -i ""{0}"" -i ""{1}"" {2} -map ""[v]"" -map ""[a]"" -c:v libx264 -crf 23 -c:a aac -b:a 192k ""{3}""",
                               video1Path, video2Path, filterComplex, outputPath)

                           ' Both inputs need an audio stream because [0:a] and [1:a] are
                           ' referenced. Without one, ffmpeg exits with a nonzero code and the
                           ' result is False.
                           Dim psi As New ProcessStartInfo With {
                               .FileName = ffmpegPath,
                               .Arguments = args,
                               .RedirectStandardOutput = True,
                               .RedirectStandardError = True,
                               .UseShellExecute = False,
                               .CreateNoWindow = True
                           }

                           ffmpegProcess = New Process()
                           ffmpegProcess.StartInfo = psi
                           ' Without this, Exited is never raised and tcs.Task never completes.
                           ffmpegProcess.EnableRaisingEvents = True

                           ' Handlers are attached before Start so no early output lines are
                           ' missed.
                           AddHandler ffmpegProcess.ErrorDataReceived, Sub(sender, e)
                                                                           If e.Data IsNot Nothing Then
                                                                               Debug.WriteLine("FFmpeg: " & e.Data)
                                                                           End If
                                                                       End Sub

                           AddHandler ffmpegProcess.OutputDataReceived, Sub(sender, e)
                                                                            ' Spesso vuoto, ma utile per il debug
                                                                        End Sub

                           AddHandler ffmpegProcess.Exited, Sub(sender, e)
                                                                ' ExitCode is read before Dispose, because it cannot
                                                                ' be read from a disposed process.
                                                                Dim success = ffmpegProcess.ExitCode = 0
                                                                ffmpegProcess.Dispose()
                                                                tcs.SetResult(success)
                                                            End Sub

                           ffmpegProcess.Start()
                           ' Both redirected streams are drained asynchronously so ffmpeg does not
                           ' block on a full pipe while encoding.
                           ffmpegProcess.BeginOutputReadLine()
                           ffmpegProcess.BeginErrorReadLine()
                       End Sub)

        ' A nonzero ffmpeg exit code returns False and does not throw.
        Return Await tcs.Task
    End Function
End Class
