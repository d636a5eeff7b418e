Module Module2
    Public Sub esegui(filev As String)

        ' Chiama la funzione per aprire il file
        OpenWithDefaultProgram(filev)
    End Sub

    Public Sub OpenWithDefaultProgram(filePath As String)
        Try
            ' Crea una nuova istanza di ProcessStartInfo
            Dim startInfo As New ProcessStartInfo()
            startInfo.FileName = filePath
            ' The shell opens the file with the program registered for its extension.
            startInfo.UseShellExecute = True ' Utilizza il programma predefinito

            ' Avvia il processo
            Process.Start(startInfo)
        Catch ex As Exception
            MessageBox.Show($"Impossibile aprire il file: {ex.Message}")
        End Try
    End Sub

End Module
