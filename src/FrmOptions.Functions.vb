' Checks the options form's fields, copies them into App.Configuration and writes it, and keeps
' the form's paired option buttons and user-ID list consistent. ProcessOptionChanges checks
' controls one by one and stops at the first bad one, bringing its tab forward and focusing it.
' SaveConfig converts text with CInt and CDbl, which throw on text that is not a number, so it
' depends on running after validation returns True. Menu buttons are found by name through a
' recursive search, highlighted, and used to show their panel. Edits to user IDs change only the
' list box until SaveConfig joins the list into one string.
Imports RenleTro.Windows.Forms

Partial Public Class FrmOptions
    Inherits System.Windows.Forms.Form

#Region "Private Functions"

    ''' <summary>
    ''' Checks run in a fixed order and return False at the first failure, so the user sees one
    ''' message at a time and fixes fields top to bottom. The result is True only when every listed
    ''' control passes.
    ''' </summary>
    Private Function ProcessOptionChanges() As Boolean
        'Add all controls to validate before closing

        If Not IsControlValid(txtCoreEndpointName) Then
            ' Passing CType(0, MessageBoxOptions) sets no options flag. This keeps the full
            ' overload so the default button can be given.
            BigMessageBox.Show("Core endpoint name missing", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
            ' TabPages looks the page up by its Name, so renaming the tab page in the designer
            ' silently changes which page this selects.
            tbcPanels.SelectedTab = tbcPanels.TabPages("tabGeneral")
            txtCoreEndpointName.Select()
            Return False
        End If

        If Not IsControlValid(txtStationName) Then
            BigMessageBox.Show("Station name missing", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
            tbcPanels.SelectedTab = tbcPanels.TabPages("tabGeneral")
            txtStationName.Select()
            Return False
        End If

        ' Unlike the General and RFID checks, this one and the next two set focus without changing
        ' the selected tab.
        If Not IsControlValid(txtRescanResetTimer) Then
            BigMessageBox.Show("RFID rescan timer not setup", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
            txtRescanResetTimer.Select()
            Return False
        End If
        If Not IsControlValid(txtPauseSystemTimer) Then
            BigMessageBox.Show("Inactivity timer not setup", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
            txtPauseSystemTimer.Select()
            Return False
        End If
        If Not IsControlValid(txtCOMPort) Then
            BigMessageBox.Show("COM Port not setup", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
            txtCOMPort.Select()
            Return False
        End If
        ' All antenna, reader address and user ID checks switch to the same RFID reader page
        ' before focusing the failing box.
        If Not IsControlValid(txtAnt1RFIDPower) Then
            BigMessageBox.Show("Antenna 1 RFID Power not setup", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
            tbcPanels.SelectedTab = tbcPanels.TabPages("tabRFIDReader")
            txtAnt1RFIDPower.Select()
            Return False
        End If
        If Not IsControlValid(txtAnt2RFIDPower) Then
            BigMessageBox.Show("Antenna 2 RFID Power not setup", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
            tbcPanels.SelectedTab = tbcPanels.TabPages("tabRFIDReader")
            txtAnt2RFIDPower.Select()
            Return False
        End If
        If Not IsControlValid(txtAnt3RFIDPower) Then
            BigMessageBox.Show("Antenna 3 RFID Power not setup", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
            tbcPanels.SelectedTab = tbcPanels.TabPages("tabRFIDReader")
            txtAnt3RFIDPower.Select()
            Return False
        End If
        If Not IsControlValid(txtAnt4RFIDPower) Then
            BigMessageBox.Show("Antenna 4 RFID Power not setup", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
            tbcPanels.SelectedTab = tbcPanels.TabPages("tabRFIDReader")
            txtAnt4RFIDPower.Select()
            Return False
        End If
        If Not IsControlValid(txtAnt1RxSensitivity) Then
            BigMessageBox.Show("Antenna 1 RF Scanning Distance not setup", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
            tbcPanels.SelectedTab = tbcPanels.TabPages("tabRFIDReader")
            txtAnt1RxSensitivity.Select()
            Return False
        End If
        If Not IsControlValid(txtAnt2RxSensitivity) Then
            BigMessageBox.Show("Antenna 2 RF Scanning Distance not setup", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
            tbcPanels.SelectedTab = tbcPanels.TabPages("tabRFIDReader")
            txtAnt2RxSensitivity.Select()
            Return False
        End If
        If Not IsControlValid(txtAnt3RxSensitivity) Then
            BigMessageBox.Show("Antenna 3 RF Scanning Distance not setup", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
            tbcPanels.SelectedTab = tbcPanels.TabPages("tabRFIDReader")
            txtAnt3RxSensitivity.Select()
            Return False
        End If
        If Not IsControlValid(txtAnt4RxSensitivity) Then
            BigMessageBox.Show("Antenna 4 RF Scanning Distance not setup", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
            tbcPanels.SelectedTab = tbcPanels.TabPages("tabRFIDReader")
            txtAnt4RxSensitivity.Select()
            Return False
        End If
        If Not IsControlValid(txtReaderIP) Then
            BigMessageBox.Show("Impinj Reader IP Address not setup", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
            tbcPanels.SelectedTab = tbcPanels.TabPages("tabRFIDReader")
            txtReaderIP.Select()
            Return False
        End If
        If Not IsControlValid(txtUserId1) Then
            BigMessageBox.Show("Antenna 1 User ID not setup", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
            tbcPanels.SelectedTab = tbcPanels.TabPages("tabRFIDReader")
            txtUserId1.Select()
            Return False
        End If
        If Not IsControlValid(txtUserId2) Then
            BigMessageBox.Show("Antenna 2 User ID not setup", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
            tbcPanels.SelectedTab = tbcPanels.TabPages("tabRFIDReader")
            txtUserId2.Select()
            Return False
        End If
        If Not IsControlValid(txtUserId3) Then
            BigMessageBox.Show("Antenna 3 User ID not setup", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
            tbcPanels.SelectedTab = tbcPanels.TabPages("tabRFIDReader")
            txtUserId3.Select()
            Return False
        End If
        If Not IsControlValid(txtUserId4) Then
            BigMessageBox.Show("Antenna 4 User ID not setup", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
            tbcPanels.SelectedTab = tbcPanels.TabPages("tabRFIDReader")
            txtUserId4.Select()
            Return False
        End If
        ' The stack light IP and audio timer checks bring the stack light page forward.
        If Not IsControlValid(txtStackLightIP) Then
            BigMessageBox.Show("GE G400 IP address not setup", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
            tbcPanels.SelectedTab = tbcPanels.TabPages("tabStackLight")
            txtStackLightIP.Select()
            Return False
        End If
        If Not IsControlValid(txtAudioTmr) Then
            BigMessageBox.Show("Drone timer not setup", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
            tbcPanels.SelectedTab = tbcPanels.TabPages("tabStackLight")
            txtAudioTmr.Select()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Copies every field into App.Configuration, then persists them with one Write at the end.
    ''' Nothing is saved if a conversion throws partway, although earlier fields are already changed
    ''' in memory.
    ''' </summary>
    Private Sub SaveConfig()
        App.Configuration.CoreEndPointName = txtCoreEndpointName.Text
        App.Configuration.StationName = txtStationName.Text
        App.Configuration.COMPort = txtCOMPort.Text
        ' CInt on text parses it as a number and rounds to the nearest even integer on a tie, so
        ' "12.5" is stored as 12.
        App.Configuration.RescanResetTmr = CInt(txtRescanResetTimer.Text)
        App.Configuration.PauseSystemTimer = CInt(txtPauseSystemTimer.Text)
        App.Configuration.VerboseLoggingEnabled = cbEnableVerboseLogging.Checked
        App.Configuration.View_Font_Size = CStr(cbFontSize.SelectedItem)
        ' Only the checked state of btnConvAlways decides the value. Any other state stores
        ' "Pause", in that exact casing.
        App.Configuration.ConveyerType = If(btnConvAlways.Checked, "ALWAYS", "Pause")
        App.Configuration.MsgToggle = chkMsgToggle.Checked
        App.Configuration.Ant1TxPower_dBm = CDbl(txtAnt1RFIDPower.Text)
        App.Configuration.Ant2TxPower_dBm = CDbl(txtAnt2RFIDPower.Text)
        App.Configuration.Ant3TxPower_dBm = CDbl(txtAnt3RFIDPower.Text)
        App.Configuration.Ant4TxPower_dBm = CDbl(txtAnt4RFIDPower.Text)
        ' Sensitivity is parsed as a Double and then rounded to Integer. For example, "-70.5"
        ' becomes -70 and "-71.5" becomes -72, because ties round to even.
        App.Configuration.Ant1RxSens_dBm = CInt(CDbl(txtAnt1RxSensitivity.Text))
        App.Configuration.Ant2RxSens_dBm = CInt(CDbl(txtAnt2RxSensitivity.Text))
        App.Configuration.Ant3RxSens_dBm = CInt(CDbl(txtAnt3RxSensitivity.Text))
        App.Configuration.Ant4RxSens_dBm = CInt(CDbl(txtAnt4RxSensitivity.Text))
        App.Configuration.Ant1UserId = txtUserId1.Text
        App.Configuration.Ant2UserId = txtUserId2.Text
        App.Configuration.Ant3UserId = txtUserId3.Text
        App.Configuration.Ant4UserId = txtUserId4.Text
        App.Configuration.Ant1Enabled = cbEnableAnt1.Checked
        App.Configuration.Ant2Enabled = cbEnableAnt2.Checked
        App.Configuration.Ant3Enabled = cbEnableAnt3.Checked
        App.Configuration.Ant4Enabled = cbEnableAnt4.Checked
        App.Configuration.Impinj_Reader_Address = txtReaderIP.Text
        App.Configuration.G400IPAddress = txtStackLightIP.Text
        ' If btnBeep is not checked, "DRONE" is stored, matching the paired beep and drone buttons
        ' kept in sync below.
        App.Configuration.G400AudioType = If(btnBeep.Checked, "BEEP", "DRONE")
        App.Configuration.G400BeepTmr = CInt(txtAudioTmr.Text)
        App.Configuration.UserG400 = chkStackLight.Checked
        App.Configuration.UseAudio = chkStackAudio.Checked

        ' New way of handling usr ids
        App.Configuration.UserIDs = ""
        ' Each list entry is appended with a trailing "/". For example, entries "123" and "456/S"
        ' give "123/456/S/".
        For Each item As String In ListUsrIDs.Items
            App.Configuration.UserIDs &= item & "/"
        Next

        ' Trim removes the trailing separator, giving "123/456/S", and would also remove any
        ' leading slashes. An empty list leaves an empty string. Because the supervisor suffix
        ' also uses "/", the separator alone does not tell IDs apart from flags.
        App.Configuration.UserIDs = App.Configuration.UserIDs.Trim("/"c)

        ' Write runs only after every property, including UserIDs, has been set.
        App.Configuration.Write()
    End Sub

    ''' <summary>
    ''' Returns Nothing when the panel is Nothing, when no control has that name, or when the match
    ''' is not a Button.
    ''' </summary>
    Private Function FindMenuButton(ctl As System.Windows.Forms.TableLayoutPanel, keyname As String) As Button
        If ctl Is Nothing Then Return Nothing
        Return TryCast(FindControl(ctl, keyname), Button)
    End Function
    ''' <summary>
    ''' Each level's direct children are checked first, and only then does the search go down into
    ''' each child in order. A name match near the top therefore wins over a deeper control with the
    ''' same name.
    ''' </summary>
    Private Function FindControl(ctl As Control, keyname As String) As Control
        For Each c As Control In ctl.Controls
            If c.Name = keyname Then
                Return c
            End If
        Next

        For Each c As Control In ctl.Controls
            Dim result As Control = FindControl(c, keyname)
            If result IsNot Nothing Then
                Return result
            End If
        Next

        Return Nothing
    End Function
    ''' <summary>
    ''' Substring(3) drops the first three characters, whatever they are. A page name shorter than
    ''' three characters throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Function GetMenuButtonName(t As TabPage) As String
        Return "btn" & t.Name.Substring(3) '"tabAreaDefinitions" --> "btnAreaDefinitions"
    End Function
    ''' <summary>
    ''' True when the control's text keeps the rule the validator holds for it. For an invalid control
    ''' the validator raises MovingFocusToControl, which shows the control's panel.
    ''' </summary>
    Private Function IsControlValid(ctrl As Control) As Boolean
        Return mValidator.IsValid(ctrl)
    End Function
    ''' <summary>
    ''' Shows the panel that belongs to the chosen menu button, with its title.
    ''' </summary>
    Private Sub GetHelp(item As Button)
        ShowSelectedOption(item)
    End Sub
    ''' <summary>
    ''' Every control in tlpMenu is cast to Button by the loop, so any other kind of child control
    ''' there would throw InvalidCastException.
    ''' </summary>
    Private Sub SelectMenuButton(item As Button)
        For Each btn As Button In tlpMenu.Controls
            ' All buttons are reset first so only one stays highlighted after the selection
            ' changes.
            btn.BackColor = SystemColors.Control
        Next
        ' With Nothing, all highlights are cleared and no panel is shown.
        If item IsNot Nothing Then
            item.BackColor = Color.LightGreen
            GetHelp(item)
        End If
    End Sub
#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' Keeps exactly one of beep and drone checked. Unchecking beep raises drone's handler, which
    ''' sets beep to True again. Since that value already holds, no further event fires and the pair
    ''' settles.
    ''' </summary>
    Private Sub btnBeep_CheckedChanged(sender As Object, e As EventArgs) Handles btnBeep.CheckedChanged
        If btnBeep.Checked = True Then
            btnDrone.Checked = False
        Else
            btnDrone.Checked = True
        End If
    End Sub

    Private Sub btnDrone_CheckedChanged(sender As Object, e As EventArgs) Handles btnDrone.CheckedChanged
        If btnDrone.Checked = True Then
            btnBeep.Checked = False
        Else
            btnBeep.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' This handler and the next keep the conveyor pair exclusive in the same way. btnConvAlways
    ''' then decides ConveyerType in SaveConfig.
    ''' </summary>
    Private Sub btnConvPause_CheckedChanged(sender As Object, e As EventArgs)
        If btnConvPause.Checked = True Then
            btnConvAlways.Checked = False
        Else
            btnConvAlways.Checked = True
        End If
    End Sub

    Private Sub btnConvAlways_CheckedChanged(sender As Object, e As EventArgs)
        If btnConvAlways.Checked = True Then
            btnConvPause.Checked = False
        Else
            btnConvPause.Checked = True
        End If
    End Sub

