Partial Public Class frmRC50Config
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的

    Private ConfigFilePrototype As String = "model.rcc"

    ' Tag名
    Private mobjTag As New bcDataTag
    ' 设定变更确认
    Private HaveChange As Boolean = False

    ''' <summary>
    ''' Composite format string: {0} takes the name, so "Unit1" gives "Unit1 - Config".
    ''' </summary>
    Private mLabel_Title As String = "{0} - Config"

    Private dlgComm As New frmComm

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer adds no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
