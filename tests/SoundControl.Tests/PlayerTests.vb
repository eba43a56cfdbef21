''' <summary>
''' The player commands, sent as the remote and the Test buttons send them.
''' </summary>
Public Class PlayerTests

#Region "Helpers"
    ''' <summary>
    ''' Sends the command named without its "c" (e.g. "Start_Stop") as the remote does.
    ''' </summary>
    Private Shared Sub Cmd(ByVal pCommand As String, Optional ByVal pTrackNo As Integer? = Nothing)
        ' Prefixing "c" and parsing the enum member turns Cmd("Start_Stop") into cStart_Stop; a
        ' name with no such member makes Enum.Parse throw. The empty second argument keeps that
        ' parameter's default, and pTrackNo goes in as the third: Nothing is a plain press, and a
        ' number such as 3 asks for a direct jump to that track.
        Ui.Player.Command(CType([Enum].Parse(GetType(clsMediaPlayer.PlayerCommands), "c" & pCommand), clsMediaPlayer.PlayerCommands), , pTrackNo)
    End Sub

    Private Shared Function Playing() As Boolean
        ' Only wmppsPlaying counts, so paused, stopped and any transitional state all read as not
        ' playing.
        Return Ui.Wmp.playState = WMPLib.WMPPlayState.wmppsPlaying
    End Function

    Private Shared Function Vol() As Integer
        ' Reads whichever instance Ui.Wmp returns at the moment. After a crossfade that is a
        ' different object, so volume checks follow the instance that now plays.
        Return Ui.Wmp.settings.volume
    End Function

    Private Shared Function Track() As Integer
        Return Ui.Player.CurrentTrackNo
    End Function

    Private Shared Function Fading() As Boolean
        ' Reads the private fade timer by its field name, so renaming the field breaks this at run
        ' time rather than at compile time. The tests wait on it for peaks as well as fades, so it
        ' stays enabled through a peak's rise, hold and return.
        Return CType(Ui.Field(Ui.Player, "m_timFadeTimer"), Timer).Enabled
    End Function

    Private Shared Function Polling() As Boolean
        ' Reads the autoplay-next timer by name like the fade timer. The autoplay tests take its
        ' switching off as the sign that playing reached the list's end.
        Return CType(Ui.Field(Ui.Player, "m_timAutoplayNextTimer"), Timer).Enabled
    End Function

    ''' <summary>
    ''' Adds a playlist of WAV files of these lengths, named pName1, pName2, ..., and makes it the
    ''' player's playlist. Own file names keep the item info (track volume, play-next mode) apart.
    ''' </summary>
    Private Shared Sub UseList(ByVal pName As String, ByVal ParamArray pSeconds() As Double)
        ' Select's index gives the numbering: UseList("Move", 60, 60) makes Move1 and Move2, each
        ' a 60 s WAV.
        Ui.AddPlaylist(pName, pSeconds.Select(Function(s, i) Ui.Wav(pName & (i + 1), s)).ToArray())
        ' Takes the last index of the playlist collection, which is where this helper expects the
        ' new list. Skip_StopsAtTrack99AndTheListEndAndOnlySelectsWhenStopped sets index 0 itself
        ' instead.
        Ui.Player.CurrentPlaylistIndex = Ui.Wmp.playlistCollection.getAll().count - 1
    End Sub
#End Region

