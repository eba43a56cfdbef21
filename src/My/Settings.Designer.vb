Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Private Shared Sub AutoSaveSettings(sender As Global.System.Object, e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End If
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
#If _MyType = "WindowsForms" Then
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ApplicationAutoPlayNext() As Boolean
            Get
                Return CType(Me("ApplicationAutoPlayNext"), Boolean)
            End Get
            Set
                Me("ApplicationAutoPlayNext") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ApplicationComPort() As String
            Get
                Return CType(Me("ApplicationComPort"), String)
            End Get
            Set
                Me("ApplicationComPort") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")> _
        Public Property ApplicationControl3() As String
            Get
                Return CType(Me("ApplicationControl3"), String)
            End Get
            Set
                Me("ApplicationControl3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")> _
        Public Property ApplicationControl4() As String
            Get
                Return CType(Me("ApplicationControl4"), String)
            End Get
            Set
                Me("ApplicationControl4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")> _
        Public Property ApplicationControl5() As String
            Get
                Return CType(Me("ApplicationControl5"), String)
            End Get
            Set
                Me("ApplicationControl5") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")> _
        Public Property ApplicationControl6() As String
            Get
                Return CType(Me("ApplicationControl6"), String)
            End Get
            Set
                Me("ApplicationControl6") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")> _
        Public Property ApplicationControl7() As String
            Get
                Return CType(Me("ApplicationControl7"), String)
            End Get
            Set
                Me("ApplicationControl7") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")> _
        Public Property ApplicationControl8() As String
            Get
                Return CType(Me("ApplicationControl8"), String)
            End Get
            Set
                Me("ApplicationControl8") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")> _
        Public Property ApplicationControl9() As String
            Get
                Return CType(Me("ApplicationControl9"), String)
            End Get
            Set
                Me("ApplicationControl9") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")> _
        Public Property ApplicationControl10() As String
            Get
                Return CType(Me("ApplicationControl10"), String)
            End Get
            Set
                Me("ApplicationControl10") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")> _
        Public Property ApplicationControl11() As String
            Get
                Return CType(Me("ApplicationControl11"), String)
            End Get
            Set
                Me("ApplicationControl11") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")> _
        Public Property ApplicationControl12() As String
            Get
                Return CType(Me("ApplicationControl12"), String)
            End Get
            Set
                Me("ApplicationControl12") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")> _
        Public Property ApplicationControl100() As String
            Get
                Return CType(Me("ApplicationControl100"), String)
            End Get
            Set
                Me("ApplicationControl100") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property ApplicationControl7Pulse() As Integer
            Get
                Return CType(Me("ApplicationControl7Pulse"), Integer)
            End Get
            Set
                Me("ApplicationControl7Pulse") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property ApplicationControl8Pulse() As Integer
            Get
                Return CType(Me("ApplicationControl8Pulse"), Integer)
            End Get
            Set
                Me("ApplicationControl8Pulse") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property ApplicationControl9Pulse() As Integer
            Get
                Return CType(Me("ApplicationControl9Pulse"), Integer)
            End Get
            Set
                Me("ApplicationControl9Pulse") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property ApplicationControl10Pulse() As Integer
            Get
                Return CType(Me("ApplicationControl10Pulse"), Integer)
            End Get
            Set
                Me("ApplicationControl10Pulse") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property ApplicationControl11Pulse() As Integer
            Get
                Return CType(Me("ApplicationControl11Pulse"), Integer)
            End Get
            Set
                Me("ApplicationControl11Pulse") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property ApplicationControl12Pulse() As Integer
            Get
                Return CType(Me("ApplicationControl12Pulse"), Integer)
            End Get
            Set
                Me("ApplicationControl12Pulse") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property ApplicationControl100Pulse() As Integer
            Get
                Return CType(Me("ApplicationControl100Pulse"), Integer)
            End Get
            Set
                Me("ApplicationControl100Pulse") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("5")> _
        Public Property ApplicationFadeTime() As Integer
            Get
                Return CType(Me("ApplicationFadeTime"), Integer)
            End Get
            Set
                Me("ApplicationFadeTime") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("4")> _
        Public Property ApplicationFadeTimeIndex() As Integer
            Get
                Return CType(Me("ApplicationFadeTimeIndex"), Integer)
            End Get
            Set
                Me("ApplicationFadeTimeIndex") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property ApplicationInvertTimer() As Integer
            Get
                Return CType(Me("ApplicationInvertTimer"), Integer)
            End Get
            Set
                Me("ApplicationInvertTimer") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property ApplicationInvertTimerIndex() As Integer
            Get
                Return CType(Me("ApplicationInvertTimerIndex"), Integer)
            End Get
            Set
                Me("ApplicationInvertTimerIndex") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("5")> _
        Public Property ApplicationPeakDuration() As Integer
            Get
                Return CType(Me("ApplicationPeakDuration"), Integer)
            End Get
            Set
                Me("ApplicationPeakDuration") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("4")> _
        Public Property ApplicationPeakDurationIndex() As Integer
            Get
                Return CType(Me("ApplicationPeakDurationIndex"), Integer)
            End Get
            Set
                Me("ApplicationPeakDurationIndex") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("2")> _
        Public Property ApplicationPeakInDuration() As Integer
            Get
                Return CType(Me("ApplicationPeakInDuration"), Integer)
            End Get
            Set
                Me("ApplicationPeakInDuration") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property ApplicationPeakInDurationIndex() As Integer
            Get
                Return CType(Me("ApplicationPeakInDurationIndex"), Integer)
            End Get
            Set
                Me("ApplicationPeakInDurationIndex") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("10")> _
        Public Property ApplicationPeakIncrease() As Integer
            Get
                Return CType(Me("ApplicationPeakIncrease"), Integer)
            End Get
            Set
                Me("ApplicationPeakIncrease") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("300")> _
        Public Property ApplicationReceiveTimer() As Integer
            Get
                Return CType(Me("ApplicationReceiveTimer"), Integer)
            End Get
            Set
                Me("ApplicationReceiveTimer") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ApplicationSendConfirmation() As Boolean
            Get
                Return CType(Me("ApplicationSendConfirmation"), Boolean)
            End Get
            Set
                Me("ApplicationSendConfirmation") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("374")> _
        Public Property ApplicationSplitterDistance() As Integer
            Get
                Return CType(Me("ApplicationSplitterDistance"), Integer)
            End Get
            Set
                Me("ApplicationSplitterDistance") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("5")> _
        Public Property ApplicationVolumeStep() As Integer
            Get
                Return CType(Me("ApplicationVolumeStep"), Integer)
            End Get
            Set
                Me("ApplicationVolumeStep") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("4")> _
        Public Property ApplicationVolumeStepIndex() As Integer
            Get
                Return CType(Me("ApplicationVolumeStepIndex"), Integer)
            End Get
            Set
                Me("ApplicationVolumeStepIndex") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ImportPath() As String
            Get
                Return CType(Me("ImportPath"), String)
            End Get
            Set
                Me("ImportPath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PcControl3() As String
            Get
                Return CType(Me("PcControl3"), String)
            End Get
            Set
                Me("PcControl3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PcControl4() As String
            Get
                Return CType(Me("PcControl4"), String)
            End Get
            Set
                Me("PcControl4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PcControl5() As String
            Get
                Return CType(Me("PcControl5"), String)
            End Get
            Set
                Me("PcControl5") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PcControl6() As String
            Get
                Return CType(Me("PcControl6"), String)
            End Get
            Set
                Me("PcControl6") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PcControl7() As String
            Get
                Return CType(Me("PcControl7"), String)
            End Get
            Set
                Me("PcControl7") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PcControl8() As String
            Get
                Return CType(Me("PcControl8"), String)
            End Get
            Set
                Me("PcControl8") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PcControl9() As String
            Get
                Return CType(Me("PcControl9"), String)
            End Get
            Set
                Me("PcControl9") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PcControl10() As String
            Get
                Return CType(Me("PcControl10"), String)
            End Get
            Set
                Me("PcControl10") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PcControl11() As String
            Get
                Return CType(Me("PcControl11"), String)
            End Get
            Set
                Me("PcControl11") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PcControl12() As String
            Get
                Return CType(Me("PcControl12"), String)
            End Get
            Set
                Me("PcControl12") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PlaylistPrefix() As String
            Get
                Return CType(Me("PlaylistPrefix"), String)
            End Get
            Set
                Me("PlaylistPrefix") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property UserCurrentPlaylist() As String
            Get
                Return CType(Me("UserCurrentPlaylist"), String)
            End Get
            Set
                Me("UserCurrentPlaylist") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property UserCurrentPlaylistIndex() As Integer
            Get
                Return CType(Me("UserCurrentPlaylistIndex"), Integer)
            End Get
            Set
                Me("UserCurrentPlaylistIndex") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property UserCurrentTrack() As Integer
            Get
                Return CType(Me("UserCurrentTrack"), Integer)
            End Get
            Set
                Me("UserCurrentTrack") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("50")> _
        Public Property UserCurrentVolume() As Integer
            Get
                Return CType(Me("UserCurrentVolume"), Integer)
            End Get
            Set
                Me("UserCurrentVolume") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("50")> _
        Public Property UserDefaultVolume() As Integer
            Get
                Return CType(Me("UserDefaultVolume"), Integer)
            End Get
            Set
                Me("UserDefaultVolume") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("50")> _
        Public Property UserFadePeakStartVolume() As Integer
            Get
                Return CType(Me("UserFadePeakStartVolume"), Integer)
            End Get
            Set
                Me("UserFadePeakStartVolume") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property UserMaxTrack() As Integer
            Get
                Return CType(Me("UserMaxTrack"), Integer)
            End Get
            Set
                Me("UserMaxTrack") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property UserRCLocked() As Boolean
            Get
                Return CType(Me("UserRCLocked"), Boolean)
            End Get
            Set
                Me("UserRCLocked") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("290")> _
        Public Property frmPlaylistWidth() As Integer
            Get
                Return CType(Me("frmPlaylistWidth"), Integer)
            End Get
            Set
                Me("frmPlaylistWidth") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("275")> _
        Public Property frmPlaylistHeight() As Integer
            Get
                Return CType(Me("frmPlaylistHeight"), Integer)
            End Get
            Set
                Me("frmPlaylistHeight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("170")> _
        Public Property frmPlaylistTop() As Integer
            Get
                Return CType(Me("frmPlaylistTop"), Integer)
            End Get
            Set
                Me("frmPlaylistTop") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property frmPlaylistLeft() As Integer
            Get
                Return CType(Me("frmPlaylistLeft"), Integer)
            End Get
            Set
                Me("frmPlaylistLeft") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.SoundControl.My.MySettings
            Get
                Return Global.SoundControl.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
