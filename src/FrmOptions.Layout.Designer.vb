Partial Class FrmOptions
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOptions))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblCurrentPassword = New System.Windows.Forms.Label()
        Me.btnSetNewPassword = New System.Windows.Forms.Button()
        Me.txtNewPassword2 = New System.Windows.Forms.TextBox()
        Me.lblNewPassword2 = New System.Windows.Forms.Label()
        Me.txtNewPassword1 = New System.Windows.Forms.TextBox()
        Me.lblNewPassword1 = New System.Windows.Forms.Label()
        Me.txtCurrentPassword = New System.Windows.Forms.TextBox()
        Me.txtUsrID = New System.Windows.Forms.TextBox()
        Me.lblUsrID = New System.Windows.Forms.Label()
        Me.btnSaveUsr = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnAddUser = New System.Windows.Forms.Button()
        Me.ListUsrIDs = New System.Windows.Forms.ListBox()
        Me.btnRemoveUsr = New System.Windows.Forms.Button()
        Me.chkSupervisor = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.chkEnableEmailNotifications = New System.Windows.Forms.CheckBox()
        Me.lblSMTPServerName = New System.Windows.Forms.Label()
        Me.txtSMTPServerName = New System.Windows.Forms.TextBox()
        Me.lblFromAdrs = New System.Windows.Forms.Label()
        Me.lblSeparator = New System.Windows.Forms.Label()
        Me.txtFromAddress = New System.Windows.Forms.TextBox()
        Me.lblToAddress = New System.Windows.Forms.Label()
        Me.lblOptionName = New System.Windows.Forms.Label()
        Me.tabGeneral = New System.Windows.Forms.TabPage()
        Me.lblPauseSystemTimer = New System.Windows.Forms.Label()
        Me.txtPauseSystemTimer = New System.Windows.Forms.TextBox()
        Me.chkMsgToggle = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCOMPort = New System.Windows.Forms.TextBox()
        Me.btnConvPause = New System.Windows.Forms.RadioButton()
        Me.btnConvAlways = New System.Windows.Forms.RadioButton()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cbFontSize = New System.Windows.Forms.ComboBox()
        Me.lblDGVFontSize = New System.Windows.Forms.Label()
        Me.lblRescanResetTimer = New System.Windows.Forms.Label()
        Me.txtRescanResetTimer = New System.Windows.Forms.TextBox()
        Me.lblStationName = New System.Windows.Forms.Label()
        Me.txtStationName = New System.Windows.Forms.TextBox()
        Me.lblHostIPAdrs = New System.Windows.Forms.Label()
        Me.txtCoreEndpointName = New System.Windows.Forms.TextBox()
        Me.cbEnableVerboseLogging = New System.Windows.Forms.CheckBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.txtToAddress = New System.Windows.Forms.TextBox()
        Me.txtSubject = New System.Windows.Forms.TextBox()
        Me.btnSendTestEmail = New System.Windows.Forms.Button()
        Me.tabRFIDReader = New System.Windows.Forms.TabPage()
        Me.cbEnableAnt4 = New System.Windows.Forms.CheckBox()
        Me.cbEnableAnt3 = New System.Windows.Forms.CheckBox()
        Me.cbEnableAnt2 = New System.Windows.Forms.CheckBox()
        Me.cbEnableAnt1 = New System.Windows.Forms.CheckBox()
        Me.txtUserId4 = New System.Windows.Forms.TextBox()
        Me.txtUserId3 = New System.Windows.Forms.TextBox()
        Me.txtUserId2 = New System.Windows.Forms.TextBox()
        Me.lblUserId = New System.Windows.Forms.Label()
        Me.txtUserId1 = New System.Windows.Forms.TextBox()
        Me.txtReaderIP = New System.Windows.Forms.TextBox()
        Me.lblIPAddress = New System.Windows.Forms.Label()
        Me.txtAnt4RxSensitivity = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblAntenna4 = New System.Windows.Forms.Label()
        Me.txtAnt4RFIDPower = New System.Windows.Forms.TextBox()
        Me.lblAnt4RG900PowerUoM = New System.Windows.Forms.Label()
        Me.txtAnt3RxSensitivity = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblAntenna3 = New System.Windows.Forms.Label()
        Me.txtAnt3RFIDPower = New System.Windows.Forms.TextBox()
        Me.lblAnt3RG900PowerUoM = New System.Windows.Forms.Label()
        Me.lblAntenna2 = New System.Windows.Forms.Label()
        Me.txtAnt2RxSensitivity = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblSensitivityTitle = New System.Windows.Forms.Label()
        Me.txtAnt2RFIDPower = New System.Windows.Forms.TextBox()
        Me.lblAnt2RG900PowerUoM = New System.Windows.Forms.Label()
        Me.lblAntenna1 = New System.Windows.Forms.Label()
        Me.txtAnt1RxSensitivity = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblPowerTitle = New System.Windows.Forms.Label()
        Me.txtAnt1RFIDPower = New System.Windows.Forms.TextBox()
        Me.lblAnt1RG900PowerUoM = New System.Windows.Forms.Label()
        Me.lblSubject = New System.Windows.Forms.Label()
        Me.tabSecurity = New System.Windows.Forms.TabPage()
        Me.tlpMenu = New System.Windows.Forms.TableLayoutPanel()
        Me.btnStackLight = New System.Windows.Forms.Button()
        Me.btnSecurity = New System.Windows.Forms.Button()
        Me.btnRFIDReader = New System.Windows.Forms.Button()
        Me.btnGeneral = New System.Windows.Forms.Button()
        Me.tbcPanels = New System.Windows.Forms.TabControl()
        Me.tabStackLight = New System.Windows.Forms.TabPage()
        Me.txtStackLightIP = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnDrone = New System.Windows.Forms.RadioButton()
        Me.btnBeep = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkStackAudio = New System.Windows.Forms.CheckBox()
        Me.chkStackLight = New System.Windows.Forms.CheckBox()
        Me.txtAudioTmr = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tabEmailNotification = New System.Windows.Forms.TabPage()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.oskbOptions = New RenleTro.OnScreenKeyboardButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.tabRFIDReader.SuspendLayout()
        Me.tabSecurity.SuspendLayout()
        Me.tlpMenu.SuspendLayout()
        Me.tbcPanels.SuspendLayout()
        Me.tabStackLight.SuspendLayout()
        Me.tabEmailNotification.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblCurrentPassword)
        Me.GroupBox1.Controls.Add(Me.btnSetNewPassword)
        Me.GroupBox1.Controls.Add(Me.txtNewPassword2)
        Me.GroupBox1.Controls.Add(Me.lblNewPassword2)
        Me.GroupBox1.Controls.Add(Me.txtNewPassword1)
        Me.GroupBox1.Controls.Add(Me.lblNewPassword1)
        Me.GroupBox1.Controls.Add(Me.txtCurrentPassword)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(557, 173)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Password:"
        '
        'lblCurrentPassword
        '
        Me.lblCurrentPassword.AutoSize = True
        Me.lblCurrentPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentPassword.Location = New System.Drawing.Point(83, 28)
        Me.lblCurrentPassword.Name = "lblCurrentPassword"
        Me.lblCurrentPassword.Size = New System.Drawing.Size(139, 20)
        Me.lblCurrentPassword.TabIndex = 0
        Me.lblCurrentPassword.Text = "Current Password:"
        '
        'btnSetNewPassword
        '
        Me.btnSetNewPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetNewPassword.Location = New System.Drawing.Point(228, 129)
        Me.btnSetNewPassword.Name = "btnSetNewPassword"
        Me.btnSetNewPassword.Size = New System.Drawing.Size(196, 37)
        Me.btnSetNewPassword.TabIndex = 0
        Me.btnSetNewPassword.Text = "Set New Password"
        Me.btnSetNewPassword.UseVisualStyleBackColor = True
        '
        'txtNewPassword2
        '
        Me.txtNewPassword2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNewPassword2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNewPassword2.Location = New System.Drawing.Point(228, 93)
        Me.txtNewPassword2.Name = "txtNewPassword2"
        Me.txtNewPassword2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtNewPassword2.Size = New System.Drawing.Size(314, 29)
        Me.txtNewPassword2.TabIndex = 6
        '
        'lblNewPassword2
        '
        Me.lblNewPassword2.AutoSize = True
        Me.lblNewPassword2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewPassword2.Location = New System.Drawing.Point(38, 98)
        Me.lblNewPassword2.Name = "lblNewPassword2"
        Me.lblNewPassword2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNewPassword2.Size = New System.Drawing.Size(184, 20)
        Me.lblNewPassword2.TabIndex = 4
        Me.lblNewPassword2.Text = "Retype New Password:"
        '
        'txtNewPassword1
        '
        Me.txtNewPassword1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNewPassword1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNewPassword1.Location = New System.Drawing.Point(228, 57)
        Me.txtNewPassword1.Name = "txtNewPassword1"
        Me.txtNewPassword1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtNewPassword1.Size = New System.Drawing.Size(314, 29)
        Me.txtNewPassword1.TabIndex = 5
        '
        'lblNewPassword1
        '
        Me.lblNewPassword1.AutoSize = True
        Me.lblNewPassword1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewPassword1.Location = New System.Drawing.Point(105, 62)
        Me.lblNewPassword1.Name = "lblNewPassword1"
        Me.lblNewPassword1.Size = New System.Drawing.Size(117, 20)
        Me.lblNewPassword1.TabIndex = 2
        Me.lblNewPassword1.Text = "New Password:"
        '
        'txtCurrentPassword
        '
        Me.txtCurrentPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCurrentPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCurrentPassword.Location = New System.Drawing.Point(228, 23)
        Me.txtCurrentPassword.Name = "txtCurrentPassword"
        Me.txtCurrentPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtCurrentPassword.Size = New System.Drawing.Size(314, 29)
        Me.txtCurrentPassword.TabIndex = 4
        '
        'txtUsrID
        '
        Me.txtUsrID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUsrID.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUsrID.Location = New System.Drawing.Point(345, 28)
        Me.txtUsrID.Name = "txtUsrID"
        Me.txtUsrID.Size = New System.Drawing.Size(194, 29)
        Me.txtUsrID.TabIndex = 0
        '
        'lblUsrID
        '
        Me.lblUsrID.AutoSize = True
        Me.lblUsrID.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUsrID.Location = New System.Drawing.Point(275, 31)
        Me.lblUsrID.Name = "lblUsrID"
        Me.lblUsrID.Size = New System.Drawing.Size(68, 20)
        Me.lblUsrID.TabIndex = 7
        Me.lblUsrID.Text = "User ID:"
        '
        'btnSaveUsr
        '
        Me.btnSaveUsr.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveUsr.Location = New System.Drawing.Point(420, 121)
        Me.btnSaveUsr.Name = "btnSaveUsr"
        Me.btnSaveUsr.Size = New System.Drawing.Size(131, 37)
        Me.btnSaveUsr.TabIndex = 4
        Me.btnSaveUsr.Text = "Save"
        Me.btnSaveUsr.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnAddUser)
        Me.GroupBox2.Controls.Add(Me.ListUsrIDs)
        Me.GroupBox2.Controls.Add(Me.btnRemoveUsr)
        Me.GroupBox2.Controls.Add(Me.chkSupervisor)
        Me.GroupBox2.Controls.Add(Me.txtUsrID)
        Me.GroupBox2.Controls.Add(Me.lblUsrID)
        Me.GroupBox2.Controls.Add(Me.btnSaveUsr)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(3, 182)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(557, 178)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Security:"
        '
        'btnAddUser
        '
        Me.btnAddUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddUser.Location = New System.Drawing.Point(272, 66)
        Me.btnAddUser.Name = "btnAddUser"
        Me.btnAddUser.Size = New System.Drawing.Size(134, 37)
        Me.btnAddUser.TabIndex = 112
        Me.btnAddUser.Text = "Add User"
        Me.btnAddUser.UseVisualStyleBackColor = True
        '
        'ListUsrIDs
        '
        Me.ListUsrIDs.FormattingEnabled = True
        Me.ListUsrIDs.HorizontalScrollbar = True
        Me.ListUsrIDs.ItemHeight = 24
        Me.ListUsrIDs.Location = New System.Drawing.Point(16, 31)
        Me.ListUsrIDs.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ListUsrIDs.Name = "ListUsrIDs"
        Me.ListUsrIDs.Size = New System.Drawing.Size(239, 100)
        Me.ListUsrIDs.TabIndex = 111
        '
        'btnRemoveUsr
        '
        Me.btnRemoveUsr.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveUsr.Location = New System.Drawing.Point(272, 121)
        Me.btnRemoveUsr.Name = "btnRemoveUsr"
        Me.btnRemoveUsr.Size = New System.Drawing.Size(134, 37)
        Me.btnRemoveUsr.TabIndex = 110
        Me.btnRemoveUsr.Text = "Remove User"
        Me.btnRemoveUsr.UseVisualStyleBackColor = True
        '
        'chkSupervisor
        '
        Me.chkSupervisor.AutoSize = True
        Me.chkSupervisor.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSupervisor.Location = New System.Drawing.Point(434, 75)
        Me.chkSupervisor.Name = "chkSupervisor"
        Me.chkSupervisor.Size = New System.Drawing.Size(103, 24)
        Me.chkSupervisor.TabIndex = 109
        Me.chkSupervisor.Text = "Admin"
        Me.chkSupervisor.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(548, 429)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 41)
        Me.btnOK.TabIndex = 12
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(669, 429)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(99, 41)
        Me.btnCancel.TabIndex = 14
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'chkEnableEmailNotifications
        '
        Me.chkEnableEmailNotifications.AutoSize = True
        Me.chkEnableEmailNotifications.Location = New System.Drawing.Point(12, 18)
        Me.chkEnableEmailNotifications.Name = "chkEnableEmailNotifications"
        Me.chkEnableEmailNotifications.Size = New System.Drawing.Size(151, 17)
        Me.chkEnableEmailNotifications.TabIndex = 0
        Me.chkEnableEmailNotifications.Text = "Enable Email Notifications"
        Me.chkEnableEmailNotifications.UseVisualStyleBackColor = True
        '
        'lblSMTPServerName
        '
        Me.lblSMTPServerName.AutoSize = True
        Me.lblSMTPServerName.Location = New System.Drawing.Point(28, 45)
        Me.lblSMTPServerName.Name = "lblSMTPServerName"
        Me.lblSMTPServerName.Size = New System.Drawing.Size(102, 13)
        Me.lblSMTPServerName.TabIndex = 1
        Me.lblSMTPServerName.Text = "SMTP Server Name"
        '
        'txtSMTPServerName
        '
        Me.txtSMTPServerName.Location = New System.Drawing.Point(31, 63)
        Me.txtSMTPServerName.Name = "txtSMTPServerName"
        Me.txtSMTPServerName.Size = New System.Drawing.Size(316, 20)
        Me.txtSMTPServerName.TabIndex = 2
        '
        'lblFromAdrs
        '
        Me.lblFromAdrs.AutoSize = True
        Me.lblFromAdrs.Location = New System.Drawing.Point(28, 89)
        Me.lblFromAdrs.Name = "lblFromAdrs"
        Me.lblFromAdrs.Size = New System.Drawing.Size(74, 13)
        Me.lblFromAdrs.TabIndex = 3
        Me.lblFromAdrs.Text = "From Address"
        '
        'lblSeparator
        '
        Me.lblSeparator.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSeparator.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSeparator.Location = New System.Drawing.Point(201, 413)
        Me.lblSeparator.Name = "lblSeparator"
        Me.lblSeparator.Size = New System.Drawing.Size(567, 2)
        Me.lblSeparator.TabIndex = 15
        '
        'txtFromAddress
        '
        Me.txtFromAddress.Location = New System.Drawing.Point(31, 107)
        Me.txtFromAddress.Name = "txtFromAddress"
        Me.txtFromAddress.Size = New System.Drawing.Size(316, 20)
        Me.txtFromAddress.TabIndex = 4
        '
        'lblToAddress
        '
        Me.lblToAddress.AutoSize = True
        Me.lblToAddress.Location = New System.Drawing.Point(28, 133)
        Me.lblToAddress.Name = "lblToAddress"
        Me.lblToAddress.Size = New System.Drawing.Size(64, 13)
        Me.lblToAddress.TabIndex = 5
        Me.lblToAddress.Text = "To Address"
        '
        'lblOptionName
        '
        Me.lblOptionName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOptionName.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.lblOptionName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOptionName.Location = New System.Drawing.Point(201, 12)
        Me.lblOptionName.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.lblOptionName.Name = "lblOptionName"
        Me.lblOptionName.Size = New System.Drawing.Size(568, 24)
        Me.lblOptionName.TabIndex = 13
        Me.lblOptionName.Text = "Security:"
        '
        'tabGeneral
        '
        Me.tabGeneral.Controls.Add(Me.lblPauseSystemTimer)
        Me.tabGeneral.Controls.Add(Me.txtPauseSystemTimer)
        Me.tabGeneral.Controls.Add(Me.chkMsgToggle)
        Me.tabGeneral.Controls.Add(Me.Label3)
        Me.tabGeneral.Controls.Add(Me.txtCOMPort)
        Me.tabGeneral.Controls.Add(Me.btnConvPause)
        Me.tabGeneral.Controls.Add(Me.btnConvAlways)
        Me.tabGeneral.Controls.Add(Me.Label13)
        Me.tabGeneral.Controls.Add(Me.cbFontSize)
        Me.tabGeneral.Controls.Add(Me.lblDGVFontSize)
        Me.tabGeneral.Controls.Add(Me.lblRescanResetTimer)
        Me.tabGeneral.Controls.Add(Me.txtRescanResetTimer)
        Me.tabGeneral.Controls.Add(Me.lblStationName)
        Me.tabGeneral.Controls.Add(Me.txtStationName)
        Me.tabGeneral.Controls.Add(Me.lblHostIPAdrs)
        Me.tabGeneral.Controls.Add(Me.txtCoreEndpointName)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 5)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.tabGeneral.Size = New System.Drawing.Size(564, 359)
        Me.tabGeneral.TabIndex = 2
        Me.tabGeneral.Text = "General"
        Me.tabGeneral.UseVisualStyleBackColor = True
        '
        'lblPauseSystemTimer
        '
        Me.lblPauseSystemTimer.AutoSize = True
        Me.lblPauseSystemTimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPauseSystemTimer.Location = New System.Drawing.Point(307, 223)
        Me.lblPauseSystemTimer.Name = "lblPauseSystemTimer"
        Me.lblPauseSystemTimer.Size = New System.Drawing.Size(242, 24)
        Me.lblPauseSystemTimer.TabIndex = 110
        Me.lblPauseSystemTimer.Text = "Pause App (seconds):"
        '
        'txtPauseSystemTimer
        '
        Me.txtPauseSystemTimer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPauseSystemTimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPauseSystemTimer.Location = New System.Drawing.Point(393, 250)
        Me.txtPauseSystemTimer.Name = "txtPauseSystemTimer"
        Me.txtPauseSystemTimer.Size = New System.Drawing.Size(69, 29)
        Me.txtPauseSystemTimer.TabIndex = 111
        Me.txtPauseSystemTimer.Text = "###"
        '
        'chkMsgToggle
        '
        Me.chkMsgToggle.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMsgToggle.Location = New System.Drawing.Point(43, 288)
        Me.chkMsgToggle.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chkMsgToggle.Name = "chkMsgToggle"
        Me.chkMsgToggle.Size = New System.Drawing.Size(133, 58)
        Me.chkMsgToggle.TabIndex = 102
        Me.chkMsgToggle.Text = "Disable non-critical Messages"
        Me.chkMsgToggle.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(320, 297)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 49)
        Me.Label3.TabIndex = 108
        Me.Label3.Text = "COM Port :"
        '
        'txtCOMPort
        '
        Me.txtCOMPort.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCOMPort.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCOMPort.Location = New System.Drawing.Point(432, 307)
        Me.txtCOMPort.MaxLength = 20
        Me.txtCOMPort.Name = "txtCOMPort"
        Me.txtCOMPort.Size = New System.Drawing.Size(110, 29)
        Me.txtCOMPort.TabIndex = 109
        '
        'btnConvPause
        '
        Me.btnConvPause.AutoSize = True
        Me.btnConvPause.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConvPause.Location = New System.Drawing.Point(324, 121)
        Me.btnConvPause.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btnConvPause.Name = "btnConvPause"
        Me.btnConvPause.Size = New System.Drawing.Size(197, 24)
        Me.btnConvPause.TabIndex = 105
        Me.btnConvPause.TabStop = True
        Me.btnConvPause.Text = "Pause on Mixed Pallets"
        Me.btnConvPause.UseVisualStyleBackColor = True
        '
        'btnConvAlways
        '
        Me.btnConvAlways.AutoSize = True
        Me.btnConvAlways.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConvAlways.Location = New System.Drawing.Point(193, 120)
        Me.btnConvAlways.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btnConvAlways.Name = "btnConvAlways"
        Me.btnConvAlways.Size = New System.Drawing.Size(76, 24)
        Me.btnConvAlways.TabIndex = 104
        Me.btnConvAlways.TabStop = True
        Me.btnConvAlways.Text = "Convert"
        Me.btnConvAlways.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(39, 120)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(145, 24)
        Me.Label13.TabIndex = 103
        Me.Label13.Text = "Conv. Platform "
        '
        'cbFontSize
        '
        Me.cbFontSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFontSize.FormattingEnabled = True
        Me.cbFontSize.Items.AddRange(New Object() {"Average", "Large", "Extra Large"})
        Me.cbFontSize.Location = New System.Drawing.Point(282, 166)
        Me.cbFontSize.Name = "cbFontSize"
        Me.cbFontSize.Size = New System.Drawing.Size(121, 32)
        Me.cbFontSize.TabIndex = 37
        '
        'lblDGVFontSize
        '
        Me.lblDGVFontSize.AutoSize = True
        Me.lblDGVFontSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDGVFontSize.Location = New System.Drawing.Point(89, 169)
        Me.lblDGVFontSize.Name = "lblDGVFontSize"
        Me.lblDGVFontSize.Size = New System.Drawing.Size(187, 24)
        Me.lblDGVFontSize.TabIndex = 36
        Me.lblDGVFontSize.Text = "Font Size Setting :"
        '
        'lblRescanResetTimer
        '
        Me.lblRescanResetTimer.AutoSize = True
        Me.lblRescanResetTimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRescanResetTimer.Location = New System.Drawing.Point(20, 223)
        Me.lblRescanResetTimer.Name = "lblRescanResetTimer"
        Me.lblRescanResetTimer.Size = New System.Drawing.Size(258, 24)
        Me.lblRescanResetTimer.TabIndex = 32
        Me.lblRescanResetTimer.Text = "Screen Reset Timer (sec) :"
        '
        'txtRescanResetTimer
        '
        Me.txtRescanResetTimer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRescanResetTimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRescanResetTimer.Location = New System.Drawing.Point(107, 250)
        Me.txtRescanResetTimer.Name = "txtRescanResetTimer"
        Me.txtRescanResetTimer.Size = New System.Drawing.Size(69, 29)
        Me.txtRescanResetTimer.TabIndex = 33
        Me.txtRescanResetTimer.Text = "###"
        '
        'lblStationName
        '
        Me.lblStationName.AutoSize = True
        Me.lblStationName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStationName.Location = New System.Drawing.Point(120, 68)
        Me.lblStationName.Name = "lblStationName"
        Me.lblStationName.Size = New System.Drawing.Size(127, 24)
        Me.lblStationName.TabIndex = 3
        Me.lblStationName.Text = "Station Name"
        '
        'txtStationName
        '
        Me.txtStationName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtStationName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStationName.Location = New System.Drawing.Point(253, 65)
        Me.txtStationName.MaxLength = 20
        Me.txtStationName.Name = "txtStationName"
        Me.txtStationName.Size = New System.Drawing.Size(258, 29)
        Me.txtStationName.TabIndex = 4
        '
        'lblHostIPAdrs
        '
        Me.lblHostIPAdrs.AutoSize = True
        Me.lblHostIPAdrs.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHostIPAdrs.Location = New System.Drawing.Point(54, 15)
        Me.lblHostIPAdrs.Name = "lblHostIPAdrs"
        Me.lblHostIPAdrs.Size = New System.Drawing.Size(193, 24)
        Me.lblHostIPAdrs.TabIndex = 0
        Me.lblHostIPAdrs.Text = "Core Endpoint Name"
        '
        'txtCoreEndpointName
        '
        Me.txtCoreEndpointName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCoreEndpointName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCoreEndpointName.Location = New System.Drawing.Point(253, 12)
        Me.txtCoreEndpointName.Name = "txtCoreEndpointName"
        Me.txtCoreEndpointName.Size = New System.Drawing.Size(258, 29)
        Me.txtCoreEndpointName.TabIndex = 0
        '
        'cbEnableVerboseLogging
        '
        Me.cbEnableVerboseLogging.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbEnableVerboseLogging.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbEnableVerboseLogging.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbEnableVerboseLogging.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEnableVerboseLogging.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cbEnableVerboseLogging.ImageIndex = 1
        Me.cbEnableVerboseLogging.ImageList = Me.ImageList1
        Me.cbEnableVerboseLogging.Location = New System.Drawing.Point(197, 425)
        Me.cbEnableVerboseLogging.Name = "cbEnableVerboseLogging"
        Me.cbEnableVerboseLogging.Size = New System.Drawing.Size(270, 49)
        Me.cbEnableVerboseLogging.TabIndex = 26
        Me.cbEnableVerboseLogging.Text = "Enable Verbose Logging"
        Me.cbEnableVerboseLogging.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbEnableVerboseLogging.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cbEnableVerboseLogging.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "toggle-switch-off.png")
        Me.ImageList1.Images.SetKeyName(1, "toggle-switch-on.png")
        '
        'txtToAddress
        '
        Me.txtToAddress.Location = New System.Drawing.Point(31, 151)
        Me.txtToAddress.Name = "txtToAddress"
        Me.txtToAddress.Size = New System.Drawing.Size(316, 20)
        Me.txtToAddress.TabIndex = 6
        '
        'txtSubject
        '
        Me.txtSubject.Location = New System.Drawing.Point(31, 195)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(316, 20)
        Me.txtSubject.TabIndex = 8
        '
        'btnSendTestEmail
        '
        Me.btnSendTestEmail.Location = New System.Drawing.Point(31, 230)
        Me.btnSendTestEmail.Name = "btnSendTestEmail"
        Me.btnSendTestEmail.Size = New System.Drawing.Size(107, 23)
        Me.btnSendTestEmail.TabIndex = 9
        Me.btnSendTestEmail.Text = "Send Test Email"
        Me.btnSendTestEmail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSendTestEmail.UseVisualStyleBackColor = True
        '
        'tabRFIDReader
        '
        Me.tabRFIDReader.Controls.Add(Me.cbEnableAnt4)
        Me.tabRFIDReader.Controls.Add(Me.cbEnableAnt3)
        Me.tabRFIDReader.Controls.Add(Me.cbEnableAnt2)
        Me.tabRFIDReader.Controls.Add(Me.cbEnableAnt1)
        Me.tabRFIDReader.Controls.Add(Me.txtUserId4)
        Me.tabRFIDReader.Controls.Add(Me.txtUserId3)
        Me.tabRFIDReader.Controls.Add(Me.txtUserId2)
        Me.tabRFIDReader.Controls.Add(Me.lblUserId)
        Me.tabRFIDReader.Controls.Add(Me.txtUserId1)
        Me.tabRFIDReader.Controls.Add(Me.txtReaderIP)
        Me.tabRFIDReader.Controls.Add(Me.lblIPAddress)
        Me.tabRFIDReader.Controls.Add(Me.txtAnt4RxSensitivity)
        Me.tabRFIDReader.Controls.Add(Me.Label16)
        Me.tabRFIDReader.Controls.Add(Me.lblAntenna4)
        Me.tabRFIDReader.Controls.Add(Me.txtAnt4RFIDPower)
        Me.tabRFIDReader.Controls.Add(Me.lblAnt4RG900PowerUoM)
        Me.tabRFIDReader.Controls.Add(Me.txtAnt3RxSensitivity)
        Me.tabRFIDReader.Controls.Add(Me.Label12)
        Me.tabRFIDReader.Controls.Add(Me.lblAntenna3)
        Me.tabRFIDReader.Controls.Add(Me.txtAnt3RFIDPower)
        Me.tabRFIDReader.Controls.Add(Me.lblAnt3RG900PowerUoM)
        Me.tabRFIDReader.Controls.Add(Me.lblAntenna2)
        Me.tabRFIDReader.Controls.Add(Me.txtAnt2RxSensitivity)
        Me.tabRFIDReader.Controls.Add(Me.Label8)
        Me.tabRFIDReader.Controls.Add(Me.lblSensitivityTitle)
        Me.tabRFIDReader.Controls.Add(Me.txtAnt2RFIDPower)
        Me.tabRFIDReader.Controls.Add(Me.lblAnt2RG900PowerUoM)
        Me.tabRFIDReader.Controls.Add(Me.lblAntenna1)
        Me.tabRFIDReader.Controls.Add(Me.txtAnt1RxSensitivity)
        Me.tabRFIDReader.Controls.Add(Me.Label6)
        Me.tabRFIDReader.Controls.Add(Me.lblPowerTitle)
        Me.tabRFIDReader.Controls.Add(Me.txtAnt1RFIDPower)
        Me.tabRFIDReader.Controls.Add(Me.lblAnt1RG900PowerUoM)
        Me.tabRFIDReader.Location = New System.Drawing.Point(4, 5)
        Me.tabRFIDReader.Name = "tabRFIDReader"
        Me.tabRFIDReader.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.tabRFIDReader.Size = New System.Drawing.Size(564, 359)
        Me.tabRFIDReader.TabIndex = 4
        Me.tabRFIDReader.Text = "RFID Reader"
        Me.tabRFIDReader.UseVisualStyleBackColor = True
        '
        'cbEnableAnt4
        '
        Me.cbEnableAnt4.AutoSize = True
        Me.cbEnableAnt4.Location = New System.Drawing.Point(15, 324)
        Me.cbEnableAnt4.Name = "cbEnableAnt4"
        Me.cbEnableAnt4.Size = New System.Drawing.Size(65, 17)
        Me.cbEnableAnt4.TabIndex = 92
        Me.cbEnableAnt4.Text = "Enabled"
        Me.cbEnableAnt4.UseVisualStyleBackColor = True
        '
        'cbEnableAnt3
        '
        Me.cbEnableAnt3.AutoSize = True
        Me.cbEnableAnt3.Location = New System.Drawing.Point(15, 265)
        Me.cbEnableAnt3.Name = "cbEnableAnt3"
        Me.cbEnableAnt3.Size = New System.Drawing.Size(65, 17)
        Me.cbEnableAnt3.TabIndex = 91
        Me.cbEnableAnt3.Text = "Enabled"
        Me.cbEnableAnt3.UseVisualStyleBackColor = True
        '
        'cbEnableAnt2
        '
        Me.cbEnableAnt2.AutoSize = True
        Me.cbEnableAnt2.Location = New System.Drawing.Point(15, 204)
        Me.cbEnableAnt2.Name = "cbEnableAnt2"
        Me.cbEnableAnt2.Size = New System.Drawing.Size(65, 17)
        Me.cbEnableAnt2.TabIndex = 90
        Me.cbEnableAnt2.Text = "Enabled"
        Me.cbEnableAnt2.UseVisualStyleBackColor = True
        '
        'cbEnableAnt1
        '
        Me.cbEnableAnt1.AutoSize = True
        Me.cbEnableAnt1.Location = New System.Drawing.Point(15, 143)
        Me.cbEnableAnt1.Name = "cbEnableAnt1"
        Me.cbEnableAnt1.Size = New System.Drawing.Size(65, 17)
        Me.cbEnableAnt1.TabIndex = 89
        Me.cbEnableAnt1.Text = "Enabled"
        Me.cbEnableAnt1.UseVisualStyleBackColor = True
        '
        'txtUserId4
        '
        Me.txtUserId4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserId4.Location = New System.Drawing.Point(453, 293)
        Me.txtUserId4.MaxLength = 3
        Me.txtUserId4.Name = "txtUserId4"
        Me.txtUserId4.Size = New System.Drawing.Size(57, 29)
        Me.txtUserId4.TabIndex = 57
        '
        'txtUserId3
        '
        Me.txtUserId3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserId3.Location = New System.Drawing.Point(453, 236)
        Me.txtUserId3.MaxLength = 3
        Me.txtUserId3.Name = "txtUserId3"
        Me.txtUserId3.Size = New System.Drawing.Size(57, 29)
        Me.txtUserId3.TabIndex = 56
        '
        'txtUserId2
        '
        Me.txtUserId2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserId2.Location = New System.Drawing.Point(453, 175)
        Me.txtUserId2.MaxLength = 3
        Me.txtUserId2.Name = "txtUserId2"
        Me.txtUserId2.Size = New System.Drawing.Size(57, 29)
        Me.txtUserId2.TabIndex = 55
        '
        'lblUserId
        '
        Me.lblUserId.AutoSize = True
        Me.lblUserId.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserId.Location = New System.Drawing.Point(430, 69)
        Me.lblUserId.Name = "lblUserId"
        Me.lblUserId.Size = New System.Drawing.Size(113, 24)
        Me.lblUserId.TabIndex = 54
        Me.lblUserId.Text = "Reader ID:"
        '
        'txtUserId1
        '
        Me.txtUserId1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserId1.Location = New System.Drawing.Point(453, 114)
        Me.txtUserId1.MaxLength = 3
        Me.txtUserId1.Name = "txtUserId1"
        Me.txtUserId1.Size = New System.Drawing.Size(57, 29)
        Me.txtUserId1.TabIndex = 53
        '
        'txtReaderIP
        '
        Me.txtReaderIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReaderIP.Location = New System.Drawing.Point(278, 25)
        Me.txtReaderIP.Name = "txtReaderIP"
        Me.txtReaderIP.Size = New System.Drawing.Size(181, 29)
        Me.txtReaderIP.TabIndex = 52
        '
        'lblIPAddress
        '
        Me.lblIPAddress.AutoSize = True
        Me.lblIPAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIPAddress.Location = New System.Drawing.Point(99, 28)
        Me.lblIPAddress.Name = "lblIPAddress"
        Me.lblIPAddress.Size = New System.Drawing.Size(173, 24)
        Me.lblIPAddress.TabIndex = 51
        Me.lblIPAddress.Text = "Reader IP Address"
        '
        'txtAnt4RxSensitivity
        '
        Me.txtAnt4RxSensitivity.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnt4RxSensitivity.Location = New System.Drawing.Point(300, 293)
        Me.txtAnt4RxSensitivity.Name = "txtAnt4RxSensitivity"
        Me.txtAnt4RxSensitivity.Size = New System.Drawing.Size(57, 29)
        Me.txtAnt4RxSensitivity.TabIndex = 48
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(363, 298)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(49, 24)
        Me.Label16.TabIndex = 50
        Me.Label16.Text = "dBm"
        '
        'lblAntenna4
        '
        Me.lblAntenna4.AutoSize = True
        Me.lblAntenna4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAntenna4.Location = New System.Drawing.Point(11, 297)
        Me.lblAntenna4.Name = "lblAntenna4"
        Me.lblAntenna4.Size = New System.Drawing.Size(101, 24)
        Me.lblAntenna4.TabIndex = 46
        Me.lblAntenna4.Text = "Antenna 4"
        '
        'txtAnt4RFIDPower
        '
        Me.txtAnt4RFIDPower.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnt4RFIDPower.Location = New System.Drawing.Point(140, 295)
        Me.txtAnt4RFIDPower.Name = "txtAnt4RFIDPower"
        Me.txtAnt4RFIDPower.Size = New System.Drawing.Size(57, 29)
        Me.txtAnt4RFIDPower.TabIndex = 47
        '
        'lblAnt4RG900PowerUoM
        '
        Me.lblAnt4RG900PowerUoM.AutoSize = True
        Me.lblAnt4RG900PowerUoM.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnt4RG900PowerUoM.Location = New System.Drawing.Point(205, 298)
        Me.lblAnt4RG900PowerUoM.Name = "lblAnt4RG900PowerUoM"
        Me.lblAnt4RG900PowerUoM.Size = New System.Drawing.Size(49, 24)
        Me.lblAnt4RG900PowerUoM.TabIndex = 49
        Me.lblAnt4RG900PowerUoM.Text = "dBm"
        '
        'txtAnt3RxSensitivity
        '
        Me.txtAnt3RxSensitivity.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnt3RxSensitivity.Location = New System.Drawing.Point(300, 236)
        Me.txtAnt3RxSensitivity.Name = "txtAnt3RxSensitivity"
        Me.txtAnt3RxSensitivity.Size = New System.Drawing.Size(57, 29)
        Me.txtAnt3RxSensitivity.TabIndex = 43
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(363, 239)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(49, 24)
        Me.Label12.TabIndex = 45
        Me.Label12.Text = "dBm"
        '
        'lblAntenna3
        '
        Me.lblAntenna3.AutoSize = True
        Me.lblAntenna3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAntenna3.Location = New System.Drawing.Point(11, 238)
        Me.lblAntenna3.Name = "lblAntenna3"
        Me.lblAntenna3.Size = New System.Drawing.Size(101, 24)
        Me.lblAntenna3.TabIndex = 41
        Me.lblAntenna3.Text = "Antenna 3"
        '
        'txtAnt3RFIDPower
        '
        Me.txtAnt3RFIDPower.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnt3RFIDPower.Location = New System.Drawing.Point(140, 236)
        Me.txtAnt3RFIDPower.Name = "txtAnt3RFIDPower"
        Me.txtAnt3RFIDPower.Size = New System.Drawing.Size(57, 29)
        Me.txtAnt3RFIDPower.TabIndex = 42
        '
        'lblAnt3RG900PowerUoM
        '
        Me.lblAnt3RG900PowerUoM.AutoSize = True
        Me.lblAnt3RG900PowerUoM.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnt3RG900PowerUoM.Location = New System.Drawing.Point(205, 239)
        Me.lblAnt3RG900PowerUoM.Name = "lblAnt3RG900PowerUoM"
        Me.lblAnt3RG900PowerUoM.Size = New System.Drawing.Size(49, 24)
        Me.lblAnt3RG900PowerUoM.TabIndex = 44
        Me.lblAnt3RG900PowerUoM.Text = "dBm"
        '
        'lblAntenna2
        '
        Me.lblAntenna2.AutoSize = True
        Me.lblAntenna2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAntenna2.Location = New System.Drawing.Point(11, 177)
        Me.lblAntenna2.Name = "lblAntenna2"
        Me.lblAntenna2.Size = New System.Drawing.Size(101, 24)
        Me.lblAntenna2.TabIndex = 39
        Me.lblAntenna2.Text = "Antenna 2"
        '
        'txtAnt2RxSensitivity
        '
        Me.txtAnt2RxSensitivity.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnt2RxSensitivity.Location = New System.Drawing.Point(300, 175)
        Me.txtAnt2RxSensitivity.Name = "txtAnt2RxSensitivity"
        Me.txtAnt2RxSensitivity.Size = New System.Drawing.Size(57, 29)
        Me.txtAnt2RxSensitivity.TabIndex = 37
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(363, 178)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 24)
        Me.Label8.TabIndex = 40
        Me.Label8.Text = "dBm"
        '
        'lblSensitivityTitle
        '
        Me.lblSensitivityTitle.AutoSize = True
        Me.lblSensitivityTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSensitivityTitle.Location = New System.Drawing.Point(277, 69)
        Me.lblSensitivityTitle.Name = "lblSensitivityTitle"
        Me.lblSensitivityTitle.Size = New System.Drawing.Size(102, 24)
        Me.lblSensitivityTitle.TabIndex = 35
        Me.lblSensitivityTitle.Text = "Sensitivity"
        '
        'txtAnt2RFIDPower
        '
        Me.txtAnt2RFIDPower.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnt2RFIDPower.Location = New System.Drawing.Point(140, 175)
        Me.txtAnt2RFIDPower.Name = "txtAnt2RFIDPower"
        Me.txtAnt2RFIDPower.Size = New System.Drawing.Size(57, 29)
        Me.txtAnt2RFIDPower.TabIndex = 36
        '
        'lblAnt2RG900PowerUoM
        '
        Me.lblAnt2RG900PowerUoM.AutoSize = True
        Me.lblAnt2RG900PowerUoM.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnt2RG900PowerUoM.Location = New System.Drawing.Point(205, 178)
        Me.lblAnt2RG900PowerUoM.Name = "lblAnt2RG900PowerUoM"
        Me.lblAnt2RG900PowerUoM.Size = New System.Drawing.Size(49, 24)
        Me.lblAnt2RG900PowerUoM.TabIndex = 38
        Me.lblAnt2RG900PowerUoM.Text = "dBm"
        '
        'lblAntenna1
        '
        Me.lblAntenna1.AutoSize = True
        Me.lblAntenna1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAntenna1.Location = New System.Drawing.Point(11, 116)
        Me.lblAntenna1.Name = "lblAntenna1"
        Me.lblAntenna1.Size = New System.Drawing.Size(101, 24)
        Me.lblAntenna1.TabIndex = 33
        Me.lblAntenna1.Text = "Antenna 1"
        '
        'txtAnt1RxSensitivity
        '
        Me.txtAnt1RxSensitivity.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnt1RxSensitivity.Location = New System.Drawing.Point(300, 114)
        Me.txtAnt1RxSensitivity.Name = "txtAnt1RxSensitivity"
        Me.txtAnt1RxSensitivity.Size = New System.Drawing.Size(57, 29)
        Me.txtAnt1RxSensitivity.TabIndex = 32
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(205, 117)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 24)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "dBm"
        '
        'lblPowerTitle
        '
        Me.lblPowerTitle.AutoSize = True
        Me.lblPowerTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPowerTitle.Location = New System.Drawing.Point(136, 68)
        Me.lblPowerTitle.Name = "lblPowerTitle"
        Me.lblPowerTitle.Size = New System.Drawing.Size(69, 24)
        Me.lblPowerTitle.TabIndex = 29
        Me.lblPowerTitle.Text = "Power"
        '
        'txtAnt1RFIDPower
        '
        Me.txtAnt1RFIDPower.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnt1RFIDPower.Location = New System.Drawing.Point(140, 114)
        Me.txtAnt1RFIDPower.Name = "txtAnt1RFIDPower"
        Me.txtAnt1RFIDPower.Size = New System.Drawing.Size(57, 29)
        Me.txtAnt1RFIDPower.TabIndex = 30
        '
        'lblAnt1RG900PowerUoM
        '
        Me.lblAnt1RG900PowerUoM.AutoSize = True
        Me.lblAnt1RG900PowerUoM.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnt1RG900PowerUoM.Location = New System.Drawing.Point(363, 117)
        Me.lblAnt1RG900PowerUoM.Name = "lblAnt1RG900PowerUoM"
        Me.lblAnt1RG900PowerUoM.Size = New System.Drawing.Size(49, 24)
        Me.lblAnt1RG900PowerUoM.TabIndex = 31
        Me.lblAnt1RG900PowerUoM.Text = "dBm"
        '
        'lblSubject
        '
        Me.lblSubject.AutoSize = True
        Me.lblSubject.Location = New System.Drawing.Point(28, 177)
        Me.lblSubject.Name = "lblSubject"
        Me.lblSubject.Size = New System.Drawing.Size(46, 13)
        Me.lblSubject.TabIndex = 7
        Me.lblSubject.Text = "Subject"
        '
        'tabSecurity
        '
        Me.tabSecurity.Controls.Add(Me.GroupBox1)
        Me.tabSecurity.Controls.Add(Me.GroupBox2)
        Me.tabSecurity.Location = New System.Drawing.Point(4, 5)
        Me.tabSecurity.Name = "tabSecurity"
        Me.tabSecurity.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.tabSecurity.Size = New System.Drawing.Size(564, 359)
        Me.tabSecurity.TabIndex = 1
        Me.tabSecurity.Text = "Security"
        Me.tabSecurity.UseVisualStyleBackColor = True
        '
        'tlpMenu
        '
        Me.tlpMenu.ColumnCount = 1
        Me.tlpMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMenu.Controls.Add(Me.btnStackLight, 0, 2)
        Me.tlpMenu.Controls.Add(Me.btnSecurity, 0, 3)
        Me.tlpMenu.Controls.Add(Me.btnRFIDReader, 0, 1)
        Me.tlpMenu.Controls.Add(Me.btnGeneral, 0, 0)
        Me.tlpMenu.Location = New System.Drawing.Point(7, 12)
        Me.tlpMenu.Name = "tlpMenu"
        Me.tlpMenu.RowCount = 6
        Me.tlpMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.87765!))
        Me.tlpMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.87763!))
        Me.tlpMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.87764!))
        Me.tlpMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.4557!))
        Me.tlpMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.45569!))
        Me.tlpMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.45569!))
        Me.tlpMenu.Size = New System.Drawing.Size(188, 300)
        Me.tlpMenu.TabIndex = 11
        '
        'btnStackLight
        '
        Me.btnStackLight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnStackLight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStackLight.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStackLight.Location = New System.Drawing.Point(3, 103)
        Me.btnStackLight.Name = "btnStackLight"
        Me.btnStackLight.Size = New System.Drawing.Size(182, 44)
        Me.btnStackLight.TabIndex = 4
        Me.btnStackLight.Text = "Stacklight"
        Me.btnStackLight.UseVisualStyleBackColor = True
        '
        'btnSecurity
        '
        Me.btnSecurity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSecurity.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSecurity.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSecurity.Location = New System.Drawing.Point(3, 153)
        Me.btnSecurity.Name = "btnSecurity"
        Me.btnSecurity.Size = New System.Drawing.Size(182, 43)
        Me.btnSecurity.TabIndex = 3
        Me.btnSecurity.Text = "Security"
        Me.btnSecurity.UseVisualStyleBackColor = True
        '
        'btnRFIDReader
        '
        Me.btnRFIDReader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnRFIDReader.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRFIDReader.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRFIDReader.Location = New System.Drawing.Point(3, 53)
        Me.btnRFIDReader.Name = "btnRFIDReader"
        Me.btnRFIDReader.Size = New System.Drawing.Size(182, 44)
        Me.btnRFIDReader.TabIndex = 1
        Me.btnRFIDReader.Text = "RFID Reader"
        Me.btnRFIDReader.UseVisualStyleBackColor = True
        '
        'btnGeneral
        '
        Me.btnGeneral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnGeneral.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGeneral.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGeneral.Location = New System.Drawing.Point(3, 3)
        Me.btnGeneral.Name = "btnGeneral"
        Me.btnGeneral.Size = New System.Drawing.Size(182, 44)
        Me.btnGeneral.TabIndex = 0
        Me.btnGeneral.Text = "General"
        Me.btnGeneral.UseVisualStyleBackColor = True
        '
        'tbcPanels
        '
        Me.tbcPanels.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcPanels.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tbcPanels.Controls.Add(Me.tabGeneral)
        Me.tbcPanels.Controls.Add(Me.tabRFIDReader)
        Me.tbcPanels.Controls.Add(Me.tabSecurity)
        Me.tbcPanels.Controls.Add(Me.tabStackLight)
        Me.tbcPanels.Controls.Add(Me.tabEmailNotification)
        Me.tbcPanels.ItemSize = New System.Drawing.Size(0, 1)
        Me.tbcPanels.Location = New System.Drawing.Point(197, 42)
        Me.tbcPanels.Name = "tbcPanels"
        Me.tbcPanels.SelectedIndex = 0
        Me.tbcPanels.Size = New System.Drawing.Size(572, 368)
        Me.tbcPanels.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tbcPanels.TabIndex = 16
        Me.tbcPanels.TabStop = False
        '
        'tabStackLight
        '
        Me.tabStackLight.Controls.Add(Me.txtStackLightIP)
        Me.tabStackLight.Controls.Add(Me.Label11)
        Me.tabStackLight.Controls.Add(Me.Label10)
        Me.tabStackLight.Controls.Add(Me.btnDrone)
        Me.tabStackLight.Controls.Add(Me.btnBeep)
        Me.tabStackLight.Controls.Add(Me.Label9)
        Me.tabStackLight.Controls.Add(Me.Label7)
        Me.tabStackLight.Controls.Add(Me.Label2)
        Me.tabStackLight.Controls.Add(Me.chkStackAudio)
        Me.tabStackLight.Controls.Add(Me.chkStackLight)
        Me.tabStackLight.Controls.Add(Me.txtAudioTmr)
        Me.tabStackLight.Controls.Add(Me.Label1)
        Me.tabStackLight.Location = New System.Drawing.Point(4, 5)
        Me.tabStackLight.Name = "tabStackLight"
        Me.tabStackLight.Size = New System.Drawing.Size(564, 359)
        Me.tabStackLight.TabIndex = 5
        Me.tabStackLight.Text = "Stacklight"
        Me.tabStackLight.UseVisualStyleBackColor = True
        '
        'txtStackLightIP
        '
        Me.txtStackLightIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStackLightIP.Location = New System.Drawing.Point(296, 28)
        Me.txtStackLightIP.Name = "txtStackLightIP"
        Me.txtStackLightIP.Size = New System.Drawing.Size(181, 29)
        Me.txtStackLightIP.TabIndex = 102
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(73, 30)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(201, 24)
        Me.Label11.TabIndex = 101
        Me.Label11.Text = "Stacklight IP Address "
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(280, 283)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(206, 13)
        Me.Label10.TabIndex = 100
        Me.Label10.Text = "set to 0 for continuous action once activated"
        '
        'btnDrone
        '
        Me.btnDrone.AutoSize = True
        Me.btnDrone.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDrone.Location = New System.Drawing.Point(308, 189)
        Me.btnDrone.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btnDrone.Name = "btnDrone"
        Me.btnDrone.Size = New System.Drawing.Size(108, 24)
        Me.btnDrone.TabIndex = 99
        Me.btnDrone.TabStop = True
        Me.btnDrone.Text = "Alarm Drone"
        Me.btnDrone.UseVisualStyleBackColor = True
        '
        'btnBeep
        '
        Me.btnBeep.AutoSize = True
        Me.btnBeep.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBeep.Location = New System.Drawing.Point(208, 189)
        Me.btnBeep.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btnBeep.Name = "btnBeep"
        Me.btnBeep.Size = New System.Drawing.Size(65, 24)
        Me.btnBeep.TabIndex = 98
        Me.btnBeep.TabStop = True
        Me.btnBeep.Text = "Beep"
        Me.btnBeep.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(56, 189)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(113, 24)
        Me.Label9.TabIndex = 97
        Me.Label9.Text = "Audio Type:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(112, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(170, 24)
        Me.Label7.TabIndex = 96
        Me.Label7.Text = "Visual Indicators:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(154, 133)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 24)
        Me.Label2.TabIndex = 95
        Me.Label2.Text = "Audio Enable:"
        '
        'chkStackAudio
        '
        Me.chkStackAudio.AutoSize = True
        Me.chkStackAudio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkStackAudio.Location = New System.Drawing.Point(296, 135)
        Me.chkStackAudio.Name = "chkStackAudio"
        Me.chkStackAudio.Size = New System.Drawing.Size(87, 24)
        Me.chkStackAudio.TabIndex = 94
        Me.chkStackAudio.Text = "Enabled"
        Me.chkStackAudio.UseVisualStyleBackColor = True
        '
        'chkStackLight
        '
        Me.chkStackLight.AutoSize = True
        Me.chkStackLight.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkStackLight.Location = New System.Drawing.Point(296, 83)
        Me.chkStackLight.Name = "chkStackLight"
        Me.chkStackLight.Size = New System.Drawing.Size(87, 24)
        Me.chkStackLight.TabIndex = 93
        Me.chkStackLight.Text = "Enabled"
        Me.chkStackLight.UseVisualStyleBackColor = True
        '
        'txtAudioTmr
        '
        Me.txtAudioTmr.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAudioTmr.Location = New System.Drawing.Point(296, 243)
        Me.txtAudioTmr.Name = "txtAudioTmr"
        Me.txtAudioTmr.Size = New System.Drawing.Size(181, 29)
        Me.txtAudioTmr.TabIndex = 92
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(56, 245)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(232, 24)
        Me.Label1.TabIndex = 91
        Me.Label1.Text = "Audio Timer (Seconds):"
        '
        'tabEmailNotification
        '
        Me.tabEmailNotification.Controls.Add(Me.chkEnableEmailNotifications)
        Me.tabEmailNotification.Controls.Add(Me.lblSMTPServerName)
        Me.tabEmailNotification.Controls.Add(Me.txtSMTPServerName)
        Me.tabEmailNotification.Controls.Add(Me.lblFromAdrs)
        Me.tabEmailNotification.Controls.Add(Me.txtFromAddress)
        Me.tabEmailNotification.Controls.Add(Me.lblToAddress)
        Me.tabEmailNotification.Controls.Add(Me.txtToAddress)
        Me.tabEmailNotification.Controls.Add(Me.lblSubject)
        Me.tabEmailNotification.Controls.Add(Me.txtSubject)
        Me.tabEmailNotification.Controls.Add(Me.btnSendTestEmail)
        Me.tabEmailNotification.Location = New System.Drawing.Point(4, 5)
        Me.tabEmailNotification.Name = "tabEmailNotification"
        Me.tabEmailNotification.Size = New System.Drawing.Size(564, 359)
        Me.tabEmailNotification.TabIndex = 6
        Me.tabEmailNotification.Text = "EmailNotification"
        Me.tabEmailNotification.UseVisualStyleBackColor = True
        '
        'lblVersion
        '
        Me.lblVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(43, 361)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(107, 16)
        Me.lblVersion.TabIndex = 91
        Me.lblVersion.Text = "Name and Version"
        '
        'oskbOptions
        '
        Me.oskbOptions.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.oskbOptions.FocusControl = Me.oskbOptions
        Me.oskbOptions.Location = New System.Drawing.Point(482, 429)
        Me.oskbOptions.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.oskbOptions.Name = "oskbOptions"
        Me.oskbOptions.Size = New System.Drawing.Size(43, 41)
        Me.oskbOptions.TabIndex = 17
        Me.oskbOptions.TabStop = False
        '
        'FrmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(776, 482)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.oskbOptions)
        Me.Controls.Add(Me.cbEnableVerboseLogging)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblSeparator)
        Me.Controls.Add(Me.lblOptionName)
        Me.Controls.Add(Me.tlpMenu)
        Me.Controls.Add(Me.tbcPanels)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmOptions"
        Me.Text = "System Options"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tabGeneral.ResumeLayout(False)
        Me.tabGeneral.PerformLayout()
        Me.tabRFIDReader.ResumeLayout(False)
        Me.tabRFIDReader.PerformLayout()
        Me.tabSecurity.ResumeLayout(False)
        Me.tlpMenu.ResumeLayout(False)
        Me.tbcPanels.ResumeLayout(False)
        Me.tabStackLight.ResumeLayout(False)
        Me.tabStackLight.PerformLayout()
        Me.tabEmailNotification.ResumeLayout(False)
        Me.tabEmailNotification.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
