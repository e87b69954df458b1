' Stand-in for AxWMPLib.AxWindowsMediaPlayer, Windows Media Player's ActiveX control, with only
' the members Form1 uses. It plays no sound but keeps time: a file lasts its size at 128 kbit/s
' (16,000 bytes a second), and when that time has been played the state goes to MediaEnded.
Imports System.Windows.Forms
Imports WMPLib

Namespace AxWMPLib

    Public Class _WMPOCXEvents_PlayStateChangeEvent
        Public newState As Integer

        Public Sub New(ByVal newState As Integer)
            Me.newState = newState
        End Sub
    End Class

    Public Delegate Sub _WMPOCXEvents_PlayStateChangeEventHandler(ByVal sender As Object, ByVal e As _WMPOCXEvents_PlayStateChangeEvent)

    Public Class PlayerSettings
        Public Property volume As Integer = 50
        ''' <summary>
        ''' Never read here: setting URL only leaves the file Ready, while Windows Media Player
        ''' starts playing a newly set URL when autoStart is True; playback here begins only through
        ''' Ctlcontrols.play.
        ''' </summary>
        Public Property autoStart As Boolean = True
    End Class

    Public Class PlayerControls
        Private ReadOnly owner As AxWindowsMediaPlayer

        Friend Sub New(ByVal owner As AxWindowsMediaPlayer)
            Me.owner = owner
        End Sub

        Public Sub play()
            owner.StartClock()
        End Sub

        Public Sub pause()
            owner.StopClock()
        End Sub
    End Class

    Public Class AxWindowsMediaPlayer
        Inherits Control

        Public Const BytesPerSecond As Double = 16000

        Public Event PlayStateChange As _WMPOCXEvents_PlayStateChangeEventHandler

        Private ReadOnly clock As New Timer With {.Interval = 50}
        Private currentUrl As String = ""
        Private state As WMPPlayState = WMPPlayState.wmppsUndefined
        Private length As Double
        Private played As Double
        Private startedAt As DateTime

        Public ReadOnly Property settings As New PlayerSettings
        Public ReadOnly Property Ctlcontrols As PlayerControls

        Public Sub New()
            Ctlcontrols = New PlayerControls(Me)
            AddHandler clock.Tick, AddressOf Clock_Tick
        End Sub

        Public ReadOnly Property playState As WMPPlayState
            Get
                Return state
            End Get
        End Property

        ''' <summary>Loads the file: its length comes from its size, and the player is Ready.</summary>
        Public Property URL As String
            Get
                Return currentUrl
            End Get
            Set(ByVal value As String)
                clock.Stop()
                currentUrl = If(value, "")
                played = 0
                length = If(IO.File.Exists(currentUrl), New IO.FileInfo(currentUrl).Length / BytesPerSecond, 0)
                ChangeState(WMPPlayState.wmppsReady)
            End Set
        End Property

        ''' <summary>Seconds played of the current file.</summary>
        Public ReadOnly Property position As Double
            Get
                If state = WMPPlayState.wmppsPlaying Then Return played + (DateTime.Now - startedAt).TotalSeconds
                Return played
            End Get
        End Property

        Friend Sub StartClock()
            If currentUrl = "" OrElse state = WMPPlayState.wmppsPlaying Then Exit Sub
            startedAt = DateTime.Now
            clock.Start()
            ChangeState(WMPPlayState.wmppsPlaying)
        End Sub

        Friend Sub StopClock()
            If state <> WMPPlayState.wmppsPlaying Then Exit Sub
            played = position
            clock.Stop()
            ChangeState(WMPPlayState.wmppsPaused)
        End Sub

        Private Sub Clock_Tick(ByVal sender As Object, ByVal e As EventArgs)
            If state = WMPPlayState.wmppsPlaying AndAlso position >= length Then
                clock.Stop()
                played = length
                ChangeState(WMPPlayState.wmppsMediaEnded)
            End If
        End Sub

        Private Sub ChangeState(ByVal newState As WMPPlayState)
            state = newState
            RaiseEvent PlayStateChange(Me, New _WMPOCXEvents_PlayStateChangeEvent(newState))
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then clock.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
