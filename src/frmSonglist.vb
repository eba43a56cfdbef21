Imports WMPLib

''' <summary>
''' Compact always-on-top list of the player's current playlist. Choosing a row jumps the player to
''' that track.
''' </summary>
Public Class frmSonglist
    Private WithEvents myMediaPlayer As clsMediaPlayer

    '##################################################################################
    'Name            : frmSonglist
    'Returns         : object of frmSonglist
    'Parameter       : 
    'Throws          : 
    'Description     : Constructor
    '##################################################################################
    Public Sub New(ByRef pMediaplayer As clsMediaPlayer)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' The instance is shared with the caller. WithEvents lets playlist and settings changes
        ' refresh this list.
        myMediaPlayer = pMediaplayer
    End Sub


#Region "Form Events"
    '##################################################################################
    'Name            : frmSonglist_FormClosing
    'Returns         : void
    'Parameter       : Sender object
    '                  Event EventArgs
    'Throws          : 
    'Description     : Procedure for event "FormClosing"
    '                  Save form settings
    '##################################################################################
    Private Sub frmSonglist_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Size and position are saved on close. The form starts with a manual start position.
        My.Settings.frmPlaylistWidth = Me.Width
        My.Settings.frmPlaylistHeight = Me.Height
        My.Settings.frmPlaylistTop = Me.Top
        My.Settings.frmPlaylistLeft = Me.Left
        ' A closed list no longer follows the player.
        myMediaPlayer = Nothing
    End Sub

    '##################################################################################
    'Name            : frmSonglist_Load
    'Returns         : void
    'Parameter       : Sender object
    '                  Event EventArgs
    'Throws          : 
    'Description     : Procedure for event "Load"
    '                  Fill songlist from current playlist
    '##################################################################################
    Private Sub frmSonglist_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        LoadSonglist(myMediaPlayer.CurrentPlaylist)
    End Sub


    '##################################################################################
    'Name            : frmSonglist_Resize
    'Returns         : void
    'Parameter       : Sender object
    '                  Event EventArgs
    'Throws          : 
    'Description     : Procedure for event "Resize"
    '##################################################################################
    Private Sub frmSonglist_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize

    End Sub
#End Region


