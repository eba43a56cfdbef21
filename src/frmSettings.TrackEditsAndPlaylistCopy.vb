' Handles the settings form's playlist tab actions: per-track volume, play-next mode and keycode
' edits, and copying the current playlist into a new one. Each track action maps the first
' selected row of livMediaList to the entry at the same position in m_CurrentPlaylist. It then
' calls myMediaPlayer to store the change and rewrites only the affected list cells instead of
' reloading. Copying creates a prefixed playlist, makes it the player's current playlist and
' reloads the playlist list. The button and tab handlers show any exception text in a warning box
' rather than letting it escape.
Imports WMPLib


Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    Public Delegate Sub ComPortChangedEventHandler(ByVal pNewComport As String)

    ''' <summary>
    ''' Playlist whose entries the rows of livMediaList mirror position for position; the track
    ''' handlers index it with the selected row number, so the two must stay in step.
    ''' </summary>
    Private m_CurrentPlaylist As IWMPPlaylist
    Private m_CurrentPlaylistCollection As IWMPPlaylistArray


    Private Sub tabSettings_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabSettings.SelectedIndexChanged
        Try
            ' Returning to the first tab reloads the track list from m_CurrentPlaylist, but only
            ' when at least one playlist is listed; with And both conditions are always evaluated.
            If tabSettings.SelectedIndex = 0 And livPlaylists.Items.Count > 0 Then Call LoadFiles(m_CurrentPlaylist)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub


