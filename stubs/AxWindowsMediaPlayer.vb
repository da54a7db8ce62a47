' Stand-in for the Windows Media Player ActiveX control and its interop assemblies, which are
' Windows' own and cannot be had here. It holds only what Form1 uses: it keeps the play state,
' raises PlayStateChange on each change, and decodes and draws no video.
Namespace WMPLib
    Public Enum WMPPlayState
        wmppsStopped = 1
        wmppsPaused = 2
        wmppsPlaying = 3
    End Enum

    Public Interface IWMPControls
        Sub play()
        Sub pause()
        Sub [stop]()
    End Interface
End Namespace

Namespace AxWMPLib
    Public Class _WMPOCXEvents_PlayStateChangeEvent
    End Class

    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements ISupportInitialize, WMPLib.IWMPControls

        Public Event PlayStateChange(sender As Object, e As _WMPOCXEvents_PlayStateChangeEvent)

        Public Property OcxState As AxHost.State

        Public ReadOnly Property playState As WMPLib.WMPPlayState

        Public ReadOnly Property Ctlcontrols As WMPLib.IWMPControls
            Get
                Return Me
            End Get
        End Property

        ' As the real control does with autoStart on, a new URL that names a file starts playing.
        Public WriteOnly Property URL As String
            Set(value As String)
                If IO.File.Exists(value) Then
                    [stop]()
                    play()
                End If
            End Set
        End Property

        Private Sub play() Implements WMPLib.IWMPControls.play
            SetState(WMPLib.WMPPlayState.wmppsPlaying)
        End Sub

        Private Sub pause() Implements WMPLib.IWMPControls.pause
            SetState(WMPLib.WMPPlayState.wmppsPaused)
        End Sub

        Private Sub [stop]() Implements WMPLib.IWMPControls.stop
            SetState(WMPLib.WMPPlayState.wmppsStopped)
        End Sub

        Private Sub SetState(state As WMPLib.WMPPlayState)
            If _playState = state Then Return
            _playState = state
            RaiseEvent PlayStateChange(Me, New _WMPOCXEvents_PlayStateChangeEvent())
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
