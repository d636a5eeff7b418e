Imports System.Reflection
Imports Download_URL
Imports Microsoft.VisualBasic.ApplicationServices

''' <summary>
''' Each test calls private handlers and members through the Aiuti helpers (Chiama, Imposta), so no
''' form needs a message loop or a real click.
''' </summary>
Public Class AvvioTest

    <Fact>
    Sub Avvio_LaSplashEIlFormPrincipale_IlSuoTimerMostraForm1EChiudeLaSplash()
        Dim applicazione As New Download_URL.My.MyApplication()
        ' Calling OnCreateMainForm through reflection sets MainForm without starting the
        ' application. The test then reads the non-public MainForm, which must be the splash
        ' screen, and ShutdownStyle, which must be AfterAllFormsClose so that closing the splash
        ' does not end the program.
        Chiama(applicazione, "OnCreateMainForm")
        Dim proprieta = GetType(WindowsFormsApplicationBase).GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim splash = Assert.IsType(Of SplashScreen1)(proprieta.GetValue(applicazione))
        Assert.Equal(ShutdownMode.AfterAllFormsClose, GetType(WindowsFormsApplicationBase).GetProperty("ShutdownStyle", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(applicazione))

        ' Showing the splash runs its Load, which is where the version label is filled. The
        ' expected text uses the assembly version of Form1, the same assembly as the splash.
        splash.Show()
        Assert.Equal("Versione " & GetType(Form1).Assembly.GetName().Version.ToString(), splash.Version.Text)
        ' The tick handler is called directly instead of waiting for the timer. Afterwards the
        ' default Form1 instance must be visible and the splash disposed.
        Chiama(splash, "Timer1_Tick", Nothing, EventArgs.Empty)

        Dim principale = Download_URL.My.MyProject.Forms.Form1
        Assert.True(principale.Visible)
        Assert.True(splash.IsDisposed)
        Chiama(principale, "Button3_Click", Nothing, EventArgs.Empty)
        Assert.True(principale.IsDisposed)
    End Sub

    <Fact>
    Sub Info_MostraTitoloVersioneECopyright_OKLaChiude()
        Using info As New AboutBox1()
            ' Show runs AboutBox1_Load. The title "Download URL" comes from the assembly Title, or
            ' from the assembly name when the Title is empty.
            info.Show()
            Assert.Equal("Download URL", info.ApplicationTitle.Text)
            Assert.Equal("Versione " & GetType(Form1).Assembly.GetName().Version.ToString(), info.Version.Text)
            Assert.Contains("Copyright", info.Copyright.Text)
            ' PerformClick goes through OKButton_Click, which calls Close. A form shown without
            ' ShowDialog is disposed on Close, so IsDisposed is the check.
            info.OKButton.PerformClick()
            Assert.True(info.IsDisposed)
        End Using
    End Sub

    <Fact>
    Sub MenuFile_ApreGestioneVideoEUnisciVideo_IloroEsciLiChiudono()
        Using principale As New Form1()
            Chiama(principale, "GestioneVideoToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            Chiama(principale, "UnisciVideoMP4ToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            ' The test expects each menu handler to have shown the default instance from
            ' My.MyProject.Forms, so these are the same objects the handlers opened.
            Dim gestione = Download_URL.My.MyProject.Forms.Form2
            Dim unisci = Download_URL.My.MyProject.Forms.unione
            Assert.True(gestione.Visible)
            Assert.Equal("Gestione Video", principale.GestioneVideoToolStripMenuItem.Text)
            Assert.True(unisci.Visible)
            Assert.Equal("Unisci Video MP4", principale.UnisciVideoMP4ToolStripMenuItem.Text)

            ' Each form's exit handler must dispose its own form.
            Chiama(gestione, "Button1_Click", Nothing, EventArgs.Empty)
            Chiama(unisci, "Button4_Click", Nothing, EventArgs.Empty)
            Assert.True(gestione.IsDisposed)
            Assert.True(unisci.IsDisposed)
        End Using
    End Sub

End Class