#Region "SplitContainer"
    Private Sub SplitContainer1_SplitterMoved(sender As System.Object, e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer1.SplitterMoved
        ' Splitter moves are persisted to settings only once bolStartup is False, so moves made
        ' while it is True are not stored.
        If bolStartup = False Then
            My.Settings.ApplicationSplitterDistance = SplitContainer1.SplitterDistance
        End If
    End Sub
#End Region


    Private Sub btnSetTrackVolume_Click(sender As System.Object, e As System.EventArgs) Handles btnSetTrackVolume.Click
        Try
            If (livMediaList.SelectedIndices.Count > 0) Then
                Dim strSelectedMediaFile As String = m_CurrentPlaylist(livMediaList.SelectedIndices(0)).sourceURL()
                ' The player applies the track volume first; the value then shown in the volume
                ' column is read back from UserCurrentVolume afterwards.
                myMediaPlayer.SetTrackVolume(False)
                Dim strVolume As String = My.Settings.UserCurrentVolume


                livMediaList.SelectedItems(0).SubItems(2).Text = strVolume

                ' The same file can sit at several positions, so every entry with a matching
                ' source URL gets the text. Only the first 99 positions have rows: a file at
                ' positions 4 and 150 updates row 4 and skips 150.
                For intIndex = 0 To (m_CurrentPlaylist.count() - 1)
                    If (m_CurrentPlaylist(intIndex).sourceURL = strSelectedMediaFile) Then
                        If (intIndex < 99) Then livMediaList.Items(intIndex).SubItems(2).Text = strVolume
                    End If
                Next

                ' Set and remove are swapped so only the action that applies to this track stays
                ' visible.
                btnRemoveTrackVolume.Enabled = True
                btnRemoveTrackVolume.Visible = True
                btnSetTrackVolume.Visible = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnRemoveTrackVolume_Click(sender As System.Object, e As System.EventArgs) Handles btnRemoveTrackVolume.Click
        Try
            If (livMediaList.SelectedIndices.Count > 0) Then
                Dim strVolume As String = String.Empty
                Dim strSelectedMediaFile As String = m_CurrentPlaylist(livMediaList.SelectedIndices(0)).sourceURL()

                ' The player is only asked to drop the volume when the cell showed one; the cells
                ' are cleared in either case.
                If (livMediaList.SelectedItems(0).SubItems(2).Text.Length > 0) Then
                    myMediaPlayer.SetTrackVolume(True)
                End If
                livMediaList.SelectedItems(0).SubItems(2).Text = strVolume

                For intIndex = 0 To (m_CurrentPlaylist.count() - 1)
                    If (m_CurrentPlaylist(intIndex).sourceURL = strSelectedMediaFile) Then
                        If (intIndex < 99) Then livMediaList.Items(intIndex).SubItems(2).Text = strVolume
                    End If
                Next

                btnRemoveTrackVolume.Enabled = False
                btnRemoveTrackVolume.Visible = False
                btnSetTrackVolume.Visible = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnSwitchAutoPlay_Click(sender As System.Object, e As System.EventArgs) Handles btnSwitchAutoPlay.Click
        Try
            If (livMediaList.SelectedIndices.Count > 0) Then
                ' The player returns the new mode: "" for none, "1" for yes, "0" for no. Any other
                ' value leaves the column 4 cell unchanged.
                Dim strPlayNextMode As String = myMediaPlayer.SetTrackPlayNextMode()

                If (strPlayNextMode = "") Then
                    livMediaList.SelectedItems(0).SubItems(4).Text = ""
                ElseIf (strPlayNextMode = "1") Then
                    livMediaList.SelectedItems(0).SubItems(4).Text = "Yes"
                ElseIf (strPlayNextMode = "0") Then
                    livMediaList.SelectedItems(0).SubItems(4).Text = "No"
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnSetKeyCode_Click(sender As System.Object, e As System.EventArgs) Handles btnSetKeyCode.Click
        Try
            Dim bolKeycodeValid As Boolean = False

            If (livMediaList.SelectedIndices.Count > 0) Then
                Dim strSourceKeyCode As String = livMediaList.SelectedItems(0).SubItems(5).Text
                Dim strKeyCode As String = ""

                ' Prompts until the answer is empty, passes ValidateKeyCodes, or the dialog is
                ' cancelled; cancel leaves the keycode untouched.
                While (bolKeycodeValid = False)
                    Dim frmInputBox As New frmInputBox("Play Track", "Keycode", strSourceKeyCode)
                    If (frmInputBox.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                        strKeyCode = frmInputBox.DefaultValue
                        ' Normalized to upper case with all spaces removed, so " ab c " becomes
                        ' "ABC".
                        strKeyCode = UCase(strKeyCode.Trim())
                        strKeyCode = Replace(strKeyCode, " ", "")

                        ' An empty code skips validation and clears the track's keycode.
                        If (strKeyCode = "") Then
                            myMediaPlayer.SetTrackKeyCode(strKeyCode)
                            livMediaList.SelectedItems(0).SubItems(5).Text = strKeyCode
                            bolKeycodeValid = True
                        Else
                            If (ValidateKeyCodes(strKeyCode) = True) Then
                                myMediaPlayer.SetTrackKeyCode(strKeyCode)
                                livMediaList.SelectedItems(0).SubItems(5).Text = strKeyCode
                                bolKeycodeValid = True
                            Else
                                ' The rejected text is offered again in the next prompt so the
                                ' user can correct it.
                                strSourceKeyCode = strKeyCode
                                bolKeycodeValid = False
                            End If
                        End If

                    Else
                        bolKeycodeValid = True
                    End If
                End While
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnCopyPlaylist_Click(sender As System.Object, e As System.EventArgs) Handles btnCopyPlaylist.Click
        Dim strPlaylistName As String = ""
        Dim bolPlaylistNameExists As Boolean = False

        Dim pPlaylist As IWMPPlaylist
        Try
            strPlaylistName = "Playlist"
            ' Despite its name, the flag becomes True when the name is usable: at most 25
            ' characters and not reported by PlaylistNameExists. Longer or taken names reopen the
            ' prompt.
            Do Until (bolPlaylistNameExists = True)
                strPlaylistName = InputBox("Title of new playlist (max. lenght 25):", "New playlist", GetNextPlaylistName())

                If (strPlaylistName.Length > 25) Then
                    bolPlaylistNameExists = False
                Else
                    'Check, if playlist name is still valid
                    bolPlaylistNameExists = PlaylistNameExists(strPlaylistName)
                    bolPlaylistNameExists = Not (bolPlaylistNameExists)
                End If
            Loop

            ' InputBox returns an empty string on cancel; an empty name that leaves the loop
            ' creates nothing.
            If (strPlaylistName.Length > 0) Then
                'Now create new playlist and copy tracks of selected one
                Try
                    ' The 25-character limit covers only the typed part; PlaylistPrefix is
                    ' prepended here, and the same full name is passed to both LoadPlaylists
                    ' calls.
                    pPlaylist = myMediaPlayer.CoreMediaPlayer.playlistCollection.newPlaylist(My.Settings.PlaylistPrefix & strPlaylistName)
                Catch ex As Exception
                    ' Passed on to the outer Catch, which shows it.
                    Throw
                End Try


                ' Items are appended in playlist order, so the copy keeps the source's track order
                ' and any repeated entries.
                For intIndex = 0 To (m_CurrentPlaylist.count() - 1)
                    pPlaylist.appendItem(m_CurrentPlaylist(intIndex))
                Next

                ' The copy becomes the player's current playlist before the list is reloaded with
                ' its name.
                myMediaPlayer.CoreMediaPlayer.currentPlaylist = pPlaylist

                LoadPlaylists(My.Settings.PlaylistPrefix & strPlaylistName)
            End If
        Catch ex As Exception
            ' Any failure while creating or copying is shown, then the playlist list is reloaded
            ' with the intended name.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            LoadPlaylists(My.Settings.PlaylistPrefix & strPlaylistName)
        End Try
    End Sub
End Class
