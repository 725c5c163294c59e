' Options dialog that loads the current configuration into its controls and saves changes on OK
' only if ProcessOptionChanges returns True. Most text boxes are registered with a FormValidator
' that holds their starting values and rules. Menu buttons map to tab pages by name, so btnX goes
' with tabX. When the validator moves focus to a bad field, the form switches to that field's
' page. The password change and the verbose-logging switch take effect at once, whatever button
' closes the dialog.
Imports RenleTro.Logger
Imports RenleTro.Windows.Forms

Partial Public Class FrmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ViewOnly is only stored here; OnLoad reads it, so it must be set before the form is shown.
    ''' </summary>
    Public Sub New(ViewOnly As Boolean, ByRef mRFIDCtrl As LLRPControl)

        ' This call is required by the designer.
        InitializeComponent()

        mViewOnly = ViewOnly

        Me.mLLRPCtrl = mRFIDCtrl
        ' Add any initialization after the InitializeComponent() call.

    End Sub

#Region "Options Change Position"
    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        lblVersion.Text = "V " & My.Application.Info.Version.ToString()

        ' Disabling each TabPage also disables every control on it, so in view-only mode no option
        ' can be edited, while the menu buttons and OK/Cancel stay outside the pages.
        For Each c As Control In tbcPanels.TabPages
            c.Enabled = Not mViewOnly
        Next

        ' Clearing the current page first means the following ShowSelectedOption call is never
        ' skipped as a reselect of the same page.
        mCurrentPanel = Nothing
        SelectMenuButton(btnGeneral)
        ShowSelectedOption(btnGeneral)
        ' The validator must exist and have its focus handler attached before InitializeControls
        ' registers fields with it.
        mValidator = New FormValidator
        AddHandler mValidator.MovingFocusToControl, AddressOf MValidator_MovingFocusToControl
        InitializeControls()
    End Sub
    Private Sub InitializeControls()

        mValidator.AddNotBlank(txtCoreEndpointName, App.Configuration.CoreEndPointName)
        mValidator.AddNotBlank(txtStationName, App.Configuration.StationName)
        mValidator.AddNotBlank(txtCOMPort, App.Configuration.COMPort)
        ' The rescan timer must be a whole number from 1 to 99999, and the pause timer from 0 to
        ' 30.
        mValidator.AddInteger(txtRescanResetTimer, App.Configuration.RescanResetTmr, 1, 99999, False, False)
        mValidator.AddInteger(txtPauseSystemTimer, App.Configuration.PauseSystemTimer, 0, 30, False, False)

        cbFontSize.SelectedItem = App.Configuration.View_Font_Size

        ' Changing Checked raises CheckedChanged, so a stored True immediately runs the logging
        ' handler below and adds the Debug file logger.
        cbEnableVerboseLogging.Checked = App.Configuration.VerboseLoggingEnabled
        ' The match is exact and case-sensitive, so any value other than "ALWAYS", including an
        ' empty one, selects the pause option.
        If App.Configuration.ConveyerType = "ALWAYS" Then
            btnConvAlways.Checked = True
            btnConvPause.Checked = False
        Else
            btnConvAlways.Checked = False
            btnConvPause.Checked = True
        End If


        chkMsgToggle.Checked = App.Configuration.MsgToggle


        ' Transmit power is limited to 10 to 32 dBm for each of the four antennas.
        mValidator.AddDouble(txtAnt1RFIDPower, App.Configuration.Ant1TxPower_dBm, 10, 32, 5, False, False)
        mValidator.AddDouble(txtAnt2RFIDPower, App.Configuration.Ant2TxPower_dBm, 10, 32, 5, False, False)
        mValidator.AddDouble(txtAnt3RFIDPower, App.Configuration.Ant3TxPower_dBm, 10, 32, 5, False, False)
        mValidator.AddDouble(txtAnt4RFIDPower, App.Configuration.Ant4TxPower_dBm, 10, 32, 5, False, False)

        ' Receive sensitivity is limited to -80 to -30 dBm.
        mValidator.AddDouble(txtAnt1RxSensitivity, App.Configuration.Ant1RxSens_dBm, -80, -30, 5, False, False)
        mValidator.AddDouble(txtAnt2RxSensitivity, App.Configuration.Ant2RxSens_dBm, -80, -30, 5, False, False)
        mValidator.AddDouble(txtAnt3RxSensitivity, App.Configuration.Ant3RxSens_dBm, -80, -30, 5, False, False)
        mValidator.AddDouble(txtAnt4RxSensitivity, App.Configuration.Ant4RxSens_dBm, -80, -30, 5, False, False)


        mValidator.AddNotBlank(txtUserId1, App.Configuration.Ant1UserId)
        mValidator.AddNotBlank(txtUserId2, App.Configuration.Ant2UserId)
        mValidator.AddNotBlank(txtUserId3, App.Configuration.Ant3UserId)
        mValidator.AddNotBlank(txtUserId4, App.Configuration.Ant4UserId)

        cbEnableAnt1.Checked = App.Configuration.Ant1Enabled
        cbEnableAnt2.Checked = App.Configuration.Ant2Enabled
        cbEnableAnt3.Checked = App.Configuration.Ant3Enabled
        cbEnableAnt4.Checked = App.Configuration.Ant4Enabled

        mValidator.AddCustomRegEx(Me.txtReaderIP, App.Configuration.Impinj_Reader_Address, "<Address of the Sirit reader used to read RFID tags.>", False)
        mValidator.AddCustomRegEx(Me.txtStackLightIP, App.Configuration.G400IPAddress, "<Address of the Sirit reader used to read RFID tags.>", False)

        mValidator.AddInteger(txtAudioTmr, App.Configuration.G400BeepTmr, 0, 99999, False, False)

        chkStackLight.Checked = App.Configuration.UserG400
        chkStackAudio.Checked = App.Configuration.UseAudio


        ' Only an exact "BEEP" selects beep; any other stored value selects drone.
        If App.Configuration.G400AudioType = "BEEP" Then
            btnBeep.Checked = True
            btnDrone.Checked = False
        Else
            btnBeep.Checked = False
            btnDrone.Checked = True
        End If


        ' The ID entry box starts empty; its accepted IDs go into ListUsrIDs rather than straight
        ' into the configuration.
        mValidator.AddCustomRegEx(txtUsrID, "", "<Must be a numeric ID>", False)

        ' UserIDs is held as one slash-separated string, so "101/202" becomes the two list items
        ' "101" and "202". The guard keeps the list empty when nothing is stored.
        If App.Configuration.UserIDs <> "" Then
            Dim IDs As List(Of String) = App.Configuration.UserIDs.Split("/"c).ToList
            For Each i In IDs
                ListUsrIDs.Items.Add(i)
            Next
        End If

    End Sub

    ''' <summary>
    ''' DialogResult is set only after the changes pass, so a failed check leaves the dialog open
    ''' for correction.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If ProcessOptionChanges() Then
            SaveConfig()
            DialogResult = DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Only unsaved options are dropped; a password already changed on the Security page stays
    ''' written.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' All four menu buttons share this handler. TryCast gives Nothing for a sender that isn't a
    ''' Button.
    ''' </summary>
    Private Sub btnMenu_Click(sender As Object, e As EventArgs) Handles btnGeneral.Click, btnSecurity.Click, btnRFIDReader.Click, btnStackLight.Click
        SelectMenuButton(TryCast(sender, Button))

    End Sub
    Private Sub btnSetNewPassword_Click(sender As Object, e As EventArgs) Handles btnSetNewPassword.Click
        ' The typed current password is hashed and compared with the stored hash. The stored hash
        ' is replaced and written only when both new entries also match. The boxes are cleared
        ' only on success.
        If RenleTro.Utility.Security.EncryptStringSHA256(txtCurrentPassword.Text) = App.Configuration.InstalledResourceCode Then
            If txtNewPassword1.Text = txtNewPassword2.Text Then
                App.Configuration.InstalledResourceCode = RenleTro.Utility.Security.EncryptStringSHA256(txtNewPassword1.Text).ToString
                App.Configuration.Write()
                txtCurrentPassword.Text = Nothing
                txtNewPassword1.Text = Nothing
                txtNewPassword2.Text = Nothing
            Else
                BigMessageBox.Show("Passwords do not match!", "ERROR!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            BigMessageBox.Show("Invalid Credentials!", "ERROR!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Public Sub MValidator_MovingFocusToControl(Ctrl As Control)
        ' Only a control whose direct parent is a TabPage changes the page. For a control nested
        ' in another container, TryCast yields Nothing and the view stays put.
        ShowSelectedOption(TryCast(Ctrl.Parent, TabPage), Nothing)
    End Sub

    ''' <summary>
    ''' Nothing, or a button with no matching page, leaves the current page unchanged.
    ''' </summary>
    Private Sub ShowSelectedOption(c As Button)
        If c IsNot Nothing Then
            ' The page name comes from the button name, e.g. btnGeneral gives tabGeneral.
            Dim p As TabPage = TryCast(FindControl(Me.tbcPanels, "tab" & c.Name.Substring(3)), TabPage)
            ShowSelectedOption(p, c)
        End If
    End Sub
    Private mCurrentPanel As TabPage = Nothing
    Private mLLRPCtrl As LLRPControl = Nothing
    Private mViewOnly As Boolean = False
    Private mKeyboardButton As New RenleTro.OnScreenKeyboardButton()
    Private mValidator As FormValidator
    ''' <summary>
    ''' When called from the validator, no button is given, so it is looked up from the page. If
    ''' none is found, the header falls back to plain "Options". Otherwise a button text of
    ''' "General" gives "General Options".
    ''' </summary>
    Private Sub ShowSelectedOption(c As TabPage, b As Button)
        If c IsNot Nothing AndAlso Not c.Equals(mCurrentPanel) Then
            tbcPanels.SelectedTab = c
            mCurrentPanel = c
            If b Is Nothing Then b = FindMenuButton(tlpMenu, GetMenuButtonName(c))
            If b IsNot Nothing Then
                lblOptionName.Text = b.Text & " Options"
            Else
                lblOptionName.Text = "Options"
            End If

        End If
    End Sub

    ''' <summary>
    ''' Checked switches file logging to Debug level and unchecked to Info level, adding the new
    ''' logger before removing the old. This happens at once, not on OK, and is not undone by
    ''' Cancel.
    ''' </summary>
    Private Sub cbEnableVerboseLogging_CheckedChanged(sender As Object, e As EventArgs) Handles cbEnableVerboseLogging.CheckedChanged
        If cbEnableVerboseLogging.Checked Then
            cbEnableVerboseLogging.ImageIndex = 0
            AppLogger.Add(New FileLogger(LogLevel.Debug))
            AppLogger.Remove(New FileLogger(LogLevel.Info))
        Else
            cbEnableVerboseLogging.ImageIndex = 1
            AppLogger.Add(New FileLogger(LogLevel.Info))
            AppLogger.Remove(New FileLogger(LogLevel.Debug))
        End If
    End Sub

#End Region

End Class
