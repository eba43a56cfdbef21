' Stand-in for Windows Media Player's object model (the WMPLib interop), which these machines do
' not have: the types and members that Sound Control calls, with the names Windows Media Player
' gives them.
Namespace WMPLib

    ''' <summary>
    ''' Windows Media Player also has states such as wmppsMediaEnded (8) and wmppsTransitioning (9),
    ''' which this stub lacks.
    ''' </summary>
    Public Enum WMPPlayState
        wmppsUndefined = 0
        wmppsStopped = 1
        wmppsPaused = 2
        wmppsPlaying = 3
        wmppsReady = 10
    End Enum

    ''' <summary>
    ''' The real enum also has wmplcClear (1) and wmplcNameChange (8), absent here.
    ''' </summary>
    Public Enum WMPPlaylistChangeEventType
        wmplcUnknown = 0
        wmplcMove = 3
        wmplcDelete = 4
        wmplcInsert = 5
        wmplcAppend = 6
    End Enum

    Public Interface IWMPMedia
        ReadOnly Property name As String
        ReadOnly Property duration As Double
        ReadOnly Property durationString As String
        ReadOnly Property sourceURL As String
        Function getItemInfo(ByVal bstrItemName As String) As String
    End Interface

    Public Interface IWMPMedia3
        Inherits IWMPMedia
        Function isReadOnlyItem(ByVal bstrItemName As String) As Boolean
        Sub setItemInfo(ByVal bstrItemName As String, ByVal bstrVal As String)
    End Interface

    Public Interface IWMPPlaylist
        ReadOnly Property count As Integer
        Default ReadOnly Property Item(ByVal lIndex As Integer) As IWMPMedia
        ReadOnly Property name As String
        Sub appendItem(ByVal pIWMPMedia As IWMPMedia)
        Sub insertItem(ByVal lIndex As Integer, ByVal pIWMPMedia As IWMPMedia)
        Sub removeItem(ByVal pIWMPMedia As IWMPMedia)
        Sub moveItem(ByVal lIndexOld As Integer, ByVal lIndexNew As Integer)
    End Interface

    Public Interface IWMPPlaylistArray
        ReadOnly Property count As Integer
        Function Item(ByVal lIndex As Integer) As IWMPPlaylist
    End Interface

    Public Interface IWMPPlayer4
        ReadOnly Property settings As WMPSettings
        Property uiMode As String
        ReadOnly Property playState As WMPPlayState
        ReadOnly Property controls As WMPControls
        Property currentMedia As IWMPMedia
        Property currentPlaylist As IWMPPlaylist
        ReadOnly Property playlistCollection As WMPPlaylistCollection
        ReadOnly Property mediaCollection As WMPMediaCollection
        Function newMedia(ByVal bstrURL As String) As IWMPMedia
    End Interface

End Namespace
