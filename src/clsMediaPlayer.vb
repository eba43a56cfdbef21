Option Explicit On
Imports WMPLib

Public Class clsMediaPlayer

    ''' <summary>
    ''' Members are numbered from 0 in declaration order, so inserting one shifts the values of all
    ''' that follow.
    ''' </summary>
    Public Enum PlayerCommands
        cStart
        cStop
        cPause
        cSkipNext
        cSkipPrevious
        cSkipFirst
        cSkipLast

        cVolumeUp
        cVolumeDown

        cFadeIn
        cFadeOut

        cStart_Stop
        cStart_Pause

        cStart_FadeoutNext
        cFadeoutPrevious
        cFadeoutNext

        cLock_Unlock

        cPeak

        cStart_FadeoutNextPlay
        cFadeoutNextPlay

        cPeakIn_PeakOut

        cCrossFadeToNext

        cStart_FadeOut
        cFadeOut_FadeIn

        cDoNothing = 99
    End Enum

    ''' <summary>
    ''' Two player instances allow a crossfade. m_intActivePlayer (1 or 2) picks the one all normal
    ''' commands use.
    ''' </summary>
    Private WithEvents MediaPlayer As WMPLib.WindowsMediaPlayer
    Private WithEvents MediaPlayer2 As WMPLib.WindowsMediaPlayer
    Private m_intActivePlayer As Integer = 1

    Private m_StoppingPlayer As WindowsMediaPlayer
    Private m_StartingPlayer As WindowsMediaPlayer
    Private m_bolIsInCrossFadeMode As Boolean = False

    Private m_CurrentPlaylist As WMPLib.IWMPPlaylist
    Private m_intCurrentMediaIndex As Integer = 0

    Private WithEvents m_timFadeTimer As New Timer
    Private WithEvents m_timPreviousTrack As New Timer
    Private m_bolPreviousTrack As Boolean = False

    ''' <summary>
    ''' Ramp codes: "-" fade out, "+" fade in, "++" peak ramp, "==" peak hold, "--" peak return, "x"
    ''' crossfade.
    ''' </summary>
    Private m_strTimerFunction As String
    ''' <summary>
    ''' The last command that started a fade, peak or crossfade. The completion handlers branch on
    ''' it.
    ''' </summary>
    Private m_RemoteCommand As PlayerCommands

    Private m_bolCurrentTrackHasVolume As Boolean = False
    Private m_bolCrossFadeTrackHasVolume As Boolean = False

    Private m_intPeakVolume As Integer

    Private WithEvents m_timAutoplayNextTimer As New Timer
    ''' <summary>
    ''' Tells the skip methods to start the newly selected track.
    ''' </summary>
    Private m_bolIsPlaying As Boolean = False

    Private m_bolIsInPeakMode As Boolean = False
    Private m_bolPeakReverse As Boolean = False

    ''' <summary>
    ''' Direct-jump state: the track to return to and the position to resume at (-1 means do not
    ''' resume).
    ''' </summary>
    Private m_intLastTrackNo As Integer

    Private m_dblCurrentPosition As Double

    Private m_bolDirectJumpOn As Boolean = False

    Public Event PlayerCurrentPlaylistChanged(ByVal pPlaylist As WMPLib.IWMPPlaylist)
    Public Event PlayerPlayStateChanged(ByVal pState As WMPLib.WMPPlayState)

    Public Event PlayerSettingsChanged(ByVal sender As Object, ByRef e As clsPlayerSettingsEventArgs)

    ''' <summary>
    ''' Internal callbacks raised from the fade tick and handled in this class.
    ''' </summary>
    Private Event PlayerFadingComplete(ByVal pFadeType As String)
    Private Event PlayerPeakComplete(ByVal pFadeType As String)
    Private Event PlayerCrossFadingComplete(ByVal pFadeType As String)

    Private ReadOnly Property CurrentMediaPlayer As WMPLib.WindowsMediaPlayer
        Get
            If m_intActivePlayer = 1 Then
                Return MediaPlayer
            Else
                Return MediaPlayer2
            End If
        End Get
    End Property

    Public ReadOnly Property CoreMediaPlayer As WMPLib.WindowsMediaPlayer
        Get
            Return CurrentMediaPlayer
        End Get
    End Property

    Public ReadOnly Property CurrentPlaylist As WMPLib.IWMPPlaylist
        Get
            Return m_CurrentPlaylist
        End Get
    End Property

    ''' <summary>
    ''' Changing the playlist always resets to track 1 and reloads the media.
    ''' </summary>
    Public Property CurrentPlaylistIndex As Integer
        Get
            Return My.Settings.UserCurrentPlaylistIndex
        End Get
        Set(ByVal pIndex As Integer)
            My.Settings.UserCurrentPlaylistIndex = pIndex
            My.Settings.UserCurrentTrack = 1
            LoadCurrentPlaylistandTrack()
            LaunchSettingEvent()
        End Set
    End Property

    Public Property CurrentTrackNo As Integer
        Get
            Return My.Settings.UserCurrentTrack
        End Get
        Set(ByVal pTrackNo As Integer)
            ' Track numbers are 1-based and the index is 0-based. Numbers above the count are
            ' ignored. 0 is stored but loads no media.
            If pTrackNo <= m_CurrentPlaylist.count Then
                My.Settings.UserCurrentTrack = pTrackNo
                m_intCurrentMediaIndex = pTrackNo - 1
                If pTrackNo > 0 Then
                    SetCurrentMedia(m_CurrentPlaylist.Item(m_intCurrentMediaIndex))
                End If
                LaunchSettingEvent()
            End If
        End Set
    End Property

    Public ReadOnly Property CurrentTrackHasVolume As Boolean
        Get
            Return m_bolCurrentTrackHasVolume
        End Get
    End Property

    ''' <summary>
    ''' autoStart is off so that assigning currentMedia only selects a track, and playback starts
    ''' only through StartTrack.
    ''' </summary>
    Public Sub New()
        Try
            MediaPlayer = New WindowsMediaPlayer
            MediaPlayer2 = New WindowsMediaPlayer
            MediaPlayer.settings.autoStart = False
            MediaPlayer.uiMode = "None"
            MediaPlayer2.settings.autoStart = False
            MediaPlayer2.uiMode = "None"

            My.Settings.UserCurrentVolume = My.Settings.UserDefaultVolume
            My.Settings.UserFadePeakStartVolume = My.Settings.UserDefaultVolume

            MediaPlayer.settings.volume = My.Settings.UserDefaultVolume
            MediaPlayer2.settings.volume = My.Settings.UserDefaultVolume

            m_timFadeTimer.Interval = CalculateFadeTimerIntervall(My.Settings.UserDefaultVolume)

            ' The autoplay poll and the PlayPrevious window both last 3 s.
            m_timAutoplayNextTimer.Interval = 3000
            m_timPreviousTrack.Interval = 3000

            LoadCurrentPlaylistandTrack()
        Catch err As Exception
            MessageBox.Show(err.Message, "Sound Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Public Function GetPlaylistPath(ByVal pPlaylistName As String) As String
        Dim iMediaList As WMPLib.IWMPPlaylist
        iMediaList = CurrentMediaPlayer.mediaCollection.getByAttribute("MediaType", "Playlist")

        Dim strPath As String = ""

        Try
            For i As Integer = 0 To iMediaList.count - 1
                If iMediaList.Item(i).name = pPlaylistName Then
                    strPath = iMediaList.Item(i).sourceURL
                    Exit For
                End If
            Next

            Return strPath
        Catch err As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' m_bolIsPlaying carries "was playing" across the stop, so the newly selected track starts
    ''' again. It is cleared after use.
    ''' </summary>
    Public Sub PlayFirst()
        Try
            m_bolIsInPeakMode = False
            m_timFadeTimer.Stop()

            If CurrentMediaPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying Then
                StopTrack()
                m_bolIsPlaying = True
            End If

            If m_CurrentPlaylist.count > 0 Then
                SetCurrentMedia(m_CurrentPlaylist.Item(0))
                m_intCurrentMediaIndex = 0
                My.Settings.UserCurrentTrack = m_intCurrentMediaIndex + 1
                LaunchSettingEvent()

                If m_bolIsPlaying = True Then
                    StartTrack()
                    m_bolIsPlaying = False
                End If
            End If
        Catch err As Exception
            MessageBox.Show(err.Message, "Sound Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' The first press while playing restarts the current track and opens a 3 s window. A press
    ''' inside that window moves to the previous track and keeps playing. At the first track nothing
    ''' changes.
    ''' </summary>
    Public Sub PlayPrevious()
        Try
            m_bolIsInPeakMode = False
            m_timFadeTimer.Stop()

            If CurrentMediaPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying And m_bolPreviousTrack = False Then
                StopTrack()
                m_bolIsPlaying = True
                StartTrack()
                m_timPreviousTrack.Stop()
                m_bolPreviousTrack = True
                m_timPreviousTrack.Start()
            Else
                If m_CurrentPlaylist.count > 0 AndAlso m_intCurrentMediaIndex > 0 Then
                    SetCurrentMedia(m_CurrentPlaylist.Item(m_intCurrentMediaIndex - 1))
                    m_intCurrentMediaIndex = m_intCurrentMediaIndex - 1
                    My.Settings.UserCurrentTrack = m_intCurrentMediaIndex + 1
                    LaunchSettingEvent()

                    If m_bolIsPlaying = True Then
                        StartTrack()
                        m_timPreviousTrack.Stop()
                        m_bolPreviousTrack = True
                        m_timPreviousTrack.Start()
                    End If
                End If
            End If
        Catch err As Exception
            MessageBox.Show(err.Message, "Sound Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Public Sub PlayNext()
        Try
            m_bolIsInPeakMode = False
            m_timFadeTimer.Stop()

            If CurrentMediaPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying Then
                StopTrack()
                m_bolIsPlaying = True
            End If

            ' Index 97 is the last one allowed to move on, so track 99 is the highest reachable,
            ' matching the 99-track cap on UserMaxTrack. Example: index 97 (track 98) moves to
            ' track 99, while index 98 stays.
            If m_CurrentPlaylist.count > 0 AndAlso m_intCurrentMediaIndex < m_CurrentPlaylist.count - 1 AndAlso m_intCurrentMediaIndex <= 97 Then
                SetCurrentMedia(m_CurrentPlaylist.Item(m_intCurrentMediaIndex + 1))
                m_intCurrentMediaIndex = m_intCurrentMediaIndex + 1
                My.Settings.UserCurrentTrack = m_intCurrentMediaIndex + 1
                LaunchSettingEvent()

                If m_bolIsPlaying = True Then
                    StartTrack()
                    m_bolIsPlaying = False
                End If
            Else
                ' At the end of the list, polling stops so the autoplay timer does not keep
                ' calling PlayNext, and no later skip starts playback because of this one.
                m_timAutoplayNextTimer.Stop()
                m_bolIsPlaying = False
            End If

        Catch err As Exception
            MessageBox.Show(err.Message, "Sound Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Public Sub PlayLast()
        Try
            m_bolIsInPeakMode = False
            m_timFadeTimer.Stop()

            If CurrentMediaPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying Then
                StopTrack()
                m_bolIsPlaying = True
            End If

            Dim intMaxTrack As Integer = 0
            ' Only the first 99 tracks of a playlist are used.
            If m_CurrentPlaylist.count < 100 Then
                intMaxTrack = m_CurrentPlaylist.count
            Else
                intMaxTrack = 99
            End If

            If intMaxTrack > 0 Then
                SetCurrentMedia(m_CurrentPlaylist.Item(intMaxTrack - 1))
                m_intCurrentMediaIndex = intMaxTrack - 1
                My.Settings.UserCurrentTrack = m_intCurrentMediaIndex + 1
                LaunchSettingEvent()

                If m_bolIsPlaying = True Then
                    StartTrack()
                    m_bolIsPlaying = False
                End If
            End If
        Catch err As Exception
            MessageBox.Show(err.Message, "Sound Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Always starts playback, even when nothing was playing before. A number above the count only
    ''' stops the current track.
    ''' </summary>
    Public Sub PlayTrack(ByVal pTrackNo As Integer)
        Try
            m_bolIsInPeakMode = False

            m_timFadeTimer.Stop()

            If CurrentMediaPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying Then
                StopTrack()
                m_bolIsPlaying = True
            End If

            If m_CurrentPlaylist.count >= pTrackNo Then
                SetCurrentMedia(m_CurrentPlaylist.Item(pTrackNo - 1))
                m_intCurrentMediaIndex = pTrackNo - 1
                My.Settings.UserCurrentTrack = pTrackNo
                LaunchSettingEvent()

                StartTrack()
            End If
        Catch err As Exception
            MessageBox.Show(err.Message, "Sound Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' UserCustom1 holds the track's own volume as text. It is applied without touching the default
    ''' preference. Without it, the default volume is used.
    ''' </summary>
    Private Sub SetCurrentMedia(ByVal pMedia As WMPLib.IWMPMedia)
        CurrentMediaPlayer.currentMedia = pMedia

        If IsNothing(CurrentMediaPlayer.currentMedia) = False AndAlso CurrentMediaPlayer.currentMedia.getItemInfo("UserCustom1").Length > 0 Then
            m_bolCurrentTrackHasVolume = True
            Dim intVolume As Integer = CInt(CurrentMediaPlayer.currentMedia.getItemInfo("UserCustom1"))
            VolumeSet(intVolume, False)
        Else
            m_bolCurrentTrackHasVolume = False
            VolumeSet(My.Settings.UserDefaultVolume, True)
        End If
    End Sub

    ''' <summary>
    ''' Loads the track after the current one into pMediaPlayer and stores its target volume in
    ''' UserFadePeakStartVolume. It uses the same bounds as PlayNext and returns False when there is
    ''' no next track. It does not move m_intCurrentMediaIndex.
    ''' </summary>
    Private Function SetCrossFadeMedia(ByVal pMediaPlayer As WindowsMediaPlayer) As Boolean
        Dim pMedia As WMPLib.IWMPMedia

        If m_CurrentPlaylist.count > 0 AndAlso m_intCurrentMediaIndex < m_CurrentPlaylist.count - 1 AndAlso m_intCurrentMediaIndex <= 97 Then
            pMedia = m_CurrentPlaylist.Item(m_intCurrentMediaIndex + 1)
        Else
            Return False
        End If

        pMediaPlayer.currentMedia = pMedia

        If IsNothing(pMediaPlayer.currentMedia) = False AndAlso pMediaPlayer.currentMedia.getItemInfo("UserCustom1").Length > 0 Then
            m_bolCrossFadeTrackHasVolume = True
            Dim intVolume As Integer = CInt(pMediaPlayer.currentMedia.getItemInfo("UserCustom1"))
            My.Settings.UserFadePeakStartVolume = intVolume
        Else
            m_bolCrossFadeTrackHasVolume = False
            My.Settings.UserFadePeakStartVolume = My.Settings.UserDefaultVolume
        End If

        Return True
    End Function

    ''' <summary>
    ''' Each start re-arms the end-of-track poll.
    ''' </summary>
    Public Sub StartTrack()
        Try
            CurrentMediaPlayer.controls.play()
            m_timAutoplayNextTimer.Start()
        Catch err As Exception
            MessageBox.Show(err.Message, "Sound Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Public Sub PauseTrack()
        Try
            CurrentMediaPlayer.controls.pause()

            ' A fade or peak was interrupted, so the volume is put back to its level before the
            ' ramp. Otherwise the next track would start at the faded level.
            If m_timFadeTimer.Enabled = True Or m_bolIsInPeakMode = True Then
                m_timFadeTimer.Stop()
                m_bolIsInPeakMode = False
                VolumeSet(My.Settings.UserFadePeakStartVolume, True)
            End If

            m_timAutoplayNextTimer.Stop()
        Catch err As Exception
            MessageBox.Show(err.Message, "Sound Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Public Sub StopTrack()
        Try
            CurrentMediaPlayer.controls.stop()
            ' A stop ends the "was playing" carry-over (e.g. Skip previous's), so a skip only selects.
            m_bolIsPlaying = False

            If m_timFadeTimer.Enabled = True Or m_bolIsInPeakMode = True Then
                m_timFadeTimer.Stop()
                m_bolIsInPeakMode = False
                VolumeSet(My.Settings.UserFadePeakStartVolume, True)
            End If

            m_timAutoplayNextTimer.Stop()
        Catch err As Exception
            MessageBox.Show(err.Message, "Sound Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Public Sub VolumeIncrease(ByVal pStep As Integer?, Optional ByVal pChangePreference As Boolean = True)
        Try
            If Not pStep.HasValue Then pStep = My.Settings.ApplicationVolumeStep

            ' Clamps at 100. Example: volume 95 with step 10 gives 100.
            If CurrentMediaPlayer.settings.volume <= (100 - pStep) Then
                CurrentMediaPlayer.settings.volume = CurrentMediaPlayer.settings.volume + pStep
            Else
                CurrentMediaPlayer.settings.volume = 100
            End If

            My.Settings.UserCurrentVolume = CurrentMediaPlayer.settings.volume

            ' Ramps pass pChangePreference False. The stored default also stays unchanged while
            ' the track has its own volume or a peak is active.
            If pChangePreference = True And m_bolCurrentTrackHasVolume = False And m_bolIsInPeakMode = False Then
                My.Settings.UserDefaultVolume = CurrentMediaPlayer.settings.volume
            End If

            LaunchSettingEvent()
        Catch err As Exception
            MessageBox.Show(err.Message, "Sound Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Public Sub VolumeDecrease(ByVal pStep As Integer?, Optional ByVal pChangePreference As Boolean = True)
        Try
            If Not pStep.HasValue Then pStep = My.Settings.ApplicationVolumeStep

            ' Clamps at 0. Example: volume 3 with step 5 gives 0.
            If CurrentMediaPlayer.settings.volume >= pStep Then
                CurrentMediaPlayer.settings.volume = CurrentMediaPlayer.settings.volume - pStep
            Else
                CurrentMediaPlayer.settings.volume = 0
            End If

            My.Settings.UserCurrentVolume = CurrentMediaPlayer.settings.volume

            If pChangePreference = True And m_bolCurrentTrackHasVolume = False And m_bolIsInPeakMode = False Then
                My.Settings.UserDefaultVolume = CurrentMediaPlayer.settings.volume
            End If

            LaunchSettingEvent()
        Catch err As Exception
            MessageBox.Show(err.Message, "Sound Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Public Sub VolumeSet(ByVal pValue As Integer, Optional ByVal pChangePreference As Boolean = True)
        Try
            CurrentMediaPlayer.settings.volume = pValue

            My.Settings.UserCurrentVolume = CurrentMediaPlayer.settings.volume

            ' Unlike the step methods, this does not check peak mode.
            If pChangePreference = True And m_bolCurrentTrackHasVolume = False Then
                My.Settings.UserDefaultVolume = CurrentMediaPlayer.settings.volume
            End If

            LaunchSettingEvent()
        Catch err As Exception
            MessageBox.Show(err.Message, "Sound Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' pReset False stores the current volume as the track's own volume. True clears it and returns
    ''' to the default. If the attribute is read-only, nothing is written, but the settings event
    ''' still fires.
    ''' </summary>
    Public Sub SetTrackVolume(ByVal pReset As Boolean)
        Try
            If IsNothing(CurrentMediaPlayer.currentMedia) = False Then
                Dim pMedia As WMPLib.IWMPMedia3 = CType(CurrentMediaPlayer.currentMedia, WMPLib.IWMPMedia3)

                If pReset = False Then
                    If pMedia.isReadOnlyItem("UserCustom1") = False Then
                        pMedia.setItemInfo("UserCustom1", My.Settings.UserCurrentVolume.ToString)
                        m_bolCurrentTrackHasVolume = True
                    End If
                Else
                    If pMedia.isReadOnlyItem("UserCustom1") = False Then
                        pMedia.setItemInfo("UserCustom1", String.Empty)
                        m_bolCurrentTrackHasVolume = False
                        VolumeSet(My.Settings.UserDefaultVolume, True)
                    End If
                End If

                LaunchSettingEvent()
            End If
        Catch err As Exception
            MessageBox.Show(err.Message, "Sound Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' UserCustom2 holds "mode|keycode". The mode cycles empty, "1", "0" and back to empty, and the
    ''' key code is kept. The new mode is returned. With no current media the function ends without
    ''' a Return, so it yields Nothing.
    ''' </summary>
    Public Function SetTrackPlayNextMode() As String
        Try
            Dim pNext As String = ""

            If IsNothing(CurrentMediaPlayer.currentMedia) = False Then
                Dim pMedia As WMPLib.IWMPMedia3 = CType(CurrentMediaPlayer.currentMedia, WMPLib.IWMPMedia3)

                If pMedia.isReadOnlyItem("UserCustom2") = False Then
                    Dim strMode As String = ""
                    Dim pKeyCode As String = ""

                    Dim pTemp As String = pMedia.getItemInfo("UserCustom2")

                    If pTemp.Length > 0 Then
                        If InStr(pTemp, "|") = 0 Then
                            strMode = pTemp
                        Else
                            Dim strArray() As String = Split(pTemp, "|")
                            strMode = strArray(0)
                            pKeyCode = strArray(1)
                        End If
                    End If

                    If strMode.Length = 0 Then
                        pMedia.setItemInfo("UserCustom2", "1" & "|" & pKeyCode)
                        pNext = "1"
                    Else
                        If strMode = "1" Then
                            pMedia.setItemInfo("UserCustom2", "0" & "|" & pKeyCode)
                            pNext = "0"
                        ElseIf strMode = "0" Then
                            pMedia.setItemInfo("UserCustom2", "|" & pKeyCode)
                            pNext = ""
                        End If
                    End If
                End If

                LaunchSettingEvent()

                Return pNext
            End If
        Catch err As Exception
            MessageBox.Show(err.Message, "Sound Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' Replaces the key code in UserCustom2 and keeps the mode part.
    ''' </summary>
    Public Function SetTrackKeyCode(ByVal pKeyCode As String) As Boolean
        Try
            If IsNothing(CurrentMediaPlayer.currentMedia) = False Then
                Dim pMedia As WMPLib.IWMPMedia3 = CType(CurrentMediaPlayer.currentMedia, WMPLib.IWMPMedia3)
                If pMedia.isReadOnlyItem("UserCustom2") = False Then
                    Dim strMode As String = ""

                    Dim pTemp As String = pMedia.getItemInfo("UserCustom2")

                    If pTemp.Length > 0 Then
                        If InStr(pTemp, "|") = 0 Then
                            strMode = pTemp
                        Else
                            Dim strArray() As String = Split(pTemp, "|")
                            strMode = strArray(0)
                        End If
                    End If

                    pMedia.setItemInfo("UserCustom2", strMode & "|" & pKeyCode)
                Else
                    Return False
                End If

                LaunchSettingEvent()

                Return True
            End If

            Return False
        Catch err As Exception
            MessageBox.Show(err.Message, "Sound Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Remembers the volume to restore after the fade. If a fade is already running, a peak is
    ''' active, or a peak ramp was last, the earlier value is kept. This way the restore returns to
    ''' the level before the peak or fade, not to the changed level.
    ''' </summary>
    Public Sub PlayerVolumeFadeOut()
        Try
            If m_timFadeTimer.Enabled = False Then
                If m_bolIsInPeakMode = True OrElse m_strTimerFunction = "++" Then
                    My.Settings.UserFadePeakStartVolume = My.Settings.UserFadePeakStartVolume
                Else
                    My.Settings.UserFadePeakStartVolume = My.Settings.UserCurrentVolume
                End If
            Else
                My.Settings.UserFadePeakStartVolume = My.Settings.UserFadePeakStartVolume
            End If

            m_strTimerFunction = "-"

            ' The interval is based on the current volume, so the fade lasts ApplicationFadeTime
            ' whatever level it starts from.
            m_timFadeTimer.Interval = CalculateFadeTimerIntervall(My.Settings.UserCurrentVolume)
            m_timFadeTimer.Start()
        Catch err As Exception
            MessageBox.Show(err.Message, "Sound Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Public Sub PlayerVolumeFadeIn()
        Try
            m_strTimerFunction = "+"

            m_timFadeTimer.Interval = CalculateFadeTimerIntervall(My.Settings.UserFadePeakStartVolume)
            m_timFadeTimer.Start()
        Catch err As Exception
            MessageBox.Show(err.Message, "Sound Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Spreads ApplicationFadeTime seconds over one tick per volume step. Example: 5 s from volume
    ''' 50 gives 5000/50 = 100 ms per step. Volume 0 divides by zero, CInt throws, and 100 ms is
    ''' returned.
    ''' </summary>
    Private Function CalculateFadeTimerIntervall(ByVal pCalculateVolume As Integer) As Integer
        Try
            Return CInt((CDbl(My.Settings.ApplicationFadeTime) * 1000) / pCalculateVolume)
        Catch err As Exception
            Return 100
        End Try
    End Function

    ''' <summary>
    ''' Each tick moves the volume by exactly 1. A ramp that may start at or past its target (a volume
    ''' step in between, a dip that rounds to the start) ends there. m_strTimerFunction picks the ramp.
    ''' </summary>
    Private Sub timFadeTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_timFadeTimer.Tick
        Try
            If m_strTimerFunction = "-" Then
                VolumeDecrease(1, False)

                If CurrentMediaPlayer.settings.volume = 0 Then
                    m_timFadeTimer.Stop()
                    RaiseEvent PlayerFadingComplete(m_strTimerFunction)
                End If
            ElseIf m_strTimerFunction = "+" Then
                ' For a fade in, the target is checked before stepping, so a fade that starts at
                ' or above the target ends on the first tick without a step.
                If CurrentMediaPlayer.settings.volume >= My.Settings.UserFadePeakStartVolume Then
                    m_timFadeTimer.Stop()
                    RaiseEvent PlayerFadingComplete(m_strTimerFunction)
                Else
                    VolumeIncrease(1, False)
                End If
            ElseIf m_strTimerFunction = "++" Then
                ' In reverse mode (negative ApplicationPeakIncrease) the peak is a dip, so the
                ' direction of steps is flipped.
                If m_bolPeakReverse = False Then
                    If CurrentMediaPlayer.settings.volume = m_intPeakVolume Then
                        m_timFadeTimer.Stop()
                        RaiseEvent PlayerPeakComplete(m_strTimerFunction)
                    Else
                        VolumeIncrease(1, False)
                    End If
                Else
                    VolumeDecrease(1, False)

                    If CurrentMediaPlayer.settings.volume <= m_intPeakVolume Then
                        m_timFadeTimer.Stop()
                        RaiseEvent PlayerPeakComplete(m_strTimerFunction)
                    End If
                End If
            ElseIf m_strTimerFunction = "==" Then
                m_timFadeTimer.Stop()
                RaiseEvent PlayerPeakComplete(m_strTimerFunction)
            ElseIf m_strTimerFunction = "--" Then
                If m_bolPeakReverse = False Then
                    ' Checked before stepping, so a peak that started at its own target (volume
                    ' 100) ends instead of ramping down to 0.
                    If CurrentMediaPlayer.settings.volume <= My.Settings.UserFadePeakStartVolume Then
                        m_timFadeTimer.Stop()
                        RaiseEvent PlayerPeakComplete(m_strTimerFunction)
                    Else
                        VolumeDecrease(1, False)
                    End If
                Else
                    If CurrentMediaPlayer.settings.volume >= My.Settings.UserFadePeakStartVolume Then
                        m_timFadeTimer.Stop()
                        RaiseEvent PlayerPeakComplete(m_strTimerFunction)
                    Else
                        VolumeIncrease(1, False)
                    End If
                End If
            ElseIf m_strTimerFunction = "x" Then
                ' Crossfade step: the outgoing player loses 1 and the incoming player gains 1 on
                ' each tick until it reaches its target. The incoming player's volume is set
                ' directly, so UserCurrentVolume keeps following the outgoing player until the
                ' handover.
                If CurrentMediaPlayer.settings.volume > 0 Then VolumeDecrease(1, False)
                If m_StartingPlayer.settings.volume < My.Settings.UserFadePeakStartVolume Then m_StartingPlayer.settings.volume += 1

                If CurrentMediaPlayer.settings.volume = 0 And m_StartingPlayer.settings.volume = My.Settings.UserFadePeakStartVolume Then
                    m_timFadeTimer.Stop()
                    RaiseEvent PlayerCrossFadingComplete(m_strTimerFunction)
                End If
            End If
        Catch err As Exception
            MessageBox.Show(err.Message, "Sound Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Decides what happens after a fade-out reaches 0 (or a fade-in reaches its target), using the
    ''' last command that started a fade.
    ''' </summary>
    Private Sub clsMediaPlayer_PlayerFadingComplete(ByVal pFadeType As String) Handles Me.PlayerFadingComplete
        Try
            Select Case m_RemoteCommand
                Case PlayerCommands.cFadeOut
                    StopTrack()
                    VolumeSet(My.Settings.UserFadePeakStartVolume, True)
                Case PlayerCommands.cFadeIn
                    VolumeSet(My.Settings.UserFadePeakStartVolume, True)
                Case PlayerCommands.cFadeOut_FadeIn

                Case PlayerCommands.cStart_FadeOut
                    StopTrack()
                    VolumeSet(My.Settings.UserFadePeakStartVolume, True)

                    ' Ends a direct jump: it returns to the track selected before the jump. It
                    ' resumes at the saved position only if that track was playing when the jump
                    ' began.
                    If m_bolDirectJumpOn Then
                        CurrentTrackNo = m_intLastTrackNo
                        m_bolDirectJumpOn = False
                        m_intLastTrackNo = 0
                        If m_dblCurrentPosition > 0 Then
                            CurrentMediaPlayer.controls.currentPosition = m_dblCurrentPosition
                            StartTrack()
                        End If
                        m_dblCurrentPosition = -1
                    End If
                Case PlayerCommands.cStart_FadeoutNext
                    StopTrack()
                    VolumeSet(My.Settings.UserFadePeakStartVolume, True)
                    ' The track is already stopped, so PlayNext would not start the next one by
                    ' itself. m_bolIsPlaying alone decides, taken from the track's auto-next mode.
                    If PlayNextSongAuto() = True Then
                        m_bolIsPlaying = True
                    End If
                    PlayNext()
                Case PlayerCommands.cStart_FadeoutNextPlay
                    StopTrack()
                    VolumeSet(My.Settings.UserFadePeakStartVolume, True)
                    m_bolIsPlaying = True
                    PlayNext()
                Case PlayerCommands.cFadeoutPrevious
                    StopTrack()
                    VolumeSet(My.Settings.UserFadePeakStartVolume, True)
                    ' The track is already stopped, so PlayPrevious moves back one track instead
                    ' of restarting the current one.
                    PlayPrevious()
                Case PlayerCommands.cFadeoutNext
                    StopTrack()
                    VolumeSet(My.Settings.UserFadePeakStartVolume, True)
                    If PlayNextSongAuto() = True Then
                        m_bolIsPlaying = True
                    End If
                    PlayNext()
                Case PlayerCommands.cFadeoutNextPlay
                    StopTrack()
                    VolumeSet(My.Settings.UserFadePeakStartVolume, True)
                    m_bolIsPlaying = True
                    PlayNext()
            End Select
        Catch err As Exception
            MessageBox.Show(err.Message, "Sound Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' The start volume is captured only when no ramp is running and the last ramp was not a peak
    ''' ramp. A repeated peak request then keeps returning to the original level.
    ''' </summary>
    Public Sub PlayerVolumePeak()
        Try
            If m_timFadeTimer.Enabled = False AndAlso m_strTimerFunction <> "++" Then
                My.Settings.UserFadePeakStartVolume = My.Settings.UserCurrentVolume
            Else
                My.Settings.UserFadePeakStartVolume = My.Settings.UserFadePeakStartVolume
            End If

            m_strTimerFunction = "++"

            ' This call also sets m_intPeakVolume, which the "++" ticks compare against.
            m_timFadeTimer.Interval = CalculatePeakTimerIntervall(My.Settings.UserCurrentVolume)
            m_timFadeTimer.Start()
        Catch err As Exception
            MessageBox.Show(err.Message, "Sound Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes m_intPeakVolume from the start volume, as the peak ramp did, so the return takes
    ''' the same number of steps.
    ''' </summary>
    Public Sub PlayerVolumePeakOut()
        Try
            m_strTimerFunction = "--"

            m_timFadeTimer.Interval = CalculatePeakTimerIntervall(My.Settings.UserFadePeakStartVolume)
            m_timFadeTimer.Start()
        Catch err As Exception
            MessageBox.Show(err.Message, "Sound Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Derives the peak target and the tick interval that reaches it in ApplicationPeakInDuration
    ''' seconds. Example: volume 50, increase 20, duration 2: peak 60, 2000/10 = 200 ms per step.
    ''' With increase -20 the peak is 40 and the sign of the interval is dropped.
    ''' </summary>
    Private Function CalculatePeakTimerIntervall(ByVal pCalculateVolume As Integer) As Integer
        Try
            m_intPeakVolume = CInt(pCalculateVolume * ((CDbl(My.Settings.ApplicationPeakIncrease) / 100) + 1))

            ' The caps keep the target reachable. Example: volume 90 with +20 gives 108, cut to
            ' 100, so 10 steps; a dip below -100 % stops at 0.
            If m_intPeakVolume > 100 Then m_intPeakVolume = 100
            If m_intPeakVolume < 0 Then m_intPeakVolume = 0

            ' If the peak equals the start volume (volume 0, volume already 100, or increase 0),
            ' the division gives infinity. CInt then throws, and the catch falls back to 100 ms.
            Dim iTickInterval As Integer = CInt((CDbl(My.Settings.ApplicationPeakInDuration) * 1000) / (m_intPeakVolume - pCalculateVolume))

            If iTickInterval < 0 Then
                iTickInterval = iTickInterval * -1
            End If

            Return iTickInterval

        Catch err As Exception
            Return 100
        End Try
    End Function

    ''' <summary>
    ''' Only cPeak chains all three stages (ramp to peak, hold, ramp back). With cPeakIn_PeakOut
    ''' each stage ends on its own and waits for the next command.
    ''' </summary>
    Private Sub clsMediaPlayer_PlayerPeakComplete(ByVal pFadeType As String) Handles Me.PlayerPeakComplete
        Try
            If m_RemoteCommand = PlayerCommands.cPeak Then
                If pFadeType = "++" Then
                    m_strTimerFunction = "=="

                    m_timFadeTimer.Interval = (My.Settings.ApplicationPeakDuration * 1000)
                    m_timFadeTimer.Start()
                ElseIf pFadeType = "==" Then
                    m_strTimerFunction = "--"

                    m_timFadeTimer.Interval = CalculatePeakTimerIntervall(My.Settings.UserFadePeakStartVolume)
                    m_timFadeTimer.Start()
                ElseIf pFadeType = "--" Then
                    ' The peak is over only once the "--" stage finishes. Until then, manual
                    ' volume steps do not change the stored default.
                    m_bolIsInPeakMode = False
                End If
            End If
        Catch err As Exception
            MessageBox.Show(err.Message, "Sound Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

#Region "CrossFade"
    ''' <summary>
    ''' Crossfades into the next track on the idle player while the active one fades out. Remote
    ''' commands are locked for the whole crossfade, because every other command acts only on
    ''' CurrentMediaPlayer.
    ''' </summary>
    Public Sub PlayerCrossFading()
        Try
            If m_timFadeTimer.Enabled = False Then
                If m_bolIsInPeakMode = True OrElse m_strTimerFunction = "++" Then
                    My.Settings.UserFadePeakStartVolume = My.Settings.UserFadePeakStartVolume
                Else
                    My.Settings.UserFadePeakStartVolume = My.Settings.UserCurrentVolume
                End If
            Else
                My.Settings.UserFadePeakStartVolume = My.Settings.UserFadePeakStartVolume
            End If

            m_strTimerFunction = "x"

            ' The tick is timed from the outgoing volume, so that player reaches 0 in
            ' ApplicationFadeTime. The incoming ramp finishes at the same time only when its
            ' target is no higher than the outgoing start volume. Example: out 60, in 80, 5 s
            ' fade: the interval is about 83 ms, the outgoing side ends after 5 s and the incoming
            ' side after about 6.7 s.
            m_timFadeTimer.Interval = CalculateFadeTimerIntervall(My.Settings.UserCurrentVolume)

            If m_intActivePlayer = 1 Then
                m_StoppingPlayer = MediaPlayer
                m_StartingPlayer = MediaPlayer2
            Else
                m_StoppingPlayer = MediaPlayer2
                m_StartingPlayer = MediaPlayer
            End If

            ' The idle player is muted before the next media is loaded, so it starts silent and is
            ' ramped up by the "x" ticks.
            m_StartingPlayer.settings.volume = 0
            If SetCrossFadeMedia(m_StartingPlayer) Then
                My.Settings.UserRCLocked = True
                m_bolIsInCrossFadeMode = True
                m_StartingPlayer.controls.play()
                m_timFadeTimer.Start()
            Else
                ' At the end of the list, or past track 99, this falls back to a plain fade-out.
                ' The lock is not set yet on this path, so the call passes the lock check in
                ' Command.
                Command(PlayerCommands.cFadeoutNext)
            End If

        Catch err As Exception
            MessageBox.Show(err.Message, "Sound Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Runs once both ramps are done. It stops the outgoing player and makes the incoming one
    ''' current. From here on, every CurrentMediaPlayer call goes to the other instance.
    ''' </summary>
    Private Sub clsMediaPlayer_PlayerCrossFadingComplete(ByVal pFadeType As String) Handles Me.PlayerCrossFadingComplete
        Try
            CurrentMediaPlayer.controls.stop()

            If m_intActivePlayer = 1 Then
                m_intActivePlayer = 2
            ElseIf m_intActivePlayer = 2 Then
                m_intActivePlayer = 1
            End If

            m_bolCurrentTrackHasVolume = m_bolCrossFadeTrackHasVolume

            ' The index moves forward here because SetCrossFadeMedia only loaded the next item
            ' into the idle player.
            m_intCurrentMediaIndex = m_intCurrentMediaIndex + 1
            My.Settings.UserCurrentTrack = m_intCurrentMediaIndex + 1

            ' Reapplies the incoming target volume through the normal path. The default volume
            ' preference is overwritten only when the new track has no stored volume of its own.
            If m_bolCurrentTrackHasVolume Then
                VolumeSet(My.Settings.UserFadePeakStartVolume, False)
            Else
                VolumeSet(My.Settings.UserFadePeakStartVolume, True)
            End If

            m_bolIsInCrossFadeMode = False

            My.Settings.UserRCLocked = False

            LaunchSettingEvent()

            ' The outgoing player's stop was reported while it was still current, so the state
            ' after the swap is reported by hand.
            RaiseEvent PlayerPlayStateChanged(CurrentMediaPlayer.playState)
        Catch err As Exception
            MessageBox.Show(err.Message, "Sound Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
#End Region

    Private Sub MediaPlayer_CurrentPlaylistChange(ByVal change As WMPLib.WMPPlaylistChangeEventType) Handles MediaPlayer.CurrentPlaylistChange, MediaPlayer2.CurrentPlaylistChange
        RaiseEvent PlayerCurrentPlaylistChanged(CurrentMediaPlayer.currentPlaylist)
    End Sub

    ''' <summary>
    ''' Reports the state of CurrentMediaPlayer, which is not always the instance that raised the
    ''' event.
    ''' </summary>
    Private Sub MediaPlayer_PlayStateChange(ByVal NewState As Integer) Handles MediaPlayer.PlayStateChange, MediaPlayer2.PlayStateChange
        RaiseEvent PlayerPlayStateChanged(CurrentMediaPlayer.playState)
    End Sub

    Private Sub LaunchSettingEvent()
        Dim pEvent As New clsPlayerSettingsEventArgs

        RaiseEvent PlayerSettingsChanged(Me, pEvent)
    End Sub

    ''' <summary>
    ''' A stored playlist index that no longer exists falls back to playlist 0. A track number that
    ''' is 0 or out of range resets to track 1. An empty playlist sets track 0 and index -1. No
    ''' playlists at all sets the playlist index to -1 as well, and the player's own empty
    ''' playlist becomes the current one.
    ''' </summary>
    Private Sub LoadCurrentPlaylistandTrack()
        Try
            Dim iAllPlaylists As WMPLib.IWMPPlaylistArray = CurrentMediaPlayer.playlistCollection.getAll

            If iAllPlaylists.count > 0 Then
                Try
                    m_CurrentPlaylist = iAllPlaylists.Item(My.Settings.UserCurrentPlaylistIndex)
                Catch einner As Exception
                    m_CurrentPlaylist = iAllPlaylists.Item(0)
                    My.Settings.UserCurrentPlaylistIndex = 0
                End Try

                If m_CurrentPlaylist.count > 0 Then
                    If m_CurrentPlaylist.count < 100 Then
                        My.Settings.UserMaxTrack = m_CurrentPlaylist.count
                    Else
                        My.Settings.UserMaxTrack = 99
                    End If

                    If My.Settings.UserCurrentTrack = 0 Or My.Settings.UserCurrentTrack > m_CurrentPlaylist.count Then
                        SetCurrentMedia(m_CurrentPlaylist.Item(0))
                        My.Settings.UserCurrentTrack = 1
                        m_intCurrentMediaIndex = 0
                    Else
                        SetCurrentMedia(m_CurrentPlaylist.Item(My.Settings.UserCurrentTrack - 1))
                        m_intCurrentMediaIndex = My.Settings.UserCurrentTrack - 1
                    End If
                Else
                    My.Settings.UserCurrentTrack = 0
                    My.Settings.UserMaxTrack = 0
                    m_intCurrentMediaIndex = -1
                End If
            Else
                My.Settings.UserCurrentPlaylistIndex = -1
                m_CurrentPlaylist = CurrentMediaPlayer.currentPlaylist
                My.Settings.UserCurrentTrack = 0
                m_intCurrentMediaIndex = -1
                My.Settings.UserMaxTrack = 0
            End If
        Catch err As Exception
            MessageBox.Show(err.Message, "Sound Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Public Sub RequestPlayerSettingChangedEvent()
        LoadCurrentPlaylistandTrack()

        LaunchSettingEvent()
    End Sub

    ''' <summary>
    ''' Single entry point for remote commands. While UserRCLocked is set, everything is ignored
    ''' except cLock_Unlock or a call with pIgnoreLock.
    ''' </summary>
    Public Sub Command(ByVal pCommand As PlayerCommands, Optional ByVal pIgnoreLock As Boolean = False, Optional ByVal pTrackNo As Integer? = Nothing)
        Try
            If My.Settings.UserRCLocked = False Or pCommand = PlayerCommands.cLock_Unlock Or pIgnoreLock = True Then
                If pTrackNo IsNot Nothing Then
                    m_bolIsInPeakMode = False

                    m_timFadeTimer.Stop()

                    ' The track and position are saved only on the first jump, so a chain of jumps
                    ' still returns to the track in use before the first one. Position -1 means
                    ' "was not playing": the return selects the track without starting it.
                    If m_bolDirectJumpOn = False Then
                        m_intLastTrackNo = My.Settings.UserCurrentTrack

                        If CurrentMediaPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying Then
                            m_dblCurrentPosition = CurrentMediaPlayer.controls.currentPosition
                        Else
                            m_dblCurrentPosition = -1
                        End If
                    End If

                    Select Case pCommand
                        Case PlayerCommands.cStart
                            CurrentTrackNo = CInt(pTrackNo)
                            m_bolDirectJumpOn = True
                            StartTrack()
                        Case PlayerCommands.cStart_Stop
                            ' A second press with the same number while that track plays ends the
                            ' jump and returns to the earlier track.
                            If CurrentMediaPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying And m_bolDirectJumpOn = True And CurrentTrackNo = CInt(pTrackNo) Then
                                StopTrack()
                                CurrentTrackNo = m_intLastTrackNo
                                m_bolDirectJumpOn = False
                                m_intLastTrackNo = 0
                                If m_dblCurrentPosition > 0 Then
                                    CurrentMediaPlayer.controls.currentPosition = m_dblCurrentPosition
                                    StartTrack()
                                End If
                                m_dblCurrentPosition = -1
                            Else
                                CurrentTrackNo = CInt(pTrackNo)
                                m_bolDirectJumpOn = True
                                StartTrack()
                            End If
                        Case PlayerCommands.cStart_FadeOut
                            m_RemoteCommand = pCommand

                            ' A second press with the same number fades out. The return to the
                            ' earlier track happens in the fade-complete handler.
                            If CurrentMediaPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying And m_bolDirectJumpOn = True And CurrentTrackNo = CInt(pTrackNo) Then
                                PlayerVolumeFadeOut()
                            Else
                                CurrentTrackNo = CInt(pTrackNo)
                                m_bolDirectJumpOn = True
                                StartTrack()
                            End If
                    End Select
                Else
                    ' Any command without a track number cancels a pending direct jump, so the
                    ' autoplay timer will not jump back.
                    m_bolDirectJumpOn = False

                    Select Case pCommand
                        Case PlayerCommands.cStart
                            If CurrentMediaPlayer.playState <> WMPLib.WMPPlayState.wmppsPlaying Then
                                StartTrack()
                            Else

                            End If
                        Case PlayerCommands.cStop
                            StopTrack()
                        Case PlayerCommands.cPause
                            If CurrentMediaPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying Then
                                PauseTrack()
                            Else

                            End If
                        Case PlayerCommands.cSkipNext
                            PlayNext()
                        Case PlayerCommands.cSkipPrevious
                            PlayPrevious()
                        Case PlayerCommands.cSkipFirst
                            PlayFirst()
                        Case PlayerCommands.cSkipLast
                            PlayLast()
                        Case PlayerCommands.cVolumeUp
                            ' Manual volume steps are accepted only when no ramp is running, or
                            ' during the peak hold, so they do not fight a running fade.
                            If m_timFadeTimer.Enabled = False Or (m_timFadeTimer.Enabled = True And m_strTimerFunction = "==") Then
                                VolumeIncrease(My.Settings.ApplicationVolumeStep)
                            Else

                            End If
                        Case PlayerCommands.cVolumeDown
                            If m_timFadeTimer.Enabled = False Or (m_timFadeTimer.Enabled = True And m_strTimerFunction = "==") Then
                                VolumeDecrease(My.Settings.ApplicationVolumeStep)
                            Else

                            End If
                        Case PlayerCommands.cFadeIn
                            If CurrentMediaPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying Then
                                m_RemoteCommand = pCommand
                                m_bolIsInPeakMode = False
                                PlayerVolumeFadeIn()
                            Else

                            End If
                        Case PlayerCommands.cFadeOut
                            If CurrentMediaPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying Then
                                m_RemoteCommand = pCommand
                                m_bolIsInPeakMode = False
                                PlayerVolumeFadeOut()
                            Else

                            End If
                        Case PlayerCommands.cStart_Stop
                            If CurrentMediaPlayer.playState <> WMPLib.WMPPlayState.wmppsPlaying Then
                                StartTrack()
                            Else
                                StopTrack()
                            End If
                        Case PlayerCommands.cStart_Pause
                            If CurrentMediaPlayer.playState <> WMPLib.WMPPlayState.wmppsPlaying Then
                                StartTrack()
                            Else
                                PauseTrack()
                            End If
                        Case PlayerCommands.cStart_FadeoutNext
                            m_RemoteCommand = pCommand

                            If CurrentMediaPlayer.playState <> WMPLib.WMPPlayState.wmppsPlaying Then
                                StartTrack()
                            Else
                                m_bolIsInPeakMode = False
                                PlayerVolumeFadeOut()
                            End If
                        Case PlayerCommands.cFadeoutPrevious
                            m_RemoteCommand = pCommand

                            If CurrentMediaPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying Then
                                m_bolIsInPeakMode = False
                                PlayerVolumeFadeOut()
                            Else
                                PlayPrevious()
                            End If
                        Case PlayerCommands.cFadeoutNext
                            m_RemoteCommand = pCommand

                            If CurrentMediaPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying Then
                                m_bolIsInPeakMode = False
                                PlayerVolumeFadeOut()
                            Else
                                PlayNext()
                            End If
                        Case PlayerCommands.cLock_Unlock
                            My.Settings.UserRCLocked = Not My.Settings.UserRCLocked
                            LaunchSettingEvent()
                        Case PlayerCommands.cPeak
                            If CurrentMediaPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying Then
                                If My.Settings.ApplicationPeakIncrease < 0 Then
                                    m_bolPeakReverse = True
                                Else
                                    m_bolPeakReverse = False
                                End If

                                m_RemoteCommand = pCommand
                                m_bolIsInPeakMode = True
                                PlayerVolumePeak()
                            Else

                            End If
                        Case PlayerCommands.cStart_FadeoutNextPlay
                            m_RemoteCommand = pCommand

                            If CurrentMediaPlayer.playState <> WMPLib.WMPPlayState.wmppsPlaying Then
                                StartTrack()
                            Else
                                m_bolIsInPeakMode = False
                                PlayerVolumeFadeOut()
                            End If
                        Case PlayerCommands.cFadeoutNextPlay
                            m_RemoteCommand = pCommand

                            If CurrentMediaPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying Then
                                m_bolIsInPeakMode = False
                                PlayerVolumeFadeOut()
                            Else
                                m_bolIsPlaying = True
                                PlayNext()
                            End If
                        Case PlayerCommands.cPeakIn_PeakOut
                            If CurrentMediaPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying Then
                                If My.Settings.ApplicationPeakIncrease < 0 Then
                                    m_bolPeakReverse = True
                                Else
                                    m_bolPeakReverse = False
                                End If

                                m_RemoteCommand = pCommand

                                ' The first press ramps to the peak and the next press ramps back.
                                If m_bolIsInPeakMode = False Then
                                    m_bolIsInPeakMode = True
                                    PlayerVolumePeak()
                                Else
                                    PlayerVolumePeakOut()
                                    m_bolIsInPeakMode = False
                                End If
                            Else

                            End If
                        Case PlayerCommands.cCrossFadeToNext
                            If CurrentMediaPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying Then
                                m_RemoteCommand = pCommand
                                m_bolIsInPeakMode = False
                                PlayerCrossFading()
                            Else

                            End If
                        Case PlayerCommands.cStart_FadeOut
                            m_RemoteCommand = pCommand

                            If CurrentMediaPlayer.playState <> WMPLib.WMPPlayState.wmppsPlaying Then
                                StartTrack()
                            Else
                                m_bolIsInPeakMode = False
                                PlayerVolumeFadeOut()
                            End If
                        Case PlayerCommands.cFadeOut_FadeIn
                            If CurrentMediaPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying Then
                                ' Toggles: if the volume is at 0 or fading out, it fades back in,
                                ' otherwise it fades out. The fade-out completion does nothing for
                                ' this command, so the track keeps playing silent.
                                If CurrentMediaPlayer.settings.volume = 0 OrElse (m_timFadeTimer.Enabled = True And m_strTimerFunction = "-") Then
                                    m_RemoteCommand = pCommand
                                    m_bolIsInPeakMode = False
                                    PlayerVolumeFadeIn()
                                Else
                                    m_RemoteCommand = pCommand
                                    m_bolIsInPeakMode = False
                                    PlayerVolumeFadeOut()
                                End If
                            Else

                            End If
                    End Select
                End If
            End If
        Catch err As Exception
            MessageBox.Show(err.Message, "Sound Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Polls every 3 s for the end of a track. StopTrack and PauseTrack stop this timer, so the
    ''' stopped branches are reached only when playback ends on its own.
    ''' </summary>
    Private Sub m_timAutoplayNextTimer_Tick(sender As Object, e As EventArgs) Handles m_timAutoplayNextTimer.Tick
        Try
            ' During a crossfade the completion handler moves the track forward itself, so polling
            ' must not.
            If CurrentMediaPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying Or m_bolIsInCrossFadeMode = True Then
                Exit Sub
            ElseIf CurrentMediaPlayer.playState = WMPLib.WMPPlayState.wmppsStopped And m_bolDirectJumpOn = False Then
                Dim strMode As String = ""

                Dim pTemp As String = CurrentMediaPlayer.currentMedia.getItemInfo("UserCustom2")

                If pTemp.Length > 0 Then
                    If InStr(pTemp, "|") = 0 Then
                        strMode = pTemp
                    Else
                        Dim strArray() As String = Split(pTemp, "|")
                        strMode = strArray(0)
                    End If
                End If

                ' Mode "1" always continues, "0" never does, and an empty mode follows
                ' ApplicationAutoPlayNext.
                If strMode.Length = 0 Then
                    If My.Settings.ApplicationAutoPlayNext = True Then
                        m_bolIsPlaying = True
                    Else
                        m_bolIsPlaying = False
                    End If

                ElseIf strMode = "0" Then
                    m_bolIsPlaying = False
                ElseIf strMode = "1" Then
                    m_bolIsPlaying = True
                End If

                PlayNext()
            ElseIf CurrentMediaPlayer.playState = WMPLib.WMPPlayState.wmppsStopped And m_bolDirectJumpOn = True Then
                CurrentTrackNo = m_intLastTrackNo
                m_bolDirectJumpOn = False
                m_intLastTrackNo = 0
                If m_dblCurrentPosition > 0 Then
                    CurrentMediaPlayer.controls.currentPosition = m_dblCurrentPosition
                    StartTrack()
                End If
                m_dblCurrentPosition = -1
            End If
        Catch err As Exception
            MessageBox.Show(err.Message, "Sound Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the PlayPrevious window. Clearing m_bolIsPlaying stops a later skip from starting
    ''' playback because of this window.
    ''' </summary>
    Private Sub m_timPreviousTrack_Tick(sender As Object, e As EventArgs) Handles m_timPreviousTrack.Tick
        Try
            m_bolIsPlaying = False
            m_bolPreviousTrack = False

            m_timPreviousTrack.Stop()
        Catch err As Exception
            MessageBox.Show(err.Message, "Sound Control", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same mode rules as the autoplay timer. An unknown mode value, or a failure such
    ''' as missing media, gives False.
    ''' </summary>
    Private Function PlayNextSongAuto() As Boolean
        Try
            Dim strMode As String = ""

            Dim pTemp As String = CurrentMediaPlayer.currentMedia.getItemInfo("UserCustom2")

            If pTemp.Length > 0 Then
                If InStr(pTemp, "|") = 0 Then
                    strMode = pTemp
                Else
                    Dim strArray() As String = Split(pTemp, "|")
                    strMode = strArray(0)
                End If
            End If

            If strMode.Length = 0 Then
                If My.Settings.ApplicationAutoPlayNext = True Then
                    Return True
                Else
                    Return False
                End If
            ElseIf strMode = "0" Then
                Return False
            ElseIf strMode = "1" Then
                Return True
            End If
        Catch err As Exception
            Return False
        End Try
    End Function

End Class
