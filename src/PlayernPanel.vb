''' <summary>
''' Main window. It creates the one player of the program, shows its playlist, track, volume and
''' play state, opens Options and the songlist on the same player, and runs the remote buttons
''' received on the serial port.
''' </summary>
Public Class PlayernPanel
    Private WithEvents myMediaPlayer As clsMediaPlayer
    ''' <summary>
    ''' Text received on the serial port after the last complete line.
    ''' </summary>
    Private m_strReceived As String = ""
    Private m_bolInverted As Boolean = False
    Private m_frmOptions As frmSettings
    Private m_frmSonglist As frmSonglist

#Region "Form Events"
    Private Sub PlayernPanel_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' The player has loaded the saved playlist and track; they are shown as its events show them.
        myMediaPlayer = New clsMediaPlayer
        myMediaPlayer_PlayerSettingsChanged(myMediaPlayer, New clsPlayerSettingsEventArgs)
        myMediaPlayer_PlayerPlayStateChanged(myMediaPlayer.CoreMediaPlayer.playState)

        OpenComPort(My.Settings.ApplicationComPort)
    End Sub

    Private Sub btnOptions_Click(sender As Object, e As System.EventArgs) Handles btnOptions.Click
        If m_frmOptions Is Nothing OrElse m_frmOptions.IsDisposed Then
            m_frmOptions = New frmSettings(myMediaPlayer) With {.Owner = Me}
            AddHandler m_frmOptions.ComPortChanged, AddressOf frmOptions_ComPortChanged
        End If
        m_frmOptions.Show()
    End Sub

    ''' <summary>
    ''' The songlist opens with the size and place it had when it was last closed.
    ''' </summary>
    Private Sub btnSonglist_Click(sender As Object, e As System.EventArgs) Handles btnSonglist.Click
        If m_frmSonglist Is Nothing OrElse m_frmSonglist.IsDisposed Then
            m_frmSonglist = New frmSonglist(myMediaPlayer) With {.Owner = Me}
        End If
        m_frmSonglist.SetBounds(My.Settings.frmPlaylistLeft, My.Settings.frmPlaylistTop, My.Settings.frmPlaylistWidth, My.Settings.frmPlaylistHeight)
        m_frmSonglist.Show()
    End Sub

    ''' <summary>
    ''' Mono raises no FormClosing on owned forms when their owner closes, so the panel closes them
    ''' itself and the songlist saves its place.
    ''' </summary>
    Private Sub PlayernPanel_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        For Each frmOwned As Form In Me.OwnedForms
            frmOwned.Close()
        Next
    End Sub
#End Region

#Region "Player display"
    ''' <summary>
    ''' Same formats as the Options window.
    ''' </summary>
    Private Sub myMediaPlayer_PlayerSettingsChanged(ByVal sender As Object, ByRef e As clsPlayerSettingsEventArgs) Handles myMediaPlayer.PlayerSettingsChanged
        txtPlaylist.Text = Format(e.CurrentPlaylistIndex + 1, "0#")
        txtVolume.Text = Format(e.CurrentVolume, "00#")
        If e.MaxTrackNo > 0 Then
            txtTrack.Text = Format(e.CurrentTrackNo, "0#")
        Else
            txtTrack.Text = "00"
        End If
    End Sub

    Private Sub myMediaPlayer_PlayerPlayStateChanged(ByVal pState As WMPLib.WMPPlayState) Handles myMediaPlayer.PlayerPlayStateChanged
        Select Case pState
            Case WMPLib.WMPPlayState.wmppsPlaying
                picPlayState.Image = My.Resources.green
            Case WMPLib.WMPPlayState.wmppsPaused
                picPlayState.Image = My.Resources.orange
            Case Else
                picPlayState.Image = My.Resources.red
        End Select
    End Sub

    ''' <summary>
    ''' True swaps fore- and back colour for ApplicationInvertTimer seconds; False swaps them back.
    ''' </summary>
    Public Sub InvertColor(ByVal pInvert As Boolean)
        timInvert.Stop()
        If pInvert <> m_bolInverted Then
            Dim colBack As Color = Me.BackColor
            Me.BackColor = Me.ForeColor
            Me.ForeColor = colBack
            m_bolInverted = pInvert
        End If
        If pInvert Then
            timInvert.Interval = My.Settings.ApplicationInvertTimer * 1000
            timInvert.Start()
        End If
    End Sub

    Private Sub timInvert_Tick(sender As Object, e As System.EventArgs) Handles timInvert.Tick
        InvertColor(False)
    End Sub
#End Region

#Region "Remote buttons"
    ''' <summary>
    ''' Runs a remote button as its Test button in Options does: buttons 1 and 2 turn the volume
    ''' down and up, the others run the command stored for them while a track is selected.
    ''' </summary>
    Public Sub RunButton(ByVal pButtonNo As Integer)
        If pButtonNo = 1 Then
            SendCommand(clsMediaPlayer.PlayerCommands.cVolumeDown, pButtonNo)
        ElseIf pButtonNo = 2 Then
            SendCommand(clsMediaPlayer.PlayerCommands.cVolumeUp, pButtonNo)
        ElseIf My.Settings.UserCurrentTrack <> 0 Then
            SendCommand(My.Settings("ApplicationControl" & pButtonNo), pButtonNo)
        End If
    End Sub

    ''' <summary>
    ''' intButtonNo is the remote button's number (1 to 12, 100), which picks the shortcut to send.
    ''' </summary>
    Private Sub SendCommand(ByVal pCommand As Integer, ByVal intButtonNo As Integer)

        Try

            ' Values under 1000 are player commands; 1000 and up mean the button only sends its
            ' keyboard shortcut.
            If pCommand < 1000 Then
                ' Only buttons above 2 flash the panel, and only while ApplicationInvertTimer is
                ' above zero.
                If intButtonNo > 2 And My.Settings.ApplicationInvertTimer > 0 Then
                    Me.InvertColor(True)
                End If
                Me.myMediaPlayer.Command(pCommand, False, Nothing)
                ' Buttons 3 to 99 also send their own shortcut after the player command; buttons
                ' 1, 2 and 100 send none.
                If intButtonNo > 2 And intButtonNo < 100 Then
                    Me.SimulateKeyInput(intButtonNo, False, "")
                End If
            Else

                If My.Settings.ApplicationInvertTimer > 0 Then
                    Me.InvertColor(True)
                End If
                Me.SimulateKeyInput(intButtonNo, True, "")

            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' Sends pKeyCode, or else the PcControl shortcut of the button, read as Options checks it:
    ''' parts joined by "+" are held together (down in order, up in reverse), and a "FROM,TO" part
    ''' is pressed as FROM then TO.
    ''' </summary>
    Public Sub SimulateKeyInput(ByVal pButtonNo As Integer, ByVal pOnlyShortcut As Boolean, ByVal pKeyCode As String)
        Try
            Dim strKeyCodes As String = pKeyCode
            If strKeyCodes = "" AndAlso pButtonNo >= 3 AndAlso pButtonNo <= 12 Then strKeyCodes = My.Settings("PcControl" & pButtonNo)
            strKeyCodes = Replace(UCase(strKeyCodes), " ", "")
            If strKeyCodes = "" Then Exit Sub

            Dim lstKeys As New List(Of WindowsInput.VirtualKeyCode)
            For Each strPart As String In Split(strKeyCodes, "+")
                For Each strKey As String In Split(strPart, ",")
                    lstKeys.Add(CType([Enum].Parse(GetType(WindowsInput.VirtualKeyCode), strKey), WindowsInput.VirtualKeyCode))
                Next
            Next

            For Each objKey As WindowsInput.VirtualKeyCode In lstKeys
                WindowsInput.InputSimulator.SimulateKeyDown(objKey)
            Next
            lstKeys.Reverse()
            For Each objKey As WindowsInput.VirtualKeyCode In lstKeys
                WindowsInput.InputSimulator.SimulateKeyUp(objKey)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
#End Region

#Region "Serial port"
    ''' <summary>
    ''' Options hands on the chosen port; it is kept in the settings and listened on.
    ''' </summary>
    Private Sub frmOptions_ComPortChanged(ByVal pNewComport As String)
        My.Settings.ApplicationComPort = pNewComport
        If Not (serRemote.IsOpen AndAlso serRemote.PortName = pNewComport) Then OpenComPort(pNewComport)
    End Sub

    Private Sub OpenComPort(ByVal pComPort As String)
        Try
            timReceive.Stop()
            If serRemote.IsOpen Then serRemote.Close()
            If pComPort.Length > 0 Then
                serRemote.PortName = pComPort
                serRemote.Open()
                timReceive.Interval = My.Settings.ApplicationReceiveTimer
                timReceive.Start()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub timReceive_Tick(sender As Object, e As System.EventArgs) Handles timReceive.Tick
        Try
            ' Mono's ReadExisting waits for data when none has arrived.
            If serRemote.BytesToRead > 0 Then m_strReceived &= serRemote.ReadExisting()
            Dim arrLines() As String = Split(Replace(m_strReceived, vbCr, vbLf), vbLf)
            m_strReceived = arrLines(arrLines.Length - 1)
            For intIndex As Integer = 0 To arrLines.Length - 2
                ReceiveLine(arrLines(intIndex))
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' A line holding a button number (1 to 12, 100) runs that button; with ApplicationSendConfirmation
    ''' the number is written back.
    ''' </summary>
    Friend Sub ReceiveLine(ByVal pLine As String)
        Dim intButtonNo As Integer
        If Integer.TryParse(pLine.Trim(), intButtonNo) AndAlso ((intButtonNo >= 1 AndAlso intButtonNo <= 12) OrElse intButtonNo = 100) Then
            RunButton(intButtonNo)
            If My.Settings.ApplicationSendConfirmation AndAlso serRemote.IsOpen Then serRemote.WriteLine(CStr(intButtonNo))
        End If
    End Sub
#End Region
End Class
