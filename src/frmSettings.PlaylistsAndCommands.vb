' Maintains the playlist and command settings of the settings form, working on Windows Media
' Player playlists through myMediaPlayer.CoreMediaPlayer. The media list view mirrors the tracks
' of the current playlist. Its selected row and myMediaPlayer.CurrentTrackNo are kept in step, so
' the delete, up and down buttons act on CurrentTrackNo rather than reading the selection again.
' Files come in through the importdiag open-file dialog: its FileOk handler adds them to whichever
' playlist was made current before ShowDialog, and the shared bolIsNewPlaylist flag tells it to
' append. The command combo boxes are bound to tables read from Commands.xml, and their choices
' are written to My.Settings once the bolStartup guard is cleared.
Imports WMPLib
Imports System.Windows.Forms.ComboBox

Imports System.ComponentModel
Imports System.Drawing

Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

#Region "Playlists"
    ''' <summary>
    ''' Fills the track list from the playlist, one row per track, with columns for number, name,
    ''' track volume (UserCustom1), duration, play-next mode and key code (UserCustom2). Errors are
    ''' shown in a message box and the wait cursor is reset.
    ''' </summary>
    Private Sub LoadFiles(ByVal pPlaylist As IWMPPlaylist)
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim lMediaItem As IWMPMedia
            Dim lListViewItem As ListViewItem
            Dim lIndex As Integer
            Dim lPlayNextAndKeyCode As String
            Dim lPlayNextMode As String
            Dim lKeyCode As String
            Dim lPlayNextAndKeyCodeParts As String()

            ' Rows are rebuilt from scratch on every call, so stale rows from a previously shown
            ' playlist never remain.
            livMediaList.Items.Clear()
            For lIndex = 0 To pPlaylist.count - 1
                lMediaItem = pPlaylist.Item(lIndex)
                ' The first column is the 1-based track number, so playlist index 0 shows as 1.
                lListViewItem = New ListViewItem(lIndex + 1)
                lListViewItem.SubItems.Add(lMediaItem.name)
                lListViewItem.SubItems.Add(lMediaItem.getItemInfo("UserCustom1")) '///// track volume ///////
                lListViewItem.SubItems.Add(lMediaItem.durationString)
                lPlayNextMode = "" '///// play next mode //////
                lKeyCode = "" '///// key code //////
                ' UserCustom2 holds either just the play-next mode or "mode|key code". For example
                ' "1|75" shows "Yes" and "75", and "0" alone shows "No" with an empty key code
                ' column.
                lPlayNextAndKeyCode = lMediaItem.getItemInfo("UserCustom2") '///// play next mode | key code //////
                ' An empty UserCustom2 leaves both the play-next and key code columns blank.
                If lPlayNextAndKeyCode.Length > 0 Then
                    If InStr(lPlayNextAndKeyCode, "|") = 0 Then
                        lPlayNextMode = lPlayNextAndKeyCode
                    Else
                        ' Only the first two parts are used, so "1|75|9" still gives mode "1" and
                        ' key code "75".
                        lPlayNextAndKeyCodeParts = Split(lPlayNextAndKeyCode, "|")
                        lPlayNextMode = lPlayNextAndKeyCodeParts(0)
                        lKeyCode = lPlayNextAndKeyCodeParts(1)
                    End If

                End If
                If lPlayNextMode = "" Then
                    lListViewItem.SubItems.Add("")
                ElseIf lPlayNextMode = "1" Then
                    lListViewItem.SubItems.Add("Yes")
                ElseIf lPlayNextMode = "0" Then
                    lListViewItem.SubItems.Add("No")
                End If
                lListViewItem.SubItems.Add(lKeyCode)
                livMediaList.Items.Add(lListViewItem)

                If lIndex = 98 Then
                    Exit For      '///// only 99 entrys need //////
                End If
            Next

            ' Highlight currenty played item:
            If livMediaList.Items.Count > 0 AndAlso myMediaPlayer.CurrentTrackNo <= livMediaList.Items.Count Then
                ' CurrentTrackNo is 1-based. Values below 1 mean no track, so the first row is
                ' selected instead. A track past the listed rows selects none.
                If myMediaPlayer.CurrentTrackNo >= 1 Then
                    ' The row index is CurrentTrackNo - 1, so track 3 selects row 2. Selecting a
                    ' row raises SelectedIndexChanged, which finds CurrentTrackNo already matching
                    ' and leaves it alone.
                    livMediaList.Items(myMediaPlayer.CurrentTrackNo - 1).Selected = True
                Else
                    livMediaList.Items(0).Selected = True
                End If
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The cursor is reset on failure as well, so an exception never leaves the form
            ' showing the wait cursor.
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub livMediaList2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles livMediaList.DoubleClick
    End Sub

    Private Sub livMediaList2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles livMediaList.SelectedIndexChanged
        Try
            If livMediaList.SelectedIndices.Count > 0 Then

                ' Keeps CurrentTrackNo 1-based and equal to the selected row plus one, for example
                ' row 4 sets track 5. The write is skipped when they already match, so the
                ' reselection done by LoadFiles does not set the track again.
                If livMediaList.SelectedIndices.Item(0) <> (myMediaPlayer.CurrentTrackNo - 1) Then
                    myMediaPlayer.CurrentTrackNo = livMediaList.SelectedIndices.Item(0) + 1
                End If

                ' Sub-item 2 is the track volume column filled from UserCustom1. A value there
                ' offers the remove button, and an empty one offers the set button instead.
                If livMediaList.SelectedItems(0).SubItems(2).Text.Length > 0 Then
                    btnRemoveTrackVolume.Enabled = True
                    btnRemoveTrackVolume.Visible = True
                    btnSetTrackVolume.Visible = False
                Else
                    btnRemoveTrackVolume.Enabled = False
                    btnRemoveTrackVolume.Visible = False
                    btnSetTrackVolume.Visible = True
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnAddPlaylist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddPlaylist.Click
        Dim lIsValidPlaylistName As Boolean = False
        Dim lPlaylistName As String = "Playlist"
        Try
            ' Asks again until the name is at most 25 characters and no playlist with the prefixed
            ' name exists. Over-long names, such as one of 30 characters, are never created.
            Do While lIsValidPlaylistName = False
                ' InputBox returns an empty string on Cancel. The suggested default comes from
                ' GetNextPlaylistName.
                lPlaylistName = InputBox("Title of new playlist (max. length 25):", "New playlist", GetNextPlaylistName)
                If lPlaylistName.Length > 25 Then
                    lIsValidPlaylistName = False
                Else
                    ' An empty name from Cancel passes this check unless a playlist named with the
                    ' bare prefix already exists. In that case the prompt repeats.
                    lIsValidPlaylistName = Not PlaylistNameExists(lPlaylistName)
                End If
            Loop
            ' An empty name ends the handler without creating anything.
            If lPlaylistName.Length > 0 Then
                Dim lNewPlaylist As IWMPPlaylist

                ' The stored name always carries My.Settings.PlaylistPrefix, and both the
                ' existence checks and LoadPlaylists use the same prefixed form.
                lNewPlaylist = myMediaPlayer.CoreMediaPlayer.playlistCollection.newPlaylist(My.Settings.PlaylistPrefix & lPlaylistName)
                myMediaPlayer.CoreMediaPlayer.currentPlaylist = lNewPlaylist
                ' Making the new playlist current and raising this flag before the dialog opens
                ' makes FileOk append every chosen file to the end of this playlist.
                bolIsNewPlaylist = True

                ' ShowDialog blocks until the dialog closes, and importdiag_FileOk runs inside it
                ' when files are accepted.
                importdiag.ShowDialog()
                ' Also cleared when the import was cancelled and FileOk never ran.
                bolIsNewPlaylist = False

                ' The new playlist is reloaded by its prefixed name, which is passed to
                ' LoadPlaylists.
                LoadPlaylists(My.Settings.PlaylistPrefix & lPlaylistName)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Function PlaylistNameExists(ByRef pNewPlaylistName As String) As Boolean
        Try
            ' getByName returns an array of matches, so any count above zero means the prefixed
            ' name is taken.
            Dim lExistingPlaylists As IWMPPlaylistArray = myMediaPlayer.CoreMediaPlayer.playlistCollection.getByName(My.Settings.PlaylistPrefix & pNewPlaylistName)
            If lExistingPlaylists.count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' A failed lookup reports the name as taken, which keeps the new-playlist prompt
            ' asking instead of creating a possible duplicate.
            Return True
        End Try
    End Function

    Private Function GetNextPlaylistName() As String
        Dim lNextPlaylistName As String = "Playlist "
        Try
            Dim i As Integer


            ' Tries "Playlist 1" up to "Playlist 99" and stops at the first one without an
            ' existing prefixed playlist. If all 99 exist, the loop ends with "Playlist 99" as the
            ' suggestion.
            For i = 1 To 99
                lNextPlaylistName = "Playlist " & i
                Dim lExistingPlaylists As IWMPPlaylistArray = myMediaPlayer.CoreMediaPlayer.playlistCollection.getByName(My.Settings.PlaylistPrefix & lNextPlaylistName)

                If lExistingPlaylists.count = 0 Then
                    Exit For
                End If
            Next
            Return lNextPlaylistName
        Catch ex As Exception
            ' On an error the last name tried is returned, or "Playlist " if the loop never
            ' started.
            Return lNextPlaylistName
        End Try
    End Function

    Private Sub btnDeletePlaylist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeletePlaylist.Click
        Try
            Dim lFilepath As String
            If livPlaylists.Items.Count > 0 Then
                If MessageBox.Show("Do you really want to delete this Playlist?", "Delete Playlist?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' The position is saved before the list is reloaded, so the selection can move
                    ' to a neighbour afterwards.
                    Dim lSelectedIndex As Integer = livPlaylists.SelectedIndices(0)

                    ' The file path is looked up by the text in the row's second column, before
                    ' the playlist is removed from the collection.
                    lFilepath = myMediaPlayer.GetPlaylistPath(livPlaylists.SelectedItems(0).SubItems(1).Text)

                    ' The playlist removed is the one at myMediaPlayer.CurrentPlaylistIndex in
                    ' m_CurrentPlaylistCollection, not the selected row directly.
                    myMediaPlayer.CoreMediaPlayer.playlistCollection.remove(m_CurrentPlaylistCollection.Item(myMediaPlayer.CurrentPlaylistIndex))
                    ' An empty path means there is no file to delete. A failed file delete is
                    ' reported on its own and does not stop the rest of the handler.
                    If lFilepath.Length > 0 Then
                        Try
                            My.Computer.FileSystem.DeleteFile(lFilepath)
                        Catch ex As Exception
                            MsgBox("Fehler")
                        End Try
                    End If

                    ' Items.Count is still the count before the reload. With more than one
                    ' playlist, the previous one becomes current: deleting index 2 selects index
                    ' 1, and deleting index 0 keeps index 0. Removing the only playlist sets the
                    ' index to -1.
                    If livPlaylists.Items.Count > 1 Then

                        If lSelectedIndex > 0 Then lSelectedIndex = lSelectedIndex - 1
                        myMediaPlayer.CurrentPlaylistIndex = lSelectedIndex

                    Else
                        myMediaPlayer.CurrentPlaylistIndex = -1
                    End If

                    LoadPlaylists("")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnAddFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddFile.Click
        Try
            importdiag.InitialDirectory = My.Settings.ImportPath
            ' The playlist at CurrentPlaylistIndex is made current first, because FileOk always
            ' adds to currentPlaylist.
            myMediaPlayer.CoreMediaPlayer.currentPlaylist = m_CurrentPlaylistCollection.Item(myMediaPlayer.CurrentPlaylistIndex)
            ' bolIsNewPlaylist is false here, so FileOk inserts after the selected track or
            ' appends when no track row is selected.
            importdiag.ShowDialog()

            LoadPlaylists("")
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub importdiag_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles importdiag.FileOk
        Try
            Dim lFilename As String
            Dim lMedia As IWMPMedia
            Dim lInserted As Integer = 0

            ' FileNames holds every file picked in the dialog, in the order the dialog returns
            ' them.
            For Each lFilename In importdiag.FileNames
                ' Keeps the folder with its trailing separator. With several files the last one's
                ' folder is stored.
                My.Settings.ImportPath = Mid(lFilename, 1, InStrRev(lFilename, IO.Path.DirectorySeparatorChar))


                lMedia = myMediaPlayer.CoreMediaPlayer.newMedia("file:///" & lFilename)

                ' Set only by btnAddPlaylist_Click while its dialog is open.
                If bolIsNewPlaylist = True Then
                    'Append to the end of the playlist in case of a new playlist:
                    myMediaPlayer.CoreMediaPlayer.currentPlaylist.appendItem(lMedia)
                    ' Appending resets CurrentTrackNo to 0, which LoadFiles treats as no track and
                    ' answers by selecting the first row.
                    myMediaPlayer.CurrentTrackNo = 0
                ElseIf livMediaList.SelectedItems.Count > 0 AndAlso livMediaList.SelectedIndices.Count > 0 Then
                    ' Inserts right after the selected row, in the chosen order. Selected index 2
                    ' (track 3) inserts at index 3, the next file at index 4.
                    myMediaPlayer.CoreMediaPlayer.currentPlaylist.insertItem(livMediaList.SelectedIndices(0) + 1 + lInserted, lMedia)
                    lInserted += 1
                Else
                    myMediaPlayer.CoreMediaPlayer.currentPlaylist.appendItem(lMedia)
                    myMediaPlayer.CurrentTrackNo = 0
                End If

            Next

            ' Cleared here and again by btnAddPlaylist_Click, so a later add-file dialog does not
            ' append by mistake.
            bolIsNewPlaylist = False 'reset usage of new playlist

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnDeleteFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteFile.Click
        Try
            If livMediaList.SelectedItems.Count > 0 Then
                ' CurrentTrackNo follows the selected row through
                ' livMediaList2_SelectedIndexChanged, so CurrentTrackNo - 1 is the zero-based
                ' index of the selected track.
                Dim lDeleteIndex As Integer = myMediaPlayer.CurrentTrackNo - 1

                ' Playback is stopped and the playlist at CurrentPlaylistIndex made current before
                ' the item is removed from it.
                myMediaPlayer.StopTrack()
                myMediaPlayer.CoreMediaPlayer.currentPlaylist = m_CurrentPlaylistCollection.Item(myMediaPlayer.CurrentPlaylistIndex)

                ' removeItem takes the media object, so the item is fetched by index first.
                myMediaPlayer.CoreMediaPlayer.currentPlaylist.removeItem(myMediaPlayer.CoreMediaPlayer.currentPlaylist.Item(lDeleteIndex))
                ' Items.Count is still the count before removal. The previous track becomes
                ' current: deleting track 3 of 5 leaves track 2, and deleting track 1 keeps track
                ' 1. Removing the only track sets 0.
                If livMediaList.Items.Count > 1 Then
                    If lDeleteIndex > 0 Then lDeleteIndex = lDeleteIndex - 1
                    myMediaPlayer.CurrentTrackNo = lDeleteIndex + 1
                Else
                    myMediaPlayer.CurrentTrackNo = 0
                End If

            End If
            ' Runs even when no row is selected, so the lists are refreshed either way.
            LoadPlaylists("")
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        Try
            ' The top row cannot move up, and the guard on the selected index keeps CurrentTrackNo
            ' - 2 from going below zero.
            If livMediaList.SelectedItems.Count > 0 AndAlso livMediaList.SelectedIndices(0) > 0 Then
                myMediaPlayer.StopTrack()
                myMediaPlayer.CoreMediaPlayer.currentPlaylist = m_CurrentPlaylistCollection.Item(myMediaPlayer.CurrentPlaylistIndex)
                ' moveItem takes zero-based positions. Track 3 moves from index 2 to index 1.
                myMediaPlayer.CoreMediaPlayer.currentPlaylist.moveItem(myMediaPlayer.CurrentTrackNo - 1, myMediaPlayer.CurrentTrackNo - 2)
                ' CurrentTrackNo follows the moved track, so the reload reselects it. In the
                ' example track 3 becomes track 2.
                myMediaPlayer.CurrentTrackNo -= 1
                LoadPlaylists("")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        Try
            ' The bottom row cannot move down, so the target CurrentTrackNo, the zero-based index
            ' after the track, stays within the playlist.
            If livMediaList.SelectedItems.Count > 0 AndAlso livMediaList.SelectedIndices(0) < livMediaList.Items.Count - 1 Then
                myMediaPlayer.StopTrack()
                myMediaPlayer.CoreMediaPlayer.currentPlaylist = m_CurrentPlaylistCollection.Item(myMediaPlayer.CurrentPlaylistIndex)
                ' Track 2 moves from index 1 to index 2, and CurrentTrackNo then becomes 3 so the
                ' selection follows it.
                myMediaPlayer.CoreMediaPlayer.currentPlaylist.moveItem(myMediaPlayer.CurrentTrackNo - 1, myMediaPlayer.CurrentTrackNo)
                myMediaPlayer.CurrentTrackNo += 1
                LoadPlaylists("")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

#End Region

#Region "Commands"

    Private Sub LoadCommands()
        Try
            ' Commands.xml is read from the application's startup folder. Each combo box uses the
            ' table named "Commands_" plus its number, showing column "Text" and storing column
            ' "Value".
            dsCommands.ReadXml(Application.StartupPath & "\Commands.xml")

            ' Bind Comboboxes:
            cmbControl3.DataSource = dsCommands.Tables("Commands_3")
            cmbControl3.DisplayMember = "Text"
            cmbControl3.ValueMember = "Value"
            ' A stored "-1" means no command, so nothing is selected. Any other value is matched
            ' against the "Value" column.
            If My.Settings.ApplicationControl3 = "-1" Then
                cmbControl3.SelectedIndex = -1
            Else
                cmbControl3.SelectedValue = My.Settings.ApplicationControl3
            End If

            cmbControl4.DataSource = dsCommands.Tables("Commands_4")
            cmbControl4.DisplayMember = "Text"
            cmbControl4.ValueMember = "Value"
            If My.Settings.ApplicationControl4 = "-1" Then
                cmbControl4.SelectedIndex = -1
            Else
                cmbControl4.SelectedValue = My.Settings.ApplicationControl4
            End If

            cmbControl5.DataSource = dsCommands.Tables("Commands_5")
            cmbControl5.DisplayMember = "Text"
            cmbControl5.ValueMember = "Value"
            If My.Settings.ApplicationControl5 = "-1" Then
                cmbControl5.SelectedIndex = -1
            Else
                cmbControl5.SelectedValue = My.Settings.ApplicationControl5
            End If

            cmbControl6.DataSource = dsCommands.Tables("Commands_6")
            cmbControl6.DisplayMember = "Text"
            cmbControl6.ValueMember = "Value"
            If My.Settings.ApplicationControl6 = "-1" Then
                cmbControl6.SelectedIndex = -1
            Else
                cmbControl6.SelectedValue = My.Settings.ApplicationControl6
            End If

            cmbControl7.DataSource = dsCommands.Tables("Commands_7")
            cmbControl7.DisplayMember = "Text"
            cmbControl7.ValueMember = "Value"
            If My.Settings.ApplicationControl7 = "-1" Then
                cmbControl7.SelectedIndex = -1
            Else
                cmbControl7.SelectedValue = My.Settings.ApplicationControl7
            End If
            ' Pulse settings are restored by position, so a stored pulse of 1 selects the first
            ' item and a pulse of 3 the third.
            cmbImpulse7.SelectedIndex = My.Settings.ApplicationControl7Pulse - 1

            cmbControl8.DataSource = dsCommands.Tables("Commands_8")
            cmbControl8.DisplayMember = "Text"
            cmbControl8.ValueMember = "Value"
            If My.Settings.ApplicationControl8 = "-1" Then
                cmbControl8.SelectedIndex = -1
            Else
                cmbControl8.SelectedValue = My.Settings.ApplicationControl8
            End If
            cmbImpulse8.SelectedIndex = My.Settings.ApplicationControl8Pulse - 1

            cmbControl9.DataSource = dsCommands.Tables("Commands_9")
            cmbControl9.DisplayMember = "Text"
            cmbControl9.ValueMember = "Value"
            If My.Settings.ApplicationControl9 = "-1" Then
                cmbControl9.SelectedIndex = -1
            Else
                cmbControl9.SelectedValue = My.Settings.ApplicationControl9
            End If
            cmbImpulse9.SelectedIndex = My.Settings.ApplicationControl9Pulse - 1

            cmbControl10.DataSource = dsCommands.Tables("Commands_10")
            cmbControl10.DisplayMember = "Text"
            cmbControl10.ValueMember = "Value"
            If My.Settings.ApplicationControl10 = "-1" Then
                cmbControl10.SelectedIndex = -1
            Else
                cmbControl10.SelectedValue = My.Settings.ApplicationControl10
            End If
            cmbImpulse10.SelectedIndex = My.Settings.ApplicationControl10Pulse - 1

            cmbControl11.DataSource = dsCommands.Tables("Commands_11")
            cmbControl11.DisplayMember = "Text"
            cmbControl11.ValueMember = "Value"
            If My.Settings.ApplicationControl11 = "-1" Then
                cmbControl11.SelectedIndex = -1
            Else
                cmbControl11.SelectedValue = My.Settings.ApplicationControl11
            End If
            cmbImpulse11.SelectedIndex = My.Settings.ApplicationControl11Pulse - 1

            cmbControl12.DataSource = dsCommands.Tables("Commands_12")
            cmbControl12.DisplayMember = "Text"
            cmbControl12.ValueMember = "Value"
            If My.Settings.ApplicationControl12 = "-1" Then
                cmbControl12.SelectedIndex = -1
            Else
                cmbControl12.SelectedValue = My.Settings.ApplicationControl12
            End If
            cmbImpulse12.SelectedIndex = My.Settings.ApplicationControl12Pulse - 1

            cmbControl100.DataSource = dsCommands.Tables("Commands_100")
            cmbControl100.DisplayMember = "Text"
            cmbControl100.ValueMember = "Value"
            If My.Settings.ApplicationControl100 = "-1" Then
                cmbControl100.SelectedIndex = -1
            Else
                cmbControl100.SelectedValue = My.Settings.ApplicationControl100
            End If
            cmbImpulse100.SelectedIndex = My.Settings.ApplicationControl100Pulse - 1

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        ' Cleared after loading, even when loading failed, so that only later user changes reach
        ' My.Settings. Binding and preselecting above raise SelectedIndexChanged while bolStartup
        ' is still True.
        bolStartup = False
    End Sub

    Private Sub cmbControl3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbControl3.SelectedIndexChanged
        ' Skips the change events raised while LoadCommands binds and preselects, which would
        ' otherwise write the loaded values back.
        If bolStartup = True Then Exit Sub
        ' The chosen row's "Value" column is saved as a string, and LoadCommands matches it back
        ' through SelectedValue.
        My.Settings.ApplicationControl3 = cmbControl3.SelectedValue.ToString
    End Sub

    Private Sub cmbControl4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbControl4.SelectedIndexChanged
        If bolStartup = True Then Exit Sub
        My.Settings.ApplicationControl4 = cmbControl4.SelectedValue.ToString
    End Sub

    Private Sub cmbControl5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbControl5.SelectedIndexChanged
        If bolStartup = True Then Exit Sub
        My.Settings.ApplicationControl5 = cmbControl5.SelectedValue.ToString
    End Sub

    Private Sub cmbControl6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbControl6.SelectedIndexChanged
        If bolStartup = True Then Exit Sub
        My.Settings.ApplicationControl6 = cmbControl6.SelectedValue.ToString
    End Sub

    Private Sub cmbControl7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbControl7.SelectedIndexChanged
        If bolStartup = True Then Exit Sub
        My.Settings.ApplicationControl7 = cmbControl7.SelectedValue.ToString
    End Sub

    Private Sub cmbControl8_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbControl8.SelectedIndexChanged
        If bolStartup = True Then Exit Sub
        My.Settings.ApplicationControl8 = cmbControl8.SelectedValue.ToString
    End Sub

    Private Sub cmbControl9_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbControl9.SelectedIndexChanged
        If bolStartup = True Then Exit Sub
        My.Settings.ApplicationControl9 = cmbControl9.SelectedValue.ToString
    End Sub

    Private Sub cmbControl10_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbControl10.SelectedIndexChanged
        If bolStartup = True Then Exit Sub
        My.Settings.ApplicationControl10 = cmbControl10.SelectedValue.ToString
    End Sub

    Private Sub cmbControl11_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbControl11.SelectedIndexChanged
        If bolStartup = True Then Exit Sub
        My.Settings.ApplicationControl11 = cmbControl11.SelectedValue.ToString
    End Sub

    Private Sub cmbControl12_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbControl12.SelectedIndexChanged
        If bolStartup = True Then Exit Sub
        My.Settings.ApplicationControl12 = cmbControl12.SelectedValue.ToString
    End Sub

    Private Sub cmbControl100_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbControl100.SelectedIndexChanged
        If bolStartup = True Then Exit Sub
        My.Settings.ApplicationControl100 = cmbControl100.SelectedValue.ToString
    End Sub

    Private Sub cmbImpulse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbImpulse7.SelectedIndexChanged, _
                                                                                                                    cmbImpulse8.SelectedIndexChanged, _
                                                                                                                    cmbImpulse9.SelectedIndexChanged, _
                                                                                                                    cmbImpulse10.SelectedIndexChanged, _
                                                                                                                    cmbImpulse11.SelectedIndexChanged, _
                                                                                                                    cmbImpulse12.SelectedIndexChanged, _
                                                                                                                    cmbImpulse100.SelectedIndexChanged
        ' One handler serves all pulse boxes. Each box's Tag carries its number and picks the
        ' setting below.
        Dim lcmbBox As System.Windows.Forms.ComboBox = CType(sender, System.Windows.Forms.ComboBox)
        If bolStartup = True Then Exit Sub
        Select Case lcmbBox.Tag
            Case 7
                ' The item's text is stored, while LoadCommands restores it by position as pulse -
                ' 1. Item text 1 therefore has to sit at index 0 for a value to round-trip.
                My.Settings.ApplicationControl7Pulse = lcmbBox.SelectedItem.ToString
            Case 8
                My.Settings.ApplicationControl8Pulse = lcmbBox.SelectedItem.ToString
            Case 9
                My.Settings.ApplicationControl9Pulse = lcmbBox.SelectedItem.ToString
            Case 10
                My.Settings.ApplicationControl10Pulse = lcmbBox.SelectedItem.ToString
            Case 11
                My.Settings.ApplicationControl11Pulse = lcmbBox.SelectedItem.ToString
            Case 12
                My.Settings.ApplicationControl12Pulse = lcmbBox.SelectedItem.ToString
            Case 100
                My.Settings.ApplicationControl100Pulse = lcmbBox.SelectedItem.ToString
            ' A box whose Tag matches none of the listed numbers changes no setting.
            Case Else
                'nothing
        End Select

    End Sub

    ''' <summary>
    ''' Each Test button runs its remote button (the Tag) through the panel, the same way as a
    ''' button received on the serial port.
    ''' </summary>
    Private Sub btnTest1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest1.Click
        PlayernPanel.RunButton(btnTest1.Tag)
    End Sub

    Private Sub btnTest2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest2.Click
        PlayernPanel.RunButton(btnTest2.Tag)
    End Sub

    Private Sub btnTest3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest3.Click
        PlayernPanel.RunButton(btnTest3.Tag)
    End Sub

    Private Sub btnTest4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest4.Click
        PlayernPanel.RunButton(btnTest4.Tag)
    End Sub

    Private Sub btnTest5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest5.Click
        PlayernPanel.RunButton(btnTest5.Tag)
    End Sub

#End Region

End Class
