' Shows a configuration's task table in a grid and can reload register data from a device over a
' channel. InitData must run first: it stores MBC and the channel, and binds the grid and its
' three lookup columns to value tables. Setting MBCConfig then rebinds the grid to that
' configuration's task table and fills the count labels. Refresh sends one read per register
' program, decodes each reply into the configuration, and finally converts all stored register
' data to object data.
Imports NSSLib

Public Class frmModTasks
    Private mErrMessage As String
    Public ReadOnly Property ErrMessage() As String
        Get
            Return mErrMessage
        End Get
    End Property
    Private MBC As bpMbc
    Private mbpConfig As bpMbcConfig
    Dim mChanel As bcChanel
    Dim mProtocol As New ZaldedorProtocol
    ''' <summary>
    ''' Call this before setting MBCConfig, because the setter reads MBC. A Nothing channel disables
    ''' Refresh, the only code that uses mChanel.
    ''' </summary>
    Public Function InitData(ByVal xbpMbc As bpMbc, ByVal xChanel As bcChanel) As Boolean
        MBC = xbpMbc
        If xChanel Is Nothing Then
            btnRefresh.Enabled = False
        End If
        mChanel = xChanel
        With dgvMbTask
            .AutoGenerateColumns = False
            .DataSource = MBC.CreateTable_ModbusTask()

        End With
        With dgcTaskCommandNo
            .DataSource = New DataView(MBC.ModCmdNoValueTb)
            .DisplayMember = "ValueName"
            .ValueMember = "PropValue"

        End With
        With dgcTaskResponse
            .DataSource = New DataView(MBC.CreatePropValueTable("TaskResponse", GetType(Int16)))
            .DisplayMember = "ValueName"
            .ValueMember = "PropValue"

        End With
        With dgcExceptionCode
            .DataSource = New DataView(MBC.CreatePropValueTable("TaskExceptionCode", GetType(Int16)))
            .DisplayMember = "ValueName"
            .ValueMember = "PropValue"

        End With
        Return True
    End Function

    Public Property MBCConfig() As bpMbcConfig
        Get
            Return mbpConfig
        End Get
        Set(ByVal Value As bpMbcConfig)
            mbpConfig = Value
            If mbpConfig Is Nothing Then
                lblTaskCount.Text = "0"
                lblMaxTasks.Text = "0"
                ' With no configuration, the grid is bound to a fresh empty task table.
                dgvMbTask.DataSource = MBC.CreateTable_ModbusTask()
            Else
                lblTaskCount.Text = mbpConfig.ModbusConfig.TotalOfActivedTasks
                lblMaxTasks.Text = mbpConfig.ModbusConfig.NumberOfTasks
                dgvMbTask.DataSource = mbpConfig.MbTaskTB
            End If
        End Set
    End Property

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Dim mList() As DataRow = MBC.GetRegProg("ReadTasks")
        ' Only mErrMessage is set here; no message box appears.
        If mList.Length <= 0 Then
            mErrMessage = "Register program not found."
            Return
        End If
        Dim mregProg As New bcRegProg
        Dim outString As Byte()
        For Each itm In mList
            mregProg.SourceRow = itm
            ' Each register program row supplies the start address and byte length for one read
            ' request, with 255 as the first argument.
            outString = mProtocol.EncodeRREG(255, mregProg.StartAddr, mregProg.ByteLength)
            If Not mChanel.SendMessage(outString) Then
                MessageBox.Show(mChanel.ErrMessage)
                Exit For
            End If
            ' On a send or decode failure the loop stops, and data stored for earlier rows is
            ' kept.
            If mProtocol.Decode(mChanel.GetByteData()) = False Then
                MessageBox.Show(mProtocol.ErrMessage)
                Exit For
            End If
            mbpConfig.SetRegAscData(mregProg.StartAddr, mProtocol.MessageData)
        Next
        ' This also runs after an early Exit For, so only the register data stored so far is
        ' converted.
        mbpConfig.RegAscDataToObjectData()
    End Sub
End Class
