Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Helpers for the tests: private members of the forms, clips made with ffmpeg, what ffprobe
''' reads in a file, and a local HTTP server on 127.0.0.1.
''' </summary>
Friend Module Aiuti

    Private Const Tutti As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    Function Chiama(oggetto As Object, nome As String, ParamArray argomenti() As Object) As Object
        Return oggetto.GetType().GetMethod(nome, Tutti).Invoke(oggetto, argomenti)
    End Function

    Sub Imposta(oggetto As Object, campo As String, valore As Object)
        oggetto.GetType().GetField(campo, Tutti).SetValue(oggetto, valore)
    End Sub

    <DllImport("__Internal")>
    Private Function mono_runtime_set_main_args(argc As Integer, argv As String()) As Integer
    End Function

    ''' <summary>
    ''' Under the test host, Application.StartupPath (Mono reads it from the command line) is the
    ''' test host's folder. This points it at the tests' folder, where the build puts DownloadURL.exe
    ''' beside ffmpeg.exe, as in the program's folder.
    ''' </summary>
    Sub ComeIlProgramma()
        mono_runtime_set_main_args(1, {IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DownloadURL.exe")})
    End Sub

    Private radice As String

    ''' <summary>A new folder under one that holds all the tests' files and is emptied once a run.</summary>
    Function CartellaNuova() As String
        If radice Is Nothing Then
            radice = Path.Combine(Path.GetTempPath(), "DownloadURL.Tests")
            If Directory.Exists(radice) Then Directory.Delete(radice, True)
        End If
        Return Directory.CreateDirectory(Path.Combine(radice, Guid.NewGuid().ToString("N"))).FullName
    End Function

    ''' <summary>Runs a program to its end and returns its standard output.</summary>
    Function Esegui(programma As String, argomenti As String) As String
        Dim psi As New ProcessStartInfo(programma, argomenti) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Using p = Process.Start(psi)
            Dim errori = p.StandardError.ReadToEndAsync()
            Dim uscita = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New Exception(programma & ": " & errori.Result)
            Return uscita
        End Using
    End Function

    ''' <summary>A test pattern clip; with sound unless audio is False.</summary>
    Function Clip(cartella As String, nome As String, Optional lato As String = "320x240", Optional secondi As Integer = 2, Optional audio As Boolean = True) As String
        Dim file = Path.Combine(cartella, nome)
        Dim suono = If(audio, $"-f lavfi -i sine=d={secondi} -c:a aac ", "")
        Esegui("ffmpeg", $"-v error -y -f lavfi -i testsrc=s={lato}:r=25:d={secondi} {suono}-c:v libx264 -preset ultrafast -pix_fmt yuv420p ""{file}""")
        Return file
    End Function

    ''' <summary>One line a stream: codec,type,width,height (e.g. "h264,video,1920,1080").</summary>
    Function Flussi(file As String) As String
        Return Esegui("ffprobe", $"-v error -show_entries stream=codec_type,codec_name,width,height -of csv=p=0 ""{file}""").Trim()
    End Function

    ''' <summary>Serves one file at /clip.mp4 on 127.0.0.1 and answers 404 to every other path.</summary>
    Friend NotInheritable Class ServerLocale
        Implements IDisposable

        Private ReadOnly ascolto As New HttpListener()
        Public ReadOnly Indirizzo As String
        Private ReadOnly contenuto As Byte()

        Public Sub New(percorso As String)
            Dim libera As New Sockets.TcpListener(IPAddress.Loopback, 0)
            libera.Start()
            Dim porta = CType(libera.LocalEndpoint, IPEndPoint).Port
            libera.Stop()
            Indirizzo = $"http://127.0.0.1:{porta}/"
            ascolto.Prefixes.Add(Indirizzo)
            ascolto.Start()
            contenuto = File.ReadAllBytes(percorso)
            Dim servizio As New Thread(AddressOf Servi) With {.IsBackground = True}
            servizio.Start()
        End Sub

        Private Sub Servi()
            While ascolto.IsListening
                Try
                    Dim richiesta = ascolto.GetContext()
                    Using risposta = richiesta.Response
                        If richiesta.Request.Url.AbsolutePath = "/clip.mp4" Then
                            risposta.ContentType = "video/mp4"
                            risposta.ContentLength64 = contenuto.Length
                            risposta.OutputStream.Write(contenuto, 0, contenuto.Length)
                        Else
                            risposta.StatusCode = 404
                        End If
                    End Using
                Catch
                End Try
            End While
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ascolto.Stop()
        End Sub
    End Class

End Module
