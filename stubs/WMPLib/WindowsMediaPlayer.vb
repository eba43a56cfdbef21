' Stand-in for Windows Media Player's player object. It renders no sound but keeps time: play,
' pause and stop change playState and raise PlayStateChange, and a playing track stops by itself
' when its duration has passed. Its timer runs on the UI thread, so its events come there.
Namespace WMPLib

    Public Class WMPSettings
        Private m_intVolume As Integer = 50

        Public Property autoStart As Boolean = True

        Public Property volume As Integer
            Get
                Return m_intVolume
            End Get
            Set(ByVal value As Integer)
                m_intVolume = Math.Max(0, Math.Min(100, value))
            End Set
        End Property
    End Class

    Public Class WMPControls
        Private ReadOnly m_Player As WindowsMediaPlayer

        Friend Sub New(ByVal pPlayer As WindowsMediaPlayer)
            m_Player = pPlayer
        End Sub

        Public Sub play()
            m_Player.Play()
        End Sub

        Public Sub pause()
            m_Player.Pause()
        End Sub

        Public Sub [stop]()
            m_Player.StopPlaying()
        End Sub

        ''' <summary>
        ''' Seconds from the start of the current media.
        ''' </summary>
        Public Property currentPosition As Double
            Get
                Return m_Player.Position
            End Get
            Set(ByVal value As Double)
                m_Player.Position = value
            End Set
        End Property
    End Class

    Public Class WindowsMediaPlayer
        Implements IWMPPlayer4

        Public Event CurrentPlaylistChange(ByVal change As WMPPlaylistChangeEventType)
        Public Event PlayStateChange(ByVal NewState As Integer)

        Private ReadOnly m_Settings As New WMPSettings
        Private ReadOnly m_Controls As WMPControls
        Private ReadOnly m_PlaylistCollection As New WMPPlaylistCollection
        Private ReadOnly m_MediaCollection As New WMPMediaCollection
        Private m_State As WMPPlayState = WMPPlayState.wmppsUndefined
        Private m_Media As IWMPMedia
        Private m_Playlist As IWMPPlaylist = New Playlist("", False)
        ''' <summary>
        ''' Position at the last play, pause or seek; the clock adds the time played since.
        ''' </summary>
        Private m_dblPosition As Double
        Private ReadOnly m_Clock As New Stopwatch
        Private WithEvents m_timEnd As New System.Windows.Forms.Timer

        Public Sub New()
            m_Controls = New WMPControls(Me)
            MediaLibrary.Players.Add(Me)
        End Sub

        Public ReadOnly Property settings As WMPSettings Implements IWMPPlayer4.settings
            Get
                Return m_Settings
            End Get
        End Property

        Public Property uiMode As String = "full" Implements IWMPPlayer4.uiMode

        Public ReadOnly Property playState As WMPPlayState Implements IWMPPlayer4.playState
            Get
                Return m_State
            End Get
        End Property

        Public ReadOnly Property controls As WMPControls Implements IWMPPlayer4.controls
            Get
                Return m_Controls
            End Get
        End Property

        ''' <summary>
        ''' Setting it selects the media from its start; it plays at once only with autoStart.
        ''' </summary>
        Public Property currentMedia As IWMPMedia Implements IWMPPlayer4.currentMedia
            Get
                Return m_Media
            End Get
            Set(ByVal value As IWMPMedia)
                HaltClock()
                m_Media = value
                m_dblPosition = 0
                SetState(WMPPlayState.wmppsReady)
                If m_Settings.autoStart Then Play()
            End Set
        End Property

        Public Property currentPlaylist As IWMPPlaylist Implements IWMPPlayer4.currentPlaylist
            Get
                Return m_Playlist
            End Get
            Set(ByVal value As IWMPPlaylist)
                m_Playlist = value
                RaiseCurrentPlaylistChange(WMPPlaylistChangeEventType.wmplcUnknown)
            End Set
        End Property

        Public ReadOnly Property playlistCollection As WMPPlaylistCollection Implements IWMPPlayer4.playlistCollection
            Get
                Return m_PlaylistCollection
            End Get
        End Property

        Public ReadOnly Property mediaCollection As WMPMediaCollection Implements IWMPPlayer4.mediaCollection
            Get
                Return m_MediaCollection
            End Get
        End Property

        ''' <summary>
        ''' Takes a path or a "file:///" URL.
        ''' </summary>
        Public Function newMedia(ByVal bstrURL As String) As IWMPMedia Implements IWMPPlayer4.newMedia
            If bstrURL.StartsWith("file:///") Then bstrURL = bstrURL.Substring(8)
            Return New Media(bstrURL)
        End Function

        ''' <summary>
        ''' As an ActiveX control's events come through the message loop, the change reaches the
        ''' listeners on the UI thread once the call that made it has returned.
        ''' </summary>
        Friend Sub RaiseCurrentPlaylistChange(ByVal pChange As WMPPlaylistChangeEventType)
            Dim ctxUi As Threading.SynchronizationContext = Threading.SynchronizationContext.Current
            If ctxUi Is Nothing Then
                RaiseEvent CurrentPlaylistChange(pChange)
            Else
                ctxUi.Post(Sub(state) RaiseEvent CurrentPlaylistChange(pChange), Nothing)
            End If
        End Sub

        Friend Property Position As Double
            Get
                Dim dblPosition As Double = m_dblPosition + m_Clock.Elapsed.TotalSeconds
                If m_Media IsNot Nothing AndAlso m_Media.duration > 0 Then dblPosition = Math.Min(dblPosition, m_Media.duration)
                Return dblPosition
            End Get
            Set(ByVal value As Double)
                m_dblPosition = Math.Max(0, value)
                If m_State = WMPPlayState.wmppsPlaying Then RunClock()
            End Set
        End Property

        Friend Sub Play()
            If m_Media Is Nothing Then Exit Sub
            If m_Media.duration > 0 AndAlso m_dblPosition >= m_Media.duration Then m_dblPosition = 0
            RunClock()
            SetState(WMPPlayState.wmppsPlaying)
        End Sub

        Friend Sub Pause()
            If m_State <> WMPPlayState.wmppsPlaying Then Exit Sub
            HaltClock()
            SetState(WMPPlayState.wmppsPaused)
        End Sub

        Friend Sub StopPlaying()
            HaltClock()
            m_dblPosition = 0
            SetState(WMPPlayState.wmppsStopped)
        End Sub

        ''' <summary>
        ''' Starts the clock from m_dblPosition and, for media of known length, the end timer.
        ''' </summary>
        Private Sub RunClock()
            m_timEnd.Stop()
            m_Clock.Restart()
            If m_Media.duration > 0 Then
                m_timEnd.Interval = Math.Max(1, CInt((m_Media.duration - m_dblPosition) * 1000))
                m_timEnd.Start()
            End If
        End Sub

        ''' <summary>
        ''' Stops the clock and keeps the position reached.
        ''' </summary>
        Private Sub HaltClock()
            m_dblPosition = Position
            m_timEnd.Stop()
            m_Clock.Reset()
        End Sub

        Private Sub SetState(ByVal pState As WMPPlayState)
            If m_State = pState Then Exit Sub
            m_State = pState
            RaiseEvent PlayStateChange(pState)
        End Sub

        Private Sub m_timEnd_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_timEnd.Tick
            StopPlaying()
        End Sub
    End Class

End Namespace
