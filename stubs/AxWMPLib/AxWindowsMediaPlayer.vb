' Stand-in for the Windows Media Player ActiveX control (AxWMPLib.AxWindowsMediaPlayer), a device:
' a plain stand-in that keeps the URL, the screen settings and a play state, and shows them. It plays nothing.
Namespace AxWMPLib

    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private _url As String = ""
        Private ReadOnly _controls As New PlayerControls(Me)

        Public Property OcxState As AxHost.State
        Public Property fullScreen As Boolean
        Public Property stretchToFit As Boolean
        Friend State As String = "Ready"

        Public Property URL As String
            Get
                Return _url
            End Get
            Set(ByVal value As String)
                _url = value
                ' A new URL only resets the drawn state here; the real control starts playing it,
                ' since its autoStart setting is on by default.
                State = "Ready"
                Invalidate()
            End Set
        End Property

        Public ReadOnly Property Ctlcontrols As WMPLib.IWMPControls
            Get
                Return _controls
            End Get
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.DrawString(State & ": " & _url, Font, Brushes.Black, 4, 4)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Private Class PlayerControls
            Implements WMPLib.IWMPControls
            Private ReadOnly _player As AxWindowsMediaPlayer

            Public Sub New(ByVal player As AxWindowsMediaPlayer)
                _player = player
            End Sub

            Private Sub SetState(ByVal state As String)
                _player.State = state
                _player.Invalidate()
            End Sub

            Public Sub play() Implements WMPLib.IWMPControls.play
                SetState("Playing")
            End Sub

            Public Sub [stop]() Implements WMPLib.IWMPControls.stop
                SetState("Stopped")
            End Sub
        End Class
    End Class

End Namespace

Namespace WMPLib
    Public Interface IWMPControls
        Sub play()
        Sub [stop]()
    End Interface
End Namespace
