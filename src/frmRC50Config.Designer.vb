Partial Class frmRC50Config
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRC50Config))
        Me.tb = New System.Windows.Forms.TabControl()
        Me.tpSysStatus = New System.Windows.Forms.TabPage()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TextBox30 = New System.Windows.Forms.TextBox()
        Me.bscSystemStatus = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.TextBox31 = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.TextBox38 = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.TextBox42 = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.TextBox39 = New System.Windows.Forms.TextBox()
        Me.TextBox41 = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.TextBox40 = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblAutoRefreshWSVLED = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtAutoRefreshWSV = New System.Windows.Forms.TextBox()
        Me.chkAutoRefreshWSV = New System.Windows.Forms.CheckBox()
        Me.btnAutoRefreshWSV = New System.Windows.Forms.Button()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lblResp = New System.Windows.Forms.Label()
        Me.lblLastStatus = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.TextBox32 = New System.Windows.Forms.TextBox()
        Me.TextBox33 = New System.Windows.Forms.TextBox()
        Me.TextBox34 = New System.Windows.Forms.TextBox()
        Me.TextBox35 = New System.Windows.Forms.TextBox()
        Me.TextBox36 = New System.Windows.Forms.TextBox()
        Me.TextBox37 = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tpSysConfig = New System.Windows.Forms.TabPage()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtWriteBackInterval = New System.Windows.Forms.TextBox()
        Me.bscSystemConfig = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label20 = New System.Windows.Forms.Label()
        Me.chkWriteBackEnable = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.bscModConfig = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtTaskDelayMs = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cboStopBits = New System.Windows.Forms.ComboBox()
        Me.cboParityBit = New System.Windows.Forms.ComboBox()
        Me.cboDataBits = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cboBaudRate = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cboModbusProtocol = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cboModbusInf = New System.Windows.Forms.ComboBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.cboDataTransMode = New System.Windows.Forms.ComboBox()
        Me.cboLogging = New System.Windows.Forms.ComboBox()
        Me.pnScheduleMode = New System.Windows.Forms.Panel()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker4 = New System.Windows.Forms.DateTimePicker()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.pnContinuousMode = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtIntervalSecs = New System.Windows.Forms.TextBox()
        Me.txtIntervalMins = New System.Windows.Forms.TextBox()
        Me.txtIntervalDays = New System.Windows.Forms.TextBox()
        Me.txtIntervalHrs = New System.Windows.Forms.TextBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.chkCreateLogName = New System.Windows.Forms.CheckBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TextBox49 = New System.Windows.Forms.TextBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.TextBox51 = New System.Windows.Forms.TextBox()
        Me.txtHostName = New System.Windows.Forms.TextBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.pnUseStaticDNS = New System.Windows.Forms.Panel()
        Me.TextBox54 = New System.Windows.Forms.TextBox()
        Me.TextBox55 = New System.Windows.Forms.TextBox()
        Me.chkUseStaticDNS = New System.Windows.Forms.CheckBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.chkDHCPEnabled = New System.Windows.Forms.CheckBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.pnDHCPDisabled = New System.Windows.Forms.Panel()
        Me.TextBox56 = New System.Windows.Forms.TextBox()
        Me.TextBox57 = New System.Windows.Forms.TextBox()
        Me.TextBox58 = New System.Windows.Forms.TextBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.TextBox47 = New System.Windows.Forms.TextBox()
        Me.TextBox48 = New System.Windows.Forms.TextBox()
        Me.TextBox52 = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tpDataTag = New System.Windows.Forms.TabPage()
        Me.dgvDataTag = New System.Windows.Forms.DataGridView()
        Me.dgcSelected = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTagNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTagName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcUnit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcStationNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRegType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.dgcRegAddr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDataType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.dgcTag_DataSwap = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.dgcInputMin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcInputMax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcOutputMin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcOutputMax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcLastValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcLastUpdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTagLastStatus = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnHideCol = New System.Windows.Forms.Button()
        Me.btnTagDelete = New System.Windows.Forms.Button()
        Me.lblMaxTags = New System.Windows.Forms.Label()
        Me.chkTagSelectAll = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnClearAllTags = New System.Windows.Forms.Button()
        Me.btnNewMultiTags = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnModTask = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtAutoReadDataTagSec = New System.Windows.Forms.TextBox()
        Me.chkAutoReadDatatag = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnReadTag = New System.Windows.Forms.Button()
        Me.btnUpdateTagMode = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.pnPg = New System.Windows.Forms.Panel()
        Me.lblPg = New System.Windows.Forms.Label()
        Me.pgBar = New System.Windows.Forms.ProgressBar()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnConnect = New System.Windows.Forms.Button()
        Me.btnDisconnect = New System.Windows.Forms.Button()
        Me.btnWriteConfig = New System.Windows.Forms.Button()
        Me.btnSetRTC = New System.Windows.Forms.Button()
        Me.btnReadConfig = New System.Windows.Forms.Button()
        Me.btnRebootHW = New System.Windows.Forms.Button()
        Me.mnu = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.smuNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.smuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.smuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.smuSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.smuClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.smuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScriptToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmReadDatatag = New System.Windows.Forms.Timer(Me.components)
        Me.tmAutoRefreshWSV = New System.Windows.Forms.Timer(Me.components)
        Me.tmAutoRefreshWSVLED = New System.Windows.Forms.Timer(Me.components)
        Me.tb.SuspendLayout()
        Me.tpSysStatus.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.bscSystemStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.tpSysConfig.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.bscSystemConfig, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.bscModConfig, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        Me.pnScheduleMode.SuspendLayout()
        Me.pnContinuousMode.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.pnUseStaticDNS.SuspendLayout()
        Me.pnDHCPDisabled.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.tpDataTag.SuspendLayout()
        CType(Me.dgvDataTag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.pnPg.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.mnu.SuspendLayout()
        Me.SuspendLayout()
        '
        'tb
        '
        Me.tb.Controls.Add(Me.tpSysStatus)
        Me.tb.Controls.Add(Me.tpSysConfig)
        Me.tb.Controls.Add(Me.tpDataTag)
        Me.tb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb.Location = New System.Drawing.Point(0, 68)
        Me.tb.Name = "tb"
        Me.tb.Padding = New System.Drawing.Point(6, 6)
        Me.tb.SelectedIndex = 0
        Me.tb.Size = New System.Drawing.Size(804, 576)
        Me.tb.TabIndex = 0
        '
        'tpSysStatus
        '
        Me.tpSysStatus.Controls.Add(Me.Panel11)
        Me.tpSysStatus.Controls.Add(Me.Panel6)
        Me.tpSysStatus.Location = New System.Drawing.Point(4, 28)
        Me.tpSysStatus.Name = "tpSysStatus"
        Me.tpSysStatus.Size = New System.Drawing.Size(796, 544)
        Me.tpSysStatus.TabIndex = 5
        Me.tpSysStatus.Text = "System Status"
        Me.tpSysStatus.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel11.Controls.Add(Me.GroupBox4)
        Me.Panel11.Controls.Add(Me.GroupBox3)
        Me.Panel11.Controls.Add(Me.GroupBox6)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Location = New System.Drawing.Point(0, 32)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(796, 512)
        Me.Panel11.TabIndex = 1
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TextBox30)
        Me.GroupBox4.Controls.Add(Me.Label69)
        Me.GroupBox4.Controls.Add(Me.Label64)
        Me.GroupBox4.Controls.Add(Me.Label68)
        Me.GroupBox4.Controls.Add(Me.TextBox31)
        Me.GroupBox4.Controls.Add(Me.Label67)
        Me.GroupBox4.Controls.Add(Me.TextBox38)
        Me.GroupBox4.Controls.Add(Me.Label66)
        Me.GroupBox4.Controls.Add(Me.TextBox42)
        Me.GroupBox4.Controls.Add(Me.Label65)
        Me.GroupBox4.Controls.Add(Me.TextBox39)
        Me.GroupBox4.Controls.Add(Me.TextBox41)
        Me.GroupBox4.Controls.Add(Me.Label70)
        Me.GroupBox4.Controls.Add(Me.TextBox40)
        Me.GroupBox4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(6, 174)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(332, 330)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Network Status"
        '
        'TextBox30
        '
        Me.TextBox30.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscSystemStatus, "IP4SubnetMask", True))
        Me.TextBox30.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TextBox30.Location = New System.Drawing.Point(166, 70)
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.ReadOnly = True
        Me.TextBox30.Size = New System.Drawing.Size(144, 22)
        Me.TextBox30.TabIndex = 18
        '
        'bscSystemStatus
        '
        '
        'Label69
        '
        Me.Label69.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label69.Location = New System.Drawing.Point(16, 25)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(118, 18)
        Me.Label69.TabIndex = 13
        Me.Label69.Text = "MAC Address"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label64
        '
        Me.Label64.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label64.Location = New System.Drawing.Point(16, 72)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(118, 18)
        Me.Label64.TabIndex = 17
        Me.Label64.Text = "Subnet Mask"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label68
        '
        Me.Label68.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label68.Location = New System.Drawing.Point(16, 48)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(118, 18)
        Me.Label68.TabIndex = 15
        Me.Label68.Text = "IP Address"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox31
        '
        Me.TextBox31.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscSystemStatus, "IP4DnsSecondary", True))
        Me.TextBox31.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TextBox31.Location = New System.Drawing.Point(166, 140)
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.ReadOnly = True
        Me.TextBox31.Size = New System.Drawing.Size(144, 22)
        Me.TextBox31.TabIndex = 24
        '
        'Label67
        '
        Me.Label67.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label67.Location = New System.Drawing.Point(16, 95)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(118, 18)
        Me.Label67.TabIndex = 19
        Me.Label67.Text = "Default Gateway"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox38
        '
        Me.TextBox38.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscSystemStatus, "IP4DnsPrimary", True))
        Me.TextBox38.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TextBox38.Location = New System.Drawing.Point(166, 117)
        Me.TextBox38.Name = "TextBox38"
        Me.TextBox38.ReadOnly = True
        Me.TextBox38.Size = New System.Drawing.Size(144, 22)
        Me.TextBox38.TabIndex = 22
        '
        'Label66
        '
        Me.Label66.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label66.Location = New System.Drawing.Point(16, 118)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(118, 18)
        Me.Label66.TabIndex = 21
        Me.Label66.Text = "Primary DNS"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox42
        '
        Me.TextBox42.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscSystemStatus, "Lastconnectiontime", True))
        Me.TextBox42.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TextBox42.Location = New System.Drawing.Point(166, 176)
        Me.TextBox42.Name = "TextBox42"
        Me.TextBox42.ReadOnly = True
        Me.TextBox42.Size = New System.Drawing.Size(146, 22)
        Me.TextBox42.TabIndex = 1
        Me.TextBox42.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label65
        '
        Me.Label65.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label65.Location = New System.Drawing.Point(16, 141)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(118, 18)
        Me.Label65.TabIndex = 23
        Me.Label65.Text = "Secondary DNS"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox39
        '
        Me.TextBox39.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscSystemStatus, "IP4DefaultGateway", True))
        Me.TextBox39.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TextBox39.Location = New System.Drawing.Point(166, 94)
        Me.TextBox39.Name = "TextBox39"
        Me.TextBox39.ReadOnly = True
        Me.TextBox39.Size = New System.Drawing.Size(144, 22)
        Me.TextBox39.TabIndex = 20
        '
        'TextBox41
        '
        Me.TextBox41.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscSystemStatus, "MacAddr", True))
        Me.TextBox41.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TextBox41.Location = New System.Drawing.Point(166, 24)
        Me.TextBox41.Name = "TextBox41"
        Me.TextBox41.ReadOnly = True
        Me.TextBox41.Size = New System.Drawing.Size(144, 22)
        Me.TextBox41.TabIndex = 14
        '
        'Label70
        '
        Me.Label70.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label70.Location = New System.Drawing.Point(16, 177)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(126, 18)
        Me.Label70.TabIndex = 0
        Me.Label70.Text = "System Startup Time"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox40
        '
        Me.TextBox40.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscSystemStatus, "IP4Address", True))
        Me.TextBox40.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TextBox40.Location = New System.Drawing.Point(166, 47)
        Me.TextBox40.Name = "TextBox40"
        Me.TextBox40.ReadOnly = True
        Me.TextBox40.Size = New System.Drawing.Size(144, 22)
        Me.TextBox40.TabIndex = 16
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblAutoRefreshWSVLED)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.txtAutoRefreshWSV)
        Me.GroupBox3.Controls.Add(Me.chkAutoRefreshWSV)
        Me.GroupBox3.Controls.Add(Me.btnAutoRefreshWSV)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.lblResp)
        Me.GroupBox3.Controls.Add(Me.lblLastStatus)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox3.Location = New System.Drawing.Point(348, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(440, 492)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "WisServ Communication Status"
        '
        'lblAutoRefreshWSVLED
        '
        Me.lblAutoRefreshWSVLED.BackColor = System.Drawing.Color.LightGray
        Me.lblAutoRefreshWSVLED.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAutoRefreshWSVLED.Location = New System.Drawing.Point(278, 375)
        Me.lblAutoRefreshWSVLED.Name = "lblAutoRefreshWSVLED"
        Me.lblAutoRefreshWSVLED.Size = New System.Drawing.Size(33, 17)
        Me.lblAutoRefreshWSVLED.TabIndex = 35
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label29.Location = New System.Drawing.Point(230, 373)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(51, 18)
        Me.Label29.TabIndex = 34
        Me.Label29.Text = "Sec."
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAutoRefreshWSV
        '
        Me.txtAutoRefreshWSV.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtAutoRefreshWSV.Location = New System.Drawing.Point(161, 371)
        Me.txtAutoRefreshWSV.Name = "txtAutoRefreshWSV"
        Me.txtAutoRefreshWSV.Size = New System.Drawing.Size(63, 22)
        Me.txtAutoRefreshWSV.TabIndex = 33
        Me.txtAutoRefreshWSV.Text = "0"
        '
        'chkAutoRefreshWSV
        '
        Me.chkAutoRefreshWSV.AutoSize = True
        Me.chkAutoRefreshWSV.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.chkAutoRefreshWSV.Location = New System.Drawing.Point(21, 373)
        Me.chkAutoRefreshWSV.Name = "chkAutoRefreshWSV"
        Me.chkAutoRefreshWSV.Size = New System.Drawing.Size(132, 18)
        Me.chkAutoRefreshWSV.TabIndex = 32
        Me.chkAutoRefreshWSV.Text = "Auto Refresh Every"
        Me.chkAutoRefreshWSV.UseVisualStyleBackColor = True
        '
        'btnAutoRefreshWSV
        '
        Me.btnAutoRefreshWSV.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnAutoRefreshWSV.Location = New System.Drawing.Point(22, 408)
        Me.btnAutoRefreshWSV.Name = "btnAutoRefreshWSV"
        Me.btnAutoRefreshWSV.Size = New System.Drawing.Size(84, 26)
        Me.btnAutoRefreshWSV.TabIndex = 31
        Me.btnAutoRefreshWSV.Text = "Refresh"
        Me.btnAutoRefreshWSV.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label28.Location = New System.Drawing.Point(19, 82)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(142, 18)
        Me.Label28.TabIndex = 30
        Me.Label28.Text = "Response"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblResp
        '
        Me.lblResp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblResp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResp.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblResp.Location = New System.Drawing.Point(21, 104)
        Me.lblResp.Name = "lblResp"
        Me.lblResp.Size = New System.Drawing.Size(399, 243)
        Me.lblResp.TabIndex = 29
        '
        'lblLastStatus
        '
        Me.lblLastStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLastStatus.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblLastStatus.Location = New System.Drawing.Point(21, 48)
        Me.lblLastStatus.Name = "lblLastStatus"
        Me.lblLastStatus.Size = New System.Drawing.Size(399, 22)
        Me.lblLastStatus.TabIndex = 28
        Me.lblLastStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label27.Location = New System.Drawing.Point(19, 28)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(142, 18)
        Me.Label27.TabIndex = 27
        Me.Label27.Text = "Last Status"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.TextBox32)
        Me.GroupBox6.Controls.Add(Me.TextBox33)
        Me.GroupBox6.Controls.Add(Me.TextBox34)
        Me.GroupBox6.Controls.Add(Me.TextBox35)
        Me.GroupBox6.Controls.Add(Me.TextBox36)
        Me.GroupBox6.Controls.Add(Me.TextBox37)
        Me.GroupBox6.Controls.Add(Me.Label58)
        Me.GroupBox6.Controls.Add(Me.Label59)
        Me.GroupBox6.Controls.Add(Me.Label60)
        Me.GroupBox6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(6, 12)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(336, 144)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Hardware Information"
        '
        'TextBox32
        '
        Me.TextBox32.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox32.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscSystemStatus, "PCBVersion", True))
        Me.TextBox32.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TextBox32.Location = New System.Drawing.Point(264, 42)
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.ReadOnly = True
        Me.TextBox32.Size = New System.Drawing.Size(52, 22)
        Me.TextBox32.TabIndex = 7
        '
        'TextBox33
        '
        Me.TextBox33.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox33.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscSystemStatus, "FirmwareMinor", True))
        Me.TextBox33.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TextBox33.Location = New System.Drawing.Point(212, 42)
        Me.TextBox33.Name = "TextBox33"
        Me.TextBox33.ReadOnly = True
        Me.TextBox33.Size = New System.Drawing.Size(50, 22)
        Me.TextBox33.TabIndex = 6
        '
        'TextBox34
        '
        Me.TextBox34.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox34.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscSystemStatus, "FirmwareMajor", True))
        Me.TextBox34.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TextBox34.Location = New System.Drawing.Point(160, 42)
        Me.TextBox34.Name = "TextBox34"
        Me.TextBox34.ReadOnly = True
        Me.TextBox34.Size = New System.Drawing.Size(50, 22)
        Me.TextBox34.TabIndex = 5
        '
        'TextBox35
        '
        Me.TextBox35.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox35.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscSystemStatus, "FirmwareRelease", True))
        Me.TextBox35.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TextBox35.Location = New System.Drawing.Point(108, 42)
        Me.TextBox35.Name = "TextBox35"
        Me.TextBox35.ReadOnly = True
        Me.TextBox35.Size = New System.Drawing.Size(50, 22)
        Me.TextBox35.TabIndex = 8
        '
        'TextBox36
        '
        Me.TextBox36.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox36.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscSystemStatus, "SerialNumber", True))
        Me.TextBox36.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TextBox36.Location = New System.Drawing.Point(108, 90)
        Me.TextBox36.Name = "TextBox36"
        Me.TextBox36.ReadOnly = True
        Me.TextBox36.Size = New System.Drawing.Size(208, 22)
        Me.TextBox36.TabIndex = 12
        Me.TextBox36.Visible = False
        '
        'TextBox37
        '
        Me.TextBox37.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox37.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscSystemStatus, "ModelID", True))
        Me.TextBox37.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TextBox37.Location = New System.Drawing.Point(108, 66)
        Me.TextBox37.Name = "TextBox37"
        Me.TextBox37.ReadOnly = True
        Me.TextBox37.Size = New System.Drawing.Size(208, 22)
        Me.TextBox37.TabIndex = 10
        '
        'Label58
        '
        Me.Label58.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label58.Location = New System.Drawing.Point(20, 44)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(82, 18)
        Me.Label58.TabIndex = 4
        Me.Label58.Text = "Version"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label59
        '
        Me.Label59.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label59.Location = New System.Drawing.Point(20, 68)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(82, 18)
        Me.Label59.TabIndex = 9
        Me.Label59.Text = "Serial Number"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label60
        '
        Me.Label60.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label60.Location = New System.Drawing.Point(20, 92)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(82, 18)
        Me.Label60.TabIndex = 11
        Me.Label60.Text = "Serial No."
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label60.Visible = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.SkyBlue
        Me.Panel6.Controls.Add(Me.Label6)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.ForeColor = System.Drawing.Color.Black
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(796, 32)
        Me.Panel6.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 12.0!, CType(((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic) _
                    Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 19)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "System Status"
        '
        'tpSysConfig
        '
        Me.tpSysConfig.Controls.Add(Me.Panel12)
        Me.tpSysConfig.Controls.Add(Me.Panel7)
        Me.tpSysConfig.Location = New System.Drawing.Point(4, 28)
        Me.tpSysConfig.Name = "tpSysConfig"
        Me.tpSysConfig.Size = New System.Drawing.Size(796, 544)
        Me.tpSysConfig.TabIndex = 6
        Me.tpSysConfig.Text = "System Config"
        Me.tpSysConfig.UseVisualStyleBackColor = True
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel12.Controls.Add(Me.GroupBox2)
        Me.Panel12.Controls.Add(Me.GroupBox1)
        Me.Panel12.Controls.Add(Me.GroupBox11)
        Me.Panel12.Controls.Add(Me.GroupBox10)
        Me.Panel12.Controls.Add(Me.GroupBox8)
        Me.Panel12.Controls.Add(Me.TextBox47)
        Me.Panel12.Controls.Add(Me.TextBox48)
        Me.Panel12.Controls.Add(Me.TextBox52)
        Me.Panel12.Controls.Add(Me.Label76)
        Me.Panel12.Controls.Add(Me.Label77)
        Me.Panel12.Controls.Add(Me.Label89)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel12.Location = New System.Drawing.Point(0, 32)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(796, 512)
        Me.Panel12.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.txtWriteBackInterval)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.chkWriteBackEnable)
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox2.Location = New System.Drawing.Point(456, 252)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(312, 94)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Modbus Write To Slave"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label21.Location = New System.Drawing.Point(268, 58)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(29, 14)
        Me.Label21.TabIndex = 3
        Me.Label21.Text = "sec."
        '
        'txtWriteBackInterval
        '
        Me.txtWriteBackInterval.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscSystemConfig, "WriteBackInterval", True))
        Me.txtWriteBackInterval.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtWriteBackInterval.Location = New System.Drawing.Point(176, 55)
        Me.txtWriteBackInterval.MaxLength = 5
        Me.txtWriteBackInterval.Name = "txtWriteBackInterval"
        Me.txtWriteBackInterval.Size = New System.Drawing.Size(86, 22)
        Me.txtWriteBackInterval.TabIndex = 2
        '
        'bscSystemConfig
        '
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label20.Location = New System.Drawing.Point(13, 58)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(157, 14)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "Check Write Request Every"
        '
        'chkWriteBackEnable
        '
        Me.chkWriteBackEnable.AutoSize = True
        Me.chkWriteBackEnable.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.chkWriteBackEnable.Location = New System.Drawing.Point(16, 26)
        Me.chkWriteBackEnable.Name = "chkWriteBackEnable"
        Me.chkWriteBackEnable.Size = New System.Drawing.Size(62, 18)
        Me.chkWriteBackEnable.TabIndex = 0
        Me.chkWriteBackEnable.Text = "Enable"
        Me.chkWriteBackEnable.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.txtTaskDelayMs)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.cboStopBits)
        Me.GroupBox1.Controls.Add(Me.cboParityBit)
        Me.GroupBox1.Controls.Add(Me.cboDataBits)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.cboBaudRate)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.cboModbusProtocol)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.cboModbusInf)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 352)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(760, 152)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Modbus Scanner"
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label23.Location = New System.Drawing.Point(588, 105)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(39, 20)
        Me.Label23.TabIndex = 16
        Me.Label23.Text = "ms"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label22.Location = New System.Drawing.Point(250, 105)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(39, 20)
        Me.Label22.TabIndex = 15
        Me.Label22.Text = "ms"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox2
        '
        Me.TextBox2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscModConfig, "ModbusTimeoutMs", True))
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(506, 105)
        Me.TextBox2.MaxLength = 4
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(76, 22)
        Me.TextBox2.TabIndex = 14
        '
        'bscModConfig
        '
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label19.Location = New System.Drawing.Point(355, 106)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(145, 18)
        Me.Label19.TabIndex = 13
        Me.Label19.Text = "Slave Response Timeout"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTaskDelayMs
        '
        Me.txtTaskDelayMs.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscModConfig, "DelayBetweenTaskMs", True))
        Me.txtTaskDelayMs.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtTaskDelayMs.Location = New System.Drawing.Point(168, 105)
        Me.txtTaskDelayMs.MaxLength = 4
        Me.txtTaskDelayMs.Name = "txtTaskDelayMs"
        Me.txtTaskDelayMs.Size = New System.Drawing.Size(76, 22)
        Me.txtTaskDelayMs.TabIndex = 14
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label18.Location = New System.Drawing.Point(17, 105)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(123, 20)
        Me.Label18.TabIndex = 13
        Me.Label18.Text = "Delay Between Task"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboStopBits
        '
        Me.cboStopBits.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.bscModConfig, "StopBit", True))
        Me.cboStopBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStopBits.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cboStopBits.FormattingEnabled = True
        Me.cboStopBits.Location = New System.Drawing.Point(613, 68)
        Me.cboStopBits.Name = "cboStopBits"
        Me.cboStopBits.Size = New System.Drawing.Size(64, 22)
        Me.cboStopBits.TabIndex = 12
        '
        'cboParityBit
        '
        Me.cboParityBit.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.bscModConfig, "ParityBit", True))
        Me.cboParityBit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboParityBit.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cboParityBit.FormattingEnabled = True
        Me.cboParityBit.Location = New System.Drawing.Point(543, 68)
        Me.cboParityBit.Name = "cboParityBit"
        Me.cboParityBit.Size = New System.Drawing.Size(64, 22)
        Me.cboParityBit.TabIndex = 10
        '
        'cboDataBits
        '
        Me.cboDataBits.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.bscModConfig, "DataBit", True))
        Me.cboDataBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDataBits.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cboDataBits.FormattingEnabled = True
        Me.cboDataBits.Location = New System.Drawing.Point(473, 68)
        Me.cboDataBits.Name = "cboDataBits"
        Me.cboDataBits.Size = New System.Drawing.Size(64, 22)
        Me.cboDataBits.TabIndex = 8
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label16.Location = New System.Drawing.Point(543, 50)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 16)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "Parity bit"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label15.Location = New System.Drawing.Point(473, 50)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 16)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "Data bits"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboBaudRate
        '
        Me.cboBaudRate.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.bscModConfig, "BaudRate", True))
        Me.cboBaudRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBaudRate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cboBaudRate.FormattingEnabled = True
        Me.cboBaudRate.Location = New System.Drawing.Point(355, 68)
        Me.cboBaudRate.Name = "cboBaudRate"
        Me.cboBaudRate.Size = New System.Drawing.Size(112, 22)
        Me.cboBaudRate.TabIndex = 6
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label14.Location = New System.Drawing.Point(355, 50)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(112, 16)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "Baud Rate"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label17.Location = New System.Drawing.Point(613, 50)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(64, 16)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "Stop bits"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboModbusProtocol
        '
        Me.cboModbusProtocol.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.bscModConfig, "SerialProtocol", True))
        Me.cboModbusProtocol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboModbusProtocol.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cboModbusProtocol.FormattingEnabled = True
        Me.cboModbusProtocol.Location = New System.Drawing.Point(168, 33)
        Me.cboModbusProtocol.Name = "cboModbusProtocol"
        Me.cboModbusProtocol.Size = New System.Drawing.Size(146, 22)
        Me.cboModbusProtocol.TabIndex = 4
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label12.Location = New System.Drawing.Point(17, 34)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(106, 18)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "Serial Protocol"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label13.Location = New System.Drawing.Point(17, 69)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(106, 18)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Serial Interface"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboModbusInf
        '
        Me.cboModbusInf.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.bscModConfig, "SerialInterfaceMode", True))
        Me.cboModbusInf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboModbusInf.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cboModbusInf.FormattingEnabled = True
        Me.cboModbusInf.Location = New System.Drawing.Point(168, 68)
        Me.cboModbusInf.Name = "cboModbusInf"
        Me.cboModbusInf.Size = New System.Drawing.Size(146, 22)
        Me.cboModbusInf.TabIndex = 2
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.cboDataTransMode)
        Me.GroupBox11.Controls.Add(Me.cboLogging)
        Me.GroupBox11.Controls.Add(Me.pnScheduleMode)
        Me.GroupBox11.Controls.Add(Me.Label80)
        Me.GroupBox11.Controls.Add(Me.pnContinuousMode)
        Me.GroupBox11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GroupBox11.Location = New System.Drawing.Point(8, 252)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(442, 94)
        Me.GroupBox11.TabIndex = 8
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Data Transfer"
        '
        'cboDataTransMode
        '
        Me.cboDataTransMode.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.bscSystemConfig, "DataTransferMode", True))
        Me.cboDataTransMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDataTransMode.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cboDataTransMode.FormattingEnabled = True
        Me.cboDataTransMode.Location = New System.Drawing.Point(364, 14)
        Me.cboDataTransMode.Name = "cboDataTransMode"
        Me.cboDataTransMode.Size = New System.Drawing.Size(38, 22)
        Me.cboDataTransMode.TabIndex = 1
        Me.cboDataTransMode.Visible = False
        '
        'cboLogging
        '
        Me.cboLogging.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.bscSystemConfig, "LoggingEnable", True))
        Me.cboLogging.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLogging.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cboLogging.FormattingEnabled = True
        Me.cboLogging.Location = New System.Drawing.Point(109, 20)
        Me.cboLogging.Name = "cboLogging"
        Me.cboLogging.Size = New System.Drawing.Size(165, 22)
        Me.cboLogging.TabIndex = 9
        '
        'pnScheduleMode
        '
        Me.pnScheduleMode.Controls.Add(Me.CheckBox7)
        Me.pnScheduleMode.Controls.Add(Me.CheckBox6)
        Me.pnScheduleMode.Controls.Add(Me.CheckBox5)
        Me.pnScheduleMode.Controls.Add(Me.CheckBox4)
        Me.pnScheduleMode.Controls.Add(Me.CheckBox3)
        Me.pnScheduleMode.Controls.Add(Me.CheckBox2)
        Me.pnScheduleMode.Controls.Add(Me.CheckBox1)
        Me.pnScheduleMode.Controls.Add(Me.DateTimePicker1)
        Me.pnScheduleMode.Controls.Add(Me.DateTimePicker4)
        Me.pnScheduleMode.Controls.Add(Me.Label91)
        Me.pnScheduleMode.Controls.Add(Me.Label92)
        Me.pnScheduleMode.Controls.Add(Me.Label93)
        Me.pnScheduleMode.Location = New System.Drawing.Point(408, 13)
        Me.pnScheduleMode.Name = "pnScheduleMode"
        Me.pnScheduleMode.Size = New System.Drawing.Size(25, 52)
        Me.pnScheduleMode.TabIndex = 17
        Me.pnScheduleMode.Visible = False
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.bscSystemConfig, "WD_Saturday", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.CheckBox7.Location = New System.Drawing.Point(494, 30)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(48, 18)
        Me.CheckBox7.TabIndex = 11
        Me.CheckBox7.Text = "Sat."
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.bscSystemConfig, "WD_Friday", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.CheckBox6.Location = New System.Drawing.Point(437, 30)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(42, 18)
        Me.CheckBox6.TabIndex = 10
        Me.CheckBox6.Text = "Fri."
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.bscSystemConfig, "WD_Thursday", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.CheckBox5.Location = New System.Drawing.Point(380, 30)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(52, 18)
        Me.CheckBox5.TabIndex = 9
        Me.CheckBox5.Text = "Thu."
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.bscSystemConfig, "WD_Wednesday", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.CheckBox4.Location = New System.Drawing.Point(323, 30)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(56, 18)
        Me.CheckBox4.TabIndex = 8
        Me.CheckBox4.Text = "Wed."
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.bscSystemConfig, "WD_Tuesday", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.CheckBox3.Location = New System.Drawing.Point(266, 30)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(52, 18)
        Me.CheckBox3.TabIndex = 7
        Me.CheckBox3.Text = "Tue."
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.bscSystemConfig, "WD_Monday", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.CheckBox2.Location = New System.Drawing.Point(209, 30)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(53, 18)
        Me.CheckBox2.TabIndex = 6
        Me.CheckBox2.Text = "Mon."
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.bscSystemConfig, "WD_Sunday", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(152, 30)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(51, 18)
        Me.CheckBox1.TabIndex = 5
        Me.CheckBox1.Text = "Sun."
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "yyyy-MM-dd  HH:mm"
        Me.DateTimePicker1.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.bscSystemConfig, "ScheduleStop", True))
        Me.DateTimePicker1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(356, 2)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(150, 22)
        Me.DateTimePicker1.TabIndex = 3
        '
        'DateTimePicker4
        '
        Me.DateTimePicker4.CustomFormat = "yyyy-MM-dd  HH:mm"
        Me.DateTimePicker4.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.bscSystemConfig, "ScheduleStart", True))
        Me.DateTimePicker4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.DateTimePicker4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker4.Location = New System.Drawing.Point(150, 2)
        Me.DateTimePicker4.Name = "DateTimePicker4"
        Me.DateTimePicker4.Size = New System.Drawing.Size(150, 22)
        Me.DateTimePicker4.TabIndex = 1
        '
        'Label91
        '
        Me.Label91.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label91.Location = New System.Drawing.Point(4, 27)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(128, 18)
        Me.Label91.TabIndex = 4
        Me.Label91.Text = "Schedule work day"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label92
        '
        Me.Label92.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label92.Location = New System.Drawing.Point(308, 2)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(40, 22)
        Me.Label92.TabIndex = 2
        Me.Label92.Text = "Stop"
        Me.Label92.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label93
        '
        Me.Label93.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label93.Location = New System.Drawing.Point(4, 2)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(128, 22)
        Me.Label93.TabIndex = 0
        Me.Label93.Text = "Schedule Start"
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label80
        '
        Me.Label80.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label80.Location = New System.Drawing.Point(22, 19)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(70, 22)
        Me.Label80.TabIndex = 8
        Me.Label80.Text = "Mode"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnContinuousMode
        '
        Me.pnContinuousMode.Controls.Add(Me.Label10)
        Me.pnContinuousMode.Controls.Add(Me.Label9)
        Me.pnContinuousMode.Controls.Add(Me.Label11)
        Me.pnContinuousMode.Controls.Add(Me.Label8)
        Me.pnContinuousMode.Controls.Add(Me.txtIntervalSecs)
        Me.pnContinuousMode.Controls.Add(Me.txtIntervalMins)
        Me.pnContinuousMode.Controls.Add(Me.txtIntervalDays)
        Me.pnContinuousMode.Controls.Add(Me.txtIntervalHrs)
        Me.pnContinuousMode.Controls.Add(Me.Label94)
        Me.pnContinuousMode.Location = New System.Drawing.Point(16, 42)
        Me.pnContinuousMode.Name = "pnContinuousMode"
        Me.pnContinuousMode.Size = New System.Drawing.Size(335, 52)
        Me.pnContinuousMode.TabIndex = 16
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label10.Location = New System.Drawing.Point(275, 5)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 14)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "seconds"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label9.Location = New System.Drawing.Point(214, 5)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 14)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "minutes"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label11.Location = New System.Drawing.Point(95, 5)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 14)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "days"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label8.Location = New System.Drawing.Point(156, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 14)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "hours"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtIntervalSecs
        '
        Me.txtIntervalSecs.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscSystemConfig, "IntervalTime_Secs", True))
        Me.txtIntervalSecs.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtIntervalSecs.Location = New System.Drawing.Point(278, 22)
        Me.txtIntervalSecs.MaxLength = 2
        Me.txtIntervalSecs.Name = "txtIntervalSecs"
        Me.txtIntervalSecs.Size = New System.Drawing.Size(38, 22)
        Me.txtIntervalSecs.TabIndex = 7
        Me.txtIntervalSecs.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIntervalMins
        '
        Me.txtIntervalMins.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscSystemConfig, "IntervalTime_Mins", True))
        Me.txtIntervalMins.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtIntervalMins.Location = New System.Drawing.Point(218, 22)
        Me.txtIntervalMins.MaxLength = 2
        Me.txtIntervalMins.Name = "txtIntervalMins"
        Me.txtIntervalMins.Size = New System.Drawing.Size(38, 22)
        Me.txtIntervalMins.TabIndex = 5
        Me.txtIntervalMins.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIntervalDays
        '
        Me.txtIntervalDays.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscSystemConfig, "IntervalTime_Days", True))
        Me.txtIntervalDays.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtIntervalDays.Location = New System.Drawing.Point(98, 22)
        Me.txtIntervalDays.MaxLength = 2
        Me.txtIntervalDays.Name = "txtIntervalDays"
        Me.txtIntervalDays.Size = New System.Drawing.Size(38, 22)
        Me.txtIntervalDays.TabIndex = 1
        Me.txtIntervalDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIntervalHrs
        '
        Me.txtIntervalHrs.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscSystemConfig, "IntervalTime_Hours", True))
        Me.txtIntervalHrs.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtIntervalHrs.Location = New System.Drawing.Point(158, 22)
        Me.txtIntervalHrs.MaxLength = 2
        Me.txtIntervalHrs.Name = "txtIntervalHrs"
        Me.txtIntervalHrs.Size = New System.Drawing.Size(38, 22)
        Me.txtIntervalHrs.TabIndex = 3
        Me.txtIntervalHrs.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label94
        '
        Me.Label94.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label94.Location = New System.Drawing.Point(4, 23)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(88, 18)
        Me.Label94.TabIndex = 0
        Me.Label94.Text = "Interval Time"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label24)
        Me.GroupBox10.Controls.Add(Me.chkCreateLogName)
        Me.GroupBox10.Controls.Add(Me.TextBox1)
        Me.GroupBox10.Controls.Add(Me.Label26)
        Me.GroupBox10.Controls.Add(Me.Label2)
        Me.GroupBox10.Controls.Add(Me.Label25)
        Me.GroupBox10.Controls.Add(Me.TextBox49)
        Me.GroupBox10.Controls.Add(Me.Label78)
        Me.GroupBox10.Controls.Add(Me.TextBox51)
        Me.GroupBox10.Controls.Add(Me.txtHostName)
        Me.GroupBox10.Controls.Add(Me.Label82)
        Me.GroupBox10.Controls.Add(Me.Label90)
        Me.GroupBox10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GroupBox10.Location = New System.Drawing.Point(8, 58)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(442, 188)
        Me.GroupBox10.TabIndex = 6
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Web Host"
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label24.Location = New System.Drawing.Point(20, 157)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(118, 22)
        Me.Label24.TabIndex = 24
        Me.Label24.Text = "Log Table Name"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkCreateLogName
        '
        Me.chkCreateLogName.AutoSize = True
        Me.chkCreateLogName.Checked = True
        Me.chkCreateLogName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCreateLogName.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.chkCreateLogName.Location = New System.Drawing.Point(20, 134)
        Me.chkCreateLogName.Name = "chkCreateLogName"
        Me.chkCreateLogName.Size = New System.Drawing.Size(221, 18)
        Me.chkCreateLogName.TabIndex = 23
        Me.chkCreateLogName.Text = "Create log table name automatically"
        Me.chkCreateLogName.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscSystemConfig, "HostTableName", True))
        Me.TextBox1.Enabled = False
        Me.TextBox1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(151, 157)
        Me.TextBox1.MaxLength = 32
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(262, 22)
        Me.TextBox1.TabIndex = 21
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.Label26.Location = New System.Drawing.Point(241, 132)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(148, 22)
        Me.Label26.TabIndex = 22
        Me.Label26.Text = "( * Recommended )"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.Label2.Location = New System.Drawing.Point(156, 98)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(176, 19)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "* Default = wisserv/command.php"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.Label25.Location = New System.Drawing.Point(234, 55)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(100, 19)
        Me.Label25.TabIndex = 7
        Me.Label25.Text = "* Default = 80"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox49
        '
        Me.TextBox49.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscSystemConfig, "HostPort", True))
        Me.TextBox49.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TextBox49.Location = New System.Drawing.Point(154, 52)
        Me.TextBox49.MaxLength = 5
        Me.TextBox49.Name = "TextBox49"
        Me.TextBox49.Size = New System.Drawing.Size(74, 22)
        Me.TextBox49.TabIndex = 3
        '
        'Label78
        '
        Me.Label78.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label78.Location = New System.Drawing.Point(20, 52)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(75, 22)
        Me.Label78.TabIndex = 2
        Me.Label78.Text = "Port"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox51
        '
        Me.TextBox51.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscSystemConfig, "HostScriptFile", True))
        Me.TextBox51.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TextBox51.Location = New System.Drawing.Point(154, 77)
        Me.TextBox51.MaxLength = 96
        Me.TextBox51.Name = "TextBox51"
        Me.TextBox51.Size = New System.Drawing.Size(235, 22)
        Me.TextBox51.TabIndex = 5
        '
        'txtHostName
        '
        Me.txtHostName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscSystemConfig, "HostNameOrAddress", True))
        Me.txtHostName.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtHostName.Location = New System.Drawing.Point(154, 27)
        Me.txtHostName.MaxLength = 32
        Me.txtHostName.Name = "txtHostName"
        Me.txtHostName.Size = New System.Drawing.Size(146, 22)
        Me.txtHostName.TabIndex = 1
        '
        'Label82
        '
        Me.Label82.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label82.Location = New System.Drawing.Point(20, 77)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(126, 22)
        Me.Label82.TabIndex = 4
        Me.Label82.Text = "Command Script File"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label90
        '
        Me.Label90.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label90.Location = New System.Drawing.Point(20, 27)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(104, 22)
        Me.Label90.TabIndex = 0
        Me.Label90.Text = "IP/Host Name"
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.pnUseStaticDNS)
        Me.GroupBox8.Controls.Add(Me.chkUseStaticDNS)
        Me.GroupBox8.Controls.Add(Me.Label85)
        Me.GroupBox8.Controls.Add(Me.Label84)
        Me.GroupBox8.Controls.Add(Me.chkDHCPEnabled)
        Me.GroupBox8.Controls.Add(Me.Label86)
        Me.GroupBox8.Controls.Add(Me.pnDHCPDisabled)
        Me.GroupBox8.Controls.Add(Me.Label88)
        Me.GroupBox8.Controls.Add(Me.Label87)
        Me.GroupBox8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(456, 58)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(312, 188)
        Me.GroupBox8.TabIndex = 7
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "DHCP (*Reboot Required)"
        '
        'pnUseStaticDNS
        '
        Me.pnUseStaticDNS.Controls.Add(Me.TextBox54)
        Me.pnUseStaticDNS.Controls.Add(Me.TextBox55)
        Me.pnUseStaticDNS.Location = New System.Drawing.Point(164, 134)
        Me.pnUseStaticDNS.Name = "pnUseStaticDNS"
        Me.pnUseStaticDNS.Size = New System.Drawing.Size(130, 50)
        Me.pnUseStaticDNS.TabIndex = 15
        '
        'TextBox54
        '
        Me.TextBox54.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscSystemConfig, "IP4DnsSecondary", True))
        Me.TextBox54.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TextBox54.Location = New System.Drawing.Point(4, 25)
        Me.TextBox54.MaxLength = 15
        Me.TextBox54.Name = "TextBox54"
        Me.TextBox54.Size = New System.Drawing.Size(120, 22)
        Me.TextBox54.TabIndex = 9
        '
        'TextBox55
        '
        Me.TextBox55.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscSystemConfig, "IP4DnsPrimary", True))
        Me.TextBox55.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TextBox55.Location = New System.Drawing.Point(4, 2)
        Me.TextBox55.MaxLength = 15
        Me.TextBox55.Name = "TextBox55"
        Me.TextBox55.Size = New System.Drawing.Size(120, 22)
        Me.TextBox55.TabIndex = 7
        '
        'chkUseStaticDNS
        '
        Me.chkUseStaticDNS.AutoSize = True
        Me.chkUseStaticDNS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.chkUseStaticDNS.Location = New System.Drawing.Point(16, 120)
        Me.chkUseStaticDNS.Name = "chkUseStaticDNS"
        Me.chkUseStaticDNS.Size = New System.Drawing.Size(108, 18)
        Me.chkUseStaticDNS.TabIndex = 14
        Me.chkUseStaticDNS.Text = "Use Static DNS"
        Me.chkUseStaticDNS.UseVisualStyleBackColor = True
        '
        'Label85
        '
        Me.Label85.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label85.Location = New System.Drawing.Point(46, 140)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(118, 18)
        Me.Label85.TabIndex = 6
        Me.Label85.Text = "Primary DNS"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label84
        '
        Me.Label84.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label84.Location = New System.Drawing.Point(46, 163)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(118, 18)
        Me.Label84.TabIndex = 8
        Me.Label84.Text = "Secondary DNS"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkDHCPEnabled
        '
        Me.chkDHCPEnabled.AutoSize = True
        Me.chkDHCPEnabled.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.chkDHCPEnabled.Location = New System.Drawing.Point(16, 20)
        Me.chkDHCPEnabled.Name = "chkDHCPEnabled"
        Me.chkDHCPEnabled.Size = New System.Drawing.Size(103, 18)
        Me.chkDHCPEnabled.TabIndex = 13
        Me.chkDHCPEnabled.Text = "DHCP Enabled"
        Me.chkDHCPEnabled.UseVisualStyleBackColor = True
        '
        'Label86
        '
        Me.Label86.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label86.Location = New System.Drawing.Point(46, 88)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(118, 18)
        Me.Label86.TabIndex = 4
        Me.Label86.Text = "Default Gateway"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnDHCPDisabled
        '
        Me.pnDHCPDisabled.Controls.Add(Me.TextBox56)
        Me.pnDHCPDisabled.Controls.Add(Me.TextBox57)
        Me.pnDHCPDisabled.Controls.Add(Me.TextBox58)
        Me.pnDHCPDisabled.Location = New System.Drawing.Point(166, 40)
        Me.pnDHCPDisabled.Name = "pnDHCPDisabled"
        Me.pnDHCPDisabled.Size = New System.Drawing.Size(128, 70)
        Me.pnDHCPDisabled.TabIndex = 12
        '
        'TextBox56
        '
        Me.TextBox56.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscSystemConfig, "IP4DefaultGateway", True))
        Me.TextBox56.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TextBox56.Location = New System.Drawing.Point(4, 46)
        Me.TextBox56.MaxLength = 15
        Me.TextBox56.Name = "TextBox56"
        Me.TextBox56.Size = New System.Drawing.Size(120, 22)
        Me.TextBox56.TabIndex = 5
        '
        'TextBox57
        '
        Me.TextBox57.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscSystemConfig, "IP4SubnetMask", True))
        Me.TextBox57.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TextBox57.Location = New System.Drawing.Point(4, 23)
        Me.TextBox57.MaxLength = 15
        Me.TextBox57.Name = "TextBox57"
        Me.TextBox57.Size = New System.Drawing.Size(120, 22)
        Me.TextBox57.TabIndex = 3
        '
        'TextBox58
        '
        Me.TextBox58.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscSystemConfig, "IP4Address", True))
        Me.TextBox58.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TextBox58.Location = New System.Drawing.Point(4, 0)
        Me.TextBox58.MaxLength = 15
        Me.TextBox58.Name = "TextBox58"
        Me.TextBox58.Size = New System.Drawing.Size(120, 22)
        Me.TextBox58.TabIndex = 1
        '
        'Label88
        '
        Me.Label88.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label88.Location = New System.Drawing.Point(46, 42)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(118, 18)
        Me.Label88.TabIndex = 0
        Me.Label88.Text = "IP Address"
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label87
        '
        Me.Label87.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label87.Location = New System.Drawing.Point(46, 65)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(118, 18)
        Me.Label87.TabIndex = 2
        Me.Label87.Text = "Subnet Mask"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox47
        '
        Me.TextBox47.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscSystemConfig, "GroupName", True))
        Me.TextBox47.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TextBox47.Location = New System.Drawing.Point(244, 30)
        Me.TextBox47.MaxLength = 32
        Me.TextBox47.Name = "TextBox47"
        Me.TextBox47.Size = New System.Drawing.Size(242, 22)
        Me.TextBox47.TabIndex = 3
        '
        'TextBox48
        '
        Me.TextBox48.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscSystemConfig, "ModuleName", True))
        Me.TextBox48.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TextBox48.Location = New System.Drawing.Point(16, 30)
        Me.TextBox48.MaxLength = 32
        Me.TextBox48.Name = "TextBox48"
        Me.TextBox48.Size = New System.Drawing.Size(220, 22)
        Me.TextBox48.TabIndex = 1
        '
        'TextBox52
        '
        Me.TextBox52.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscSystemConfig, "GroupPassword", True))
        Me.TextBox52.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TextBox52.Location = New System.Drawing.Point(494, 30)
        Me.TextBox52.MaxLength = 32
        Me.TextBox52.Name = "TextBox52"
        Me.TextBox52.Size = New System.Drawing.Size(266, 22)
        Me.TextBox52.TabIndex = 5
        '
        'Label76
        '
        Me.Label76.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label76.Location = New System.Drawing.Point(242, 12)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(84, 18)
        Me.Label76.TabIndex = 2
        Me.Label76.Text = "Group Name"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label77
        '
        Me.Label77.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label77.Location = New System.Drawing.Point(14, 12)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(84, 18)
        Me.Label77.TabIndex = 0
        Me.Label77.Text = "Module Name"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label89
        '
        Me.Label89.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label89.Location = New System.Drawing.Point(494, 10)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(106, 18)
        Me.Label89.TabIndex = 4
        Me.Label89.Text = "Group Key"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.SkyBlue
        Me.Panel7.Controls.Add(Me.Label7)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.ForeColor = System.Drawing.Color.Black
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(796, 32)
        Me.Panel7.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 12.0!, CType(((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic) _
                    Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(125, 19)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "System Config"
        '
        'tpDataTag
        '
        Me.tpDataTag.Controls.Add(Me.dgvDataTag)
        Me.tpDataTag.Controls.Add(Me.Panel3)
        Me.tpDataTag.Controls.Add(Me.Panel2)
        Me.tpDataTag.Location = New System.Drawing.Point(4, 28)
        Me.tpDataTag.Name = "tpDataTag"
        Me.tpDataTag.Padding = New System.Windows.Forms.Padding(3)
        Me.tpDataTag.Size = New System.Drawing.Size(796, 544)
        Me.tpDataTag.TabIndex = 4
        Me.tpDataTag.Text = "Tags"
        Me.tpDataTag.UseVisualStyleBackColor = True
        '
        'dgvDataTag
        '
        Me.dgvDataTag.AllowUserToAddRows = False
        Me.dgvDataTag.AllowUserToDeleteRows = False
        Me.dgvDataTag.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcSelected, Me.Column1, Me.Column6, Me.dgcTagNo, Me.dgcTagName, Me.dgcUnit, Me.dgcStationNo, Me.dgcRegType, Me.dgcRegAddr, Me.dgcDataType, Me.dgcTag_DataSwap, Me.dgcInputMin, Me.dgcInputMax, Me.dgcOutputMin, Me.dgcOutputMax, Me.Column4, Me.dgcLastValue, Me.dgcLastUpdate, Me.dgcTagLastStatus, Me.Column5})
        Me.dgvDataTag.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDataTag.Location = New System.Drawing.Point(3, 68)
        Me.dgvDataTag.Name = "dgvDataTag"
        Me.dgvDataTag.Size = New System.Drawing.Size(790, 473)
        Me.dgvDataTag.TabIndex = 2
        '
        'dgcSelected
        '
        Me.dgcSelected.DataPropertyName = "IsSelected"
        Me.dgcSelected.FalseValue = "False"
        Me.dgcSelected.HeaderText = "Sel."
        Me.dgcSelected.Name = "dgcSelected"
        Me.dgcSelected.TrueValue = "True"
        Me.dgcSelected.Width = 40
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "TagID"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle30
        Me.Column1.HeaderText = "TagID"
        Me.Column1.Name = "Column1"
        Me.Column1.Visible = False
        Me.Column1.Width = 50
        '
        'Column6
        '
        Me.Column6.DataPropertyName = "TaskID"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle31
        Me.Column6.HeaderText = "TaskID"
        Me.Column6.Name = "Column6"
        Me.Column6.Visible = False
        Me.Column6.Width = 50
        '
        'dgcTagNo
        '
        Me.dgcTagNo.DataPropertyName = "TagNo"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcTagNo.DefaultCellStyle = DataGridViewCellStyle32
        Me.dgcTagNo.HeaderText = "No."
        Me.dgcTagNo.Name = "dgcTagNo"
        Me.dgcTagNo.Width = 50
        '
        'dgcTagName
        '
        Me.dgcTagName.DataPropertyName = "TagName"
        Me.dgcTagName.HeaderText = "TagName"
        Me.dgcTagName.Name = "dgcTagName"
        '
        'dgcUnit
        '
        Me.dgcUnit.DataPropertyName = "Unit"
        Me.dgcUnit.HeaderText = "Unit"
        Me.dgcUnit.Name = "dgcUnit"
        Me.dgcUnit.Width = 70
        '
        'dgcStationNo
        '
        Me.dgcStationNo.DataPropertyName = "SlaveAddr"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcStationNo.DefaultCellStyle = DataGridViewCellStyle33
        Me.dgcStationNo.HeaderText = "Station No."
        Me.dgcStationNo.Name = "dgcStationNo"
        Me.dgcStationNo.Width = 80
        '
        'dgcRegType
        '
        Me.dgcRegType.DataPropertyName = "CommandNo"
        Me.dgcRegType.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.dgcRegType.HeaderText = "Reg.Type"
        Me.dgcRegType.Name = "dgcRegType"
        Me.dgcRegType.ReadOnly = True
        Me.dgcRegType.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcRegType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgcRegType.Visible = False
        Me.dgcRegType.Width = 120
        '
        'dgcRegAddr
        '
        Me.dgcRegAddr.DataPropertyName = "ModAddr"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcRegAddr.DefaultCellStyle = DataGridViewCellStyle34
        Me.dgcRegAddr.HeaderText = "Reg.Addr."
        Me.dgcRegAddr.Name = "dgcRegAddr"
        Me.dgcRegAddr.Width = 80
        '
        'dgcDataType
        '
        Me.dgcDataType.DataPropertyName = "TagType"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcDataType.DefaultCellStyle = DataGridViewCellStyle35
        Me.dgcDataType.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.dgcDataType.HeaderText = "Data type"
        Me.dgcDataType.Name = "dgcDataType"
        Me.dgcDataType.ReadOnly = True
        Me.dgcDataType.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcDataType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'dgcTag_DataSwap
        '
        Me.dgcTag_DataSwap.DataPropertyName = "dataSwap"
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcTag_DataSwap.DefaultCellStyle = DataGridViewCellStyle36
        Me.dgcTag_DataSwap.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.dgcTag_DataSwap.HeaderText = "Swap"
        Me.dgcTag_DataSwap.Name = "dgcTag_DataSwap"
        Me.dgcTag_DataSwap.ReadOnly = True
        Me.dgcTag_DataSwap.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcTag_DataSwap.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'dgcInputMin
        '
        Me.dgcInputMin.DataPropertyName = "ScaleInputMin"
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcInputMin.DefaultCellStyle = DataGridViewCellStyle37
        Me.dgcInputMin.HeaderText = "Input Min"
        Me.dgcInputMin.Name = "dgcInputMin"
        Me.dgcInputMin.Width = 80
        '
        'dgcInputMax
        '
        Me.dgcInputMax.DataPropertyName = "ScaleInputMax"
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcInputMax.DefaultCellStyle = DataGridViewCellStyle38
        Me.dgcInputMax.HeaderText = "Input Max"
        Me.dgcInputMax.Name = "dgcInputMax"
        Me.dgcInputMax.Width = 80
        '
        'dgcOutputMin
        '
        Me.dgcOutputMin.DataPropertyName = "ScaleOutputMin"
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcOutputMin.DefaultCellStyle = DataGridViewCellStyle39
        Me.dgcOutputMin.HeaderText = "Output Min"
        Me.dgcOutputMin.Name = "dgcOutputMin"
        Me.dgcOutputMin.Width = 80
        '
        'dgcOutputMax
        '
        Me.dgcOutputMax.DataPropertyName = "ScaleOutputMax"
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcOutputMax.DefaultCellStyle = DataGridViewCellStyle40
        Me.dgcOutputMax.HeaderText = "Output Max"
        Me.dgcOutputMax.Name = "dgcOutputMax"
        Me.dgcOutputMax.Width = 80
        '
        'Column4
        '
        Me.Column4.DataPropertyName = "DecimalPoint"
        Me.Column4.HeaderText = "Decimal"
        Me.Column4.Name = "Column4"
        '
        'dgcLastValue
        '
        Me.dgcLastValue.DataPropertyName = "TagLastValue"
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcLastValue.DefaultCellStyle = DataGridViewCellStyle41
        Me.dgcLastValue.HeaderText = "Last Value"
        Me.dgcLastValue.Name = "dgcLastValue"
        Me.dgcLastValue.ReadOnly = True
        '
        'dgcLastUpdate
        '
        Me.dgcLastUpdate.DataPropertyName = "TagLastUpdateTime"
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcLastUpdate.DefaultCellStyle = DataGridViewCellStyle42
        Me.dgcLastUpdate.HeaderText = "Last Update"
        Me.dgcLastUpdate.Name = "dgcLastUpdate"
        Me.dgcLastUpdate.ReadOnly = True
        '
        'dgcTagLastStatus
        '
        Me.dgcTagLastStatus.DataPropertyName = "TagLastStatus"
        Me.dgcTagLastStatus.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.dgcTagLastStatus.HeaderText = "Last Status"
        Me.dgcTagLastStatus.Name = "dgcTagLastStatus"
        Me.dgcTagLastStatus.ReadOnly = True
        Me.dgcTagLastStatus.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcTagLastStatus.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Column5
        '
        Me.Column5.DataPropertyName = "ScaleGain"
        Me.Column5.HeaderText = "Gain"
        Me.Column5.Name = "Column5"
        Me.Column5.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel3.Controls.Add(Me.btnHideCol)
        Me.Panel3.Controls.Add(Me.btnTagDelete)
        Me.Panel3.Controls.Add(Me.lblMaxTags)
        Me.Panel3.Controls.Add(Me.chkTagSelectAll)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.btnClearAllTags)
        Me.Panel3.Controls.Add(Me.btnNewMultiTags)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(3, 34)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(790, 34)
        Me.Panel3.TabIndex = 1
        '
        'btnHideCol
        '
        Me.btnHideCol.Location = New System.Drawing.Point(587, 5)
        Me.btnHideCol.Name = "btnHideCol"
        Me.btnHideCol.Size = New System.Drawing.Size(78, 24)
        Me.btnHideCol.TabIndex = 5
        Me.btnHideCol.Text = "Collapse"
        Me.btnHideCol.UseVisualStyleBackColor = True
        '
        'btnTagDelete
        '
        Me.btnTagDelete.Location = New System.Drawing.Point(414, 4)
        Me.btnTagDelete.Name = "btnTagDelete"
        Me.btnTagDelete.Size = New System.Drawing.Size(60, 26)
        Me.btnTagDelete.TabIndex = 1
        Me.btnTagDelete.Text = "Delete"
        Me.btnTagDelete.UseVisualStyleBackColor = True
        '
        'lblMaxTags
        '
        Me.lblMaxTags.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblMaxTags.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMaxTags.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscSystemConfig, "NumberOfDataTags", True))
        Me.lblMaxTags.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblMaxTags.Location = New System.Drawing.Point(114, 8)
        Me.lblMaxTags.Name = "lblMaxTags"
        Me.lblMaxTags.Size = New System.Drawing.Size(42, 20)
        Me.lblMaxTags.TabIndex = 4
        Me.lblMaxTags.Text = "80"
        Me.lblMaxTags.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkTagSelectAll
        '
        Me.chkTagSelectAll.AutoSize = True
        Me.chkTagSelectAll.Location = New System.Drawing.Point(339, 10)
        Me.chkTagSelectAll.Name = "chkTagSelectAll"
        Me.chkTagSelectAll.Size = New System.Drawing.Size(69, 17)
        Me.chkTagSelectAll.TabIndex = 0
        Me.chkTagSelectAll.Text = "Select All"
        Me.chkTagSelectAll.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 14)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Total "
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscModConfig, "TotalOfTags", True))
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label4.Location = New System.Drawing.Point(44, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 20)
        Me.Label4.TabIndex = 2
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label5.Location = New System.Drawing.Point(86, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 18)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "of"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClearAllTags
        '
        Me.btnClearAllTags.Location = New System.Drawing.Point(484, 4)
        Me.btnClearAllTags.Name = "btnClearAllTags"
        Me.btnClearAllTags.Size = New System.Drawing.Size(60, 26)
        Me.btnClearAllTags.TabIndex = 2
        Me.btnClearAllTags.Text = "Clear All"
        Me.btnClearAllTags.UseVisualStyleBackColor = True
        '
        'btnNewMultiTags
        '
        Me.btnNewMultiTags.Location = New System.Drawing.Point(168, 4)
        Me.btnNewMultiTags.Name = "btnNewMultiTags"
        Me.btnNewMultiTags.Size = New System.Drawing.Size(136, 26)
        Me.btnNewMultiTags.TabIndex = 3
        Me.btnNewMultiTags.Text = "Create new Tag"
        Me.btnNewMultiTags.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.SkyBlue
        Me.Panel2.Controls.Add(Me.btnModTask)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.btnReadTag)
        Me.Panel2.Controls.Add(Me.btnUpdateTagMode)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Font = New System.Drawing.Font("Tahoma", 12.0!, CType(((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic) _
                    Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Panel2.ForeColor = System.Drawing.Color.Black
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(790, 31)
        Me.Panel2.TabIndex = 0
        '
        'btnModTask
        '
        Me.btnModTask.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnModTask.Location = New System.Drawing.Point(549, 2)
        Me.btnModTask.Name = "btnModTask"
        Me.btnModTask.Size = New System.Drawing.Size(116, 26)
        Me.btnModTask.TabIndex = 0
        Me.btnModTask.Text = "View Modbus Tasks"
        Me.btnModTask.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.txtAutoReadDataTagSec)
        Me.Panel4.Controls.Add(Me.chkAutoReadDatatag)
        Me.Panel4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Panel4.Location = New System.Drawing.Point(331, 2)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(212, 25)
        Me.Panel4.TabIndex = 8
        '
        'txtAutoReadDataTagSec
        '
        Me.txtAutoReadDataTagSec.Location = New System.Drawing.Point(163, 2)
        Me.txtAutoReadDataTagSec.Name = "txtAutoReadDataTagSec"
        Me.txtAutoReadDataTagSec.Size = New System.Drawing.Size(42, 21)
        Me.txtAutoReadDataTagSec.TabIndex = 7
        Me.txtAutoReadDataTagSec.Text = "0"
        '
        'chkAutoReadDatatag
        '
        Me.chkAutoReadDatatag.AutoSize = True
        Me.chkAutoReadDatatag.Location = New System.Drawing.Point(8, 4)
        Me.chkAutoReadDatatag.Name = "chkAutoReadDatatag"
        Me.chkAutoReadDatatag.Size = New System.Drawing.Size(134, 17)
        Me.chkAutoReadDatatag.TabIndex = 6
        Me.chkAutoReadDatatag.Text = "Read Tag every (sec.)"
        Me.chkAutoReadDatatag.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, CType(((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic) _
                    Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Data Tag"
        '
        'btnReadTag
        '
        Me.btnReadTag.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.btnReadTag.Location = New System.Drawing.Point(247, 2)
        Me.btnReadTag.Name = "btnReadTag"
        Me.btnReadTag.Size = New System.Drawing.Size(78, 26)
        Me.btnReadTag.TabIndex = 1
        Me.btnReadTag.Text = "Read Tag"
        Me.btnReadTag.UseVisualStyleBackColor = True
        '
        'btnUpdateTagMode
        '
        Me.btnUpdateTagMode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.btnUpdateTagMode.Location = New System.Drawing.Point(115, 2)
        Me.btnUpdateTagMode.Name = "btnUpdateTagMode"
        Me.btnUpdateTagMode.Size = New System.Drawing.Size(115, 26)
        Me.btnUpdateTagMode.TabIndex = 5
        Me.btnUpdateTagMode.Text = "Sync. Database"
        Me.btnUpdateTagMode.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "mbc"
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Filter = "MBC Config|*.mbc"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "mbc"
        Me.SaveFileDialog1.FileName = "NewConfig"
        Me.SaveFileDialog1.Filter = "MBC Config|*.mbc"
        Me.SaveFileDialog1.Title = "Save File"
        '
        'pnPg
        '
        Me.pnPg.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.pnPg.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnPg.Controls.Add(Me.lblPg)
        Me.pnPg.Controls.Add(Me.pgBar)
        Me.pnPg.Location = New System.Drawing.Point(282, 302)
        Me.pnPg.Name = "pnPg"
        Me.pnPg.Size = New System.Drawing.Size(248, 94)
        Me.pnPg.TabIndex = 4
        Me.pnPg.Visible = False
        '
        'lblPg
        '
        Me.lblPg.Location = New System.Drawing.Point(10, 26)
        Me.lblPg.Name = "lblPg"
        Me.lblPg.Size = New System.Drawing.Size(228, 20)
        Me.lblPg.TabIndex = 1
        Me.lblPg.Text = "..."
        '
        'pgBar
        '
        Me.pgBar.Location = New System.Drawing.Point(10, 56)
        Me.pgBar.Name = "pgBar"
        Me.pgBar.Size = New System.Drawing.Size(226, 12)
        Me.pgBar.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.MenuBar
        Me.Panel1.Controls.Add(Me.btnConnect)
        Me.Panel1.Controls.Add(Me.btnDisconnect)
        Me.Panel1.Controls.Add(Me.btnWriteConfig)
        Me.Panel1.Controls.Add(Me.btnSetRTC)
        Me.Panel1.Controls.Add(Me.btnReadConfig)
        Me.Panel1.Controls.Add(Me.btnRebootHW)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(804, 44)
        Me.Panel1.TabIndex = 5
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(2, 2)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(70, 39)
        Me.btnConnect.TabIndex = 0
        Me.btnConnect.Text = "Connect"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'btnDisconnect
        '
        Me.btnDisconnect.Location = New System.Drawing.Point(72, 2)
        Me.btnDisconnect.Name = "btnDisconnect"
        Me.btnDisconnect.Size = New System.Drawing.Size(70, 39)
        Me.btnDisconnect.TabIndex = 0
        Me.btnDisconnect.Text = "Disconnect"
        Me.btnDisconnect.UseVisualStyleBackColor = True
        '
        'btnWriteConfig
        '
        Me.btnWriteConfig.Location = New System.Drawing.Point(220, 2)
        Me.btnWriteConfig.Name = "btnWriteConfig"
        Me.btnWriteConfig.Size = New System.Drawing.Size(70, 39)
        Me.btnWriteConfig.TabIndex = 0
        Me.btnWriteConfig.Text = "Write Config"
        Me.btnWriteConfig.UseVisualStyleBackColor = True
        '
        'btnSetRTC
        '
        Me.btnSetRTC.Location = New System.Drawing.Point(292, 2)
        Me.btnSetRTC.Name = "btnSetRTC"
        Me.btnSetRTC.Size = New System.Drawing.Size(70, 39)
        Me.btnSetRTC.TabIndex = 1
        Me.btnSetRTC.Text = "Realtime clock"
        Me.btnSetRTC.UseVisualStyleBackColor = True
        '
        'btnReadConfig
        '
        Me.btnReadConfig.Location = New System.Drawing.Point(148, 2)
        Me.btnReadConfig.Name = "btnReadConfig"
        Me.btnReadConfig.Size = New System.Drawing.Size(70, 39)
        Me.btnReadConfig.TabIndex = 0
        Me.btnReadConfig.Text = "Read Config"
        Me.btnReadConfig.UseVisualStyleBackColor = True
        '
        'btnRebootHW
        '
        Me.btnRebootHW.Location = New System.Drawing.Point(384, 1)
        Me.btnRebootHW.Name = "btnRebootHW"
        Me.btnRebootHW.Size = New System.Drawing.Size(70, 39)
        Me.btnRebootHW.TabIndex = 1
        Me.btnRebootHW.Text = "Reboot"
        Me.btnRebootHW.UseVisualStyleBackColor = True
        '
        'mnu
        '
        Me.mnu.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.ExtrasToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.mnu.Location = New System.Drawing.Point(0, 0)
        Me.mnu.Name = "mnu"
        Me.mnu.Size = New System.Drawing.Size(804, 24)
        Me.mnu.TabIndex = 6
        Me.mnu.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.smuNew, Me.smuOpen, Me.ToolStripSeparator1, Me.smuSave, Me.smuSaveAs, Me.ToolStripSeparator2, Me.smuClose, Me.ToolStripSeparator3, Me.smuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "File"
        '
        'smuNew
        '
        Me.smuNew.Name = "smuNew"
        Me.smuNew.Size = New System.Drawing.Size(141, 22)
        Me.smuNew.Text = "New File"
        '
        'smuOpen
        '
        Me.smuOpen.Name = "smuOpen"
        Me.smuOpen.Size = New System.Drawing.Size(141, 22)
        Me.smuOpen.Text = "Open File"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(138, 6)
        '
        'smuSave
        '
        Me.smuSave.Name = "smuSave"
        Me.smuSave.Size = New System.Drawing.Size(141, 22)
        Me.smuSave.Text = "Save"
        '
        'smuSaveAs
        '
        Me.smuSaveAs.Name = "smuSaveAs"
        Me.smuSaveAs.Size = New System.Drawing.Size(141, 22)
        Me.smuSaveAs.Text = "Save as"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(138, 6)
        '
        'smuClose
        '
        Me.smuClose.Name = "smuClose"
        Me.smuClose.Size = New System.Drawing.Size(141, 22)
        Me.smuClose.Text = "Close"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(138, 6)
        '
        'smuExit
        '
        Me.smuExit.Name = "smuExit"
        Me.smuExit.Size = New System.Drawing.Size(141, 22)
        Me.smuExit.Text = "Exit Program"
        '
        'ExtrasToolStripMenuItem
        '
        Me.ExtrasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ScriptToolStripMenuItem})
        Me.ExtrasToolStripMenuItem.Name = "ExtrasToolStripMenuItem"
        Me.ExtrasToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ExtrasToolStripMenuItem.Text = "Extra"
        '
        'ScriptToolStripMenuItem
        '
        Me.ScriptToolStripMenuItem.Name = "ScriptToolStripMenuItem"
        Me.ScriptToolStripMenuItem.Size = New System.Drawing.Size(104, 22)
        Me.ScriptToolStripMenuItem.Text = "Script"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'tmReadDatatag
        '
        Me.tmReadDatatag.Interval = 1000
        '
        'tmAutoRefreshWSV
        '
        Me.tmAutoRefreshWSV.Interval = 1000
        '
        'tmAutoRefreshWSVLED
        '
        Me.tmAutoRefreshWSVLED.Interval = 1000
        '
        'frmRC50Config
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(804, 644)
        Me.Controls.Add(Me.pnPg)
        Me.Controls.Add(Me.tb)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.mnu)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(800, 500)
        Me.Name = "frmRC50Config"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RC50 Config Utility"
        Me.tb.ResumeLayout(False)
        Me.tpSysStatus.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.bscSystemStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.tpSysConfig.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.bscSystemConfig, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.bscModConfig, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.pnScheduleMode.ResumeLayout(False)
        Me.pnScheduleMode.PerformLayout()
        Me.pnContinuousMode.ResumeLayout(False)
        Me.pnContinuousMode.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.pnUseStaticDNS.ResumeLayout(False)
        Me.pnUseStaticDNS.PerformLayout()
        Me.pnDHCPDisabled.ResumeLayout(False)
        Me.pnDHCPDisabled.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.tpDataTag.ResumeLayout(False)
        CType(Me.dgvDataTag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.pnPg.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.mnu.ResumeLayout(False)
        Me.mnu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tb As System.Windows.Forms.TabControl
    Friend WithEvents tpDataTag As System.Windows.Forms.TabPage
    Friend WithEvents btnClearAllTags As System.Windows.Forms.Button
    Friend WithEvents btnNewMultiTags As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents dgvDataTag As System.Windows.Forms.DataGridView
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblMaxTags As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents bscSystemStatus As System.Windows.Forms.BindingSource
    Friend WithEvents bscSystemConfig As System.Windows.Forms.BindingSource
    Friend WithEvents bscModConfig As System.Windows.Forms.BindingSource
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tpSysStatus As System.Windows.Forms.TabPage
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tpSysConfig As System.Windows.Forms.TabPage
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox32 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox33 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox34 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox35 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox36 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox37 As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents TextBox30 As System.Windows.Forms.TextBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents TextBox31 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox38 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox39 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox40 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox41 As System.Windows.Forms.TextBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents TextBox42 As System.Windows.Forms.TextBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents TextBox47 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox48 As System.Windows.Forms.TextBox
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents cboDataTransMode As System.Windows.Forms.ComboBox
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtIntervalHrs As System.Windows.Forms.TextBox
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox49 As System.Windows.Forms.TextBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents cboLogging As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox51 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox52 As System.Windows.Forms.TextBox
    Friend WithEvents txtHostName As System.Windows.Forms.TextBox
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label

    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox54 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox55 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox56 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox57 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox58 As System.Windows.Forms.TextBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents pnPg As System.Windows.Forms.Panel
    Friend WithEvents lblPg As System.Windows.Forms.Label
    Friend WithEvents pgBar As System.Windows.Forms.ProgressBar
    Friend WithEvents btnTagDelete As System.Windows.Forms.Button
    Friend WithEvents chkTagSelectAll As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboStopBits As System.Windows.Forms.ComboBox
    Friend WithEvents cboParityBit As System.Windows.Forms.ComboBox
    Friend WithEvents cboDataBits As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cboBaudRate As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cboModbusProtocol As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboModbusInf As System.Windows.Forms.ComboBox
    Friend WithEvents btnModTask As System.Windows.Forms.Button
    Friend WithEvents txtTaskDelayMs As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btnUpdateTagMode As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnWriteConfig As System.Windows.Forms.Button
    Friend WithEvents btnReadConfig As System.Windows.Forms.Button
    Friend WithEvents btnDisconnect As System.Windows.Forms.Button
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents btnRebootHW As System.Windows.Forms.Button
    Friend WithEvents btnSetRTC As System.Windows.Forms.Button
    Friend WithEvents btnReadTag As System.Windows.Forms.Button
    Friend WithEvents mnu As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents smuNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents smuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents smuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents smuSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents smuClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents smuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtAutoReadDataTagSec As System.Windows.Forms.TextBox

    Friend WithEvents chkAutoReadDatatag As System.Windows.Forms.CheckBox
    Friend WithEvents tmReadDatatag As System.Windows.Forms.Timer
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents pnScheduleMode As System.Windows.Forms.Panel
    Friend WithEvents pnContinuousMode As System.Windows.Forms.Panel
    Friend WithEvents pnDHCPDisabled As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtIntervalSecs As System.Windows.Forms.TextBox
    Friend WithEvents txtIntervalMins As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtIntervalDays As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents chkDHCPEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents chkUseStaticDNS As System.Windows.Forms.CheckBox
    Friend WithEvents pnUseStaticDNS As System.Windows.Forms.Panel
    Friend WithEvents dgcSelected As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTagNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTagName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcUnit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcStationNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRegType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents dgcRegAddr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDataType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents dgcTag_DataSwap As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents dgcInputMin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcInputMax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcOutputMin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcOutputMax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcLastValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcLastUpdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTagLastStatus As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtWriteBackInterval As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents chkWriteBackEnable As System.Windows.Forms.CheckBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblResp As System.Windows.Forms.Label
    Friend WithEvents lblLastStatus As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents btnAutoRefreshWSV As System.Windows.Forms.Button
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtAutoRefreshWSV As System.Windows.Forms.TextBox
    Friend WithEvents chkAutoRefreshWSV As System.Windows.Forms.CheckBox
    Friend WithEvents tmAutoRefreshWSV As System.Windows.Forms.Timer
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmAutoRefreshWSVLED As System.Windows.Forms.Timer
    Friend WithEvents lblAutoRefreshWSVLED As System.Windows.Forms.Label
    Friend WithEvents btnHideCol As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
