''' <summary>
''' Exposes player settings as properties that hold no state of their own: each getter and setter
''' goes straight to a My.Settings value, so every instance reads and writes the same shared
''' settings, and a change made through one instance is seen by all others and by any code using
''' My.Settings directly.
''' </summary>
Public Class clsPlayerSettingsEventArgs


    ''' <summary>
    ''' No range check is made here, so any integer, including a negative one, is stored as given.
    ''' </summary>
    Public Property CurrentVolume As Integer
        Get
            Return My.Settings.UserCurrentVolume
        End Get
        Set(value As Integer)
            My.Settings.UserCurrentVolume = value
        End Set
    End Property
    Public Property VolumeStep As Integer
        Get
            Return My.Settings.ApplicationVolumeStep
        End Get
        Set(value As Integer)
            My.Settings.ApplicationVolumeStep = value
        End Set
    End Property
    Public Property CurrentTrackNo As Integer
        Get
            Return My.Settings.UserCurrentTrack
        End Get
        Set(value As Integer)
            My.Settings.UserCurrentTrack = value
        End Set
    End Property
    Public Property MaxTrackNo As Integer
        Get
            Return My.Settings.UserMaxTrack
        End Get
        Set(value As Integer)
            My.Settings.UserMaxTrack = value
        End Set
    End Property
    Public Property CurrentPlaylistIndex As Integer
        Get
            Return My.Settings.UserCurrentPlaylistIndex
        End Get
        Set(value As Integer)
            My.Settings.UserCurrentPlaylistIndex = value
        End Set
    End Property

    ''' <summary>
    ''' Backed by the UserCurrentPlaylist setting, whose name differs from this property's name, so
    ''' search for both when tracing uses.
    ''' </summary>
    Public Property CurrentPlaylistName As String
        Get
            Return My.Settings.UserCurrentPlaylist
        End Get
        Set(value As String)
            My.Settings.UserCurrentPlaylist = value
        End Set
    End Property

    Public Property RCLocked As Boolean
        Get
            Return My.Settings.UserRCLocked
        End Get
        Set(value As Boolean)
            My.Settings.UserRCLocked = value
        End Set
    End Property
End Class
