Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRC50Config
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents chkCreateLogName As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents ExtrasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScriptToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Private mErrMessage As String
    Private mDC As NSSLib.cDaConn
    Private MBC As bpMbc
    Private mbpConfig As bpMbcConfig
    Private mdvDataTag As DataView
    Private mdtUpdateStatusValue As DataTable
    Private mfrmTag As frmDataTag

    Private mProtocol As ZaldedorProtocol

End Class
