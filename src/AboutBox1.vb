Public NotInheritable Class AboutBox1

    Private Sub AboutBox1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Configura il testo in fase di esecuzione in base all'assembly dell'applicazione

        ' Titolo dell'applicazione
        If My.Application.Info.Title <> "" Then
            ApplicationTitle.Text = My.Application.Info.Title
        Else
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = "Informazioni su " & ApplicationTitle.Text

        ' Versione dell'applicazione
        Version.Text = System.String.Format("Versione {0}", My.Application.Info.Version.ToString)

        ' Copyright dell'applicazione
        Copyright.Text = My.Application.Info.Copyright

    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub
End Class
