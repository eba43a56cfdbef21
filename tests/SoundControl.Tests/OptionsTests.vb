''' <summary>
''' Options (frmSettings), opened from the panel on the panel's player and driven through its
''' buttons and controls.
''' </summary>
Public Class OptionsTests

#Region "Helpers"
    ''' <summary>
    ''' Raises a control's event through its protected On... method, so the form's handler runs.
    ''' </summary>
    Private Shared Sub Raise(ByVal pControl As Control, ByVal pEvent As String, Optional ByVal pArgs As EventArgs = Nothing)
        ' GetMethod looks the On method up on Control itself, so names such as Leave, LostFocus,
        ' KeyDown and KeyPress resolve, and Invoke still runs the control's own override. A name
        ' with no On method gives Nothing and a NullReferenceException. pArgs must have the type
        ' that method takes, so KeyDown needs a KeyEventArgs rather than the EventArgs.Empty
        ' default.
        GetType(Control).GetMethod("On" & pEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(pControl, {If(pArgs, EventArgs.Empty)})
    End Sub

    ''' <summary>
    ''' A ListView's rows, each as its cells joined by ";".
    ''' </summary>
    Private Shared Function Rows(ByVal pList As ListView) As String()
        ' The first cell is the item's own text, so a track row reads number, name, own volume,
        ' time, play-next mode and key code: the row "2;Plain;;00:30;;" has empty volume, mode and
        ' key cells.
        Return pList.Items.Cast(Of ListViewItem).Select(Function(i) String.Join(";", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray()
    End Function

    Private Shared Function Media(ByVal pPlaylist As WMPLib.IWMPPlaylist, ByVal pIndex As Integer) As WMPLib.IWMPMedia3
        ' pIndex is zero-based, so item 0 is the row numbered 1; the tests read and write the
        ' UserCustom1 and UserCustom2 attributes through the returned item.
        Return CType(pPlaylist.Item(pIndex), WMPLib.IWMPMedia3)
    End Function

    ''' <summary>
    ''' Pastes pText into a PC Control row's value cell as a user does; returns EndEdit's result.
    ''' </summary>
    Private Shared Function EditShortcut(ByVal pForm As frmSettings, ByVal pRow As Integer, ByVal pText As String) As Boolean
        pForm.grvPcControl.CurrentCell = pForm.grvPcControl.Rows(pRow).Cells("colValue")
        ' Passing True selects the whole cell text, so the paste replaces the old value as typing
        ' over it would.
        pForm.grvPcControl.BeginEdit(True)
        CType(pForm.grvPcControl.EditingControl, TextBox).Paste(pText)
        ' EndEdit gives False when the form's validation rejects the text, and the cell then stays
        ' in edit mode, which is why callers follow a False with CancelEdit.
        Return pForm.grvPcControl.EndEdit()
    End Function
#End Region

    <Fact>
    Public Sub Close_SavesTheSettings()
        Ui.Run(Sub()
                   Ui.Start(3, 2)
                   ' Saving first gives the file a known content, so the read-back below can only
                   ' see 45 if closing writes it.
                   My.Settings.Save()
                   Dim frm As frmSettings = Ui.OpenOptions()
                   ' The options form must work on the panel's own player object, not on a second
                   ' one.
                   Assert.Same(Ui.Player, Ui.Field(frm, "myMediaPlayer"))
                   ' Read back as the window closes, before other test runs write the file again.
                   Dim intStored As Integer = 0
                   Dim hdlReadBack As FormClosingEventHandler = Sub()
                                                                    ' Setting 1 just before Reload means a 45 can only
                                                                    ' come from the stored file, not from the value
                                                                    ' still in memory.
                                                                    My.Settings.ApplicationVolumeStep = 1
                                                                    My.Settings.Reload()
                                                                    intStored = My.Settings.ApplicationVolumeStep
                                                                End Sub
                   AddHandler frm.FormClosing, hdlReadBack
                   ' Index 16 of the step list is expected to store 45.
                   frm.cmbVolumeStep.SelectedIndex = 16
                   frm.btnClose.PerformClick()
                   RemoveHandler frm.FormClosing, hdlReadBack
                   Assert.False(frm.Visible)
                   Assert.Equal(45, intStored)
               End Sub)
    End Sub

#Region "Playlists tab"
    <Fact>
    Public Sub ChoosingAPlaylist_MakesItThePlayersAndListsItsTracks()
        Ui.Run(Sub()
                   Ui.Start(3, 2)
                   Dim plsThird As WMPLib.IWMPPlaylist = Ui.AddPlaylist("List 3", Ui.Wav("Shown", 90), Ui.Wav("Plain", 30))
                   ' UserCustom1 holds a track's own volume and UserCustom2 its play-next mode and
                   ' key code as mode|keys, so "1|VK_A" shows as Yes and VK_A in the row.
                   Media(plsThird, 0).setItemInfo("UserCustom1", "70")
                   Media(plsThird, 0).setItemInfo("UserCustom2", "1|VK_A")
                   Dim frm As frmSettings = Ui.OpenOptions()
                   Assert.Equal({"1;List 1", "2;List 2", "3;List 3"}, Rows(frm.livPlaylists))

                   ' Selecting the row is enough: the player switches to the list, its first track
                   ' is selected and that track's volume of 70 goes to Windows Media Player. The
                   ' panel shows the list number with two digits, 3 as "03", and the 90-second
                   ' track shows as 01:30.
                   frm.livPlaylists.Items(2).Selected = True
                   Assert.Equal("List 3", Ui.Player.CurrentPlaylist.name)
                   Assert.Equal({"1;Shown;70;01:30;Yes;VK_A", "2;Plain;;00:30;;"}, Rows(frm.livMediaList))
                   Assert.True(frm.livMediaList.Items(0).Selected)
                   Assert.Equal(70, Ui.Wmp.settings.volume)
                   Assert.Equal("03", Ui.Panel.txtPlaylist.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub AddPlaylist_AsksForAFreeNameThenImportsTheTracks()
        Ui.Run(Sub()
                   Ui.Start(3, 2)
                   ' The prefix is stored in front of the typed name, so the existing "My Playlist
                   ' 1" makes the typed name "Playlist 1" taken.
                   My.Settings.PlaylistPrefix = "My "
                   Ui.AddPlaylist("My Playlist 1")
                   Dim frm As frmSettings = Ui.OpenOptions()
                   ' Too long, then taken (with the prefix): asked again, each time suggesting the first free name.
                   Ui.AnswerText(New String("x"c, 26))
                   Ui.AnswerText("Playlist 1")
                   Ui.AnswerText("Playlist 2")
                   Ui.AnswerFiles("T1.wav", "T2.wav")
                   frm.btnAddPlaylist.PerformClick()

                   ' Every prompt offers "Playlist 2", the first free name without the prefix,
                   ' which is why the same message is counted three times.
                   Assert.Equal(3, Ui.Messages.Where(Function(m) m = "New playlist: Playlist 2").Count())
                   Assert.Equal("My Playlist 2", Ui.Player.CurrentPlaylist.name)
                   ' Two lists from Start plus "My Playlist 1" put the new one fourth, at
                   ' zero-based row 3, and it is made current and selected.
                   Assert.Equal("4;My Playlist 2", Rows(frm.livPlaylists).Last())
                   Assert.True(frm.livPlaylists.Items(3).Selected)
                   Assert.Equal({"1;T1;;01:00;;", "2;T2;;01:00;;"}, Rows(frm.livMediaList))
               End Sub)
    End Sub

    <Fact>
    Public Sub AddPlaylist_Mp3ShowsItsTimeAndAutoplayMovesOnAtItsEnd()
        Ui.Run(Sub()
                   Ui.Start(1)
                   ' Needs the lame encoder on the path; it turns a two-second WAV into M.mp3,
                   ' whose row must show 00:02.
                   Process.Start("lame", "--quiet " & Ui.Wav("M", 2) & " " & Path.Combine(Ui.WavFolder, "M.mp3")).WaitForExit()
                   Dim frm As frmSettings = Ui.OpenOptions()
                   Ui.AnswerText("Mp3")
                   Ui.AnswerFiles("M.mp3", "T1.wav")
                   frm.btnAddPlaylist.PerformClick()
                   Assert.Equal({"1;M;;00:02;;", "2;T1;;01:00;;"}, Rows(frm.livMediaList))

                   ' Index 1 is Yes, so playback runs on from the two-second MP3 into track 2 and
                   ' keeps playing; the wait allows up to 10000 ms.
                   frm.cmbAutoPlayNext.SelectedIndex = 1
                   Ui.Player.Command(clsMediaPlayer.PlayerCommands.cStart)
                   Assert.True(Ui.WaitFor(Function() Ui.Player.CurrentTrackNo = 2 AndAlso Ui.Wmp.playState = WMPLib.WMPPlayState.wmppsPlaying, 10000))
               End Sub)
    End Sub

    <Fact>
    Public Sub DeletePlaylist_AsksFirstRemovesItsFileAndSelectsThePreviousOne()
        Ui.Run(Sub()
                   Ui.Start(3, 2, 1)
                   Dim frm As frmSettings = Ui.OpenOptions()
                   frm.livPlaylists.Items(2).Selected = True
                   Dim strFile As String = Ui.Player.GetPlaylistPath("List 3")
                   Assert.True(File.Exists(strFile))

                   ' A No answer keeps all three lists; only the Yes that follows deletes.
                   Ui.AnswerButton("No")
                   frm.btnDeletePlaylist.PerformClick()
                   Assert.Equal(3, frm.livPlaylists.Items.Count)
                   Ui.AnswerButton("Yes")
                   frm.btnDeletePlaylist.PerformClick()

                   Assert.Contains("Delete Playlist?: Do you really want to delete this Playlist?", Ui.Messages)
                   ' Deleting removes the playlist file from disk, not just the row, and the list
                   ' before it, List 2, becomes selected and current.
                   Assert.False(File.Exists(strFile))
                   Assert.Equal({"1;List 1", "2;List 2"}, Rows(frm.livPlaylists))
                   Assert.True(frm.livPlaylists.Items(1).Selected)
                   Assert.Equal("List 2", Ui.Player.CurrentPlaylist.name)
               End Sub)
    End Sub

    <Fact>
    Public Sub CopyPlaylist_AsksForAFreeNameAndCopiesTheTracks()
        Ui.Run(Sub()
                   Ui.Start(3, 2)
                   My.Settings.PlaylistPrefix = "My "
                   Ui.AddPlaylist("My Copy")
                   Dim frm As frmSettings = Ui.OpenOptions()
                   ' The naming rules match adding: too long, then "Copy" clashes with "My Copy",
                   ' then "Copy 2" is accepted.
                   Ui.AnswerText(New String("x"c, 26))
                   Ui.AnswerText("Copy")
                   Ui.AnswerText("Copy 2")
                   frm.btnCopyPlaylist.PerformClick()

                   Assert.Equal(3, Ui.Messages.Where(Function(m) m.StartsWith("New playlist")).Count())
                   Assert.Equal("My Copy 2", Ui.Player.CurrentPlaylist.name)
                   Assert.True(frm.livPlaylists.Items(3).Selected)
                   ' The copy gets the current list's tracks, T1 to T3 of List 1, without any file
                   ' dialog being answered.
                   Assert.Equal({"1;T1;;01:00;;", "2;T2;;01:00;;", "3;T3;;01:00;;"}, Rows(frm.livMediaList))
               End Sub)
    End Sub

    <Fact>
    Public Sub AddTracks_GoAfterTheSelectedRowInTheirOrderAndTheFolderIsKept()
        Ui.Run(Sub()
                   Ui.Start(3, 2)
                   ' The files are moved into a subfolder so the import path saved afterwards can
                   ' be told apart from the main folder.
                   Dim strOther As String = Path.Combine(Ui.WavFolder, "Other")
                   Directory.CreateDirectory(strOther)
                   File.Move(Ui.Wav("A", 30), Path.Combine(strOther, "A.wav"))
                   File.Move(Ui.Wav("B", 30), Path.Combine(strOther, "B.wav"))
                   Dim frm As frmSettings = Ui.OpenOptions()
                   ' Row 1 is T2, so the chosen files go in as rows 3 and 4 in the order chosen,
                   ' pushing T3 to row 5.
                   frm.livMediaList.Items(1).Selected = True
                   Ui.AnswerFiles("Other/A.wav", "Other/B.wav")
                   frm.btnAddFile.PerformClick()

                   ' The saved import path is the folder of the chosen files with a trailing
                   ' separator.
                   Assert.Equal(strOther & Path.DirectorySeparatorChar, My.Settings.ImportPath)
                   Assert.Equal({"1;T1;;01:00;;", "2;T2;;01:00;;", "3;A;;00:30;;", "4;B;;00:30;;", "5;T3;;01:00;;"}, Rows(frm.livMediaList))
               End Sub)
    End Sub

    <Fact>
    Public Sub AddTracks_AfterANewPlaylistsImportWasCancelled_StillGoAfterTheSelectedRow()
        Ui.Run(Sub()
                   Ui.Start(3, 2)
                   Ui.Wav("A", 30)
                   Dim frm As frmSettings = Ui.OpenOptions()
                   Ui.AnswerText("Empty")
                   ' Cancelling the file dialog still leaves the new, empty playlist created and
                   ' current.
                   Ui.AnswerButton("Cancel")
                   frm.btnAddPlaylist.PerformClick()
                   Assert.Equal("Empty", Ui.Player.CurrentPlaylist.name)

                   ' Back on List 1 with T1 selected, A must land at row 2: the cancelled import
                   ' must not change where the next tracks go.
                   frm.livPlaylists.Items(0).Selected = True
                   frm.livMediaList.Items(0).Selected = True
                   Ui.AnswerFiles("A.wav")
                   frm.btnAddFile.PerformClick()
                   Assert.Equal({"1;T1;;01:00;;", "2;A;;00:30;;", "3;T2;;01:00;;", "4;T3;;01:00;;"}, Rows(frm.livMediaList))
               End Sub)
    End Sub

    <Fact>
    Public Sub DeleteTrack_AndMoveTracksUpAndDown()
        Ui.Run(Sub()
                   Ui.Start(3, 2)
                   Dim frm As frmSettings = Ui.OpenOptions()
                   frm.livMediaList.Items(1).Selected = True
                   ' Moving a track while it plays stops playback, and the moved track stays the
                   ' current media and the selected row.
                   Ui.Player.Command(clsMediaPlayer.PlayerCommands.cStart)
                   frm.btnUp.PerformClick()
                   Assert.NotEqual(WMPLib.WMPPlayState.wmppsPlaying, Ui.Wmp.playState)
                   Assert.Equal({"1;T2;;01:00;;", "2;T1;;01:00;;", "3;T3;;01:00;;"}, Rows(frm.livMediaList))
                   Assert.True(frm.livMediaList.Items(0).Selected)
                   Assert.Equal("T2", Ui.Wmp.currentMedia.name)
                   ' A second Up on the top row changes nothing.
                   frm.btnUp.PerformClick()
                   Assert.Equal("T2", Ui.Player.CurrentPlaylist.Item(0).name)

                   ' From T2, T1, T3 the first Down gives T1, T2, T3, the second T1, T3, T2, and
                   ' the third, on the bottom row, changes nothing.
                   frm.btnDown.PerformClick()
                   frm.btnDown.PerformClick()
                   frm.btnDown.PerformClick()
                   Assert.Equal({"T1", "T3", "T2"}, Enumerable.Range(0, 3).Select(Function(i) Ui.Player.CurrentPlaylist.Item(i).name))
                   Assert.True(frm.livMediaList.Items(2).Selected)

                   ' Deleting the bottom row selects the new bottom row, and the player's current
                   ' track becomes 2.
                   frm.btnDeleteFile.PerformClick()
                   Assert.Equal({"1;T1;;01:00;;", "2;T3;;01:00;;"}, Rows(frm.livMediaList))
                   Assert.True(frm.livMediaList.Items(1).Selected)
                   Assert.Equal(2, Ui.Player.CurrentTrackNo)

                   ' The row follows a track chosen by the remote, and Delete removes that one.
                   Ui.Player.Command(clsMediaPlayer.PlayerCommands.cSkipPrevious)
                   Assert.True(frm.livMediaList.Items(0).Selected)
                   frm.btnDeleteFile.PerformClick()
                   Assert.Equal({"1;T3;;01:00;;"}, Rows(frm.livMediaList))
               End Sub)
    End Sub

    <Fact>
    Public Sub TrackEdits_WithTheSonglistOpen_LeaveNoMessageAndTheSonglistFollows()
        Ui.Run(Sub()
                   Ui.Start(3)
                   ' Opened from the panel, the songlist is found among the panel's owned forms.
                   Ui.Panel.btnSonglist.PerformClick()
                   Dim frmList As frmSonglist = Ui.Panel.OwnedForms.OfType(Of frmSonglist).Last()
                   Dim frm As frmSettings = Ui.OpenOptions()
                   frm.livMediaList.Items(2).Selected = True
                   frm.btnDeleteFile.PerformClick()
                   ' Pump lets queued window messages run so the songlist has caught up before it
                   ' is read.
                   Ui.Pump(100)
                   ' Songlist rows have five cells, one fewer than the options list, as they carry
                   ' no key code.
                   Assert.Equal({"1;T1;;01:00;", "2;T2;;01:00;"}, Rows(frmList.livSonglist))
                   Assert.True(frmList.livSonglist.Items(1).Selected)

                   ' A new playlist's import while track 2 is current.
                   Ui.AnswerText("New")
                   Ui.AnswerFiles("T3.wav")
                   frm.btnAddPlaylist.PerformClick()
                   Ui.Pump(100)
                   Assert.Equal({"1;T3;;01:00;"}, Rows(frmList.livSonglist))
                   Assert.True(frmList.livSonglist.Items(0).Selected)
                   ' Messages are recorded as title: text, so this checks that no message box came
                   ' from the songlist window.
                   Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith(frmList.Text & ":"))
               End Sub)
    End Sub

    <Fact>
    Public Sub ImportDialog_ListsMusicFilesInEitherCase()
        Ui.Run(Sub()
                   Ui.Start(1)
                   File.Move(Ui.Wav("Upper", 1), Path.Combine(Ui.WavFolder, "Upper.WAV"))
                   Dim lstListed As New List(Of String)
                   ' lstListed collects the file names the dialog offers; an upper-case .WAV must
                   ' be listed like a lower-case one, and the names are sorted before the check
                   ' because their order is not tested.
                   Ui.AnswerListed(lstListed)
                   Ui.OpenOptions().btnAddFile.PerformClick()
                   Assert.Equal({"T1.wav", "Upper.WAV"}, lstListed.OrderBy(Function(n) n))
               End Sub)
    End Sub

    <Fact>
    Public Sub TrackVolume_SetAndRemove_EveryRowOfTheFileFollows()
        Ui.Run(Sub()
                   Ui.Start(3, 2)
                   Dim strV1 As String = Ui.Wav("V1", 60)
                   ' The same file appears twice, as rows 1 and 3.
                   Ui.AddPlaylist("List 3", strV1, Ui.Wav("V2", 60), strV1)
                   Dim frm As frmSettings = Ui.OpenOptions()
                   frm.livPlaylists.Items(2).Selected = True
                   frm.livMediaList.Items(2).Selected = True
                   ' One step up gives 55, which the button stores for the selected V1 and which
                   ' then shows in every row of that file.
                   Ui.Player.Command(clsMediaPlayer.PlayerCommands.cVolumeUp)
                   frm.btnSetTrackVolume.PerformClick()
                   Assert.Equal({"1;V1;55;01:00;;", "2;V2;;01:00;;", "3;V1;55;01:00;;"}, Rows(frm.livMediaList))
                   Assert.True(frm.btnRemoveTrackVolume.Visible)

                   ' V2 plays at the default volume, V1 at its own; removing that brings back the default.
                   frm.livMediaList.Items(1).Selected = True
                   ' Two steps down on V2, which has no volume of its own, leave 45 as the volume
                   ' for such tracks; selecting V1 again applies its 55, and removing that drops
                   ' back to 45.
                   Ui.Player.Command(clsMediaPlayer.PlayerCommands.cVolumeDown)
                   Ui.Player.Command(clsMediaPlayer.PlayerCommands.cVolumeDown)
                   Assert.True(frm.btnSetTrackVolume.Visible)
                   frm.livMediaList.Items(0).Selected = True
                   Assert.Equal(55, Ui.Wmp.settings.volume)
                   Assert.True(frm.btnRemoveTrackVolume.Visible)
                   frm.btnRemoveTrackVolume.PerformClick()
                   Assert.Equal({"1;V1;;01:00;;", "2;V2;;01:00;;", "3;V1;;01:00;;"}, Rows(frm.livMediaList))
                   Assert.Equal(45, Ui.Wmp.settings.volume)
                   Assert.True(frm.btnSetTrackVolume.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub PlayNextMode_CyclesEmptyYesNoAndKeepsTheKeyCode()
        Ui.Run(Sub()
                   Ui.Start(3, 2)
                   ' Empty mode with key VK_A; each click moves the mode from empty to Yes (1), to
                   ' No (0) and back to empty, while the part after the bar stays VK_A.
                   Media(Ui.Player.CurrentPlaylist, 0).setItemInfo("UserCustom2", "|VK_A")
                   Dim frm As frmSettings = Ui.OpenOptions()
                   For Each strMode As String In {"Yes|1|VK_A", "No|0|VK_A", "||VK_A"}
                       frm.btnSwitchAutoPlay.PerformClick()
                       Assert.Equal(strMode, frm.livMediaList.Items(0).SubItems(4).Text & "|" & Media(Ui.Player.CurrentPlaylist, 0).getItemInfo("UserCustom2"))
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub KeyCode_IsCheckedAskedAgainAndClearedByAnEmptyEntry()
        Ui.Run(Sub()
                   Ui.Start(3, 2)
                   Dim frm As frmSettings = Ui.OpenOptions()
                   frm.livMediaList.Items(1).Selected = True
                   ' Spaces are dropped and letters upper-cased, so " control + vk_c " becomes
                   ' CONTROL+VK_C, saved after the bar with an empty mode before it.
                   Ui.AnswerText(" control + vk_c ")
                   frm.btnSetKeyCode.PerformClick()
                   Assert.Equal("CONTROL+VK_C", frm.livMediaList.Items(1).SubItems(5).Text)
                   Assert.Equal("|CONTROL+VK_C", Media(Ui.Player.CurrentPlaylist, 1).getItemInfo("UserCustom2"))

                   Ui.Messages.Clear()
                   ' The queued answers are a rejected entry, the OK of the error box, then an
                   ' empty entry; the second prompt shows the rejected text upper-cased, and the
                   ' empty entry clears the key code, leaving only the bar.
                   Ui.AnswerText("vk_c,nokey")
                   Ui.AnswerButton("OK")
                   Ui.AnswerText("")
                   frm.btnSetKeyCode.PerformClick()
                   Assert.Equal({"Play Track: CONTROL+VK_C", "Options: Keycode combination VK_C and NOKEY not recognized!", "Play Track: VK_C,NOKEY"}, Ui.Messages)
                   Assert.Equal("", frm.livMediaList.Items(1).SubItems(5).Text)
                   Assert.Equal("|", Media(Ui.Player.CurrentPlaylist, 1).getItemInfo("UserCustom2"))
               End Sub)
    End Sub
#End Region

#Region "Control tabs"
    <Fact>
    Public Sub RemoteCommands_AreKeptAndShownAgain()
        Ui.Run(Sub()
                   Ui.Start(3, 2)
                   Dim frm As frmSettings = Ui.OpenOptions()
                   ' The recorded messages are the failure text, so an empty command list shows
                   ' why it stayed empty.
                   Assert.True(frm.cmbControl3.Items.Count > 0, String.Join(" | ", Ui.Messages))
                   ' Commands are stored as numbers, Start/Stop as "11" and Peak as "17", and
                   ' impulse counts as the index plus one, index 2 as 3 and index 8 as 9.
                   frm.cmbControl3.SelectedIndex = frm.cmbControl3.FindStringExact("Start/Stop")
                   frm.cmbControl100.SelectedIndex = frm.cmbControl100.FindStringExact("Peak")
                   frm.cmbImpulse7.SelectedIndex = 2
                   frm.cmbImpulse100.SelectedIndex = 8
                   Assert.Equal({"11", "17", "3", "9"}, {My.Settings.ApplicationControl3, My.Settings.ApplicationControl100, CStr(My.Settings.ApplicationControl7Pulse), CStr(My.Settings.ApplicationControl100Pulse)})

                   ' After a restart the stored values select the same entries; cmbControl4 was
                   ' never set, so it has no selection.
                   Ui.Restart()
                   frm = Ui.OpenOptions()
                   Assert.Equal({"Start/Stop", "Peak", "3", "9"}, {frm.cmbControl3.Text, frm.cmbControl100.Text, frm.cmbImpulse7.Text, frm.cmbImpulse100.Text})
                   Assert.Equal(-1, frm.cmbControl4.SelectedIndex)
               End Sub)
    End Sub

    <Fact>
    Public Sub ControlTabs_ShowThePlayerLive()
        Ui.Run(Sub()
                   Ui.Start(3, 2)
                   Dim frm As frmSettings = Ui.OpenOptions()
                   ' List index 1 with one step forward shows as playlist 02 and track 02, and one
                   ' volume step as 055, on both the pedal and the second remote tab.
                   Ui.Player.CurrentPlaylistIndex = 1
                   Ui.Player.Command(clsMediaPlayer.PlayerCommands.cSkipNext)
                   Ui.Player.Command(clsMediaPlayer.PlayerCommands.cVolumeUp)
                   Ui.Player.Command(clsMediaPlayer.PlayerCommands.cLock_Unlock)
                   frm.tabSettings.SelectedTab = frm.tabpPedals
                   Assert.Equal("02 02 055", String.Join(" ", frm.txtPlaylist2.Text, frm.txtTrack2.Text, frm.txtVolume2.Text))
                   Assert.True(frm.picLock2.Visible)
                   frm.tabSettings.SelectedTab = frm.tabRemote2
                   Assert.Equal("02 02 055", String.Join(" ", frm.txtPlaylist3.Text, frm.txtTrack3.Text, frm.txtVolume3.Text))
                   frm.tabSettings.SelectedTab = frm.tabpRemote
                   Assert.True(frm.picLock1.Visible)
                   ' An alpha of 255 at pixel (8, 8) shows the lock picture is drawn there, not
                   ' left transparent.
                   Assert.Equal(255, CType(frm.picLock1.Image, Bitmap).GetPixel(8, 8).A)
                   Ui.Player.Command(clsMediaPlayer.PlayerCommands.cLock_Unlock)
                   Assert.False(frm.picLock1.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub PcControl_ShortcutsAreUpperCasedAndChecked()
        Ui.Run(Sub()
                   Ui.Start(3, 2)
                   Dim frm As frmSettings = Ui.OpenOptions()
                   frm.tabSettings.SelectedTab = frm.tabPcControl
                   ' Row 0 is stored in PcControl3 and row 9 in PcControl12, so a row's setting is
                   ' its index plus 3.
                   Assert.True(EditShortcut(frm, 0, "control+vk_c"))
                   Assert.True(EditShortcut(frm, 9, "vk_a,vk_z"))
                   Assert.Equal("CONTROL+VK_C", My.Settings.PcControl3)
                   Assert.Equal("VK_A,VK_Z", My.Settings.PcControl12)

                   Ui.Messages.Clear()
                   ' A rejected cell stays in edit mode, so CancelEdit ends it before the next
                   ' row; a single unknown key and a bad key in a list give different messages,
                   ' and neither value is stored.
                   Assert.False(EditShortcut(frm, 1, "control+nokey"))
                   frm.grvPcControl.CancelEdit()
                   Assert.False(EditShortcut(frm, 2, "vk_a,nokey"))
                   frm.grvPcControl.CancelEdit()
                   Assert.Equal({"Error: Keycode NOKEY not recognized!", "Options: Keycode combination VK_A and NOKEY not recognized!"}, Ui.Messages)
                   Assert.Equal("", My.Settings.PcControl4 & My.Settings.PcControl5)
               End Sub)
    End Sub
#End Region

#Region "Settings tab"
    <Fact>
    Public Sub Settings_AreKeptAndShownAgain()
        Ui.Run(Sub()
                   Ui.Start(3, 2)
                   Dim frm As frmSettings = Ui.OpenOptions()
                   frm.tabSettings.SelectedTab = frm.tabpSettings
                   frm.txtReceiveTimer.Text = "1500"
                   ' The timer box is committed through its Leave and LostFocus handlers, raised
                   ' here directly.
                   Raise(frm.txtReceiveTimer, "Leave")
                   Raise(frm.txtReceiveTimer, "LostFocus")
                   ' Surrounding spaces are trimmed, so " Pre " is stored as "Pre".
                   frm.txtPlaylistPrefix.Text = " Pre "
                   Raise(frm.txtPlaylistPrefix, "LostFocus")
                   ' The chosen indexes store the asserted numbers: invert timer index 3 stores 5,
                   ' volume step 9 stores 10, fade time 10 stores 15, peak duration 11 stores 20
                   ' and peak-in duration 12 stores 25; the peak increase is taken from its text
                   ' alone.
                   frm.cmbInvertTimer.SelectedIndex = 3
                   frm.cmbVolumeStep.SelectedIndex = 9
                   frm.cmbFadeTime.SelectedIndex = 10
                   frm.cmbPeakDuration.SelectedIndex = 11
                   frm.cmbPeakInDuration.SelectedIndex = 12
                   frm.txtPeakIncrease.Text = "-30"
                   frm.cmbAutoPlayNext.SelectedIndex = 1
                   frm.cmbSendConfirmation.SelectedIndex = 1
                   With My.Settings
                       Assert.Equal({1500, 5, 10, 15, 20, 25, -30}, {.ApplicationReceiveTimer, .ApplicationInvertTimer, .ApplicationVolumeStep, .ApplicationFadeTime, .ApplicationPeakDuration, .ApplicationPeakInDuration, .ApplicationPeakIncrease})
                       Assert.Equal("Pre", .PlaylistPrefix)
                       Assert.True(.ApplicationAutoPlayNext And .ApplicationSendConfirmation)
                   End With

                   ' Restart reloads everything, and each control must show the stored value
                   ' again, the two flags as Yes.
                   Ui.Restart()
                   frm = Ui.OpenOptions()
                   Assert.Equal({"1500", "Pre", "5", "10", "15", "20", "25", "-30", "Yes", "Yes"},
                                {frm.txtReceiveTimer.Text, frm.txtPlaylistPrefix.Text, frm.cmbInvertTimer.Text, frm.cmbVolumeStep.Text, frm.cmbFadeTime.Text, frm.cmbPeakDuration.Text,
                                 frm.cmbPeakInDuration.Text, frm.txtPeakIncrease.Text, frm.cmbAutoPlayNext.Text, frm.cmbSendConfirmation.Text})
               End Sub)
    End Sub

    <Fact>
    Public Sub Settings_ReceiveTimerRangeAndPeakIncreaseEntry()
        Ui.Run(Sub()
                   Ui.Start(3, 2)
                   Dim frm As frmSettings = Ui.OpenOptions()
                   frm.tabSettings.SelectedTab = frm.tabpSettings
                   ' Receive timer: 300 to 2000 ms, anything else gives 300.
                   For Each arrCase As String() In {({"2000", "2000"}), ({"2001", "300"}), ({"299", "300"}), ({"", "300"})}
                       ' 2000 is kept; 2001, 299 and an empty box all become 300 in both the box
                       ' and the setting.
                       frm.txtReceiveTimer.Text = arrCase(0)
                       Raise(frm.txtReceiveTimer, "Leave")
                       Raise(frm.txtReceiveTimer, "LostFocus")
                       Assert.Equal(arrCase(1), frm.txtReceiveTimer.Text)
                       Assert.Equal(CInt(arrCase(1)), My.Settings.ApplicationReceiveTimer)
                   Next

                   ' Peak increase: digits and one leading minus are typed, other keys are not.
                   Dim lstHandled As New List(Of Boolean)
                   ' Each case is the box text, the key and its character, and Handled True means
                   ' the key is blocked: a letter is blocked, digits from either row are typed, a
                   ' minus on an empty box is typed, and a second minus after "-5" is blocked.
                   For Each arrKey As Object() In {({"5", Keys.A, "a"c}), ({"5", Keys.D7, "7"c}), ({"5", Keys.NumPad7, "7"c}), ({"", Keys.OemMinus, "-"c}), ({"-5", Keys.Subtract, "-"c})}
                       frm.txtPeakIncrease.Text = CStr(arrKey(0))
                       Raise(frm.txtPeakIncrease, "KeyDown", New KeyEventArgs(CType(arrKey(1), Keys)))
                       Dim evtPress As New KeyPressEventArgs(CChar(arrKey(2)))
                       Raise(frm.txtPeakIncrease, "KeyPress", evtPress)
                       lstHandled.Add(evtPress.Handled)
                   Next
                   Assert.Equal({True, False, False, False, True}, lstHandled)

                   ' Clamped to +-1000; empty gives 10 when the box is left.
                   frm.txtPeakIncrease.Text = "1500"
                   Assert.Equal("1000", frm.txtPeakIncrease.Text)
                   Assert.Equal(1000, My.Settings.ApplicationPeakIncrease)
                   frm.txtPeakIncrease.Text = "-2500"
                   Assert.Equal(-1000, My.Settings.ApplicationPeakIncrease)
                   frm.txtPeakIncrease.Text = ""
                   ' An empty box is only replaced by 10 when focus leaves it.
                   Raise(frm.txtPeakIncrease, "LostFocus")
                   Assert.Equal("10", frm.txtPeakIncrease.Text)
                   Assert.Equal(10, My.Settings.ApplicationPeakIncrease)
               End Sub)
    End Sub
#End Region
End Class