#Region "Commands"
    <Fact>
    Public Sub StartStopAndPause_ChangeThePlayState()
        Ui.Run(Sub()
                   ' The assertions after this setup expect a list that starts on track 1 named
                   ' T1, ends on track 3 and plays at volume 50.
                   Ui.Start(3, 2)
                   Cmd("Start")
                   Assert.True(Playing())
                   ' Half a second of play moves the position past zero, so the resume below can
                   ' be checked against a position that has really moved.
                   Assert.True(Ui.WaitFor(Function() Ui.Wmp.controls.currentPosition >= 0.5))
                   Cmd("Pause")
                   Assert.Equal(WMPLib.WMPPlayState.wmppsPaused, Ui.Wmp.playState)
                   ' The resumed position must be at least this one, which shows that Start after
                   ' Pause resumes instead of restarting.
                   Dim dblPosition As Double = Ui.Wmp.controls.currentPosition
                   Cmd("Start")
                   Assert.True(Playing())
                   Assert.True(Ui.Wmp.controls.currentPosition >= dblPosition)
                   Cmd("Stop")
                   Assert.Equal(WMPLib.WMPPlayState.wmppsStopped, Ui.Wmp.playState)

                   ' Each toggle acts on the current state: from stopped, Start_Stop starts, and
                   ' from playing it stops; Start_Pause pauses instead of stopping.
                   Cmd("Start_Stop")
                   Assert.True(Playing())
                   Cmd("Start_Stop")
                   Assert.Equal(WMPLib.WMPPlayState.wmppsStopped, Ui.Wmp.playState)
                   Cmd("Start_Pause")
                   Assert.True(Playing())
                   Cmd("Start_Pause")
                   Assert.Equal(WMPLib.WMPPlayState.wmppsPaused, Ui.Wmp.playState)
                   ' None of these commands moved off track 1, and Ui.Messages must have collected
                   ' nothing.
                   Assert.Equal(1, Track())
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Skip_NextLastPreviousAndFirst()
        Ui.Run(Sub()
                   Ui.Start(3, 2)
                   ' Skipping while stopped only selects the track. The play state carries over,
                   ' so after Start the Skip last below plays track 3.
                   Cmd("SkipNext")
                   Assert.Equal(2, Track())
                   Assert.False(Playing())
                   Cmd("Start")
                   Cmd("SkipLast")
                   Assert.Equal(3, Track())
                   Assert.True(Playing())
                   ' Previous: the first press restarts the track, a second within 3 s goes back.
                   Assert.True(Ui.WaitFor(Function() Ui.Wmp.controls.currentPosition >= 1))
                   ' The first press comes at a position of 1 s or more, so it restarts track 3
                   ' near 0. The immediate second press falls inside the 3 s window and goes back
                   ' to track 2.
                   Cmd("SkipPrevious")
                   Assert.Equal(3, Track())
                   Assert.True(Playing() AndAlso Ui.Wmp.controls.currentPosition < 0.5)
                   Cmd("SkipPrevious")
                   Assert.Equal(2, Track())
                   Assert.True(Playing())
                   Cmd("SkipFirst")
                   Assert.Equal(1, Track())
                   Assert.True(Playing())
                   ' T1 is the media name the setup gives the first track.
                   Assert.Equal("T1", Ui.Wmp.currentMedia.name)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Volume_UpAndDownByTheStepMoveTheDefault()
        Ui.Run(Sub()
                   Ui.Start(3, 2)
                   ' With a step of 10, the presses move the volume 50 to 60, then 60 to 50 to 40.
                   ' The default follows each time, so the next track also starts at 40.
                   My.Settings.ApplicationVolumeStep = 10
                   Cmd("VolumeUp")
                   Assert.Equal(60, Vol())
                   Assert.Equal(60, My.Settings.UserDefaultVolume)
                   ' The panel pads the volume to three digits, so 60 shows as "060".
                   Assert.Equal("060", Ui.Panel.txtVolume.Text)
                   Cmd("VolumeDown")
                   Cmd("VolumeDown")
                   Assert.Equal(40, Vol())
                   Assert.Equal(40, My.Settings.UserDefaultVolume)
                   Cmd("SkipNext")
                   Assert.Equal(40, Vol())
               End Sub)
    End Sub

    <Fact>
    Public Sub Fade_OutInAndTheToggle()
        Ui.Run(Sub()
                   Ui.Start(3, 2)
                   ' A one-second fade keeps each wait short; 20000 ms is only the upper bound
                   ' given to WaitFor.
                   My.Settings.ApplicationFadeTime = 1
                   Cmd("Start")
                   Cmd("FadeOut")
                   ' A plain fade out ends in Stop and then puts the volume back to 50, so the
                   ' next start is not silent.
                   Assert.True(Ui.WaitFor(Function() Not Playing(), 20000))
                   Assert.Equal(WMPLib.WMPPlayState.wmppsStopped, Ui.Wmp.playState)
                   Assert.Equal(50, Vol())

                   ' The toggle fades out and keeps the track playing silent, then fades back in.
                   Cmd("Start")
                   ' Fading() going false marks the end of the fade. The volume is then 0 while
                   ' the track still plays.
                   Cmd("FadeOut_FadeIn")
                   Assert.True(Ui.WaitFor(Function() Not Fading(), 20000))
                   Assert.Equal(0, Vol())
                   Assert.True(Playing())
                   Cmd("FadeOut_FadeIn")
                   Assert.True(Ui.WaitFor(Function() Not Fading(), 20000))
                   Assert.Equal(50, Vol())
                   Assert.True(Playing())

                   ' Fade in from silence ends playing at the restored level.
                   Cmd("FadeOut_FadeIn")
                   ' The toggle brings the level to 0 first, so the FadeIn after it starts from
                   ' silence and must rise to 50 while leaving the default at 50.
                   Assert.True(Ui.WaitFor(Function() Not Fading(), 20000))
                   Cmd("FadeIn")
                   Assert.True(Ui.WaitFor(Function() Not Fading(), 20000))
                   Assert.Equal(50, Vol())
                   Assert.True(Playing())
                   Assert.Equal(50, My.Settings.UserDefaultVolume)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub FadeOut_ThenMovesByThePlayNextModeOrAlwaysPlays()
        Ui.Run(Sub()
                   Ui.Start()
                   My.Settings.ApplicationFadeTime = 1
                   ' Five 60 s tracks are long enough that no track ends on its own during the
                   ' test.
                   UseList("Move", 60, 60, 60, 60, 60)
                   ' The first call on track 1 gives it play-next mode "1"; track 2 is left
                   ' without a mode.
                   Assert.Equal("1", Ui.Player.SetTrackPlayNextMode())
                   ' Track 1 has mode "1": the next plays; track 2 has none and "Auto play next" is off.
                   Cmd("Start_FadeoutNext")
                   ' From stopped, the first Start_FadeoutNext only starts track 1.
                   Assert.True(Playing())
                   ' The second press fades track 1 out and, by its mode "1", plays track 2 at the
                   ' restored 50.
                   Cmd("Start_FadeoutNext")
                   Assert.True(Ui.WaitFor(Function() Track() = 2 AndAlso Playing(), 20000))
                   Assert.Equal(50, Vol())
                   ' Track 2 has no mode and auto play next is off, so the fade moves to track 3
                   ' and leaves it stopped.
                   Cmd("FadeoutNext")
                   Assert.True(Ui.WaitFor(Function() Track() = 3, 20000))
                   Assert.False(Playing())
                   Assert.Equal(50, Vol())

                   ' The "play" forms always play the next; stopped, they start or move on.
                   Cmd("Start_FadeoutNextPlay")
                   Assert.True(Playing())
                   ' The play forms ignore both mode and setting: track 3 fades into 4 playing,
                   ' then 4 into 5.
                   Cmd("Start_FadeoutNextPlay")
                   Assert.True(Ui.WaitFor(Function() Track() = 4 AndAlso Playing(), 20000))
                   Cmd("FadeoutNextPlay")
                   Assert.True(Ui.WaitFor(Function() Track() = 5 AndAlso Playing(), 20000))
                   ' Fade out previous from 5 lands on 4, stopped, with the volume back at 50.
                   Cmd("FadeoutPrevious")
                   Assert.True(Ui.WaitFor(Function() Track() = 4, 20000))
                   Assert.False(Playing())
                   Assert.Equal(50, Vol())
                   ' From stopped there is nothing to fade, so the move to 5 and the start happen
                   ' at once and no wait is needed.
                   Cmd("FadeoutNextPlay")
                   Assert.Equal(5, Track())
                   Assert.True(Playing())
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Peak_AndPeakInPeakOut_RampToThePeakAndBack()
        Ui.Run(Sub()
                   Ui.Start(3, 2)
                   ' The increase acts as a percentage of the starting level: +20 % of 50 reaches
                   ' 60, and -20 % reaches 40. Each peak must end back at 50.
                   My.Settings.ApplicationPeakIncrease = 20
                   My.Settings.ApplicationPeakDuration = 1
                   My.Settings.ApplicationPeakInDuration = 1
                   Cmd("Start")
                   Cmd("Peak")
                   Assert.True(Ui.WaitFor(Function() Vol() = 60, 20000))
                   Assert.True(Ui.WaitFor(Function() Not Fading(), 20000))
                   Assert.Equal(50, Vol())

                   My.Settings.ApplicationPeakIncrease = -20
                   Cmd("Peak")
                   Assert.True(Ui.WaitFor(Function() Vol() = 40, 20000))
                   Assert.True(Ui.WaitFor(Function() Not Fading(), 20000))
                   Assert.Equal(50, Vol())

                   ' Peak in/Peak out: up on the first press, where it stays, back on the next.
                   My.Settings.ApplicationPeakIncrease = 20
                   ' Peak in rises and stays: pumping for 1.5 s, longer than the one-second
                   ' duration, must leave the volume at 60 until the second press brings it back.
                   Cmd("PeakIn_PeakOut")
                   Assert.True(Ui.WaitFor(Function() Not Fading(), 20000))
                   Ui.Pump(1500)
                   Assert.Equal(60, Vol())
                   Cmd("PeakIn_PeakOut")
                   Assert.True(Ui.WaitFor(Function() Not Fading(), 20000))
                   Assert.Equal(50, Vol())
                   Assert.True(Playing())
                   Assert.Equal(50, My.Settings.UserDefaultVolume)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Crossfade_HandsOverToTheSecondPlayerWhileLocked()
        Ui.Run(Sub()
                   Ui.Start(3, 2)
                   My.Settings.ApplicationFadeTime = 1
                   ' Track 2 plays, so a next track exists for the crossfade.
                   Cmd("SkipNext")
                   Cmd("Start")
                   Dim wmpFirst As WMPLib.WindowsMediaPlayer = Ui.Wmp
                   ' While the crossfade runs, the remote lock is set. The Stop that follows is
                   ' therefore ignored and the crossfade completes.
                   Cmd("CrossFadeToNext")
                   Assert.True(My.Settings.UserRCLocked)
                   Cmd("Stop")
                   Assert.True(Ui.WaitFor(Function() Not My.Settings.UserRCLocked, 20000))
                   ' The handover swaps instances: Ui.Wmp now returns the second player, the first
                   ' one is stopped, and track 3 plays at 50.
                   Assert.NotSame(wmpFirst, Ui.Wmp)
                   Assert.Equal(WMPLib.WMPPlayState.wmppsStopped, wmpFirst.playState)
                   Assert.Equal(3, Track())
                   Assert.Equal("T3", Ui.Wmp.currentMedia.name)
                   Assert.True(Playing())
                   Assert.Equal(50, Vol())

                   ' At the list's end it is Fade out next: it fades out and stays on the last track.
                   Cmd("CrossFadeToNext")
                   ' With no track after 3, the crossfade does not lock; it fades out and stays on
                   ' track 3.
                   Assert.False(My.Settings.UserRCLocked)
                   Assert.True(Ui.WaitFor(Function() Not Playing(), 20000))
                   Assert.Equal(3, Track())
                   Assert.Equal(50, Vol())
                   ' The panel shows the stop of the second instance.
                   Assert.Equal(Color.FromArgb(220, 0, 0).ToArgb(), CType(Ui.Panel.picPlayState.Image, Bitmap).GetPixel(8, 8).ToArgb())
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Lock_IgnoresEveryOtherCommand()
        Ui.Run(Sub()
                   Ui.Start(3, 2)
                   ' While locked, every command except Lock_Unlock is dropped, including the
                   ' direct jump to 3, so track, play state and volume stay at 1, stopped and 50.
                   Cmd("Lock_Unlock")
                   Assert.True(My.Settings.UserRCLocked)
                   Cmd("Start")
                   Cmd("SkipNext")
                   Cmd("VolumeUp")
                   Cmd("Start", 3)
                   Assert.False(Playing())
                   Assert.Equal(1, Track())
                   Assert.Equal(50, Vol())
                   Cmd("Lock_Unlock")
                   Assert.False(My.Settings.UserRCLocked)
                   Cmd("Start")
                   Assert.True(Playing())
               End Sub)
    End Sub

    <Fact>
    Public Sub DirectJump_PlaysTheTrackAndReturnsOnTheSecondPress()
        Ui.Run(Sub()
                   Ui.Start(3, 2)
                   Cmd("Start")
                   Assert.True(Ui.WaitFor(Function() Ui.Wmp.controls.currentPosition >= 1))
                   ' A jump by number restarts that track near 0. Pressing the same number again
                   ' returns to track 1 and resumes it at the position of 1 s or more that it had.
                   Cmd("Start_Stop", 3)
                   Assert.Equal(3, Track())
                   Assert.True(Playing() AndAlso Ui.Wmp.controls.currentPosition < 0.5)
                   Cmd("Start_Stop", 3)
                   Assert.Equal(1, Track())
                   Assert.True(Playing())
                   Assert.True(Ui.Wmp.controls.currentPosition >= 1)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Autoplay_StartsTheNextAndStopsAtTheListEnd()
        Ui.Run(Sub()
                   Ui.Start()
                   My.Settings.ApplicationAutoPlayNext = True
                   ' Two 1 s tracks: track 1 ends into track 2, and track 2 ends at the list's
                   ' end. There polling stops, and track 2 stays selected and stopped.
                   UseList("Auto", 1, 1)
                   Cmd("Start")
                   Assert.True(Ui.WaitFor(Function() Track() = 2 AndAlso Playing(), 20000))
                   Assert.True(Ui.WaitFor(Function() Not Polling(), 20000))
                   Assert.Equal(2, Track())
                   Assert.False(Playing())
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub
#End Region

#Region "Rules"
    <Fact>
    Public Sub Skip_StopsAtTrack99AndTheListEndAndOnlySelectsWhenStopped()
        Ui.Run(Sub()
                   Ui.Start()
                   ' A hundred entries of one 60 s file, so the list holds 100 tracks while the
                   ' track number must stop at 99.
                   Dim strFile As String = Ui.Wav("Long", 60)
                   Ui.AddPlaylist("Hundred", Enumerable.Repeat(strFile, 100).ToArray())
                   Ui.Player.CurrentPlaylistIndex = 0
                   ' On track 1, Skip previous has nowhere to go and stays.
                   Cmd("SkipPrevious")
                   Assert.Equal(1, Track())
                   Cmd("SkipLast")
                   Assert.Equal(99, Track())
                   Cmd("SkipNext")
                   Assert.Equal(99, Track())
                   ' Stepping back to 98 and forward again still ends at 99, which the panel shows
                   ' in two digits.
                   Cmd("SkipPrevious")
                   Cmd("SkipNext")
                   Assert.Equal(99, Track())
                   Assert.Equal("99", Ui.Panel.txtTrack.Text)

                   ' On a two-track list the end applies: Skip next from 2 stays on 2, stopped.
                   UseList("Short", 60, 60)
                   Cmd("SkipLast")
                   Cmd("SkipNext")
                   Assert.Equal(2, Track())
                   Assert.False(Playing())
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Volume_ClampsAndKeepsTheDefaultForTrackVolumeAndPeak()
        Ui.Run(Sub()
                   Ui.Start()
                   UseList("Vol", 60, 60)
                   ' With step 30 the volume goes 50, 80, then 100, clamped. Four downs go 70, 40,
                   ' 10, then 0, clamped, and the default follows to 0.
                   My.Settings.ApplicationVolumeStep = 30
                   Cmd("VolumeUp")
                   Cmd("VolumeUp")
                   Assert.Equal(100, Vol())
                   Cmd("VolumeDown")
                   Cmd("VolumeDown")
                   Cmd("VolumeDown")
                   Cmd("VolumeDown")
                   Assert.Equal(0, Vol())
                   Assert.Equal(0, My.Settings.UserDefaultVolume)

                   ' A track with its own volume leaves the default alone and gets its own back.
                   My.Settings.ApplicationVolumeStep = 10
                   ' With step 10 the volume goes from 0 up to 10, and SetTrackVolume(False) then
                   ' stores 10 as track 1's own volume.
                   Cmd("VolumeUp")
                   Ui.Player.SetTrackVolume(False)
                   ' On a track with its own volume, the step moves the player to 20 but leaves
                   ' the default at 10.
                   Cmd("VolumeUp")
                   Assert.Equal(20, Vol())
                   Assert.Equal(10, My.Settings.UserDefaultVolume)
                   ' Track 2 plays the default of 10. Up there moves the default to 20, and back
                   ' on track 1 its stored 10 returns.
                   Cmd("SkipNext")
                   Assert.Equal(10, Vol())
                   Cmd("VolumeUp")
                   Assert.Equal(20, My.Settings.UserDefaultVolume)
                   Cmd("SkipPrevious")
                   Assert.Equal(10, Vol())

                   ' During a peak's hold the volume steps, but the default stays.
                   My.Settings.ApplicationPeakIncrease = 100
                   ' Track 2 starts at the default of 20, and +100 % doubles that to 40 for the
                   ' hold.
                   My.Settings.ApplicationPeakDuration = 3
                   My.Settings.ApplicationPeakInDuration = 1
                   Cmd("SkipNext")
                   Cmd("Start")
                   Cmd("Peak")
                   ' "==" in the private timer-function field marks the hold between rise and
                   ' return, and the step is taken during it.
                   Assert.True(Ui.WaitFor(Function() CStr(Ui.Field(Ui.Player, "m_strTimerFunction")) = "==", 20000))
                   Assert.Equal(40, Vol())
                   ' During the hold the step moves the player to 50 while the default stays 20,
                   ' and the return still ends at the 20 the peak began from.
                   Cmd("VolumeUp")
                   Assert.Equal(50, Vol())
                   Assert.True(Ui.WaitFor(Function() Not Fading() AndAlso Vol() = 20, 20000))
                   Assert.Equal(20, My.Settings.UserDefaultVolume)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Fade_RestoresTheLevelItStartedFrom()
        Ui.Run(Sub()
                   Ui.Start(3, 2)
                   My.Settings.ApplicationFadeTime = 1
                   ' The step in force takes 50 to 45, so the fade must end stopped at 45, not at
                   ' 50.
                   Cmd("VolumeDown")
                   Cmd("Start")
                   Cmd("FadeOut")
                   Assert.True(Ui.WaitFor(Function() Not Playing(), 20000))
                   Assert.Equal(45, Vol())

                   ' Stop or pause during a fade puts the level back.
                   Cmd("Start")
                   Cmd("FadeOut")
                   ' Waiting for a level below 35 makes sure the fade is underway before it is cut
                   ' short.
                   Assert.True(Ui.WaitFor(Function() Vol() < 35, 20000))
                   ' Pause in mid-fade restores 45 at once, and so does Stop during the toggle's
                   ' fade, which also switches the fade timer off.
                   Cmd("Pause")
                   Assert.Equal(45, Vol())
                   Cmd("Start")
                   Cmd("FadeOut_FadeIn")
                   Assert.True(Ui.WaitFor(Function() Vol() < 35, 20000))
                   Cmd("Stop")
                   Assert.Equal(45, Vol())
                   Assert.False(Fading())
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Fade_InStartedAboveItsLevelEndsThere()
        Ui.Run(Sub()
                   Ui.Start(3, 2)
                   My.Settings.ApplicationFadeTime = 1
                   Cmd("Start")
                   ' Volume up lifts the level above 50 before the fade in starts. The fade in
                   ' must still stop and end at 50; the assert message reports where it ran on to
                   ' if it does not.
                   Cmd("VolumeUp")
                   Cmd("FadeIn")
                   Assert.True(Ui.WaitFor(Function() Not Fading()), "fade in ran on to " & Vol())
                   Assert.Equal(50, Vol())
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Peak_EndsAtTheVolumeBoundsAndReturnsToTheStartLevel()
        Ui.Run(Sub()
                   Ui.Start(3, 2)
                   My.Settings.ApplicationPeakDuration = 1
                   My.Settings.ApplicationPeakInDuration = 1
                   ' Step 45 takes 50 to 95. The peak, at this test's increase, hits the cap of
                   ' 100 and then returns to 95.
                   My.Settings.ApplicationVolumeStep = 45
                   Cmd("VolumeUp")
                   Cmd("Start")
                   Cmd("Peak")
                   Assert.True(Ui.WaitFor(Function() Vol() = 100, 20000))
                   Assert.True(Ui.WaitFor(Function() Not Fading(), 20000))
                   Assert.Equal(95, Vol())

                   ' At 100 the peak has nowhere to go: it must end where it began.
                   My.Settings.ApplicationVolumeStep = 5
                   ' Step 5 takes 95 to 100, so the peak cannot rise at all.
                   Cmd("VolumeUp")
                   Cmd("Peak")
                   ' This wait asserts nothing. It ends either when the peak ends or when the
                   ' volume falls below 90, and the assert after it demands 100 with the timer
                   ' off.
                   Ui.WaitFor(Function() Not Fading() OrElse Vol() < 90, 20000)
                   Assert.True(Vol() = 100 AndAlso Not Fading(), "peak at 100 ended at " & Vol())

                   ' A dip below -100 % stops at 0, then comes back.
                   My.Settings.ApplicationVolumeStep = 80
                   ' Step 80 takes 100 to 20. Then -200 % of 20 would be -20, so the dip stops at
                   ' 0 and must come back to 20 within 8 s.
                   Cmd("VolumeDown")
                   My.Settings.ApplicationPeakIncrease = -200
                   Cmd("Peak")
                   Assert.True(Ui.WaitFor(Function() Vol() = 0, 20000))
                   Assert.True(Ui.WaitFor(Function() Not Fading(), 8000), "the dip stays at 0")
                   Assert.Equal(20, Vol())
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Peak_DipReturnEndsWhenTheHoldRaisedTheVolumePastTheStart()
        Ui.Run(Sub()
                   Ui.Start(3, 2)
                   ' -40 % of 50 dips to 30. Three ups of 10 during the hold take the volume to
                   ' 60, past the start of 50, so the return must end at once at 60 instead of
                   ' running on.
                   My.Settings.ApplicationPeakIncrease = -40
                   My.Settings.ApplicationPeakDuration = 1
                   My.Settings.ApplicationPeakInDuration = 1
                   My.Settings.ApplicationVolumeStep = 10
                   Cmd("Start")
                   Cmd("Peak")
                   Assert.True(Ui.WaitFor(Function() CStr(Ui.Field(Ui.Player, "m_strTimerFunction")) = "==", 20000))
                   Cmd("VolumeUp")
                   Cmd("VolumeUp")
                   Cmd("VolumeUp")
                   Assert.True(Ui.WaitFor(Function() Not Fading()), "the return ran on to " & Vol())
                   Assert.Equal(60, Vol())
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Peak_DipThatRoundsToTheStartEndsAndComesBack()
        Ui.Run(Sub()
                   Ui.Start(3, 2)
                   ' -1 % of 50 is a change of 0.5, and the test expects this dip to end and come
                   ' back at 50 instead of running on.
                   My.Settings.ApplicationPeakIncrease = -1
                   My.Settings.ApplicationPeakDuration = 1
                   Cmd("Start")
                   Cmd("Peak")
                   Assert.True(Ui.WaitFor(Function() Not Fading()), "the dip ran on to " & Vol())
                   Assert.Equal(50, Vol())
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Crossfade_HandsOverTheTrackVolumeAndThePlayer()
        Ui.Run(Sub()
                   Ui.Start()
                   My.Settings.ApplicationFadeTime = 1
                   ' The three 60 s tracks outlast the test, so only commands move between them.
                   UseList("Cross", 60, 60, 60)
                   Cmd("SkipNext")
                   Cmd("VolumeUp")
                   Cmd("VolumeUp")
                   Ui.Player.SetTrackVolume(False)
                   ' Track 2 went up twice to 60 and keeps that as its own volume. Back on track
                   ' 1, two downs return the player and the default to 50.
                   Cmd("SkipFirst")
                   Cmd("VolumeDown")
                   Cmd("VolumeDown")
                   Assert.Equal(50, Vol())
                   Cmd("Start")
                   Dim wmpFirst As WMPLib.WindowsMediaPlayer = Ui.Wmp
                   ' Crossfading from track 1 hands over to track 2 on the second instance at its
                   ' own 60, while the default stays 50.
                   Cmd("CrossFadeToNext")
                   Assert.True(Ui.WaitFor(Function() Not My.Settings.UserRCLocked, 20000))
                   Assert.Equal(60, Vol())
                   Assert.Equal(50, My.Settings.UserDefaultVolume)
                   ' Every command now goes to the second instance; a second crossfade goes back.
                   Cmd("VolumeUp")
                   ' The up reached the second instance, and because track 2 has its own volume,
                   ' the default stays 50.
                   Assert.Equal(50, My.Settings.UserDefaultVolume)
                   ' A second crossfade moves to track 3 back on the first instance, at the
                   ' default of 50.
                   Cmd("CrossFadeToNext")
                   Assert.True(Ui.WaitFor(Function() Not My.Settings.UserRCLocked, 20000))
                   Assert.Same(wmpFirst, Ui.Wmp)
                   Assert.Equal(3, Track())
                   Assert.Equal(50, Vol())
                   Cmd("Stop")
                   Assert.False(Playing())
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Skip_OnlySelectsAfterAStopFollowingAJumpReturnOrSkipPrevious()
        Ui.Run(Sub()
                   Ui.Start()
                   ' Track 3 is 1 s long, so a jump to it ends quickly and returns.
                   UseList("Stopped", 60, 60, 1)
                   Cmd("Start")
                   Assert.True(Ui.WaitFor(Function() Ui.Wmp.controls.currentPosition >= 1))
                   ' A direct jump to 3 from playing track 1; when it ends, the return lands on
                   ' track 1.
                   Cmd("Start", 3)
                   Assert.True(Ui.WaitFor(Function() Track() = 1, 20000))
                   ' After a Stop that follows the return, Skip next must only select track 2.
                   Cmd("Stop")
                   Cmd("SkipNext")
                   Assert.Equal(2, Track())
                   Assert.False(Playing(), "a skip after the jump's return started the track")

                   ' A stop inside Skip previous's 3 s window.
                   Cmd("Start")
                   ' Just after Start, Skip previous restarts track 2 inside the 3 s window, as
                   ' the 3 reached by the later Skip next shows. After the Stop, the skip must
                   ' only select.
                   Cmd("SkipPrevious")
                   Cmd("Stop")
                   Cmd("SkipNext")
                   Assert.Equal(3, Track())
                   Assert.False(Playing(), "a skip after Skip previous and Stop started the track")
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub DirectJump_ReturnsToTheFirstTrackWhenTheJumpEndsOrFades()
        Ui.Run(Sub()
                   Ui.Start()
                   My.Settings.ApplicationFadeTime = 1
                   ' Track 3 is 1 s long; tracks 1, 2 and 4 are 60 s.
                   UseList("Jump", 60, 60, 1, 60)
                   Cmd("Start")
                   Assert.True(Ui.WaitFor(Function() Ui.Wmp.controls.currentPosition >= 1))
                   ' The jump to 4 and then to 3 chain. When 3 ends, the return goes to track 1,
                   ' where the first jump began, not to 4.
                   Cmd("Start", 4)
                   Cmd("Start", 3)
                   Assert.Equal(3, Track())
                   ' Track 3 ends: back to track 1 (the first jump's), playing where it was.
                   Assert.True(Ui.WaitFor(Function() Track() = 1, 20000))
                   ' The return resumes track 1 at its saved position instead of restarting it.
                   Assert.True(Playing() AndAlso Ui.Wmp.controls.currentPosition >= 1)

                   ' Start/Fade out: the second press fades out and returns.
                   Cmd("Start_FadeOut", 2)
                   ' Start_FadeOut jumps to 2. Its second press fades 2 out and returns to track
                   ' 1, playing at its saved position with the volume back at 50.
                   Assert.Equal(2, Track())
                   Cmd("Start_FadeOut", 2)
                   Assert.True(Ui.WaitFor(Function() Track() = 1, 20000))
                   Assert.True(Playing() AndAlso Ui.Wmp.controls.currentPosition >= 1)
                   Assert.Equal(50, Vol())

                   ' Jumped to from a stopped track, the return only selects it.
                   Cmd("SkipNext")
                   ' Skip next moved to 2 while playing, and Stop then halts it. The jump to 4
                   ' plays that track, and the second press returns to 2 but only selects it,
                   ' because 2 was stopped when the jump began.
                   Cmd("Stop")
                   Cmd("Start_Stop", 4)
                   Assert.True(Playing())
                   Cmd("Start_Stop", 4)
                   Assert.Equal(2, Track())
                   Assert.False(Playing())
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Autoplay_FollowsTheTrackModeBeforeTheSetting()
        Ui.Run(Sub()
                   Ui.Start()
                   ' Four 1 s tracks. Track 1 gets mode "1", so it ends into 2 playing. Track 2
                   ' has no mode and the setting is off, so its end selects 3 and stops.
                   UseList("Mode", 1, 1, 1, 1)
                   Assert.Equal("1", Ui.Player.SetTrackPlayNextMode())
                   Cmd("Start")
                   Assert.True(Ui.WaitFor(Function() Track() = 2 AndAlso Playing(), 20000))
                   Assert.True(Ui.WaitFor(Function() Track() = 3, 20000))
                   Assert.False(Playing())

                   ' Mode "0" stops even with "Auto play next" on; the cycle ends at "" again.
                   My.Settings.ApplicationAutoPlayNext = True
                   Assert.Equal("1", Ui.Player.SetTrackPlayNextMode())
                   Assert.Equal("0", Ui.Player.SetTrackPlayNextMode())
                   Cmd("Start")
                   Assert.True(Ui.WaitFor(Function() Track() = 4, 20000))
                   Assert.False(Playing())
                   ' Back on track 3, which holds "0", the next call returns "" and completes the
                   ' cycle.
                   Cmd("SkipPrevious")
                   Assert.Equal("", Ui.Player.SetTrackPlayNextMode())

                   ' At the list's end playing stops, and a later skip only selects.
                   Cmd("SkipLast")
                   ' Track 4 is the last, so its end switches polling off, and Skip first then
                   ' only selects track 1.
                   Cmd("Start")
                   Assert.True(Ui.WaitFor(Function() Not Polling(), 20000))
                   Cmd("SkipFirst")
                   Assert.Equal(1, Track())
                   Assert.False(Playing(), "Skip first after the list's end started the track")
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub
#End Region
End Class
