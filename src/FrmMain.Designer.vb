<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuRedDot = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.dgvRunItems = New System.Windows.Forms.DataGridView()
        Me.LabelNum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SKUNum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TruckNum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StopDropNum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Timestamp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tmrReaderStartupExpire = New System.Windows.Forms.Timer(Me.components)
        Me.lblStationName = New System.Windows.Forms.Label()
        Me.lblCoreStatus = New System.Windows.Forms.Label()
        Me.lblReaderStatus = New System.Windows.Forms.Label()
        Me.lblLastTagTitle = New System.Windows.Forms.Label()
        Me.lblLastTagInfo = New System.Windows.Forms.Label()
        Me.tmrAudioAlarm = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAudioBeepInterval = New System.Windows.Forms.Timer(Me.components)
        Me.btnActivateFunc = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.picMELLELIO = New System.Windows.Forms.PictureBox()
        Me.btnMenu = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtRunNum = New System.Windows.Forms.TextBox()
        Me.tmrStackLightReset = New System.Windows.Forms.Timer(Me.components)
        Me.btnSubmit = New System.Windows.Forms.Button()
        Me.btnTest = New System.Windows.Forms.Button()
        Me.tmrYellowLightFlash = New System.Windows.Forms.Timer(Me.components)
        Me.lblCount = New System.Windows.Forms.Label()
        Me.lblRdrState = New System.Windows.Forms.Label()
        Me.tmrScanFlasher = New System.Windows.Forms.Timer(Me.components)
        Me.oskbOptions = New RenleTro.OnScreenKeyboardButton()
        Me.dgvScrollBar = New System.Windows.Forms.VScrollBar()
        Me.tmrPauseSystem = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAntennaIDReset = New System.Windows.Forms.Timer(Me.components)
        Me.cmsMenu.SuspendLayout()
        CType(Me.dgvRunItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMELLELIO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(238, 34)
        Me.mnuExit.Text = "Exit"
        '
        'mnuSep1
        '
        Me.mnuSep1.Name = "mnuSep1"
        Me.mnuSep1.Size = New System.Drawing.Size(235, 6)
        '
        'mnuOptions
        '
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(238, 34)
        Me.mnuOptions.Text = "Reader Configuration"
        '
        'cmsMenu
        '
        Me.cmsMenu.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOptions, Me.mnuSep1, Me.mnuRedDot, Me.mnuSep2, Me.mnuExit})
        Me.cmsMenu.Name = "Options"
        Me.cmsMenu.Size = New System.Drawing.Size(239, 118)
        '
        'mnuRedDot
        '
        Me.mnuRedDot.Name = "mnuRedDot"
        Me.mnuRedDot.Size = New System.Drawing.Size(238, 34)
        Me.mnuRedDot.Text = "Red/Green Dot"
        '
        'mnuSep2
        '
        Me.mnuSep2.Name = "mnuSep2"
        Me.mnuSep2.Size = New System.Drawing.Size(235, 6)
        '
        'dgvRunItems
        '
        Me.dgvRunItems.AllowUserToAddRows = False
        Me.dgvRunItems.AllowUserToDeleteRows = False
        Me.dgvRunItems.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvRunItems.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvRunItems.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvRunItems.BackgroundColor = System.Drawing.Color.LightSteelBlue
        Me.dgvRunItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRunItems.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvRunItems.ColumnHeadersHeight = 47
        Me.dgvRunItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvRunItems.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LabelNum, Me.SKUNum, Me.TruckNum, Me.StopDropNum, Me.Timestamp})
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvRunItems.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgvRunItems.Location = New System.Drawing.Point(1, 219)
        Me.dgvRunItems.MultiSelect = False
        Me.dgvRunItems.Name = "dgvRunItems"
        Me.dgvRunItems.ReadOnly = True
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRunItems.RowHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvRunItems.RowHeadersVisible = False
        Me.dgvRunItems.RowHeadersWidth = 51
        Me.dgvRunItems.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvRunItems.RowsDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvRunItems.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.dgvRunItems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRunItems.Size = New System.Drawing.Size(698, 279)
        Me.dgvRunItems.TabIndex = 82
        '
        'LabelNum
        '
        Me.LabelNum.FillWeight = 120.5097!
        Me.LabelNum.HeaderText = "Label"
        Me.LabelNum.MinimumWidth = 120
        Me.LabelNum.Name = "LabelNum"
        Me.LabelNum.ReadOnly = True
        Me.LabelNum.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.LabelNum.Width = 120
        '
        'SKUNum
        '
        Me.SKUNum.FillWeight = 67.90945!
        Me.SKUNum.HeaderText = "Part"
        Me.SKUNum.MinimumWidth = 67
        Me.SKUNum.Name = "SKUNum"
        Me.SKUNum.ReadOnly = True
        Me.SKUNum.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SKUNum.Width = 90
        '
        'TruckNum
        '
        Me.TruckNum.FillWeight = 55.27504!
        Me.TruckNum.HeaderText = "Manifest"
        Me.TruckNum.MinimumWidth = 55
        Me.TruckNum.Name = "TruckNum"
        Me.TruckNum.ReadOnly = True
        Me.TruckNum.Width = 125
        '
        'StopDropNum
        '
        Me.StopDropNum.FillWeight = 112.9119!
        Me.StopDropNum.HeaderText = "Loading Point"
        Me.StopDropNum.MinimumWidth = 112
        Me.StopDropNum.Name = "StopDropNum"
        Me.StopDropNum.ReadOnly = True
        Me.StopDropNum.Width = 178
        '
        'Timestamp
        '
        DataGridViewCellStyle15.Format = "HH:mm:ss"
        DataGridViewCellStyle15.NullValue = Nothing
        Me.Timestamp.DefaultCellStyle = DataGridViewCellStyle15
        Me.Timestamp.HeaderText = "Timestamp"
        Me.Timestamp.MinimumWidth = 220
        Me.Timestamp.Name = "Timestamp"
        Me.Timestamp.ReadOnly = True
        Me.Timestamp.Width = 220
        '
        'tmrReaderStartupExpire
        '
        Me.tmrReaderStartupExpire.Interval = 15000
        '
        'lblStationName
        '
        Me.lblStationName.AutoSize = True
        Me.lblStationName.BackColor = System.Drawing.Color.AntiqueWhite
        Me.lblStationName.Font = New System.Drawing.Font("Arial", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStationName.Location = New System.Drawing.Point(10, 110)
        Me.lblStationName.Name = "lblStationName"
        Me.lblStationName.Size = New System.Drawing.Size(87, 26)
        Me.lblStationName.TabIndex = 83
        Me.lblStationName.Tag = ""
        Me.lblStationName.Text = "Station"
        Me.lblStationName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCoreStatus
        '
        Me.lblCoreStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCoreStatus.AutoSize = True
        Me.lblCoreStatus.BackColor = System.Drawing.Color.Red
        Me.lblCoreStatus.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCoreStatus.ForeColor = System.Drawing.Color.White
        Me.lblCoreStatus.Location = New System.Drawing.Point(10, 564)
        Me.lblCoreStatus.Name = "lblCoreStatus"
        Me.lblCoreStatus.Size = New System.Drawing.Size(231, 29)
        Me.lblCoreStatus.TabIndex = 85
        Me.lblCoreStatus.Tag = "Core: {0}"
        Me.lblCoreStatus.Text = "Core: NOT CONNECTED"
        '
        'lblReaderStatus
        '
        Me.lblReaderStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblReaderStatus.AutoSize = True
        Me.lblReaderStatus.BackColor = System.Drawing.Color.Red
        Me.lblReaderStatus.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReaderStatus.ForeColor = System.Drawing.Color.White
        Me.lblReaderStatus.Location = New System.Drawing.Point(10, 528)
        Me.lblReaderStatus.Name = "lblReaderStatus"
        Me.lblReaderStatus.Size = New System.Drawing.Size(258, 29)
        Me.lblReaderStatus.TabIndex = 84
        Me.lblReaderStatus.Tag = "Reader: {0}"
        Me.lblReaderStatus.Text = "Reader: NOT CONNECTED"
        '
        'lblLastTagTitle
        '
        Me.lblLastTagTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLastTagTitle.AutoSize = True
        Me.lblLastTagTitle.BackColor = System.Drawing.Color.AntiqueWhite
        Me.lblLastTagTitle.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastTagTitle.Location = New System.Drawing.Point(361, 15)
        Me.lblLastTagTitle.Name = "lblLastTagTitle"
        Me.lblLastTagTitle.Size = New System.Drawing.Size(210, 25)
        Me.lblLastTagTitle.TabIndex = 96
        Me.lblLastTagTitle.Tag = ""
        Me.lblLastTagTitle.Text = "Last Scanned Tag"
        Me.lblLastTagTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblLastTagInfo
        '
        Me.lblLastTagInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLastTagInfo.BackColor = System.Drawing.Color.AntiqueWhite
        Me.lblLastTagInfo.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastTagInfo.Location = New System.Drawing.Point(293, 52)
        Me.lblLastTagInfo.Name = "lblLastTagInfo"
        Me.lblLastTagInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLastTagInfo.Size = New System.Drawing.Size(262, 25)
        Me.lblLastTagInfo.TabIndex = 97
        Me.lblLastTagInfo.Tag = ""
        Me.lblLastTagInfo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tmrAudioAlarm
        '
        Me.tmrAudioAlarm.Interval = 15000
        '
        'tmrAudioBeepInterval
        '
        Me.tmrAudioBeepInterval.Interval = 1000
        '
        'btnActivateFunc
        '
        Me.btnActivateFunc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnActivateFunc.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnActivateFunc.Enabled = False
        Me.btnActivateFunc.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActivateFunc.Image = My.Resources.Resources.No_Border_bullet_ball_glass_red_Large
        Me.btnActivateFunc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnActivateFunc.Location = New System.Drawing.Point(320, 524)
        Me.btnActivateFunc.Name = "btnActivateFunc"
        Me.btnActivateFunc.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.btnActivateFunc.Size = New System.Drawing.Size(230, 73)
        Me.btnActivateFunc.TabIndex = 98
        Me.btnActivateFunc.Text = "Activate Trigger"
        Me.btnActivateFunc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnActivateFunc.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnActivateFunc.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.SyritecCabinet_Logo_2048x460
        Me.PictureBox1.Location = New System.Drawing.Point(1, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(276, 92)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 79
        Me.PictureBox1.TabStop = False
        '
        'picMELLELIO
        '
        Me.picMELLELIO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picMELLELIO.Image = My.Resources.Resources.RenleTroRFIDLogo255x133
        Me.picMELLELIO.Location = New System.Drawing.Point(571, 0)
        Me.picMELLELIO.Name = "picMELLELIO"
        Me.picMELLELIO.Size = New System.Drawing.Size(154, 92)
        Me.picMELLELIO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picMELLELIO.TabIndex = 78
        Me.picMELLELIO.TabStop = False
        '
        'btnMenu
        '
        Me.btnMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMenu.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnMenu.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMenu.Image = CType(resources.GetObject("btnMenu.Image"), System.Drawing.Image)
        Me.btnMenu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMenu.Location = New System.Drawing.Point(556, 524)
        Me.btnMenu.Name = "btnMenu"
        Me.btnMenu.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.btnMenu.Size = New System.Drawing.Size(164, 73)
        Me.btnMenu.TabIndex = 77
        Me.btnMenu.Text = "Menu"
        Me.btnMenu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMenu.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMenu.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(182, 138)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 29)
        Me.Label1.TabIndex = 100
        Me.Label1.Text = "Run Num"
        '
        'txtRunNum
        '
        Me.txtRunNum.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtRunNum.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRunNum.Location = New System.Drawing.Point(278, 136)
        Me.txtRunNum.Margin = New System.Windows.Forms.Padding(2)
        Me.txtRunNum.Name = "txtRunNum"
        Me.txtRunNum.Size = New System.Drawing.Size(189, 35)
        Me.txtRunNum.TabIndex = 101
        '
        'tmrStackLightReset
        '
        Me.tmrStackLightReset.Interval = 1500
        '
        'btnSubmit
        '
        Me.btnSubmit.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnSubmit.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnSubmit.Font = New System.Drawing.Font("Arial", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSubmit.Location = New System.Drawing.Point(472, 124)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.btnSubmit.Size = New System.Drawing.Size(136, 53)
        Me.btnSubmit.TabIndex = 102
        Me.btnSubmit.Text = "Submit"
        Me.btnSubmit.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnSubmit.UseVisualStyleBackColor = False
        '
        'btnTest
        '
        Me.btnTest.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnTest.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTest.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTest.Location = New System.Drawing.Point(10, 176)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.btnTest.Size = New System.Drawing.Size(107, 37)
        Me.btnTest.TabIndex = 118
        Me.btnTest.Text = "TEST"
        Me.btnTest.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTest.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnTest.UseVisualStyleBackColor = False
        Me.btnTest.Visible = False
        '
        'tmrYellowLightFlash
        '
        Me.tmrYellowLightFlash.Interval = 375
        '
        'lblCount
        '
        Me.lblCount.AutoSize = True
        Me.lblCount.BackColor = System.Drawing.Color.AntiqueWhite
        Me.lblCount.Font = New System.Drawing.Font("Arial", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount.Location = New System.Drawing.Point(10, 143)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(0, 26)
        Me.lblCount.TabIndex = 119
        Me.lblCount.Tag = ""
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblRdrState
        '
        Me.lblRdrState.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblRdrState.AutoSize = True
        Me.lblRdrState.BackColor = System.Drawing.Color.AntiqueWhite
        Me.lblRdrState.Font = New System.Drawing.Font("Arial", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRdrState.Location = New System.Drawing.Point(250, 184)
        Me.lblRdrState.Name = "lblRdrState"
        Me.lblRdrState.Size = New System.Drawing.Size(258, 26)
        Me.lblRdrState.TabIndex = 120
        Me.lblRdrState.Tag = ""
        Me.lblRdrState.Text = "NO RUN NUM ENTERED"
        Me.lblRdrState.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'oskbOptions
        '
        Me.oskbOptions.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.oskbOptions.FocusControl = Me.oskbOptions
        Me.oskbOptions.Location = New System.Drawing.Point(615, 127)
        Me.oskbOptions.Margin = New System.Windows.Forms.Padding(4)
        Me.oskbOptions.Name = "oskbOptions"
        Me.oskbOptions.Size = New System.Drawing.Size(43, 41)
        Me.oskbOptions.TabIndex = 131
        Me.oskbOptions.TabStop = False
        '
        'dgvScrollBar
        '
        Me.dgvScrollBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvScrollBar.Location = New System.Drawing.Point(700, 219)
        Me.dgvScrollBar.Name = "dgvScrollBar"
        Me.dgvScrollBar.Size = New System.Drawing.Size(30, 279)
        Me.dgvScrollBar.TabIndex = 95
        '
        'tmrPauseSystem
        '
        Me.tmrPauseSystem.Interval = 5000
        '
        'tmrAntennaIDReset
        '
        Me.tmrAntennaIDReset.Interval = 1000
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AntiqueWhite
        Me.ClientSize = New System.Drawing.Size(724, 620)
        Me.Controls.Add(Me.oskbOptions)
        Me.Controls.Add(Me.lblRdrState)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.btnTest)
        Me.Controls.Add(Me.btnSubmit)
        Me.Controls.Add(Me.txtRunNum)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnActivateFunc)
        Me.Controls.Add(Me.lblLastTagInfo)
        Me.Controls.Add(Me.lblLastTagTitle)
        Me.Controls.Add(Me.dgvScrollBar)
        Me.Controls.Add(Me.lblCoreStatus)
        Me.Controls.Add(Me.lblReaderStatus)
        Me.Controls.Add(Me.lblStationName)
        Me.Controls.Add(Me.dgvRunItems)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.picMELLELIO)
        Me.Controls.Add(Me.btnMenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmMain"
        Me.Text = "Shipping Scanning Station"
        Me.cmsMenu.ResumeLayout(False)
        CType(Me.dgvRunItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMELLELIO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents dgvRunItems As System.Windows.Forms.DataGridView
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents picMELLELIO As System.Windows.Forms.PictureBox
    Friend WithEvents btnMenu As System.Windows.Forms.Button
    Friend WithEvents tmrReaderStartupExpire As System.Windows.Forms.Timer
    Friend WithEvents lblStationName As System.Windows.Forms.Label
    Friend WithEvents lblCoreStatus As System.Windows.Forms.Label
    Friend WithEvents lblReaderStatus As System.Windows.Forms.Label
    Friend WithEvents lblLastTagTitle As System.Windows.Forms.Label
    Friend WithEvents lblLastTagInfo As System.Windows.Forms.Label
    Friend WithEvents btnActivateFunc As System.Windows.Forms.Button
    Friend WithEvents tmrAudioAlarm As System.Windows.Forms.Timer
    Friend WithEvents tmrAudioBeepInterval As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtRunNum As System.Windows.Forms.TextBox
    Friend WithEvents tmrStackLightReset As System.Windows.Forms.Timer
    Friend WithEvents btnSubmit As System.Windows.Forms.Button
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents tmrYellowLightFlash As System.Windows.Forms.Timer
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents lblRdrState As System.Windows.Forms.Label
    Friend WithEvents tmrScanFlasher As System.Windows.Forms.Timer
    Friend WithEvents oskbOptions As RenleTro.OnScreenKeyboardButton
    Friend WithEvents dgvScrollBar As System.Windows.Forms.VScrollBar
    Friend WithEvents mnuRedDot As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LabelNum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SKUNum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TruckNum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StopDropNum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Timestamp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tmrPauseSystem As System.Windows.Forms.Timer
    Friend WithEvents tmrAntennaIDReset As System.Windows.Forms.Timer
End Class
