' Stand-in for Windows Media Player's media library: one library for the whole process, kept in
' one folder (WMPLIB_LIBRARY, else "WMPLib" under the user's application data). playlists.txt
' holds the playlist names in order, "<name>.wpl" each playlist's files, iteminfo.txt the item
' info of each media file.
Imports System.IO

Namespace WMPLib

    Friend Module MediaLibrary
        Friend ReadOnly Playlists As New List(Of Playlist)
        Friend ReadOnly Players As New List(Of WindowsMediaPlayer)
        Private ReadOnly m_ItemInfo As New Dictionary(Of String, Dictionary(Of String, String))
        Private ReadOnly m_strFolder As String

        Sub New()
            m_strFolder = Environment.GetEnvironmentVariable("WMPLIB_LIBRARY")
            If String.IsNullOrEmpty(m_strFolder) Then m_strFolder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "WMPLib")
            Directory.CreateDirectory(m_strFolder)

            If File.Exists(IndexFile) Then
                For Each strName As String In File.ReadAllLines(IndexFile)
                    Dim pPlaylist As New Playlist(strName, True)
                    If File.Exists(PlaylistFile(strName)) Then
                        For Each strPath As String In File.ReadAllLines(PlaylistFile(strName))
                            pPlaylist.Items.Add(New Media(strPath))
                        Next
                    End If
                    Playlists.Add(pPlaylist)
                Next
            End If
            If File.Exists(ItemInfoFile) Then
                For Each strLine As String In File.ReadAllLines(ItemInfoFile)
                    Dim arrParts() As String = strLine.Split(ControlChars.Tab)
                    If arrParts.Length = 3 Then SetItemInfo(arrParts(0), arrParts(1), arrParts(2), False)
                Next
            End If
        End Sub

        Private ReadOnly Property IndexFile As String
            Get
                Return Path.Combine(m_strFolder, "playlists.txt")
            End Get
        End Property

        Private ReadOnly Property ItemInfoFile As String
            Get
                Return Path.Combine(m_strFolder, "iteminfo.txt")
            End Get
        End Property

        Friend Function PlaylistFile(ByVal pName As String) As String
            For Each chrInvalid As Char In Path.GetInvalidFileNameChars()
                pName = pName.Replace(chrInvalid, "_"c)
            Next
            Return Path.Combine(m_strFolder, pName & ".wpl")
        End Function

        Friend Sub SaveIndex()
            File.WriteAllLines(IndexFile, Playlists.Select(Function(p) p.name))
        End Sub

        Friend Sub SavePlaylist(ByVal pPlaylist As Playlist)
            File.WriteAllLines(PlaylistFile(pPlaylist.name), pPlaylist.Items.Select(Function(m) m.sourceURL))
        End Sub

        Friend Function GetItemInfo(ByVal pSource As String, ByVal pAttribute As String) As String
            Dim dicInfo As Dictionary(Of String, String) = Nothing
            Dim strValue As String = Nothing
            If m_ItemInfo.TryGetValue(pSource, dicInfo) AndAlso dicInfo.TryGetValue(pAttribute, strValue) Then Return strValue
            Return ""
        End Function

        Friend Sub SetItemInfo(ByVal pSource As String, ByVal pAttribute As String, ByVal pValue As String, Optional ByVal pSave As Boolean = True)
            If Not m_ItemInfo.ContainsKey(pSource) Then m_ItemInfo(pSource) = New Dictionary(Of String, String)
            m_ItemInfo(pSource)(pAttribute) = pValue
            If pSave Then
                File.WriteAllLines(ItemInfoFile, From s In m_ItemInfo, a In s.Value Select s.Key & ControlChars.Tab & a.Key & ControlChars.Tab & a.Value)
            End If
        End Sub

        ''' <summary>
        ''' Tells every player whose current playlist this is that its items changed.
        ''' </summary>
        Friend Sub PlaylistChanged(ByVal pPlaylist As IWMPPlaylist, ByVal pChange As WMPPlaylistChangeEventType)
            For Each pPlayer As WindowsMediaPlayer In Players.ToArray()
                If pPlayer.currentPlaylist Is pPlaylist Then pPlayer.RaiseCurrentPlaylistChange(pChange)
            Next
        End Sub
    End Module

    ''' <summary>
    ''' A media file. Its item info belongs to the file (sourceURL), not to this object. Duration is
    ''' read by TagLibSharp and is 0 for a file it cannot read.
    ''' </summary>
    Friend Class Media
        Implements IWMPMedia3

        Private ReadOnly m_strSource As String
        Private ReadOnly m_strName As String
        Private ReadOnly m_dblDuration As Double

        Friend Sub New(ByVal pSource As String, Optional ByVal pName As String = Nothing)
            m_strSource = pSource
            m_strName = If(pName, Path.GetFileNameWithoutExtension(pSource))
            If pName Is Nothing Then m_dblDuration = FileDuration(pSource)
        End Sub

        Private Shared Function FileDuration(ByVal pPath As String) As Double
            Try
                Using tagFile As TagLib.File = TagLib.File.Create(pPath)
                    Return tagFile.Properties.Duration.TotalSeconds
                End Using
            Catch ex As Exception
            End Try
            Return 0
        End Function

        Public ReadOnly Property name As String Implements IWMPMedia.name
            Get
                Return m_strName
            End Get
        End Property

        Public ReadOnly Property duration As Double Implements IWMPMedia.duration
            Get
                Return m_dblDuration
            End Get
        End Property

        Public ReadOnly Property durationString As String Implements IWMPMedia.durationString
            Get
                ' Minutes are not folded into hours here, so 3725 seconds gives "62:05"; Windows
                ' Media Player writes media of an hour or more as HH:MM:SS.
                Dim intSeconds As Integer = CInt(Math.Round(m_dblDuration))
                Return Format(intSeconds \ 60, "00") & ":" & Format(intSeconds Mod 60, "00")
            End Get
        End Property

        Public ReadOnly Property sourceURL As String Implements IWMPMedia.sourceURL
            Get
                Return m_strSource
            End Get
        End Property

        ''' <summary>
        ''' Only values stored through setItemInfo come back, and any other attribute gives an empty
        ''' string; Windows Media Player also reads attributes such as SourceURL or Duration from
        ''' the media itself.
        ''' </summary>
        Public Function getItemInfo(ByVal bstrItemName As String) As String Implements IWMPMedia.getItemInfo
            Return MediaLibrary.GetItemInfo(m_strSource, bstrItemName)
        End Function

        Public Function isReadOnlyItem(ByVal bstrItemName As String) As Boolean Implements IWMPMedia3.isReadOnlyItem
            ' Every attribute counts as writable in this stub, whereas Windows Media Player
            ' reports attributes such as SourceURL and Duration as read-only.
            Return False
        End Function

        ''' <summary>
        ''' Any attribute is accepted and saved, including ones Windows Media Player refuses to
        ''' change because they are read-only.
        ''' </summary>
        Public Sub setItemInfo(ByVal bstrItemName As String, ByVal bstrVal As String) Implements IWMPMedia3.setItemInfo
            MediaLibrary.SetItemInfo(m_strSource, bstrItemName, bstrVal)
        End Sub
    End Class

    ''' <summary>
    ''' A playlist. A stored one is in the library and saved on every change; the others (a
    ''' player's first, empty playlist and query results) are not.
    ''' </summary>
    Friend Class Playlist
        Implements IWMPPlaylist

        Friend ReadOnly Items As New List(Of IWMPMedia)
        Private ReadOnly m_strName As String
        Private ReadOnly m_bolStored As Boolean

        Friend Sub New(ByVal pName As String, ByVal pStored As Boolean)
            m_strName = pName
            m_bolStored = pStored
        End Sub

        Private Sub Changed(ByVal pChange As WMPPlaylistChangeEventType)
            If m_bolStored Then SavePlaylist(Me)
            MediaLibrary.PlaylistChanged(Me, pChange)
        End Sub

        Public ReadOnly Property count As Integer Implements IWMPPlaylist.count
            Get
                Return Items.Count
            End Get
        End Property

        ''' <summary>
        ''' An index out of range throws, as Windows Media Player does.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal lIndex As Integer) As IWMPMedia Implements IWMPPlaylist.Item
            Get
                Return Items(lIndex)
            End Get
        End Property

        Public ReadOnly Property name As String Implements IWMPPlaylist.name
            Get
                Return m_strName
            End Get
        End Property

        Public Sub appendItem(ByVal pIWMPMedia As IWMPMedia) Implements IWMPPlaylist.appendItem
            Items.Add(pIWMPMedia)
            Changed(WMPPlaylistChangeEventType.wmplcAppend)
        End Sub

        Public Sub insertItem(ByVal lIndex As Integer, ByVal pIWMPMedia As IWMPMedia) Implements IWMPPlaylist.insertItem
            Items.Insert(lIndex, pIWMPMedia)
            Changed(WMPPlaylistChangeEventType.wmplcInsert)
        End Sub

        Public Sub removeItem(ByVal pIWMPMedia As IWMPMedia) Implements IWMPPlaylist.removeItem
            Items.Remove(pIWMPMedia)
            Changed(WMPPlaylistChangeEventType.wmplcDelete)
        End Sub

        Public Sub moveItem(ByVal lIndexOld As Integer, ByVal lIndexNew As Integer) Implements IWMPPlaylist.moveItem
            Dim pMedia As IWMPMedia = Items(lIndexOld)
            Items.RemoveAt(lIndexOld)
            Items.Insert(lIndexNew, pMedia)
            Changed(WMPPlaylistChangeEventType.wmplcMove)
        End Sub
    End Class

    Friend Class PlaylistArray
        Implements IWMPPlaylistArray

        Private ReadOnly m_Playlists As List(Of Playlist)

        Friend Sub New(ByVal pPlaylists As IEnumerable(Of Playlist))
            m_Playlists = pPlaylists.ToList()
        End Sub

        Public ReadOnly Property count As Integer Implements IWMPPlaylistArray.count
            Get
                Return m_Playlists.Count
            End Get
        End Property

        Public Function Item(ByVal lIndex As Integer) As IWMPPlaylist Implements IWMPPlaylistArray.Item
            Return m_Playlists(lIndex)
        End Function
    End Class

    Public Class WMPPlaylistCollection
        Public Function getAll() As IWMPPlaylistArray
            Return New PlaylistArray(Playlists)
        End Function

        Public Function getByName(ByVal bstrName As String) As IWMPPlaylistArray
            Return New PlaylistArray(Playlists.Where(Function(p) p.name = bstrName))
        End Function

        Public Function newPlaylist(ByVal bstrName As String) As IWMPPlaylist
            Dim pPlaylist As New Playlist(bstrName, True)
            Playlists.Add(pPlaylist)
            SavePlaylist(pPlaylist)
            SaveIndex()
            Return pPlaylist
        End Function

        ''' <summary>
        ''' Takes the playlist out of the library; its file stays until the caller deletes it.
        ''' </summary>
        Public Sub remove(ByVal pItem As IWMPPlaylist)
            Playlists.Remove(CType(pItem, Playlist))
            SaveIndex()
        End Sub
    End Class

    Public Class WMPMediaCollection
        ''' <summary>
        ''' ("MediaType", "Playlist") lists the playlists, each with its file as sourceURL.
        ''' </summary>
        Public Function getByAttribute(ByVal bstrAttribute As String, ByVal bstrValue As String) As IWMPPlaylist
            Dim pResult As New Playlist("", False)
            ' Only this attribute pair is answered, and any other gives an empty playlist; Windows
            ' Media Player returns the matching media for other attributes too.
            If bstrAttribute = "MediaType" AndAlso bstrValue = "Playlist" Then
                For Each pPlaylist As Playlist In Playlists
                    pResult.Items.Add(New Media(PlaylistFile(pPlaylist.name), pPlaylist.name))
                Next
            End If
            Return pResult
        End Function
    End Class

End Namespace
