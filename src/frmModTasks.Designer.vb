<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModTasks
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvMbTask = New System.Windows.Forms.DataGridView()
        Me.dgcTaskNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTaskCommandNo = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.dgcTaskStartAddr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTaskQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTaskStartTagID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTaskNumTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTaskResponse = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.dgcExceptionCode = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.lblMaxTasks = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblTaskCount = New System.Windows.Forms.Label()
        Me.btnRefresh = New System.Windows.Forms.Button()
        CType(Me.dgvMbTask, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvMbTask
        '
        Me.dgvMbTask.AllowUserToAddRows = False
        Me.dgvMbTask.AllowUserToDeleteRows = False
        Me.dgvMbTask.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvMbTask.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcTaskNo, Me.Column3, Me.dgcTaskCommandNo, Me.dgcTaskStartAddr, Me.dgcTaskQty, Me.dgcTaskStartTagID, Me.dgcTaskNumTag, Me.dgcTaskResponse, Me.dgcExceptionCode})
        Me.dgvMbTask.Location = New System.Drawing.Point(8, 42)
        Me.dgvMbTask.Name = "dgvMbTask"
        Me.dgvMbTask.ReadOnly = True
        Me.dgvMbTask.Size = New System.Drawing.Size(865, 378)
        Me.dgvMbTask.TabIndex = 3
        '
        'dgcTaskNo
        '
        Me.dgcTaskNo.DataPropertyName = "TaskID"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcTaskNo.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgcTaskNo.HeaderText = "No."
        Me.dgcTaskNo.Name = "dgcTaskNo"
        Me.dgcTaskNo.ReadOnly = True
        Me.dgcTaskNo.Width = 50
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "SlaveAddr"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column3.HeaderText = "Slave No."
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 60
        '
        'dgcTaskCommandNo
        '
        Me.dgcTaskCommandNo.DataPropertyName = "CommandNo"
        Me.dgcTaskCommandNo.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.dgcTaskCommandNo.HeaderText = "Reg.Type"
        Me.dgcTaskCommandNo.Name = "dgcTaskCommandNo"
        Me.dgcTaskCommandNo.ReadOnly = True
        Me.dgcTaskCommandNo.Width = 150
        '
        'dgcTaskStartAddr
        '
        Me.dgcTaskStartAddr.DataPropertyName = "StartAddr"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcTaskStartAddr.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgcTaskStartAddr.HeaderText = "Reg.Addr."
        Me.dgcTaskStartAddr.Name = "dgcTaskStartAddr"
        Me.dgcTaskStartAddr.ReadOnly = True
        Me.dgcTaskStartAddr.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcTaskStartAddr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcTaskStartAddr.Width = 80
        '
        'dgcTaskQty
        '
        Me.dgcTaskQty.DataPropertyName = "Quantity"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcTaskQty.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgcTaskQty.HeaderText = "QTY."
        Me.dgcTaskQty.Name = "dgcTaskQty"
        Me.dgcTaskQty.ReadOnly = True
        Me.dgcTaskQty.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcTaskQty.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcTaskQty.Width = 80
        '
        'dgcTaskStartTagID
        '
        Me.dgcTaskStartTagID.DataPropertyName = "StartTagID"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcTaskStartTagID.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgcTaskStartTagID.HeaderText = "Tag-ID"
        Me.dgcTaskStartTagID.Name = "dgcTaskStartTagID"
        Me.dgcTaskStartTagID.ReadOnly = True
        Me.dgcTaskStartTagID.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcTaskStartTagID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcTaskStartTagID.Width = 80
        '
        'dgcTaskNumTag
        '
        Me.dgcTaskNumTag.DataPropertyName = "NumTag"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcTaskNumTag.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcTaskNumTag.HeaderText = "Num"
        Me.dgcTaskNumTag.Name = "dgcTaskNumTag"
        Me.dgcTaskNumTag.ReadOnly = True
        Me.dgcTaskNumTag.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcTaskNumTag.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcTaskNumTag.Width = 80
        '
        'dgcTaskResponse
        '
        Me.dgcTaskResponse.DataPropertyName = "TaskResponse"
        Me.dgcTaskResponse.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.dgcTaskResponse.HeaderText = "Task Response"
        Me.dgcTaskResponse.Name = "dgcTaskResponse"
        Me.dgcTaskResponse.ReadOnly = True
        Me.dgcTaskResponse.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'dgcExceptionCode
        '
        Me.dgcExceptionCode.DataPropertyName = "TaskExceptionCode"
        Me.dgcExceptionCode.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.dgcExceptionCode.HeaderText = "Exception Code"
        Me.dgcExceptionCode.Name = "dgcExceptionCode"
        Me.dgcExceptionCode.ReadOnly = True
        Me.dgcExceptionCode.Width = 140
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label41.Location = New System.Drawing.Point(8, 11)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(84, 14)
        Me.Label41.TabIndex = 19
        Me.Label41.Text = "Task Count :"
        '
        'lblMaxTasks
        '
        Me.lblMaxTasks.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblMaxTasks.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMaxTasks.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblMaxTasks.Location = New System.Drawing.Point(164, 8)
        Me.lblMaxTasks.Name = "lblMaxTasks"
        Me.lblMaxTasks.Size = New System.Drawing.Size(42, 20)
        Me.lblMaxTasks.TabIndex = 22
        Me.lblMaxTasks.Text = "64"
        Me.lblMaxTasks.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label8.Location = New System.Drawing.Point(144, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 18)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "/"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTaskCount
        '
        Me.lblTaskCount.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblTaskCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTaskCount.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblTaskCount.Location = New System.Drawing.Point(102, 8)
        Me.lblTaskCount.Name = "lblTaskCount"
        Me.lblTaskCount.Size = New System.Drawing.Size(42, 20)
        Me.lblTaskCount.TabIndex = 20
        Me.lblTaskCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnRefresh
        '
        Me.btnRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRefresh.Location = New System.Drawing.Point(783, 9)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(76, 22)
        Me.btnRefresh.TabIndex = 23
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'frmModTasks
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(880, 426)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.lblMaxTasks)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblTaskCount)
        Me.Controls.Add(Me.dgvMbTask)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frmModTasks"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Modbus Tasks"
        CType(Me.dgvMbTask, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvMbTask As System.Windows.Forms.DataGridView
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents lblMaxTasks As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblTaskCount As System.Windows.Forms.Label
    Friend WithEvents dgcTaskNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTaskCommandNo As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents dgcTaskStartAddr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTaskQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTaskStartTagID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTaskNumTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTaskResponse As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents dgcExceptionCode As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
End Class
