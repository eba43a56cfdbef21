Public Class PanelTests

    Private Shared Function LightOf(ByVal pPanel As PlayernPanel) As Integer
        ' The pixel at (8, 8) stands for the light's colour and is compared as ARGB with the
        ' expected Color.FromArgb values.
        Return CType(pPanel.picPlayState.Image, Bitmap).GetPixel(8, 8).ToArgb()
    End Function

    ''' <summary>
    ''' Returns the key events the stand-in printed while pAction ran, joined by "|".
    ''' </summary>
    Private Shared Function KeysSentBy(ByVal pAction As Action) As String
        Dim wrtOut As New StringWriter()
        Dim wrtBefore As TextWriter = Console.Out
        Console.SetOut(wrtOut)
        Try
            pAction()
        Finally
            ' Restored in Finally so a failing action does not leave later output going to this
            ' writer.
            Console.SetOut(wrtBefore)
        End Try
        ' Splitting on both CR and LF with empty parts removed turns "key down X", newline, "key
        ' up X", newline into "key down X|key up X".
        Return String.Join("|", wrtOut.ToString().Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries))
    End Function

    <Fact>
    Public Sub Start_ShowsTheSavedPlaylistTrackVolumeAndState()
        Ui.Run(Sub()
                   ' With no playlists there is no current list (-1) and the track shows 00, and
                   ' neither a command nor the songlist button may raise a message.
                   Ui.Start()
                   Assert.Equal(-1, Ui.Player.CurrentPlaylistIndex)
                   Assert.Equal("00", Ui.Panel.txtTrack.Text)
                   Ui.Player.Command(clsMediaPlayer.PlayerCommands.cSkipNext)
                   Ui.Panel.btnSonglist.PerformClick()
                   Assert.Empty(Ui.Messages)

                   Ui.Start(3, 2)
                   ' Saved index 1 and track 2 bring back List 2 at track 2, at volume 50, with
                   ' the stopped light in red.
                   My.Settings.UserCurrentPlaylistIndex = 1
                   My.Settings.UserCurrentTrack = 2
                   Ui.Restart()
                   Assert.Equal("List 2", Ui.Player.CurrentPlaylist.name)
                   Assert.Equal("02", Ui.Panel.txtPlaylist.Text)
                   Assert.Equal("02", Ui.Panel.txtTrack.Text)
                   Assert.Equal("050", Ui.Panel.txtVolume.Text)
                   Assert.Equal(Color.FromArgb(220, 0, 0).ToArgb(), LightOf(Ui.Panel))

                   ' Out-of-range saved values, list 5 and track 9, fall back to the first list
                   ' and track.
                   My.Settings.UserCurrentPlaylistIndex = 5
                   My.Settings.UserCurrentTrack = 9
                   Ui.Restart()
                   Assert.Equal("01", Ui.Panel.txtPlaylist.Text)
                   Assert.Equal("01", Ui.Panel.txtTrack.Text)

                   ' Playing turns the light green, pausing turns it orange.
                   Ui.Player.Command(clsMediaPlayer.PlayerCommands.cStart)
                   Assert.Equal(Color.FromArgb(0, 160, 0).ToArgb(), LightOf(Ui.Panel))
                   Ui.Player.Command(clsMediaPlayer.PlayerCommands.cPause)
                   Assert.Equal(Color.FromArgb(255, 140, 0).ToArgb(), LightOf(Ui.Panel))
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Songlist_ListsThePlaylistFollowsTheTrackAndKeepsItsPlace()
        Ui.Run(Sub()
                   Ui.Start(3)
                   ' Marks the current track as play-next, which the songlist shows as Yes in its
                   ' fifth cell.
                   Ui.Player.SetTrackPlayNextMode()
                   Ui.Panel.btnSonglist.PerformClick()
                   Dim frmList As frmSonglist = Ui.Panel.OwnedForms.OfType(Of frmSonglist).Last()
                   Ui.Pump(100)

                   Assert.Equal(3, frmList.livSonglist.Items.Count)
                   Assert.Equal({"1", "T1", "", "01:00", "Yes"}, frmList.livSonglist.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
                   Assert.True(frmList.livSonglist.Items(0).Selected)
                   ' The songlist row follows the player's track, and selecting a row makes that
                   ' track current.
                   Ui.Player.Command(clsMediaPlayer.PlayerCommands.cSkipNext)
                   Assert.True(frmList.livSonglist.Items(1).Selected)
                   frmList.livSonglist.Items(2).Selected = True
                   Assert.Equal(3, Ui.Player.CurrentTrackNo)

                   ' A direct jump past the 99 listed rows leaves no row selected.
                   Ui.AddPlaylist("Long", Enumerable.Repeat(Ui.Wav("Long", 60), 100).ToArray())
                   Ui.Player.CurrentPlaylistIndex = 1
                   Ui.Pump(100)
                   Ui.Player.Command(clsMediaPlayer.PlayerCommands.cStart, , 100)
                   Assert.Equal(99, frmList.livSonglist.Items.Count)
                   Assert.Empty(frmList.livSonglist.SelectedItems)
                   Ui.Player.Command(clsMediaPlayer.PlayerCommands.cStop)

                   ' The bounds set before closing must come back when the songlist is opened
                   ' again, here with the options window opened in between.
                   frmList.SetBounds(40, 50, 400, 300)
                   frmList.Close()
                   Ui.OpenOptions()
                   Ui.Panel.btnSonglist.PerformClick()
                   frmList = Ui.Panel.OwnedForms.OfType(Of frmSonglist).Last()
                   Assert.Equal(New Rectangle(40, 50, 400, 300), frmList.Bounds)

                   ' Left open when the panel closes, it has the same place after a restart.
                   frmList.SetBounds(60, 70, 420, 320)
                   Ui.Restart()
                   Ui.Panel.btnSonglist.PerformClick()
                   Assert.Equal(New Rectangle(60, 70, 420, 320), Ui.Panel.OwnedForms.OfType(Of frmSonglist).Last().Bounds)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub ReopenedWindows_ShowThePlayerAsItIsNow_ClosedOnesLetItGo()
        Ui.Run(Sub()
                   Ui.Start(3)
                   Dim frmOptions As frmSettings = Ui.OpenOptions()
                   frmOptions.livMediaList.Items(2).Selected = True
                   Ui.Panel.btnSonglist.PerformClick()
                   Ui.Panel.OwnedForms.OfType(Of frmSonglist).Last().Close()
                   ' Once both windows are closed, the player changes below must raise no message
                   ' from them.
                   frmOptions.Close()

                   Ui.Player.CurrentTrackNo = 1
                   Ui.Player.SetTrackPlayNextMode()
                   Ui.Player.CurrentPlaylistIndex = 0
                   Ui.Player.Command(clsMediaPlayer.PlayerCommands.cSkipNext)
                   Ui.Pump(100)
                   Assert.Empty(Ui.Messages)
                   Ui.Player.Command(clsMediaPlayer.PlayerCommands.cSkipPrevious)
                   ' A newly opened options window selects the player's current track, track 1
                   ' after the skip back, and a new songlist shows the play-next mode set while it
                   ' was closed.
                   Assert.True(Ui.OpenOptions().livMediaList.Items(0).Selected)
                   Ui.Panel.btnSonglist.PerformClick()
                   Assert.Equal("Yes", Ui.Panel.OwnedForms.OfType(Of frmSonglist).Last().livSonglist.Items(0).SubItems(4).Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub UnchosenCommand_AfterASaveAndReload_OnlyFlashesThePanel()
        Ui.Run(Sub()
                   Ui.Start(3)
                   ' A save and reload before the restart mean button 3's setting comes from the
                   ' file, where it stays "-1"; pressing the button then only changes the panel
                   ' colour and starts no playback.
                   My.Settings.Save()
                   My.Settings.Reload()
                   Ui.Restart()
                   Dim colBack As Color = Ui.Panel.BackColor
                   Ui.Panel.RunButton(3)
                   Assert.NotEqual(colBack, Ui.Panel.BackColor)
                   Assert.NotEqual(WMPLib.WMPPlayState.wmppsPlaying, Ui.Wmp.playState)
                   Assert.Equal("-1", My.Settings.ApplicationControl3)
               End Sub)
    End Sub

    <Fact>
    Public Sub TestButton_RunsTheCommandFlashesThePanelAndSendsTheShortcut()
        Ui.Run(Sub()
                   Ui.Start(3)
                   My.Settings.ApplicationControl3 = CStr(clsMediaPlayer.PlayerCommands.cStart)
                   My.Settings.PcControl3 = "CONTROL+VK_C"
                   My.Settings.ApplicationControl4 = "1000"
                   My.Settings.PcControl4 = "MENU+F4,F5"
                   Dim colBack As Color = Ui.Panel.BackColor
                   Dim colFore As Color = Ui.Panel.ForeColor
                   Dim frmOptions As frmSettings = Ui.OpenOptions()
                   frmOptions.tabSettings.SelectedTab = frmOptions.tabpRemote

                   ' A shortcut's keys go down left to right and come up in reverse; during the
                   ' flash the panel's fore and back colours are swapped, and the back colour
                   ' returns within 3000 ms.
                   Assert.Equal("key down CONTROL|key down VK_C|key up VK_C|key up CONTROL", KeysSentBy(Sub() frmOptions.btnTest3.PerformClick()))
                   Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, Ui.Wmp.playState)
                   Assert.Equal(colFore, Ui.Panel.BackColor)
                   Assert.Equal(colBack, Ui.Panel.ForeColor)
                   Assert.True(Ui.WaitFor(Function() Ui.Panel.BackColor = colBack, 3000))

                   Ui.Player.Command(clsMediaPlayer.PlayerCommands.cStop)
                   ' A comma list nests the same way here: MENU, F4 and F5 go down in that order
                   ' and come up as F5, F4, MENU.
                   Assert.Equal("key down MENU|key down F4|key down F5|key up F5|key up F4|key up MENU", KeysSentBy(Sub() frmOptions.btnTest4.PerformClick()))
                   Assert.Equal(colFore, Ui.Panel.BackColor)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub ComPortChoice_IsKeptAndListenedOn()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim frmOptions As frmSettings = Ui.OpenOptions()
                   ' At least one serial port must exist where the test runs.
                   Assert.NotEmpty(frmOptions.cmbComPort.Items)
                   frmOptions.cmbComPort.SelectedIndex = 0
                   Dim strPort As String = frmOptions.cmbComPort.Items(0).ToString()

                   Assert.Equal(strPort, My.Settings.ApplicationComPort)
                   ' The port either opens or, within 1000 ms, a message reports the failure;
                   ' either way the chosen name is set on the serial port.
                   Assert.True(Ui.Panel.serRemote.IsOpen OrElse Ui.WaitFor(Function() Ui.Messages.Count > 0, 1000))
                   Assert.Equal(strPort, Ui.Panel.serRemote.PortName)
                   ' Reading a port where nothing arrived goes on.
                   Ui.Pump(700)
                   frmOptions.Close()
                   ' Reopening the form selects the stored port again, at index 0.
                   Assert.Equal(0, Ui.OpenOptions().cmbComPort.SelectedIndex)
               End Sub)
    End Sub

    <Fact>
    Public Sub ReceivedButtonLine_RunsThatButtonAsItsTestButtonDoes()
        Ui.Run(Sub()
                   Ui.Start(3)
                   My.Settings.ApplicationControl5 = CStr(clsMediaPlayer.PlayerCommands.cStart_Stop)

                   ' A received button number runs that button as its test button would, with the
                   ' trailing CR ignored.
                   Ui.Panel.ReceiveLine("5" & vbCr)
                   Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, Ui.Wmp.playState)
                   ' A received "2" raises the volume one step, to 55.
                   Ui.Panel.ReceiveLine("2")
                   Assert.Equal(55, Ui.Wmp.settings.volume)
                   ' An unknown number and a non-number leave the player as it was.
                   Ui.Panel.ReceiveLine("13")
                   Ui.Panel.ReceiveLine("five")
                   Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, Ui.Wmp.playState)
                   ' Spaces around the number are ignored, so " 5 " toggles playback off again.
                   Ui.Panel.ReceiveLine(" 5 ")
                   Assert.Equal(WMPLib.WMPPlayState.wmppsStopped, Ui.Wmp.playState)
               End Sub)
    End Sub
End Class
