<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRTC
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
        Me.dtpSetHwDateTime = New System.Windows.Forms.DateTimePicker
        Me.btnSetHwDateTime = New System.Windows.Forms.Button
        Me.btnSyncToPCTime = New System.Windows.Forms.Button
        Me.Label75 = New System.Windows.Forms.Label
        Me.txtPCDateTime = New System.Windows.Forms.TextBox
        Me.Label74 = New System.Windows.Forms.Label
        Me.txtHwDateTime = New System.Windows.Forms.TextBox
        Me.Label73 = New System.Windows.Forms.Label
        Me.tmUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'dtpSetHwDateTime
        '
        Me.dtpSetHwDateTime.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtpSetHwDateTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSetHwDateTime.Location = New System.Drawing.Point(160, 68)
        Me.dtpSetHwDateTime.Name = "dtpSetHwDateTime"
        Me.dtpSetHwDateTime.Size = New System.Drawing.Size(168, 21)
        Me.dtpSetHwDateTime.TabIndex = 20
        '
        'btnSetHwDateTime
        '
        Me.btnSetHwDateTime.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.btnSetHwDateTime.Location = New System.Drawing.Point(332, 68)
        Me.btnSetHwDateTime.Name = "btnSetHwDateTime"
        Me.btnSetHwDateTime.Size = New System.Drawing.Size(56, 23)
        Me.btnSetHwDateTime.TabIndex = 21
        Me.btnSetHwDateTime.Text = "Set"
        Me.btnSetHwDateTime.UseVisualStyleBackColor = True
        '
        'btnSyncToPCTime
        '
        Me.btnSyncToPCTime.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.btnSyncToPCTime.Location = New System.Drawing.Point(332, 42)
        Me.btnSyncToPCTime.Name = "btnSyncToPCTime"
        Me.btnSyncToPCTime.Size = New System.Drawing.Size(56, 23)
        Me.btnSyncToPCTime.TabIndex = 18
        Me.btnSyncToPCTime.Text = "Sync."
        Me.btnSyncToPCTime.UseVisualStyleBackColor = True
        '
        'Label75
        '
        Me.Label75.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label75.Location = New System.Drawing.Point(12, 69)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(144, 18)
        Me.Label75.TabIndex = 19
        Me.Label75.Text = "Set Hardware Date/Time"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPCDateTime
        '
        Me.txtPCDateTime.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtPCDateTime.Location = New System.Drawing.Point(160, 42)
        Me.txtPCDateTime.Name = "txtPCDateTime"
        Me.txtPCDateTime.ReadOnly = True
        Me.txtPCDateTime.Size = New System.Drawing.Size(168, 22)
        Me.txtPCDateTime.TabIndex = 17
        Me.txtPCDateTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label74
        '
        Me.Label74.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label74.Location = New System.Drawing.Point(12, 43)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(144, 18)
        Me.Label74.TabIndex = 16
        Me.Label74.Text = "Computer Date/Time"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtHwDateTime
        '
        Me.txtHwDateTime.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtHwDateTime.Location = New System.Drawing.Point(160, 16)
        Me.txtHwDateTime.Name = "txtHwDateTime"
        Me.txtHwDateTime.ReadOnly = True
        Me.txtHwDateTime.Size = New System.Drawing.Size(168, 22)
        Me.txtHwDateTime.TabIndex = 15
        Me.txtHwDateTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label73
        '
        Me.Label73.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label73.Location = New System.Drawing.Point(12, 17)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(144, 18)
        Me.Label73.TabIndex = 14
        Me.Label73.Text = "Hardware Date/time"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tmUpdate
        '
        Me.tmUpdate.Interval = 1000
        '
        'frmRTC
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(410, 103)
        Me.Controls.Add(Me.dtpSetHwDateTime)
        Me.Controls.Add(Me.btnSetHwDateTime)
        Me.Controls.Add(Me.btnSyncToPCTime)
        Me.Controls.Add(Me.Label75)
        Me.Controls.Add(Me.txtPCDateTime)
        Me.Controls.Add(Me.Label74)
        Me.Controls.Add(Me.txtHwDateTime)
        Me.Controls.Add(Me.Label73)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRTC"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Set Realtime Clock"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dtpSetHwDateTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnSetHwDateTime As System.Windows.Forms.Button
    Friend WithEvents btnSyncToPCTime As System.Windows.Forms.Button
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents txtPCDateTime As System.Windows.Forms.TextBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents txtHwDateTime As System.Windows.Forms.TextBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents tmUpdate As System.Windows.Forms.Timer
End Class
