<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewMultiTags1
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
        Dim Label4 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim UnitLabel As System.Windows.Forms.Label
        Dim ScaleOutputMaxLabel As System.Windows.Forms.Label
        Dim ScaleOutputMinLabel As System.Windows.Forms.Label
        Dim ScaleInputMinLabel As System.Windows.Forms.Label
        Dim ScaleInputMaxLabel As System.Windows.Forms.Label
        Dim SlaveAddrLabel As System.Windows.Forms.Label
        Dim ModAddrLabel As System.Windows.Forms.Label
        Dim CommandNoLabel As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        Dim TagTypeLabel As System.Windows.Forms.Label
        Dim TagNoLabel As System.Windows.Forms.Label
        Dim TagNameLabel As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.txtStartNo = New System.Windows.Forms.TextBox
        Me.txtNumTag = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.cboDataSwap = New System.Windows.Forms.ComboBox
        Me.bscDataTag = New System.Windows.Forms.BindingSource(Me.components)
        Me.txtDecimal = New System.Windows.Forms.NumericUpDown
        Me.txtUnit = New System.Windows.Forms.TextBox
        Me.txtOutMax = New System.Windows.Forms.TextBox
        Me.txtOutMin = New System.Windows.Forms.TextBox
        Me.txtInMin = New System.Windows.Forms.TextBox
        Me.txtInMax = New System.Windows.Forms.TextBox
        Me.txtStationNo = New System.Windows.Forms.TextBox
        Me.txtQty = New System.Windows.Forms.TextBox
        Me.txtRegAddr = New System.Windows.Forms.TextBox
        Me.cboRegType = New System.Windows.Forms.ComboBox
        Me.cboTagType = New System.Windows.Forms.ComboBox
        Me.txtTagNo = New System.Windows.Forms.TextBox
        Me.txtTagName = New System.Windows.Forms.TextBox
        Me.txtAdjOffset = New System.Windows.Forms.TextBox
        Me.txtAdjGain = New System.Windows.Forms.TextBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Label4 = New System.Windows.Forms.Label
        Label5 = New System.Windows.Forms.Label
        Label3 = New System.Windows.Forms.Label
        Label2 = New System.Windows.Forms.Label
        UnitLabel = New System.Windows.Forms.Label
        ScaleOutputMaxLabel = New System.Windows.Forms.Label
        ScaleOutputMinLabel = New System.Windows.Forms.Label
        ScaleInputMinLabel = New System.Windows.Forms.Label
        ScaleInputMaxLabel = New System.Windows.Forms.Label
        SlaveAddrLabel = New System.Windows.Forms.Label
        ModAddrLabel = New System.Windows.Forms.Label
        CommandNoLabel = New System.Windows.Forms.Label
        Label1 = New System.Windows.Forms.Label
        TagTypeLabel = New System.Windows.Forms.Label
        TagNoLabel = New System.Windows.Forms.Label
        TagNameLabel = New System.Windows.Forms.Label
        Label6 = New System.Windows.Forms.Label
        Label7 = New System.Windows.Forms.Label
        CType(Me.bscDataTag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDecimal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label4
        '
        Label4.Location = New System.Drawing.Point(14, 92)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(124, 17)
        Label4.TabIndex = 6
        Label4.Text = "Start Series No.:"
        Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Label5.Location = New System.Drawing.Point(14, 116)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(124, 17)
        Label5.TabIndex = 8
        Label5.Text = "Number to create:"
        Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Label3.Location = New System.Drawing.Point(16, 270)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(124, 16)
        Label3.TabIndex = 20
        Label3.Text = "Data Swap:"
        Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Label2.Location = New System.Drawing.Point(14, 383)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(124, 17)
        Label2.TabIndex = 30
        Label2.Text = "Decimal point"
        Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UnitLabel
        '
        UnitLabel.Location = New System.Drawing.Point(14, 67)
        UnitLabel.Name = "UnitLabel"
        UnitLabel.Size = New System.Drawing.Size(124, 17)
        UnitLabel.TabIndex = 4
        UnitLabel.Text = "Unit:"
        UnitLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ScaleOutputMaxLabel
        '
        ScaleOutputMaxLabel.AutoSize = True
        ScaleOutputMaxLabel.Location = New System.Drawing.Point(254, 354)
        ScaleOutputMaxLabel.Name = "ScaleOutputMaxLabel"
        ScaleOutputMaxLabel.Size = New System.Drawing.Size(18, 14)
        ScaleOutputMaxLabel.TabIndex = 28
        ScaleOutputMaxLabel.Text = "to"
        '
        'ScaleOutputMinLabel
        '
        ScaleOutputMinLabel.Location = New System.Drawing.Point(14, 354)
        ScaleOutputMinLabel.Name = "ScaleOutputMinLabel"
        ScaleOutputMinLabel.Size = New System.Drawing.Size(124, 17)
        ScaleOutputMinLabel.TabIndex = 26
        ScaleOutputMinLabel.Text = "Output Scale from:"
        ScaleOutputMinLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ScaleInputMinLabel
        '
        ScaleInputMinLabel.Location = New System.Drawing.Point(14, 326)
        ScaleInputMinLabel.Name = "ScaleInputMinLabel"
        ScaleInputMinLabel.Size = New System.Drawing.Size(124, 17)
        ScaleInputMinLabel.TabIndex = 22
        ScaleInputMinLabel.Text = "Input Scale from:"
        ScaleInputMinLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ScaleInputMaxLabel
        '
        ScaleInputMaxLabel.AutoSize = True
        ScaleInputMaxLabel.Location = New System.Drawing.Point(253, 326)
        ScaleInputMaxLabel.Name = "ScaleInputMaxLabel"
        ScaleInputMaxLabel.Size = New System.Drawing.Size(18, 14)
        ScaleInputMaxLabel.TabIndex = 24
        ScaleInputMaxLabel.Text = "to"
        '
        'SlaveAddrLabel
        '
        SlaveAddrLabel.Location = New System.Drawing.Point(16, 161)
        SlaveAddrLabel.Name = "SlaveAddrLabel"
        SlaveAddrLabel.Size = New System.Drawing.Size(124, 17)
        SlaveAddrLabel.TabIndex = 10
        SlaveAddrLabel.Text = "Slave Station No:"
        SlaveAddrLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ModAddrLabel
        '
        ModAddrLabel.Location = New System.Drawing.Point(16, 214)
        ModAddrLabel.Name = "ModAddrLabel"
        ModAddrLabel.Size = New System.Drawing.Size(124, 17)
        ModAddrLabel.TabIndex = 14
        ModAddrLabel.Text = "Register Address:"
        ModAddrLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CommandNoLabel
        '
        CommandNoLabel.Location = New System.Drawing.Point(16, 188)
        CommandNoLabel.Name = "CommandNoLabel"
        CommandNoLabel.Size = New System.Drawing.Size(124, 17)
        CommandNoLabel.TabIndex = 12
        CommandNoLabel.Text = "Register type:"
        CommandNoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Label1.Location = New System.Drawing.Point(253, 214)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(60, 16)
        Label1.TabIndex = 18
        Label1.Text = "Length:"
        Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Label1.Visible = False
        '
        'TagTypeLabel
        '
        TagTypeLabel.Location = New System.Drawing.Point(16, 242)
        TagTypeLabel.Name = "TagTypeLabel"
        TagTypeLabel.Size = New System.Drawing.Size(124, 16)
        TagTypeLabel.TabIndex = 16
        TagTypeLabel.Text = "Data Type:"
        TagTypeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TagNoLabel
        '
        TagNoLabel.Location = New System.Drawing.Point(14, 15)
        TagNoLabel.Name = "TagNoLabel"
        TagNoLabel.Size = New System.Drawing.Size(124, 16)
        TagNoLabel.TabIndex = 0
        TagNoLabel.Text = "Tag No:"
        TagNoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TagNameLabel
        '
        TagNameLabel.Location = New System.Drawing.Point(14, 41)
        TagNameLabel.Name = "TagNameLabel"
        TagNameLabel.Size = New System.Drawing.Size(124, 16)
        TagNameLabel.TabIndex = 2
        TagNameLabel.Text = "Tag Name:"
        TagNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Label6.Location = New System.Drawing.Point(14, 435)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(124, 17)
        Label6.TabIndex = 68
        Label6.Text = "Adjust Offset"
        Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Label7.Location = New System.Drawing.Point(14, 409)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(124, 17)
        Label7.TabIndex = 66
        Label7.Text = "Adjust Gain"
        Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(216, 378)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(100, 22)
        Me.TextBox2.TabIndex = 32
        Me.TextBox2.Visible = False
        '
        'txtStartNo
        '
        Me.txtStartNo.Location = New System.Drawing.Point(144, 90)
        Me.txtStartNo.Name = "txtStartNo"
        Me.txtStartNo.Size = New System.Drawing.Size(62, 22)
        Me.txtStartNo.TabIndex = 7
        Me.txtStartNo.Text = "1"
        Me.txtStartNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNumTag
        '
        Me.txtNumTag.Location = New System.Drawing.Point(144, 114)
        Me.txtNumTag.Name = "txtNumTag"
        Me.txtNumTag.Size = New System.Drawing.Size(62, 22)
        Me.txtNumTag.TabIndex = 9
        Me.txtNumTag.Text = "1"
        Me.txtNumTag.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Location = New System.Drawing.Point(8, 144)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(415, 4)
        Me.Panel1.TabIndex = 65
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnCancel.Location = New System.Drawing.Point(220, 462)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(104, 28)
        Me.btnCancel.TabIndex = 34
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnOk.Location = New System.Drawing.Point(110, 462)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(104, 28)
        Me.btnOk.TabIndex = 33
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'cboDataSwap
        '
        Me.cboDataSwap.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.bscDataTag, "DataSwap", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cboDataSwap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDataSwap.FormattingEnabled = True
        Me.cboDataSwap.Location = New System.Drawing.Point(146, 266)
        Me.cboDataSwap.Name = "cboDataSwap"
        Me.cboDataSwap.Size = New System.Drawing.Size(236, 22)
        Me.cboDataSwap.TabIndex = 21
        '
        'bscDataTag
        '
        Me.bscDataTag.DataSource = GetType(bcDataTag)
        '
        'txtDecimal
        '
        Me.txtDecimal.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.bscDataTag, "DecimalPoint", True))
        Me.txtDecimal.Location = New System.Drawing.Point(144, 378)
        Me.txtDecimal.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.txtDecimal.Name = "txtDecimal"
        Me.txtDecimal.Size = New System.Drawing.Size(62, 22)
        Me.txtDecimal.TabIndex = 31
        Me.txtDecimal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtUnit
        '
        Me.txtUnit.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscDataTag, "Unit", True))
        Me.txtUnit.Location = New System.Drawing.Point(144, 64)
        Me.txtUnit.MaxLength = 10
        Me.txtUnit.Name = "txtUnit"
        Me.txtUnit.Size = New System.Drawing.Size(169, 22)
        Me.txtUnit.TabIndex = 5
        '
        'txtOutMax
        '
        Me.txtOutMax.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscDataTag, "ScaleOutputMax", True))
        Me.txtOutMax.Location = New System.Drawing.Point(278, 351)
        Me.txtOutMax.Name = "txtOutMax"
        Me.txtOutMax.Size = New System.Drawing.Size(104, 22)
        Me.txtOutMax.TabIndex = 29
        Me.txtOutMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOutMin
        '
        Me.txtOutMin.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscDataTag, "ScaleOutputMin", True))
        Me.txtOutMin.Location = New System.Drawing.Point(144, 351)
        Me.txtOutMin.Name = "txtOutMin"
        Me.txtOutMin.Size = New System.Drawing.Size(104, 22)
        Me.txtOutMin.TabIndex = 27
        Me.txtOutMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtInMin
        '
        Me.txtInMin.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscDataTag, "ScaleInputMin", True))
        Me.txtInMin.Location = New System.Drawing.Point(144, 323)
        Me.txtInMin.Name = "txtInMin"
        Me.txtInMin.Size = New System.Drawing.Size(104, 22)
        Me.txtInMin.TabIndex = 23
        Me.txtInMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtInMax
        '
        Me.txtInMax.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscDataTag, "ScaleInputMax", True))
        Me.txtInMax.Location = New System.Drawing.Point(278, 322)
        Me.txtInMax.Name = "txtInMax"
        Me.txtInMax.Size = New System.Drawing.Size(104, 22)
        Me.txtInMax.TabIndex = 25
        Me.txtInMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStationNo
        '
        Me.txtStationNo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscDataTag, "SlaveAddr", True))
        Me.txtStationNo.Location = New System.Drawing.Point(146, 158)
        Me.txtStationNo.MaxLength = 3
        Me.txtStationNo.Name = "txtStationNo"
        Me.txtStationNo.Size = New System.Drawing.Size(60, 22)
        Me.txtStationNo.TabIndex = 11
        Me.txtStationNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtQty
        '
        Me.txtQty.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscDataTag, "Quantity", True))
        Me.txtQty.Location = New System.Drawing.Point(312, 211)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(46, 22)
        Me.txtQty.TabIndex = 19
        Me.txtQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtQty.Visible = False
        '
        'txtRegAddr
        '
        Me.txtRegAddr.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscDataTag, "ModAddr", True))
        Me.txtRegAddr.Location = New System.Drawing.Point(146, 211)
        Me.txtRegAddr.Name = "txtRegAddr"
        Me.txtRegAddr.Size = New System.Drawing.Size(102, 22)
        Me.txtRegAddr.TabIndex = 15
        Me.txtRegAddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboRegType
        '
        Me.cboRegType.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.bscDataTag, "CommandNo", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cboRegType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRegType.FormattingEnabled = True
        Me.cboRegType.Location = New System.Drawing.Point(146, 184)
        Me.cboRegType.Name = "cboRegType"
        Me.cboRegType.Size = New System.Drawing.Size(236, 22)
        Me.cboRegType.TabIndex = 13
        '
        'cboTagType
        '
        Me.cboTagType.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.bscDataTag, "TagType", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cboTagType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTagType.FormattingEnabled = True
        Me.cboTagType.Location = New System.Drawing.Point(146, 238)
        Me.cboTagType.Name = "cboTagType"
        Me.cboTagType.Size = New System.Drawing.Size(236, 22)
        Me.cboTagType.TabIndex = 17
        '
        'txtTagNo
        '
        Me.txtTagNo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscDataTag, "TagNo", True))
        Me.txtTagNo.Location = New System.Drawing.Point(144, 12)
        Me.txtTagNo.Name = "txtTagNo"
        Me.txtTagNo.Size = New System.Drawing.Size(62, 22)
        Me.txtTagNo.TabIndex = 1
        Me.txtTagNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTagName
        '
        Me.txtTagName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscDataTag, "TagName", True))
        Me.txtTagName.Location = New System.Drawing.Point(144, 38)
        Me.txtTagName.MaxLength = 12
        Me.txtTagName.Name = "txtTagName"
        Me.txtTagName.Size = New System.Drawing.Size(169, 22)
        Me.txtTagName.TabIndex = 3
        Me.txtTagName.Tag = ""
        '
        'txtAdjOffset
        '
        Me.txtAdjOffset.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscDataTag, "AdjustOffset", True))
        Me.txtAdjOffset.Location = New System.Drawing.Point(144, 432)
        Me.txtAdjOffset.Name = "txtAdjOffset"
        Me.txtAdjOffset.Size = New System.Drawing.Size(102, 22)
        Me.txtAdjOffset.TabIndex = 69
        Me.txtAdjOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAdjGain
        '
        Me.txtAdjGain.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bscDataTag, "AdjustGain", True))
        Me.txtAdjGain.Location = New System.Drawing.Point(144, 406)
        Me.txtAdjGain.Name = "txtAdjGain"
        Me.txtAdjGain.Size = New System.Drawing.Size(102, 22)
        Me.txtAdjGain.TabIndex = 67
        Me.txtAdjGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Silver
        Me.Panel2.Location = New System.Drawing.Point(8, 304)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(415, 4)
        Me.Panel2.TabIndex = 70
        '
        'frmNewMultiTags1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(429, 499)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Label6)
        Me.Controls.Add(Me.txtAdjOffset)
        Me.Controls.Add(Label7)
        Me.Controls.Add(Me.txtAdjGain)
        Me.Controls.Add(Me.cboDataSwap)
        Me.Controls.Add(Label3)
        Me.Controls.Add(Me.txtDecimal)
        Me.Controls.Add(Label2)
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
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Label4)
        Me.Controls.Add(Label5)
        Me.Controls.Add(Me.txtStartNo)
        Me.Controls.Add(Me.txtNumTag)
        Me.Controls.Add(Me.TextBox2)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewMultiTags1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "New Multi Tags"
        CType(Me.bscDataTag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDecimal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents txtStartNo As System.Windows.Forms.TextBox
    Friend WithEvents txtNumTag As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents bscDataTag As System.Windows.Forms.BindingSource
    Friend WithEvents cboDataSwap As System.Windows.Forms.ComboBox
    Friend WithEvents txtDecimal As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtUnit As System.Windows.Forms.TextBox
    Friend WithEvents txtOutMax As System.Windows.Forms.TextBox
    Friend WithEvents txtOutMin As System.Windows.Forms.TextBox
    Friend WithEvents txtInMin As System.Windows.Forms.TextBox
    Friend WithEvents txtInMax As System.Windows.Forms.TextBox
    Friend WithEvents txtStationNo As System.Windows.Forms.TextBox
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents txtRegAddr As System.Windows.Forms.TextBox
    Friend WithEvents cboRegType As System.Windows.Forms.ComboBox
    Friend WithEvents cboTagType As System.Windows.Forms.ComboBox
    Friend WithEvents txtTagNo As System.Windows.Forms.TextBox
    Friend WithEvents txtTagName As System.Windows.Forms.TextBox
    Friend WithEvents txtAdjOffset As System.Windows.Forms.TextBox
    Friend WithEvents txtAdjGain As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
End Class
