Imports System.IO
Imports System.Threading
Imports Download_URL

Public Class UnioneTest

    <Fact>
    Sub Unire_DueClipDiversiInUnMp4A1920x1080Con30FpsEIlSuono()
        Dim cartella = CartellaNuova()
        Dim uscita = Path.Combine(cartella, "unito.mp4")
        ' As in DownloadTest, no context is set, so blocking on Result does not wait on a message
        ' loop.
        SynchronizationContext.SetSynchronizationContext(Nothing)
        ' The clips differ in size (320x240 against 160x90) and length (2 against 1 second).
        Dim riuscito = New VideoJoiner().MergeMismatchedVideosAsync(Clip(cartella, "primo.mp4"), Clip(cartella, "secondo.mp4", "160x90", 1), uscita).Result

        Assert.True(riuscito)
        Assert.Equal("h264,video,1920,1080" & vbLf & "aac,audio", Flussi(uscita).Replace(vbCr, ""))
        Dim formato = Esegui("ffprobe", $"-v error -select_streams v -show_entries stream=r_frame_rate:format=duration -of csv=p=0 ""{uscita}""")
        Assert.StartsWith("30/1", formato)
        ' ffprobe prints the stream line before the format line, so the second line is the
        ' duration, about 2 + 1 = 3 seconds.
        Assert.InRange(Double.Parse(formato.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)(1), Globalization.CultureInfo.InvariantCulture), 2.9, 3.2)

        Using unisci As New unione()
            ' file30 is set to the merged file, and Button5_Click is expected to hand it to the
            ' player.
            Imposta(unisci, "file30", uscita)
            Chiama(unisci, "Button5_Click", Nothing, EventArgs.Empty)
            Assert.Equal(uscita, unisci.AxWindowsMediaPlayer1.URL)
        End Using
    End Sub

    <Fact>
    Sub Unire_UnClipSenzaSuono_RestituisceFalse()
        Dim cartella = CartellaNuova()
        SynchronizationContext.SetSynchronizationContext(Nothing)
        ' A clip with no audio makes the merge return False.
        Dim riuscito = New VideoJoiner().MergeMismatchedVideosAsync(Clip(cartella, "primo.mp4"), Clip(cartella, "muto.mp4", audio:=False), Path.Combine(cartella, "unito.mp4")).Result
        Assert.False(riuscito)
    End Sub

End Class