#Region "Private Functions/Procedures"
    '##################################################################################
    'Name            : LoadSonglist
    'Returns         : void
    'Parameter       : ByVal pPlaylist    IWMPPlaylist      Playlist to load songlist from
    '                  Optional  ByVal  pFillNew            New playlist or displayed playlist has changed
    'Throws          : 
    'Description     : Loads songlist, if the displayed playlist differs from pPlaylist.
    ' ''               If pFillNew is set to True, the listview will be cleared and filled new
    ' ''               Afterwards the current track is selected
    '##################################################################################
    Private Sub LoadSonglist(ByVal pPlaylist As IWMPPlaylist, Optional ByVal pFillNew As Boolean = False)
        Try
            ' Tag holds the name of the playlist shown. Rows are rebuilt only when the name
            ' differs or pFillNew is True, so two playlists with the same name are not told apart.
            If (livSonglist.Tag <> pPlaylist.name Or pFillNew = True) Then
                livSonglist.Tag = pPlaylist.name
                livSonglist.Items.Clear()

                For intIndex = 0 To (pPlaylist.count - 1)
                    Dim pMedia As WMPLib.IWMPMedia = pPlaylist.Item(intIndex)

                    ' Track numbers are shown 1-based: row 0 reads "1".
                    Dim pListviewItem As New ListViewItem(CStr(intIndex + 1))

                    pListviewItem.SubItems.Add(pMedia.name)
                    ' UserCustom1 holds the stored volume and UserCustom2 the play-next flag.
                    ' These are the same values the settings window edits.
                    pListviewItem.SubItems.Add(pMedia.getItemInfo("UserCustom1"))
                    pListviewItem.SubItems.Add(pMedia.durationString)

                    ' UserCustom2 holds "mode|keycode"; the mode is shown.
                    Dim strItemPlayNext = Split(pMedia.getItemInfo("UserCustom2"), "|")(0)

                    ' A mode other than "", "1" or "0" adds no sub-item, so that row's "Play
                    ' next" cell stays empty.
                    If (strItemPlayNext = "") Then
                        pListviewItem.SubItems.Add("")
                    ElseIf (strItemPlayNext = "1") Then
                        pListviewItem.SubItems.Add("Yes")
                    ElseIf (strItemPlayNext = "0") Then
                        pListviewItem.SubItems.Add("No")
                    End If

                    livSonglist.Items.Add(pListviewItem)

                    ' At most 99 rows (indices 0 to 98) are listed; later tracks are not shown.
                    ' Row index equals playlist index.
                    If (intIndex = 98) Then Exit For
                Next

            End If

            If (livSonglist.Items.Count > 0) Then
                ' CurrentTrackNo is 1-based: track 3 selects row 2. Selecting it raises
                ' SelectedIndexChanged, which then finds nothing to change. A track past the
                ' listed rows (a direct jump past track 99) leaves no row selected.
                If (myMediaPlayer.CurrentTrackNo > livSonglist.Items.Count) Then
                    livSonglist.SelectedItems.Clear()
                ElseIf (myMediaPlayer.CurrentTrackNo >= 1) Then
                    livSonglist.Items(myMediaPlayer.CurrentTrackNo - 1).Selected = True
                    livSonglist.EnsureVisible(myMediaPlayer.CurrentTrackNo - 1)
                Else
                    ' With no current track, row 0 is selected. The selection handler then sets
                    ' CurrentTrackNo to 1.
                    livSonglist.Items(0).Selected = True
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
#End Region


    '##################################################################################
    'Name            : myMediaPlayer_PlayerCurrentPlaylistChanged
    'Returns         : void
    'Parameter       : ByVal pPlaylist    IWMPPlaylist      New current playlist
    'Throws          : 
    'Description     : Procedure for event "PlayerCurrentPlaylistChanged"
    '                  Fill songlist new
    '##################################################################################
    Private Sub myMediaPlayer_PlayerCurrentPlaylistChanged(ByVal pPlaylist As WMPLib.IWMPPlaylist) Handles myMediaPlayer.PlayerCurrentPlaylistChanged
        'Fill songlist new
        LoadSonglist(pPlaylist, True)
    End Sub

    '##################################################################################
    'Name            : myMediaPlayer_PlayerSettingsChanged
    'Returns         : void
    'Parameter       : Sender object
    '                  Event clsPlayerSettingsEventArgs
    'Throws          : 
    'Description     : Procedure for event "PlayerSettingsChanged"
    '                  Refresh item data
    '##################################################################################
    Private Sub myMediaPlayer_PlayerSettingsChanged(sender As Object, ByRef e As clsPlayerSettingsEventArgs) Handles myMediaPlayer.PlayerSettingsChanged
        Try
            ' Not forced: rows are rebuilt only if the playlist name changed. Otherwise only the
            ' current-track selection is updated.
            LoadSonglist(myMediaPlayer.CurrentPlaylist)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    '##################################################################################
    'Name            : livSonglist_SelectedIndexChanged
    'Returns         : void
    'Parameter       : Sender object
    '                  Event EventArgs
    'Throws          : 
    'Description     : Procedure for event "SelectedIndexChanged"
    '                  Play track in mediaplayer, if another track was selected in songlist
    '##################################################################################
    Private Sub livSonglist_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles livSonglist.SelectedIndexChanged
        Try
            If (livSonglist.SelectedIndices.Count > 0) Then
                ' Skips selections that already match the current track, such as those made by
                ' LoadSonglist. This keeps the playing track from being set again.
                If (livSonglist.SelectedIndices(0) <> (myMediaPlayer.CurrentTrackNo - 1)) Then
                    myMediaPlayer.CurrentTrackNo = livSonglist.SelectedIndices(0) + 1
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
End Class
