' Part of a designer-generated form: the fields hold its controls and working state, the
' constructor builds the controls, and Dispose releases the designer's component container before
' the base form.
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

    'Windows 窗体设计器所必需的

    Private ConfigFilePrototype As String = "model.rcc"

    ' Tag名
    Private mobjTag As New bcDataTag
    ' 设定变更确认
    Private HaveChange As Boolean = False

    ''' <summary>
    ''' Composite format pattern; substituting "RC50" for {0} would give "RC50 - Config".
    ''' </summary>
    Private mLabel_Title As String = "{0} - Config"

    ''' <summary>
    ''' Created along with the form rather than on first use.
    ''' </summary>
    Private dlgComm As New frmComm

    ''' <summary>
    ''' InitializeComponent creates the controls that the WithEvents fields refer to.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Runs only on explicit disposal, and skips the call when no component container was
        ' created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Reached on both paths, so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
