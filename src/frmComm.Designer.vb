<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmComm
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.optUSB = New System.Windows.Forms.RadioButton
        Me.cboUSB = New System.Windows.Forms.ComboBox
        Me.optComm = New System.Windows.Forms.RadioButton
        Me.cboComm = New System.Windows.Forms.ComboBox
        Me.optTCP = New System.Windows.Forms.RadioButton
        Me.txtAddress = New System.Windows.Forms.TextBox
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'optUSB
        '
        Me.optUSB.Location = New System.Drawing.Point(12, 12)
        Me.optUSB.Name = "optUSB"
        Me.optUSB.Size = New System.Drawing.Size(90, 20)
        Me.optUSB.Text = "USB"
        '
        'cboUSB
        '
        Me.cboUSB.Location = New System.Drawing.Point(110, 12)
        Me.cboUSB.Name = "cboUSB"
        Me.cboUSB.Size = New System.Drawing.Size(200, 21)
        Me.cboUSB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'optComm
        '
        Me.optComm.Location = New System.Drawing.Point(12, 42)
        Me.optComm.Name = "optComm"
        Me.optComm.Size = New System.Drawing.Size(90, 20)
        Me.optComm.Text = "COM port"
        '
        'cboComm
        '
        Me.cboComm.Location = New System.Drawing.Point(110, 42)
        Me.cboComm.Name = "cboComm"
        Me.cboComm.Size = New System.Drawing.Size(200, 21)
        '
        'optTCP
        '
        Me.optTCP.Location = New System.Drawing.Point(12, 72)
        Me.optTCP.Name = "optTCP"
        Me.optTCP.Size = New System.Drawing.Size(90, 20)
        Me.optTCP.Text = "TCP/IP"
        Me.optTCP.Checked = True
        '
        'txtAddress
        '
        Me.txtAddress.Location = New System.Drawing.Point(110, 72)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(200, 21)
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(154, 106)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 26)
        Me.btnOk.Text = "OK"
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(235, 106)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 26)
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'frmComm
        '
        Me.ClientSize = New System.Drawing.Size(322, 144)
        Me.Controls.Add(Me.optUSB)
        Me.Controls.Add(Me.cboUSB)
        Me.Controls.Add(Me.optComm)
        Me.Controls.Add(Me.cboComm)
        Me.Controls.Add(Me.optTCP)
        Me.Controls.Add(Me.txtAddress)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.AcceptButton = Me.btnOk
        Me.CancelButton = Me.btnCancel
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmComm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Connect"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents optUSB As System.Windows.Forms.RadioButton
    Friend WithEvents cboUSB As System.Windows.Forms.ComboBox
    Friend WithEvents optComm As System.Windows.Forms.RadioButton
    Friend WithEvents cboComm As System.Windows.Forms.ComboBox
    Friend WithEvents optTCP As System.Windows.Forms.RadioButton
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
