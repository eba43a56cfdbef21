' A settings window edits the media player's playlists and saved settings through a clsMediaPlayer
' handed in by the constructor, which every handler here uses. On Load it sets tooltips,
' configures the import dialog and then loads playlists, commands, PC control entries and
' settings, in that order, inside one Try. LoadPlaylists fills livPlaylists from the player's
' playlist collection, with at most 99 rows, and can first point the player at a playlist found by
' name. Picking a row sets the player's current playlist and refills the track list through
' LoadFiles. The Close button saves My.Settings, and FormClosed drops the player reference.
Imports WMPLib

Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnRemoveTrackVolume As System.Windows.Forms.Button
    Friend WithEvents picLock1 As System.Windows.Forms.PictureBox
    Friend WithEvents picLock2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnTest12 As System.Windows.Forms.Button
    Friend WithEvents btnTest11 As System.Windows.Forms.Button
    Friend WithEvents cmbControl11 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbControl12 As System.Windows.Forms.ComboBox
    Friend WithEvents btnTest10 As System.Windows.Forms.Button
    Friend WithEvents btnTest9 As System.Windows.Forms.Button
    Friend WithEvents cmbControl9 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbControl10 As System.Windows.Forms.ComboBox
    Friend WithEvents txtPeakIncrease As System.Windows.Forms.TextBox
    Friend WithEvents cmbImpulse12 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbImpulse10 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbImpulse8 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbImpulse11 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbImpulse9 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbImpulse7 As System.Windows.Forms.ComboBox
    Friend WithEvents tabRemote2 As System.Windows.Forms.TabPage
    Friend WithEvents cmbImpulse100 As System.Windows.Forms.ComboBox
    Friend WithEvents btnTest100 As System.Windows.Forms.Button
    Friend WithEvents cmbControl100 As System.Windows.Forms.ComboBox
    Friend WithEvents txtVolume3 As System.Windows.Forms.Label
    Friend WithEvents txtTrack3 As System.Windows.Forms.Label
    Friend WithEvents txtPlaylist3 As System.Windows.Forms.Label
    Friend WithEvents lblVolume3 As System.Windows.Forms.Label
    Friend WithEvents lblTrack3 As System.Windows.Forms.Label
    Friend WithEvents lblPlaylist3 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnSwitchAutoPlay As System.Windows.Forms.Button
    Friend WithEvents btnCopyPlaylist As System.Windows.Forms.Button
    Friend WithEvents txtPlaylistPrefix As System.Windows.Forms.TextBox
    Friend WithEvents lblPlaylistPrefix As System.Windows.Forms.Label
    Friend WithEvents tabPcControl As System.Windows.Forms.TabPage
    Friend WithEvents grvPcControl As System.Windows.Forms.DataGridView
    Friend WithEvents colButton As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblInvertTimer As System.Windows.Forms.Label
    Friend WithEvents cmbInvertTimer As System.Windows.Forms.ComboBox
    Friend WithEvents btnSetKeyCode As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmbSendConfirmation As System.Windows.Forms.ComboBox
    Friend WithEvents lblSendConfirmation As System.Windows.Forms.Label

#Region "Variables"

    ''' <summary>
    ''' Set once by the constructor and cleared in FormClosed; WithEvents lets this form's handlers
    ''' receive the player's events while the reference is held.
    ''' </summary>
    Private WithEvents myMediaPlayer As clsMediaPlayer
    Dim bolStartup As Boolean = True
    Dim bolNumberEntered As Boolean = False
    ''' <summary>
    ''' Created with the form but only given its folder, filter and multi-select in
    ''' SetupImportDialog during Load.
    ''' </summary>
    Private WithEvents importdiag As New OpenFileDialog()
    Dim dsCommands As New DataSet
    Dim bolIsNewPlaylist As Boolean = False