#Region "User Management"
    ''' <summary>
    ''' Replaces the selected entry in place with the typed ID. With no entry selected, nothing
    ''' happens and no message is shown.
    ''' </summary>
    Private Sub btnSaveUsr_Click(sender As Object, e As EventArgs) Handles btnSaveUsr.Click
        Dim IDExists As Boolean = False
        ' With "123" typed and supervisor checked, the entry becomes "123/S".
        Dim tmpUserID As String = txtUsrID.Text & If(chkSupervisor.Checked, "/S", "")

        If ListUsrIDs.SelectedItem IsNot Nothing Then
            For Each item In ListUsrIDs.Items
                ' The comparison is on the whole string, suffix included, so "123" and "123/S"
                ' count as different entries. Saving an entry unchanged matches itself and shows
                ' the duplicate message.
                If CStr(item) = tmpUserID Then
                    IDExists = True : Exit For
                End If
            Next
            If IDExists Then
                BigMessageBox.Show("Employee ID already exists in the list.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
            Else
                ' Assigning by index keeps the entry's position, which is its position in the
                ' saved string.
                ListUsrIDs.Items(ListUsrIDs.SelectedIndex) = tmpUserID
            End If
        End If
    End Sub

    Private Sub btnRemoveUsr_Click(sender As Object, e As EventArgs) Handles btnRemoveUsr.Click
        If ListUsrIDs.SelectedItem IsNot Nothing Then
            ' Removal only changes the list. The stored IDs change when SaveConfig runs.
            ListUsrIDs.Items.RemoveAt(ListUsrIDs.SelectedIndex)
        Else
            BigMessageBox.Show("No user id selected.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
        End If
    End Sub

    ''' <summary>
    ''' Empty text is not rejected here. It is added as an empty entry, or as "/S" when supervisor
    ''' is checked, unless that exact string is already listed.
    ''' </summary>
    Private Sub btnAddUser_Click(sender As Object, e As EventArgs) Handles btnAddUser.Click
        Dim IDExists As Boolean = False
        Dim tmpUserID As String = txtUsrID.Text & If(chkSupervisor.Checked, "/S", "")
        ' The duplicate test matches the one in btnSaveUsr_Click, so each exact ID-and-suffix
        ' string appears at most once through these handlers.
        For Each item In ListUsrIDs.Items
            If CStr(item) = tmpUserID Then
                IDExists = True
                Exit For
            End If
        Next

        If IDExists Then
            BigMessageBox.Show("Employee ID already exists in the list.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
        Else
            ' New entries go to the end, and SaveConfig saves them in list order.
            ListUsrIDs.Items.Add(tmpUserID)
        End If
    End Sub

#End Region

#End Region
End Class
