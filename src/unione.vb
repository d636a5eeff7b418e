Imports System.IO

Public Class unione
    ''' <summary>
    ''' Paths picked by the user, kept until the next selection; each field is cleared when its
    ''' dialog opens and set only on OK.
    ''' </summary>
    Dim file10, file20, file30 As String

    ''' <summary>
    ''' Only the first source is checked here; a warning is shown and False returned when it does
    ''' not exist, including before any file is picked.
    ''' </summary>
    Private Function controllo() As Boolean

        If IO.File.Exists(file10) Then
            Return True
        Else
            MessageBox.Show("File non trovato.", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Using ofd As New OpenFileDialog()
            ' Cleared first, with its box, so a cancelled dialog leaves no earlier selection for
            ' the merge to use.
            file10 = ""
            TextBox1.Text = file10
            ' Configura il dialogo di apertura file
            ofd.Title = "Seleziona 1° file MP4"
            ofd.Filter = "File di testo (*.mp4)|*.mp4*"  ' Filtro per i file MP4
            ofd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)  ' Directory iniziale

            ' Se l'utente sceglie un file e clicca OK
            If ofd.ShowDialog() = DialogResult.OK Then
                Try
                    file10 = ofd.FileName
                    TextBox1.Text = file10
                Catch ex As Exception
                    MessageBox.Show("Errore nell'apertura del file: " & ex.Message)
                End Try
            End If
        End Using
    End Sub


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Utilizzo di OpenFileDialog per scegliere il file
        Using ofd As New OpenFileDialog()
            file20 = ""
            TextBox2.Text = file20
            ' Configura il dialogo di apertura file
            ofd.Title = "Seleziona 2° file MP4"
            ofd.Filter = "File di testo (*.mp4)|*.mp4*"  ' Filtro per i file MP4
            ofd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)  ' Directory iniziale

            ' Se l'utente sceglie un file e clicca OK
            If ofd.ShowDialog() = DialogResult.OK Then
                Try
                    file20 = ofd.FileName
                    TextBox2.Text = file20
                Catch ex As Exception
                    MessageBox.Show("Errore nell'apertura del file: " & ex.Message)
                End Try
            End If
        End Using
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        Using sfd As New SaveFileDialog()
            file30 = ""
            TextBox3.Text = file30
            ' Configura il dialogo di salvataggio file
            sfd.Title = "Salva file unito MP4"
            sfd.Filter = "File di testo (*.mp4)|*.mp4*"  ' Filtro per i file MP4
            ' Appends .mp4 when the user types a name without an extension.
            sfd.DefaultExt = "mp4"
            sfd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)  ' Directory iniziale

            ' Se l'utente sceglie una posizione e clicca OK
            If sfd.ShowDialog() = DialogResult.OK Then
                Try
                    file30 = sfd.FileName
                    TextBox3.Text = file30

                Catch ex As Exception
                    MessageBox.Show("Errore durante il salvataggio: " & ex.Message)
                End Try
            End If
        End Using

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' The output may not exist yet, because this button is enabled as soon as a merge starts.
        If IO.File.Exists(file30) Then
            Me.AxWindowsMediaPlayer1.URL = file30
        Else
            MessageBox.Show("File non trovato.", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Async Sub lets the form stay responsive while the merge is awaited.
    ''' </summary>
    Private Async Sub btnUnisci_Click(sender As Object, e As EventArgs) Handles btnUnisci.Click
        If controllo() Then
            Dim joiner As New VideoJoiner()

            ' Mostra un indicatore di elaborazione
            lblStato.Text = "Elaborazione in corso..."
            ' Disabling merge and exit stops a second merge or closing the form while one is still
            ' awaited.
            btnUnisci.Enabled = False
            Button4.Enabled = False
            Button5.Enabled = True
            ProgressBar1.Visible = True

            Try
                ' Esegui l'unione in background
                ' After the Await the code continues on the UI thread, so the controls below can
                ' be updated directly. False reports a failed merge; exceptions go to the Catch.
                Dim riuscito As Boolean = Await joiner.MergeMismatchedVideosAsync(file10, file20, file30)

                If riuscito Then
                    MessageBox.Show("Video uniti con successo!", "Completato",
                               MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("Si è verificato un errore durante l'unione dei video.", "Errore",
                                   MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Catch ex As Exception
                MessageBox.Show("Errore: " & ex.Message, "Eccezione",
                               MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' Ripristina l'interfaccia
                lblStato.Text = "Pronto"
                ' Runs on success, failure and exception alike, so the buttons are always
                ' re-enabled.
                btnUnisci.Enabled = True
                Button4.Enabled = True
                Button5.Enabled = True
                ProgressBar1.Visible = False
            End Try

        End If

    End Sub
End Class
