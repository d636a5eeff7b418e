' Stand-in for the Windows Media Player ActiveX control (AxWMPLib / WMPLib), which needs COM and
' is not on this machine. It has only the members that Form2 and unione use, and shows the path
' of the file that it was given to play instead of rendering it.

Namespace Global.WMPLib

    Public Interface IWMPControls
        Sub [stop]()
    End Interface

End Namespace

Namespace Global.AxWMPLib

    Public Class AxWindowsMediaPlayer
        Inherits System.Windows.Forms.Label
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly controlli As New Comandi()

        Public Sub New()
            BackColor = System.Drawing.Color.Black
            ForeColor = System.Drawing.Color.White
            TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        End Sub

        Public Property OcxState As System.Windows.Forms.AxHost.State

        ''' <summary>
        ''' The file to play; the stand-in shows its path.
        ''' </summary>
        Public Property URL As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Public ReadOnly Property Ctlcontrols As WMPLib.IWMPControls
            Get
                Return controlli
            End Get
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Private Class Comandi
            Implements WMPLib.IWMPControls

            ' Nothing is played, so there is nothing to stop.
            Public Sub [stop]() Implements WMPLib.IWMPControls.stop
            End Sub
        End Class

    End Class

End Namespace