#End Region

    ''' <summary>
    ''' The form keeps the caller's player object rather than creating its own, so playlist changes
    ''' made here act on the same player. InitializeComponent runs first so the controls exist
    ''' before anything uses them.
    ''' </summary>
    Public Sub New(ByRef pMediaplayer As clsMediaPlayer)
        ' This call is required by the designer.
        InitializeComponent()
        myMediaPlayer = pMediaplayer
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Public Event ComPortChanged As ComPortChangedEventHandler

    Private Sub frmSettings_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Space Then 'Disable use of space infrared button
            e.Handled = True
        End If
    End Sub

#Region "Form loading stuff"

    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Lets frmSettings_KeyDown see key presses before the focused control does, so Space
            ' can be swallowed there.
            Me.KeyPreview = True

            ' Every step below shares this Try, so an exception from any of them skips the
            ' remaining load steps and only shows a message box. The form then stays open, partly
            ' filled.
            SplitContainer1.SplitterDistance = My.Settings.ApplicationSplitterDistance

            ToolTip1.SetToolTip(btnAddPlaylist, "Add playlist")
            ToolTip1.SetToolTip(btnDeletePlaylist, "Remove playlist")
            ToolTip1.SetToolTip(btnAddFile, "Add track")
            ToolTip1.SetToolTip(btnDeleteFile, "Remove track")
            ToolTip1.SetToolTip(btnUp, "Move up")
            ToolTip1.SetToolTip(btnDown, "Move down")
            ToolTip1.SetToolTip(btnRemoveTrackVolume, "Remove track volume")
            ToolTip1.SetToolTip(btnSetTrackVolume, "Set track volume")
            ToolTip1.SetToolTip(btnCopyPlaylist, "Copy playlist")
            ToolTip1.SetToolTip(btnSwitchAutoPlay, "Play next")

            ' Asks the player to raise its setting-changed event so the form's event handlers can
            ' show the player's current state.
            myMediaPlayer.RequestPlayerSettingChangedEvent()

            SetupImportDialog()

            ' Playlists load before commands, PC control and settings.
            LoadPlaylists()
            LoadCommands()
            LoadPcControl()
            LoadSettings()

        Catch myex As Exception
            MessageBox.Show(myex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Saving happens only on this button. ImportPath, which SetupImportDialog may have just
        ' defaulted, persists through this call.
        My.Settings.Save()
        Me.Close()
    End Sub

    ''' <summary>
    ''' A closed window no longer handles the player's events.
    ''' </summary>
    Private Sub frmSettings_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        myMediaPlayer = Nothing
    End Sub

    Private Sub SetupImportDialog()
        ' An empty ImportPath means no folder was stored yet, so both the dialog and the setting
        ' fall back to the user's Music folder.
        If My.Settings.ImportPath = "" Then
            importdiag.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyMusic

            My.Settings.ImportPath = My.Computer.FileSystem.SpecialDirectories.MyMusic
        Else
            importdiag.InitialDirectory = My.Settings.ImportPath
        End If
        ' The filter accepts only these four extensions, in either case (Mono's dialog matches
        ' case-sensitively), and the user can pick several files at once from the dialog.
        importdiag.Filter = "Music files(*.mp3;*.mp4;*.wma;*.wav)|*.MP3;*.MP4;*.WMA;*.WAV;*.mp3;*.mp4;*.wma;*.wav"

        importdiag.Multiselect = True
    End Sub

    ''' <summary>
    ''' Reads the player's playlist collection into m_CurrentPlaylistCollection and rebuilds
    ''' livPlaylists from it. A non-empty pNewPlaylistName first sets the player's
    ''' CurrentPlaylistIndex to the first playlist with that exact name; if no name matches, nothing
    ''' is selected. An empty name skips that search.
    ''' </summary>
    Private Sub LoadPlaylists(Optional pNewPlaylistName As String = "")

        ' Looping iterator
        Dim i, j, k As Integer
        ' Listviewitem reference point
        Dim tmpItem As ListViewItem

        Try
            ' The wait cursor is reset on both the normal path and the error path.
            Me.Cursor = Cursors.WaitCursor

            ' Get the playlist collection
            m_CurrentPlaylistCollection = myMediaPlayer.CoreMediaPlayer.playlistCollection.getAll

            ' Check if a new playlist was added
            If pNewPlaylistName.Length > 0 Then

                ' Loop the playlists
                For j = 0 To m_CurrentPlaylistCollection.count - 1

                    ' Check if the searched playlist is found
                    If pNewPlaylistName = m_CurrentPlaylistCollection.Item(j).name Then

                        ' Select the playlist
                        myMediaPlayer.CurrentPlaylistIndex = j

                        ' Exit the loop
                        Exit For

                    End If

                Next

            End If

            ' Clear the playlist list and the files list
            livPlaylists.Items.Clear()
            ' The track list is emptied here. It is refilled only when a playlist is selected and
            ' SelectPlaylist calls LoadFiles.
            livMediaList.Items.Clear()

            ' Row numbers start at 1, while collection indexes start at 0. Because the loop stops
            ' after k = 98, a collection of 150 playlists shows 99 rows, numbered 1 to 99.
            i = 1

            ' Loop through the playlists
            For k = 0 To m_CurrentPlaylistCollection.count - 1

                ' Add the playlist name to the listview
                tmpItem = New ListViewItem(CStr(i))
                ' The name goes in the second column. Each row's position equals its collection
                ' index, which SelectPlaylist depends on when it maps a selected row back to a
                ' playlist.
                tmpItem.SubItems.Add(m_CurrentPlaylistCollection.Item(k).name)
                livPlaylists.Items.Add(tmpItem)

                ' Increase our numbering variable
                i += 1

                ' Check if we reached the maximum that is enough
                If k = 98 Then

                    ' Exit the loop
                    Exit For

                End If

            Next

            ' Check if we added at least one playlist
            If livPlaylists.Items.Count > 0 Then

                ' Select the current playlist
                myMediaPlayer.RequestPlayerSettingChangedEvent()

            End If

            Me.Cursor = Cursors.Default

        Catch ex As Exception

            Me.Cursor = Cursors.Default
            ' Load errors are reported to the user and not rethrown, so the caller goes on with
            ' the lists as far as they got.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try


    End Sub

