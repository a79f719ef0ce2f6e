<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTagUpdateMode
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
        Me.components = New System.ComponentModel.Container()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.cboTbTagUpdateMode = New System.Windows.Forms.ComboBox()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblState = New System.Windows.Forms.Label()
        Me.tm = New System.Windows.Forms.Timer(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.optCmd1 = New System.Windows.Forms.RadioButton()
        Me.optCmd2 = New System.Windows.Forms.RadioButton()
        Me.txtResp = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkBackup = New System.Windows.Forms.CheckBox()
        Me.chkRemTag = New System.Windows.Forms.CheckBox()
        Me.lblLogTableName = New System.Windows.Forms.Label()
        Me.lblTitleLog = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnCancel.Location = New System.Drawing.Point(241, 370)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(84, 26)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Close"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnOk.Location = New System.Drawing.Point(102, 370)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(84, 26)
        Me.btnOk.TabIndex = 0
        Me.btnOk.Text = "Send"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'cboTbTagUpdateMode
        '
        Me.cboTbTagUpdateMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTbTagUpdateMode.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.cboTbTagUpdateMode.FormattingEnabled = True
        Me.cboTbTagUpdateMode.Location = New System.Drawing.Point(8, 31)
        Me.cboTbTagUpdateMode.Name = "cboTbTagUpdateMode"
        Me.cboTbTagUpdateMode.Size = New System.Drawing.Size(226, 21)
        Me.cboTbTagUpdateMode.TabIndex = 23
        '
        'Label96
        '
        Me.Label96.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label96.Location = New System.Drawing.Point(6, 10)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(142, 18)
        Me.Label96.TabIndex = 22
        Me.Label96.Text = "Select Command"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 204)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(142, 18)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Status"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblState
        '
        Me.lblState.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblState.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblState.Location = New System.Drawing.Point(9, 222)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(414, 22)
        Me.lblState.TabIndex = 25
        Me.lblState.Text = ":"
        Me.lblState.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tm
        '
        Me.tm.Interval = 500
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 253)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(142, 18)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Response"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'optCmd1
        '
        Me.optCmd1.AutoSize = True
        Me.optCmd1.Checked = True
        Me.optCmd1.Enabled = False
        Me.optCmd1.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.optCmd1.Location = New System.Drawing.Point(29, 64)
        Me.optCmd1.Name = "optCmd1"
        Me.optCmd1.Size = New System.Drawing.Size(140, 18)
        Me.optCmd1.TabIndex = 29
        Me.optCmd1.TabStop = True
        Me.optCmd1.Text = "Create new log table"
        Me.optCmd1.UseVisualStyleBackColor = True
        '
        'optCmd2
        '
        Me.optCmd2.AutoSize = True
        Me.optCmd2.Enabled = False
        Me.optCmd2.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.optCmd2.Location = New System.Drawing.Point(29, 120)
        Me.optCmd2.Name = "optCmd2"
        Me.optCmd2.Size = New System.Drawing.Size(130, 18)
        Me.optCmd2.TabIndex = 30
        Me.optCmd2.Text = "Use exists log table"
        Me.optCmd2.UseVisualStyleBackColor = True
        '
        'txtResp
        '
        Me.txtResp.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.txtResp.Location = New System.Drawing.Point(8, 274)
        Me.txtResp.Multiline = True
        Me.txtResp.Name = "txtResp"
        Me.txtResp.ReadOnly = True
        Me.txtResp.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtResp.Size = New System.Drawing.Size(415, 84)
        Me.txtResp.TabIndex = 32
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Location = New System.Drawing.Point(8, 183)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(415, 4)
        Me.Panel1.TabIndex = 66
        '
        'chkBackup
        '
        Me.chkBackup.AutoSize = True
        Me.chkBackup.Enabled = False
        Me.chkBackup.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.chkBackup.Location = New System.Drawing.Point(47, 91)
        Me.chkBackup.Name = "chkBackup"
        Me.chkBackup.Size = New System.Drawing.Size(274, 18)
        Me.chkBackup.TabIndex = 68
        Me.chkBackup.Text = "Backup log table. If old log table had existed."
        Me.chkBackup.UseVisualStyleBackColor = True
        Me.chkBackup.Visible = False
        '
        'chkRemTag
        '
        Me.chkRemTag.AutoSize = True
        Me.chkRemTag.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.chkRemTag.Location = New System.Drawing.Point(29, 65)
        Me.chkRemTag.Name = "chkRemTag"
        Me.chkRemTag.Size = New System.Drawing.Size(136, 18)
        Me.chkRemTag.TabIndex = 69
        Me.chkRemTag.Text = "Remain unused tags"
        Me.chkRemTag.UseVisualStyleBackColor = True
        Me.chkRemTag.Visible = False
        '
        'lblLogTableName
        '
        Me.lblLogTableName.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblLogTableName.Location = New System.Drawing.Point(135, 151)
        Me.lblLogTableName.Name = "lblLogTableName"
        Me.lblLogTableName.Size = New System.Drawing.Size(144, 16)
        Me.lblLogTableName.TabIndex = 70
        Me.lblLogTableName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTitleLog
        '
        Me.lblTitleLog.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblTitleLog.Location = New System.Drawing.Point(26, 151)
        Me.lblTitleLog.Name = "lblTitleLog"
        Me.lblTitleLog.Size = New System.Drawing.Size(105, 16)
        Me.lblTitleLog.TabIndex = 71
        Me.lblTitleLog.Text = "Log Table Name:"
        Me.lblTitleLog.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmTagUpdateMode
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(431, 399)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblTitleLog)
        Me.Controls.Add(Me.lblLogTableName)
        Me.Controls.Add(Me.chkBackup)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtResp)
        Me.Controls.Add(Me.optCmd2)
        Me.Controls.Add(Me.optCmd1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblState)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboTbTagUpdateMode)
        Me.Controls.Add(Me.Label96)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.chkRemTag)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmTagUpdateMode"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Sync. Database"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents cboTbTagUpdateMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents tm As System.Windows.Forms.Timer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents optCmd1 As System.Windows.Forms.RadioButton
    Friend WithEvents optCmd2 As System.Windows.Forms.RadioButton
    Friend WithEvents txtResp As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkBackup As System.Windows.Forms.CheckBox
    Friend WithEvents chkRemTag As System.Windows.Forms.CheckBox
    Friend WithEvents lblLogTableName As System.Windows.Forms.Label
    Friend WithEvents lblTitleLog As System.Windows.Forms.Label
End Class
