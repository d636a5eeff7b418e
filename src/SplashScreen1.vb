Public NotInheritable Class SplashScreen1

    Private Sub SplashScreen1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Configura il testo in fase di esecuzione in base all'assembly dell'applicazione

        ' Titolo dell'applicazione
        If My.Application.Info.Title <> "" Then
            ApplicationTitle.Text = My.Application.Info.Title
        Else
            ' Without an assembly Title, the assembly name is shown instead, minus any extension.
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        ' Versione dell'applicazione
        Version.Text = System.String.Format("Versione {0}", My.Application.Info.Version.ToString)

        ' Copyright dell'applicazione
        Copyright.Text = My.Application.Info.Copyright

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Stopping first makes the 4-second tick run once, so the main form is opened only one
        ' time.
        Timer1.Stop()
        Form1.Show()
        Me.Close()
    End Sub
End Class