#End Region

#Region "Playlists"

    ''' <summary>
    ''' This also fires when the selection is cleared; SelectPlaylist then does nothing.
    ''' </summary>
    Private Sub livPlaylists_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles livPlaylists.SelectedIndexChanged
        SelectPlaylist()
    End Sub

    ''' <summary>
    ''' Maps the first selected row to the playlist at the same index in
    ''' m_CurrentPlaylistCollection, makes it the player's current playlist, and reloads its tracks
    ''' into livMediaList. It relies on LoadPlaylists having filled the collection field first.
    ''' </summary>
    Private Sub SelectPlaylist()

        Try
            ' Check if the listview control exists and has at least 1 item selected
            If livPlaylists.SelectedIndices.Count > 0 Then

                ' The player's index is assigned only when it differs, so reselecting the playlist
                ' that is already current leaves the player alone. The track list is still rebuilt
                ' either way.
                If livPlaylists.SelectedIndices(0) <> myMediaPlayer.CurrentPlaylistIndex Then

                    ' set the player playlist
                    myMediaPlayer.CurrentPlaylistIndex = livPlaylists.SelectedIndices(0)

                End If

                ' Set the current playlist with the right object
                m_CurrentPlaylist = m_CurrentPlaylistCollection.Item(livPlaylists.SelectedIndices(0))

                ' Clear the previous tracks
                livMediaList.Items.Clear()

                ' Load the files in the list
                LoadFiles(m_CurrentPlaylist)

            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

    End Sub

#End Region

End Class
