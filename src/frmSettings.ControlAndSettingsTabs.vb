#Region "Imports"

Imports System.IO.Ports
Imports WindowsInput

#End Region

Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

#Region "Button test"

    Private Sub btnTest6_Click(sender As System.Object, e As System.EventArgs) Handles btnTest6.Click

        PlayernPanel.RunButton(btnTest6.Tag)
    End Sub

    Private Sub btnTest7_Click(sender As System.Object, e As System.EventArgs) Handles btnTest7.Click

        PlayernPanel.RunButton(btnTest7.Tag)
    End Sub

    Private Sub btnTest8_Click(sender As System.Object, e As System.EventArgs) Handles btnTest8.Click

        PlayernPanel.RunButton(btnTest8.Tag)
    End Sub

    Private Sub btnTest9_Click(sender As System.Object, e As System.EventArgs) Handles btnTest9.Click

        PlayernPanel.RunButton(btnTest9.Tag)
    End Sub

    Private Sub btnTest10_Click(sender As System.Object, e As System.EventArgs) Handles btnTest10.Click

        PlayernPanel.RunButton(btnTest10.Tag)
    End Sub

    Private Sub btnTest11_Click(sender As System.Object, e As System.EventArgs) Handles btnTest11.Click

        PlayernPanel.RunButton(btnTest11.Tag)
    End Sub

    Private Sub btnTest12_Click(sender As System.Object, e As System.EventArgs) Handles btnTest12.Click

        PlayernPanel.RunButton(btnTest12.Tag)
    End Sub

    Private Sub btnTest100_Click(sender As Object, e As EventArgs) Handles btnTest100.Click

        PlayernPanel.RunButton(btnTest100.Tag)

    End Sub

    Private Sub LoadPcControl()
        ' Only remote buttons 3 to 12 can have shortcuts, one row each, in this order.
        grvPcControl.Rows.Add("3", My.Settings.PcControl3)
        grvPcControl.Rows.Add("4", My.Settings.PcControl4)
        grvPcControl.Rows.Add("5", My.Settings.PcControl5)
        grvPcControl.Rows.Add("6", My.Settings.PcControl6)
        grvPcControl.Rows.Add("7", My.Settings.PcControl7)
        grvPcControl.Rows.Add("8", My.Settings.PcControl8)
        grvPcControl.Rows.Add("9", My.Settings.PcControl9)
        grvPcControl.Rows.Add("10", My.Settings.PcControl10)
        grvPcControl.Rows.Add("11", My.Settings.PcControl11)
        grvPcControl.Rows.Add("12", My.Settings.PcControl12)


    End Sub

    Private Sub grvPcControl_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles grvPcControl.EditingControlShowing

        If TypeOf e.Control Is TextBox Then
            ' Typed names come out upper case to match the key code names.
            DirectCast(e.Control, TextBox).CharacterCasing = CharacterCasing.Upper

        End If
    End Sub

    Private Sub grvPcControl_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles grvPcControl.CellValidating

        Dim strValue As String = ""

        Try

            ' Skipped while bolStartup is set, so rows added by LoadPcControl are not checked.
            If bolStartup = False Then

                If grvPcControl.Columns(e.ColumnIndex).Name = "colValue" Then

                    If e.FormattedValue IsNot Nothing Then
                        If String.IsNullOrEmpty(e.FormattedValue.ToString()) = False Then
                            ' Spaces are dropped only for this check; CellValueChanged stores the
                            ' trimmed text with any inner spaces.
                            strValue = UCase(e.FormattedValue.ToString.Trim)

                            strValue = Replace(strValue, " ", "")

                            ' An empty cell passes, which clears that button's shortcut.
                            If strValue.Length > 0 Then
                                If ValidateKeyCodes(strValue) = False Then
                                    ' Cancel keeps the user in the cell until the entry is valid.
                                    e.Cancel = True
                                End If
                            End If
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub grvPcControl_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grvPcControl.CellValueChanged

        Dim strValue As String = ""
        Dim grwRow As DataGridViewRow

        Try

            If bolStartup = False Then

                grwRow = grvPcControl.Rows.Item(e.RowIndex)
                If IsNothing(grwRow.Cells(1).Value) = False Then
                    strValue = Trim(grwRow.Cells(1).Value)
                End If

                ' Column 0 holds the button number as text ("3" to "12"), and VB converts it for
                ' these numeric cases.
                Select Case grwRow.Cells(0).Value
                    Case 3
                        My.Settings.PcControl3 = strValue
                    Case 4
                        My.Settings.PcControl4 = strValue
                    Case 5
                        My.Settings.PcControl5 = strValue
                    Case 6
                        My.Settings.PcControl6 = strValue
                    Case 7
                        My.Settings.PcControl7 = strValue
                    Case 8
                        My.Settings.PcControl8 = strValue
                    Case 9
                        My.Settings.PcControl9 = strValue
                    Case 10
                        My.Settings.PcControl10 = strValue
                    Case 11
                        My.Settings.PcControl11 = strValue
                    Case 12
                        My.Settings.PcControl12 = strValue
                End Select

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Private Function ValidateKeyCodes(ByVal pKeyCodes As String) As Boolean

        Dim strFrom As String
        Dim strTo As String

        Dim arrKeyCodes() As String
        Dim intLower As Integer
        Dim intUpper As Integer
        Dim intCounter As Integer

        Dim objKeyFrom As VirtualKeyCode
        Dim objKeyTo As VirtualKeyCode

        ' Parts joined by "+" are pressed together, and "FROM,TO" gives a pair. For example
        ' "CONTROL+VK_C" gives two names to check.
        arrKeyCodes = Split(pKeyCodes, "+")

        intLower = 0
        intUpper = arrKeyCodes.Length - 1

        For intCounter = intLower To intUpper

            If InStr(arrKeyCodes(intCounter), ",") > 0 Then
                Dim cutoff As Integer
                cutoff = InStr(arrKeyCodes(intCounter), ",")
                ' InStr and Mid count from 1, so cutoff - 1 characters come before the comma.
                strFrom = Mid(arrKeyCodes(intCounter), 1, cutoff - 1).Trim()
                strTo = Mid(arrKeyCodes(intCounter), cutoff + 1).Trim()
                Try
                    ' Enum.Parse here is case-sensitive, so entries are upper-cased before they
                    ' reach this check. A plain number also parses.
                    objKeyFrom = CType([Enum].Parse(GetType(VirtualKeyCode), strFrom), VirtualKeyCode)
                    objKeyTo = CType([Enum].Parse(GetType(VirtualKeyCode), strTo), VirtualKeyCode)

                Catch ex As Exception
                    MessageBox.Show("Keycode combination " + strFrom + " and " + strTo + " not recognized!", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End Try
            Else
                ' An empty part, as from "A++B" or a trailing "+", fails to parse and rejects the
                ' whole entry.
                strFrom = arrKeyCodes(intCounter).Trim()
                Try
                    objKeyFrom = CType([Enum].Parse(GetType(VirtualKeyCode), strFrom), VirtualKeyCode)

                Catch ex As Exception
                    MessageBox.Show("Keycode " + strFrom + " not recognized!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End Try
            End If
        Next

        Return True

    End Function

    Private Sub LoadSettings()

        Dim intCounter As Integer

        Try

            tabSettings.SelectedIndex = 3

            ' Comport settings

            cmbComPort.Items.AddRange(SerialPort.GetPortNames())
            ' If the saved port is no longer present, no port is selected.
            If cmbComPort.Items.Count > 0 And My.Settings.ApplicationComPort.Length > 0 Then
                For intCounter = 0 To cmbComPort.Items.Count - 1
                    If cmbComPort.Items(intCounter).ToString() = My.Settings.ApplicationComPort Then
                        cmbComPort.SelectedIndex = intCounter
                        Exit For
                    End If
                Next
            End If

            ' Receive timer setting

            txtReceiveTimer.Text = My.Settings.ApplicationReceiveTimer

            ' Playlistprefix setting

            If My.Settings.PlaylistPrefix.Length > 0 Then
                txtPlaylistPrefix.Text = My.Settings.PlaylistPrefix

            Else
                txtPlaylistPrefix.Text = ""
            End If

            ' Setting each index fires its SelectedIndexChanged handler, which writes the item
            ' text back to the matching value setting. A stored index out of range throws, and the
            ' settings after it stay unloaded.
            cmbInvertTimer.SelectedIndex = My.Settings.ApplicationInvertTimerIndex

            cmbVolumeStep.SelectedIndex = My.Settings.ApplicationVolumeStepIndex

            cmbFadeTime.SelectedIndex = My.Settings.ApplicationFadeTimeIndex

            cmbPeakDuration.SelectedIndex = My.Settings.ApplicationPeakDurationIndex

            cmbPeakInDuration.SelectedIndex = My.Settings.ApplicationPeakInDurationIndex


            txtPeakIncrease.Text = My.Settings.ApplicationPeakIncrease

            If My.Settings.ApplicationAutoPlayNext = True Then
                ' Index 1 means True and 0 means False, matching how the handler stores the index.
                cmbAutoPlayNext.SelectedIndex = 1
            Else
                cmbAutoPlayNext.SelectedIndex = 0
            End If

            If My.Settings.ApplicationSendConfirmation = True Then
                cmbSendConfirmation.SelectedIndex = 1
            Else
                cmbSendConfirmation.SelectedIndex = 0
            End If

            tabSettings.SelectedIndex = 0

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try


    End Sub

    Private Sub cmbVolumeStep_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVolumeStep.SelectedIndexChanged
        My.Settings.ApplicationVolumeStep = cmbVolumeStep.SelectedItem().ToString()
        My.Settings.ApplicationVolumeStepIndex = cmbVolumeStep.SelectedIndex
    End Sub

    Private Sub cmbAutoPlayNext_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAutoPlayNext.SelectedIndexChanged

        ' The index becomes a Boolean: 0 is False and any other index is True.
        My.Settings.ApplicationAutoPlayNext = cmbAutoPlayNext.SelectedIndex

    End Sub

    Private Sub cmbComPort_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbComPort.SelectedIndexChanged
        ' Also raised while LoadSettings selects the saved port.
        RaiseEvent ComPortChanged(cmbComPort.SelectedItem.ToString())

    End Sub

    Private Sub cmbInvertTimer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbInvertTimer.SelectedIndexChanged
        My.Settings.ApplicationInvertTimer = cmbInvertTimer.SelectedItem().ToString()
        My.Settings.ApplicationInvertTimerIndex = cmbInvertTimer.SelectedIndex
    End Sub

    Private Sub cmbSendConfirmation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSendConfirmation.SelectedIndexChanged

        My.Settings.ApplicationSendConfirmation = cmbSendConfirmation.SelectedIndex

    End Sub

    Private Sub cmbFadeTime_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFadeTime.SelectedIndexChanged

        My.Settings.ApplicationFadeTime = cmbFadeTime.SelectedItem.ToString()
        My.Settings.ApplicationFadeTimeIndex = cmbFadeTime.SelectedIndex

    End Sub

    Private Sub cmbPeakDuration_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPeakDuration.SelectedIndexChanged

        My.Settings.ApplicationPeakDuration = cmbPeakDuration.SelectedItem.ToString()
        My.Settings.ApplicationPeakDurationIndex = cmbPeakDuration.SelectedIndex

    End Sub

    Private Sub cmbPeakInDuration_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPeakInDuration.SelectedIndexChanged

        My.Settings.ApplicationPeakInDuration = cmbPeakInDuration.SelectedItem
        My.Settings.ApplicationPeakInDurationIndex = cmbPeakInDuration.SelectedIndex

    End Sub

    Private Sub txtPeakIncrease_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPeakIncrease.KeyDown
        Try

            ' Allow only numbers and backspace to be entered.
            bolNumberEntered = True

            If e.KeyCode >= Keys.D0 AndAlso e.KeyCode <= Keys.D9 Or e.KeyCode >= Keys.NumPad0 AndAlso e.KeyCode <= Keys.NumPad9 Then
                ' allow number
            ElseIf e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
                ' Allow Backspace
                ' Allow Delete
            ElseIf e.KeyCode = Keys.Subtract Or e.KeyCode = Keys.OemMinus Then
                ' Allow minus for negative increase
                If InStr(txtPeakIncrease.Text, "-") >= 1 Then
                    ' A second minus is blocked. A minus not at the start leaves non-numeric text,
                    ' which LostFocus resets to 10.
                    bolNumberEntered = False
                End If
            Else
                bolNumberEntered = False
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try



    End Sub

    Private Sub txtPeakIncrease_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeakIncrease.KeyPress
        '417 KeyPress event fail to prevent entering invalid text 
        If bolNumberEntered = False Then
            ' KeyDown decides and KeyPress suppresses the character, because setting Handled in
            ' KeyDown does not stop the character.
            e.Handled = True
        Else
            Return
        End If
    End Sub

    Private Sub txtPeakIncrease_LostFocus(ByVal sender As Object, _
ByVal e As System.EventArgs) Handles txtPeakIncrease.LostFocus

        ' Empty text, a lone "-" or other non-numeric text falls back to 10.
        If txtPeakIncrease.Text.Length = 0 OrElse Not IsNumeric(txtPeakIncrease.Text) Then
            My.Settings.ApplicationPeakIncrease = 10
            txtPeakIncrease.Text = "10"
        End If
    End Sub

    Private Sub txtPeakIncrease_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPeakIncrease.TextChanged
        Try

            If txtPeakIncrease.Text.Length > 0 AndAlso IsNumeric(txtPeakIncrease.Text) Then
                ' Clamped to -1000..1000. For example "1500" becomes 1000 and "-2500" becomes
                ' -1000. Partial text such as "-" is left alone until it is numeric.
                If CType(txtPeakIncrease.Text, Integer) >= 1000 Or CType(txtPeakIncrease.Text, Integer) <= -1000 Then

                    If CType(txtPeakIncrease.Text, Integer) > 0 Then
                        My.Settings.ApplicationPeakIncrease = 1000
                        txtPeakIncrease.Text = "1000"
                    Else
                        My.Settings.ApplicationPeakIncrease = -1000
                        txtPeakIncrease.Text = "-1000"
                    End If

                Else
                    ' A number beyond Integer range throws and is reported by the catch.
                    My.Settings.ApplicationPeakIncrease = CType(txtPeakIncrease.Text, Integer)
                End If
            End If

            ' Replacing Text moves the caret to the start, so it is put back at the end.
            txtPeakIncrease.Select(txtPeakIncrease.Text.Length, 0)

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Private Sub txtReceiveTimer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtReceiveTimer.KeyDown

        Try
            ' Allow only numbers and backspace to be entered.

            bolNumberEntered = True

            If e.KeyCode >= Keys.D0 AndAlso e.KeyCode <= Keys.D9 Or e.KeyCode >= Keys.NumPad0 AndAlso e.KeyCode <= Keys.NumPad9 Then
                ' allow number
            ElseIf e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
                ' Allow Backspace
                ' Allow Delete
            Else
                bolNumberEntered = False
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Private Sub txtReceiveTimer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtReceiveTimer.KeyPress

        ' Fix for 417 KeyPress event can fail to prevent entering invalid text 
        If bolNumberEntered = False Then
            e.Handled = True
        Else
            Return
        End If

    End Sub

    Private Sub txtReceiveTimer_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReceiveTimer.Leave
        Try

            ' Accepted range is 300 to 2000. Anything else, including empty or 2500, resets to 300
            ' rather than being clamped, and focus returns to the box.
            If txtReceiveTimer.Text.Length > 0 AndAlso CType(txtReceiveTimer.Text, Integer) >= 300 AndAlso CType(txtReceiveTimer.Text, Integer) <= 2000 Then
                My.Settings.ApplicationReceiveTimer = CType(txtReceiveTimer.Text, Integer)
            Else
                txtReceiveTimer.Text = 300
                My.Settings.ApplicationReceiveTimer = 300
                txtReceiveTimer.Focus()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try


    End Sub

    Private Sub txtReceiveTimer_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReceiveTimer.LostFocus
        Try

            ' Same check as the Leave handler, because both events fire when focus leaves.
            If txtReceiveTimer.Text.Length > 0 AndAlso CType(txtReceiveTimer.Text, Integer) >= 300 AndAlso CType(txtReceiveTimer.Text, Integer) <= 2000 Then
                My.Settings.ApplicationReceiveTimer = CType(txtReceiveTimer.Text, Integer)
            Else
                txtReceiveTimer.Text = 300
                My.Settings.ApplicationReceiveTimer = 300
                txtReceiveTimer.Focus()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Private Sub txtPlaylistPrefix_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPlaylistPrefix.LostFocus

        Try

            If txtPlaylistPrefix.Text.Trim.Length > 0 Then
                ' Stored trimmed; blank text clears the prefix.
                My.Settings.PlaylistPrefix = txtPlaylistPrefix.Text.Trim
            Else
                My.Settings.PlaylistPrefix = ""
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub


    Private Sub myMediaPlayer_PlayerSettingsChanged(ByVal sender As Object, ByRef e As clsPlayerSettingsEventArgs) Handles myMediaPlayer.PlayerSettingsChanged

        Try
            ' The index counts from 0 but is shown from 1 with two digits, so index 0 shows "01".
            txtPlaylist.Text = Format(e.CurrentPlaylistIndex + 1, "0#")
            txtPlaylist2.Text = Format(e.CurrentPlaylistIndex + 1, "0#")
            txtPlaylist3.Text = Format(e.CurrentPlaylistIndex + 1, "0#")

            ' Three digits, so volume 7 shows "007".
            txtVolume.Text = Format(e.CurrentVolume, "00#")
            txtVolume2.Text = Format(e.CurrentVolume, "00#")
            txtVolume3.Text = Format(e.CurrentVolume, "00#")

            ' With no tracks the track number shows "00".
            If e.MaxTrackNo > 0 Then
                txtTrack.Text = Format(e.CurrentTrackNo, "0#")
                txtTrack2.Text = Format(e.CurrentTrackNo, "0#")
                txtTrack3.Text = Format(e.CurrentTrackNo, "0#")
            Else
                txtTrack.Text = "00"
                txtTrack2.Text = "00"
                txtTrack3.Text = "00"
            End If

            picLock1.Visible = e.RCLocked
            picLock2.Visible = e.RCLocked

            ' -1 means no current playlist, and indexes past the list end are ignored.
            If livPlaylists.Items.Count > e.CurrentPlaylistIndex And livPlaylists.Items.Count > 0 And e.CurrentPlaylistIndex <> -1 Then
                ' The item is selected only when it differs, which avoids extra selection events;
                ' OrElse reads SelectedIndices(0) only when something is selected.
                If livPlaylists.SelectedIndices.Count = 0 OrElse e.CurrentPlaylistIndex <> livPlaylists.SelectedIndices(0) Then
                    livPlaylists.Items(e.CurrentPlaylistIndex).Selected = True
                End If

            End If

            ' The track buttons act on the current track, so its row stays selected when another
            ' window or the remote changes it; no track, or one past the listed rows, selects none.
            If e.CurrentTrackNo >= 1 AndAlso e.CurrentTrackNo <= livMediaList.Items.Count Then
                livMediaList.Items(e.CurrentTrackNo - 1).Selected = True
            Else
                livMediaList.SelectedItems.Clear()
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try


    End Sub

#End Region
End Class
