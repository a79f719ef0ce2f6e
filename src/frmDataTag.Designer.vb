<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataTag
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim TagNameLabel As System.Windows.Forms.Label
        Dim TagNoLabel As System.Windows.Forms.Label
        Dim TagTypeLabel As System.Windows.Forms.Label
        Dim CommandNoLabel As System.Windows.Forms.Label
        Dim ModAddrLabel As System.Windows.Forms.Label
        Dim SlaveAddrLabel As System.Windows.Forms.Label
        Dim ScaleInputMaxLabel As System.Windows.Forms.Label
        Dim ScaleInputMinLabel As System.Windows.Forms.Label
        Dim ScaleOutputMinLabel As System.Windows.Forms.Label
        Dim ScaleOutputMaxLabel As System.Windows.Forms.Label
        Dim UnitLabel As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Me.txtTagName = New System.Windows.Forms.TextBox()
        Me.bscDataTag = New System.Windows.Forms.BindingSource(Me.components)
        Me.txtTagNo = New System.Windows.Forms.TextBox()
        Me.cboTagType = New System.Windows.Forms.ComboBox()
        Me.cboRegType = New System.Windows.Forms.ComboBox()
        Me.txtRegAddr = New System.Windows.Forms.TextBox()
        Me.txtStationNo = New System.Windows.Forms.TextBox()
        Me.txtInMax = New System.Windows.Forms.TextBox()
        Me.txtInMin = New System.Windows.Forms.TextBox()
        Me.txtOutMin = New System.Windows.Forms.TextBox()
        Me.txtOutMax = New System.Windows.Forms.TextBox()
        Me.txtUnit = New System.Windows.Forms.TextBox()
        Me.txtQty = New System.Windows.Forms.TextBox()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.txtDecimal = New System.Windows.Forms.NumericUpDown()
        Me.cboDataSwap = New System.Windows.Forms.ComboBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.txtAdjGain = New System.Windows.Forms.TextBox()
        Me.txtAdjOffset = New System.Windows.Forms.TextBox()
        TagNameLabel = New System.Windows.Forms.Label()
        TagNoLabel = New System.Windows.Forms.Label()
        TagTypeLabel = New System.Windows.Forms.Label()
        CommandNoLabel = New System.Windows.Forms.Label()
        ModAddrLabel = New System.Windows.Forms.Label()
        SlaveAddrLabel = New System.Windows.Forms.Label()
        ScaleInputMaxLabel = New System.Windows.Forms.Label()
        ScaleInputMinLabel = New System.Windows.Forms.Label()
        ScaleOutputMinLabel = New System.Windows.Forms.Label()
        ScaleOutputMaxLabel = New System.Windows.Forms.Label()
        UnitLabel = New System.Windows.Forms.Label()
        Label1 = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        Label3 = New System.Windows.Forms.Label()
        Label4 = New System.Windows.Forms.Label()
        Label5 = New System.Windows.Forms.Label()
        CType(Me.bscDataTag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDecimal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TagNameLabel
        '
        TagNameLabel.Location = New System.Drawing.Point(18, 39)
        TagNameLabel.Name = "TagNameLabel"
        TagNameLabel.Size = New System.Drawing.Size(124, 16)
        TagNameLabel.TabIndex = 2
        TagNameLabel.Text = "Tag Name:"
        TagNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TagNoLabel
        '
        TagNoLabel.Location = New System.Drawing.Point(18, 13)
        TagNoLabel.Name = "TagNoLabel"
        TagNoLabel.Size = New System.Drawing.Size(124, 16)
        TagNoLabel.TabIndex = 0
        TagNoLabel.Text = "Tag No:"
        TagNoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TagTypeLabel
        '
        TagTypeLabel.Location = New System.Drawing.Point(18, 192)
        TagTypeLabel.Name = "TagTypeLabel"
        TagTypeLabel.Size = New System.Drawing.Size(124, 16)
        TagTypeLabel.TabIndex = 12
        TagTypeLabel.Text = "Data Type:"
        TagTypeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CommandNoLabel
        '
        CommandNoLabel.Location = New System.Drawing.Point(18, 138)
        CommandNoLabel.Name = "CommandNoLabel"
        CommandNoLabel.Size = New System.Drawing.Size(124, 17)
        CommandNoLabel.TabIndex = 8
        CommandNoLabel.Text = "Register type:"
        CommandNoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ModAddrLabel
        '
        ModAddrLabel.Location = New System.Drawing.Point(18, 164)
        ModAddrLabel.Name = "ModAddrLabel"
        ModAddrLabel.Size = New System.Drawing.Size(124, 17)
        ModAddrLabel.TabIndex = 10
        ModAddrLabel.Text = "Register Address:"
        ModAddrLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SlaveAddrLabel
        '
        SlaveAddrLabel.Location = New System.Drawing.Point(18, 111)
        SlaveAddrLabel.Name = "SlaveAddrLabel"
        SlaveAddrLabel.Size = New System.Drawing.Size(124, 17)
        SlaveAddrLabel.TabIndex = 6
        SlaveAddrLabel.Text = "Slave Station No:"
        SlaveAddrLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ScaleInputMaxLabel
        '
        ScaleInputMaxLabel.AutoSize = True
        ScaleInputMaxLabel.Location = New System.Drawing.Point(257, 264)
        ScaleInputMaxLabel.Name = "ScaleInputMaxLabel"
        ScaleInputMaxLabel.Size = New System.Drawing.Size(19, 16)
        ScaleInputMaxLabel.TabIndex = 20
        ScaleInputMaxLabel.Text = "to"
        '
        'ScaleInputMinLabel
        '
        ScaleInputMinLabel.Location = New System.Drawing.Point(18, 264)
        ScaleInputMinLabel.Name = "ScaleInputMinLabel"
        ScaleInputMinLabel.Size = New System.Drawing.Size(124, 17)
        ScaleInputMinLabel.TabIndex = 18
        ScaleInputMinLabel.Text = "Input Scale from:"
        ScaleInputMinLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ScaleOutputMinLabel
        '
        ScaleOutputMinLabel.Location = New System.Drawing.Point(18, 292)
        ScaleOutputMinLabel.Name = "ScaleOutputMinLabel"
        ScaleOutputMinLabel.Size = New System.Drawing.Size(124, 17)
        ScaleOutputMinLabel.TabIndex = 22
        ScaleOutputMinLabel.Text = "Output Scale from:"
        ScaleOutputMinLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ScaleOutputMaxLabel
        '
        ScaleOutputMaxLabel.AutoSize = True
        ScaleOutputMaxLabel.Location = New System.Drawing.Point(258, 292)
        ScaleOutputMaxLabel.Name = "ScaleOutputMaxLabel"
        ScaleOutputMaxLabel.Size = New System.Drawing.Size(19, 16)
        ScaleOutputMaxLabel.TabIndex = 24
        ScaleOutputMaxLabel.Text = "to"
        '
        'UnitLabel
        '
        UnitLabel.Location = New System.Drawing.Point(18, 65)
        UnitLabel.Name = "UnitLabel"
        UnitLabel.Size = New System.Drawing.Size(124, 17)
        UnitLabel.TabIndex = 4
        UnitLabel.Text = "Unit:"
        UnitLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Label1.Location = New System.Drawing.Point(300, 192)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(60, 16)
        Label1.TabIndex = 14
        Label1.Text = "Length:"
        Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Label1.Visible = False
        '
        'Label2
        '
        Label2.Location = New System.Drawing.Point(18, 321)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(124, 17)
        Label2.TabIndex = 26
        Label2.Text = "Decimal point"
        Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Label3.Location = New System.Drawing.Point(18, 220)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(124, 16)
        Label3.TabIndex = 16
        Label3.Text = "Data Swap:"
        Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Label4.Location = New System.Drawing.Point(18, 346)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(124, 17)
        Label4.TabIndex = 30
        Label4.Text = "Adjust Gain"
        Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Label5.Location = New System.Drawing.Point(18, 372)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(124, 17)
        Label5.TabIndex = 32
        Label5.Text = "Adjust Offset"
        Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTagName
        '
        Me.txtTagName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscDataTag, "TagName", True))
        Me.txtTagName.Location = New System.Drawing.Point(148, 36)
        Me.txtTagName.MaxLength = 12
        Me.txtTagName.Name = "txtTagName"
        Me.txtTagName.Size = New System.Drawing.Size(150, 23)
        Me.txtTagName.TabIndex = 3
        Me.txtTagName.Tag = ""
        '
        'txtTagNo
        '
        Me.txtTagNo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscDataTag, "TagNo", True))
        Me.txtTagNo.Location = New System.Drawing.Point(148, 10)
        Me.txtTagNo.Name = "txtTagNo"
        Me.txtTagNo.Size = New System.Drawing.Size(62, 23)
        Me.txtTagNo.TabIndex = 1
        Me.txtTagNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboTagType
        '
        Me.cboTagType.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.bscDataTag, "TagType", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cboTagType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTagType.FormattingEnabled = True
        Me.cboTagType.Location = New System.Drawing.Point(148, 188)
        Me.cboTagType.Name = "cboTagType"
        Me.cboTagType.Size = New System.Drawing.Size(148, 24)
        Me.cboTagType.TabIndex = 13
        '
        'cboRegType
        '
        Me.cboRegType.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.bscDataTag, "CommandNo", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cboRegType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRegType.FormattingEnabled = True
        Me.cboRegType.Location = New System.Drawing.Point(148, 134)
        Me.cboRegType.Name = "cboRegType"
        Me.cboRegType.Size = New System.Drawing.Size(150, 24)
        Me.cboRegType.TabIndex = 9
        '
        'txtRegAddr
        '
        Me.txtRegAddr.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscDataTag, "ModAddr", True))
        Me.txtRegAddr.Location = New System.Drawing.Point(148, 161)
        Me.txtRegAddr.Name = "txtRegAddr"
        Me.txtRegAddr.Size = New System.Drawing.Size(102, 23)
        Me.txtRegAddr.TabIndex = 11
        Me.txtRegAddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStationNo
        '
        Me.txtStationNo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscDataTag, "SlaveAddr", True))
        Me.txtStationNo.Location = New System.Drawing.Point(148, 108)
        Me.txtStationNo.MaxLength = 2
        Me.txtStationNo.Name = "txtStationNo"
        Me.txtStationNo.Size = New System.Drawing.Size(62, 23)
        Me.txtStationNo.TabIndex = 7
        Me.txtStationNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtInMax
        '
        Me.txtInMax.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscDataTag, "ScaleInputMax", True))
        Me.txtInMax.Location = New System.Drawing.Point(282, 260)
        Me.txtInMax.Name = "txtInMax"
        Me.txtInMax.Size = New System.Drawing.Size(104, 23)
        Me.txtInMax.TabIndex = 21
        Me.txtInMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtInMin
        '
        Me.txtInMin.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscDataTag, "ScaleInputMin", True))
        Me.txtInMin.Location = New System.Drawing.Point(148, 261)
        Me.txtInMin.Name = "txtInMin"
        Me.txtInMin.Size = New System.Drawing.Size(104, 23)
        Me.txtInMin.TabIndex = 19
        Me.txtInMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOutMin
        '
        Me.txtOutMin.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscDataTag, "ScaleOutputMin", True))
        Me.txtOutMin.Location = New System.Drawing.Point(148, 289)
        Me.txtOutMin.Name = "txtOutMin"
        Me.txtOutMin.Size = New System.Drawing.Size(104, 23)
        Me.txtOutMin.TabIndex = 23
        Me.txtOutMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOutMax
        '
        Me.txtOutMax.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscDataTag, "ScaleOutputMax", True))
        Me.txtOutMax.Location = New System.Drawing.Point(282, 289)
        Me.txtOutMax.Name = "txtOutMax"
        Me.txtOutMax.Size = New System.Drawing.Size(104, 23)
        Me.txtOutMax.TabIndex = 25
        Me.txtOutMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtUnit
        '
        Me.txtUnit.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscDataTag, "Unit", True))
        Me.txtUnit.Location = New System.Drawing.Point(148, 62)
        Me.txtUnit.MaxLength = 10
        Me.txtUnit.Name = "txtUnit"
        Me.txtUnit.Size = New System.Drawing.Size(150, 23)
        Me.txtUnit.TabIndex = 5
        '
        'txtQty
        '
        Me.txtQty.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscDataTag, "Quantity", True))
        Me.txtQty.Location = New System.Drawing.Point(366, 188)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(46, 23)
        Me.txtQty.TabIndex = 15
        Me.txtQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtQty.Visible = False
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(210, 415)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(104, 28)
        Me.btnOk.TabIndex = 29
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscDataTag, "ScaleGain", True))
        Me.TextBox2.Location = New System.Drawing.Point(12, 418)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(100, 23)
        Me.TextBox2.TabIndex = 28
        Me.TextBox2.Visible = False
        '
        'txtDecimal
        '
        Me.txtDecimal.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.bscDataTag, "DecimalPoint", True))
        Me.txtDecimal.Location = New System.Drawing.Point(148, 316)
        Me.txtDecimal.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.txtDecimal.Name = "txtDecimal"
        Me.txtDecimal.Size = New System.Drawing.Size(62, 23)
        Me.txtDecimal.TabIndex = 27
        Me.txtDecimal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboDataSwap
        '
        Me.cboDataSwap.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.bscDataTag, "DataSwap", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cboDataSwap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDataSwap.FormattingEnabled = True
        Me.cboDataSwap.Location = New System.Drawing.Point(148, 216)
        Me.cboDataSwap.Name = "cboDataSwap"
        Me.cboDataSwap.Size = New System.Drawing.Size(148, 24)
        Me.cboDataSwap.TabIndex = 17
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(318, 415)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(104, 28)
        Me.btnCancel.TabIndex = 29
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'txtAdjGain
        '
        Me.txtAdjGain.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscDataTag, "AdjustGain", True))
        Me.txtAdjGain.Location = New System.Drawing.Point(148, 343)
        Me.txtAdjGain.Name = "txtAdjGain"
        Me.txtAdjGain.Size = New System.Drawing.Size(102, 23)
        Me.txtAdjGain.TabIndex = 31
        Me.txtAdjGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAdjOffset
        '
        Me.txtAdjOffset.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscDataTag, "AdjustOffset", True))
        Me.txtAdjOffset.Location = New System.Drawing.Point(148, 369)
        Me.txtAdjOffset.Name = "txtAdjOffset"
        Me.txtAdjOffset.Size = New System.Drawing.Size(102, 23)
        Me.txtAdjOffset.TabIndex = 33
        Me.txtAdjOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmDataTag
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(430, 454)
        Me.ControlBox = False
        Me.Controls.Add(Label5)
        Me.Controls.Add(Me.txtAdjOffset)
        Me.Controls.Add(Label4)
        Me.Controls.Add(Me.txtAdjGain)
        Me.Controls.Add(Me.cboDataSwap)
        Me.Controls.Add(Label3)
        Me.Controls.Add(Me.txtDecimal)
        Me.Controls.Add(Label2)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(UnitLabel)
        Me.Controls.Add(Me.txtUnit)
        Me.Controls.Add(ScaleOutputMaxLabel)
        Me.Controls.Add(Me.txtOutMax)
        Me.Controls.Add(ScaleOutputMinLabel)
        Me.Controls.Add(Me.txtOutMin)
        Me.Controls.Add(ScaleInputMinLabel)
        Me.Controls.Add(Me.txtInMin)
        Me.Controls.Add(ScaleInputMaxLabel)
        Me.Controls.Add(Me.txtInMax)
        Me.Controls.Add(SlaveAddrLabel)
        Me.Controls.Add(Me.txtStationNo)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.txtQty)
        Me.Controls.Add(ModAddrLabel)
        Me.Controls.Add(Me.txtRegAddr)
        Me.Controls.Add(Me.cboRegType)
        Me.Controls.Add(CommandNoLabel)
        Me.Controls.Add(Me.cboTagType)
        Me.Controls.Add(Label1)
        Me.Controls.Add(TagTypeLabel)
        Me.Controls.Add(TagNoLabel)
        Me.Controls.Add(Me.txtTagNo)
        Me.Controls.Add(TagNameLabel)
        Me.Controls.Add(Me.txtTagName)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.KeyPreview = True
        Me.Name = "frmDataTag"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Tag"
        CType(Me.bscDataTag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDecimal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents bscDataTag As System.Windows.Forms.BindingSource
    Friend WithEvents txtTagName As System.Windows.Forms.TextBox
    Friend WithEvents txtTagNo As System.Windows.Forms.TextBox
    Friend WithEvents cboTagType As System.Windows.Forms.ComboBox
    Friend WithEvents cboRegType As System.Windows.Forms.ComboBox
    Friend WithEvents txtRegAddr As System.Windows.Forms.TextBox
    Friend WithEvents txtStationNo As System.Windows.Forms.TextBox
    Friend WithEvents txtInMax As System.Windows.Forms.TextBox
    Friend WithEvents txtInMin As System.Windows.Forms.TextBox
    Friend WithEvents txtOutMin As System.Windows.Forms.TextBox
    Friend WithEvents txtOutMax As System.Windows.Forms.TextBox
    Friend WithEvents txtUnit As System.Windows.Forms.TextBox
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDecimal As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboDataSwap As System.Windows.Forms.ComboBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtAdjGain As System.Windows.Forms.TextBox
    Friend WithEvents txtAdjOffset As System.Windows.Forms.TextBox
End Class
