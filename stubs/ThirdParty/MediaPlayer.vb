' Stand-in for the Windows Media Player ActiveX control (AxWMPLib.AxWindowsMediaPlayer and the
' WMPLib interop types), which cannot run here. A plain control: it keeps the URL, reports the
' play state (play() makes it playing, stop() stopped) and the time since play() as the position;
' nothing is decoded, rendered or heard.

Namespace WMPLib

    Public Enum WMPPlayState
        wmppsUndefined = 0
        wmppsStopped = 1
        wmppsPaused = 2
        wmppsPlaying = 3
        wmppsReady = 10
    End Enum

    ''' <summary>The player's Ctlcontrols.</summary>
    Public Class WMPControls
        Private ReadOnly mPlayer As AxWMPLib.AxWindowsMediaPlayer
        Private mStarted As Date

        Friend Sub New(ByVal player As AxWMPLib.AxWindowsMediaPlayer)
            mPlayer = player
        End Sub

        Public Sub play()
            mStarted = Date.Now
            mPlayer.SetPlayState(WMPPlayState.wmppsPlaying)
        End Sub

        Public Sub [stop]()
            mPlayer.SetPlayState(WMPPlayState.wmppsStopped)
        End Sub

        ''' <summary>"mm:ss" since play() while playing, else empty.</summary>
        Public ReadOnly Property currentPositionString() As String
            Get
                If mPlayer.playState <> WMPPlayState.wmppsPlaying Then Return ""
                Dim span As TimeSpan = Date.Now - mStarted
                Return CInt(Math.Floor(span.TotalMinutes)).ToString("00") & ":" & span.Seconds.ToString("00")
            End Get
        End Property
    End Class

End Namespace

Namespace AxWMPLib

    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private mState As WMPLib.WMPPlayState = WMPLib.WMPPlayState.wmppsUndefined
        Private ReadOnly mControls As WMPLib.WMPControls

        Public Sub New()
            mControls = New WMPLib.WMPControls(Me)
        End Sub

        Public Property URL() As String = ""

        ''' <summary>The saved ActiveX state the designer sets; kept only.</summary>
        Public Property OcxState() As AxHost.State

        Public ReadOnly Property Ctlcontrols() As WMPLib.WMPControls
            Get
                Return mControls
            End Get
        End Property

        Public ReadOnly Property playState() As WMPLib.WMPPlayState
            Get
                Return mState
            End Get
        End Property

        Friend Sub SetPlayState(ByVal state As WMPLib.WMPPlayState)
            mState = state
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
