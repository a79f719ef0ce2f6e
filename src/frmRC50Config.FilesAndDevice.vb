' Drives the configuration window for a device. It binds combo boxes and the data-tag grid to
' value tables from the shared bpMbc object, opens, creates and saves config files, and exchanges
' register messages with the device over a serial or TCP/IP channel. InitData must run first,
' because MBC, mProtocol, mpg and mdvDataTag are set there and the MbcConfig setter and load
' handler use them. Every device read or write goes through DoRegProg, which reports its progress
' to the progress panel through mpg events. Reads store register text in the config and then
' convert it to object data for the bound controls, and writes go the other way.
Imports NSSLib

Partial Public Class frmRC50Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set only after Connect succeeds and cleared by btnDisconnect_Click, so its being Nothing is
    ''' what the form treats as disconnected.
    ''' </summary>
    Private WithEvents mChanel As bcChanel
    ''' <summary>
    ''' Holds the text of the last failure from InitData, DoRegProg or the menu handlers, and
    ''' callers show it after a False result.
    ''' </summary>
    Public ReadOnly Property ErrMessage() As String
        Get
            Return mErrMessage
        End Get
    End Property
    ''' <summary>
    ''' Progress source for DoRegProg, whose OnTotalChange and ProgressChange events drive the bar
    ''' and label handlers below.
    ''' </summary>
    Private WithEvents mpg As cProgress

    ''' <summary>
    ''' Returns False only when the child tag window's own InitData fails, and it copies that
    ''' window's message into ErrMessage. Each combo box and grid combo column displays ValueName
    ''' and stores PropValue from a table on xbpMbc.
    ''' </summary>
    Public Function InitData(ByVal xbpMbc As bpMbc) As Boolean
        ' Makes the prototype path absolute under the application folder. Path.Combine returns a
        ' rooted second argument unchanged, so a path that is already absolute stays as it is.
        ' Later code detects a new, unsaved config by comparing FileName with this value.
        ConfigFilePrototype = IO.Path.Combine(My.Application.Info.DirectoryPath, ConfigFilePrototype)
        mpg = New cProgress
        MBC = xbpMbc
        mDC = MBC.DC
        mProtocol = New ZaldedorProtocol

        mdtUpdateStatusValue = MBC.TableTagUpdateStatusTb

        With cboBaudRate
            .DisplayMember = "ValueName"
            .ValueMember = "PropValue"
            .DataSource = MBC.BaudRateValueTb
        End With

        With cboDataBits
            .DisplayMember = "ValueName"
            .ValueMember = "PropValue"
            .DataSource = MBC.DatabitsValueTb
        End With

        With cboParityBit
            .DisplayMember = "ValueName"
            .ValueMember = "PropValue"
            .DataSource = MBC.ParityBitValueTb
        End With

        With cboStopBits
            .DisplayMember = "ValueName"
            .ValueMember = "PropValue"
            .DataSource = MBC.StopBitValueTb
        End With

        With cboDataTransMode
            .DisplayMember = "ValueName"
            .ValueMember = "PropValue"
            .DataSource = MBC.DataTransferModeValueTb
        End With

        With cboLogging
            .DisplayMember = "ValueName"
            .ValueMember = "PropValue"
            .DataSource = MBC.LoggingEnableValueTb
        End With

        With cboModbusInf
            .DisplayMember = "ValueName"
            .ValueMember = "PropValue"
            .DataSource = MBC.SerialInterfaceModeValueTb
        End With

        With cboModbusProtocol
            .DisplayMember = "ValueName"
            .ValueMember = "PropValue"
            .DataSource = MBC.SerialProtocolValueTb
        End With

        ' The grid starts on an empty tag table. The MbcConfig setter later replaces the Table of
        ' this same DataView, so the grid's DataSource is never reassigned.
        mdvDataTag = New DataView(MBC.CreateTable_DataTag)
        With dgvDataTag
            .AutoGenerateColumns = False
            .DataSource = mdvDataTag
        End With

        ' Each combo column gets its own DataView over its value table, so sorting or filtering
        ' one view leaves the others unchanged.
        With dgcRegType
            .DisplayMember = "ValueName"
            .ValueMember = "PropValue"
            .DataSource = New DataView(MBC.ModCmdNoValueTb)
        End With

        With dgcDataType
            .DisplayMember = "ValueName"
            .ValueMember = "PropValue"
            .DataSource = New DataView(MBC.TagTypeValueTb)
        End With

        With dgcTag_DataSwap
            .DisplayMember = "ValueName"
            .ValueMember = "PropValue"
            .DataSource = New DataView(MBC.DataSwapValueTb)
        End With

        With dgcTagLastStatus
            .DisplayMember = "ValueName"
            .ValueMember = "PropValue"
            .DataSource = New DataView(MBC.TagLastStatusTb)
        End With


        mfrmTag = New frmDataTag
        If Not mfrmTag.InitData(MBC) Then
            mErrMessage = mfrmTag.ErrMessage
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Assigning a config rebinds the three binding sources and the tag grid to its parts.
    ''' Assigning Nothing binds them to the bare types and an empty tag table, so the controls keep
    ''' their columns but show no data.
    ''' </summary>
    Public Property MbcConfig() As bpMbcConfig
        Get
            Return mbpConfig
        End Get
        Set(ByVal Value As bpMbcConfig)
            mbpConfig = Value
            If mbpConfig Is Nothing Then
                With Me
                    bscSystemStatus.DataSource = GetType(bcSystemStatus)
                    bscSystemConfig.DataSource = GetType(bcSystemConfig)
                    bscModConfig.DataSource = GetType(bcModbusConfig)
                    mdvDataTag.Table = MBC.CreateTable_DataTag
                End With
            Else
                With mbpConfig
                    bscSystemStatus.DataSource = .SystemStatus
                    bscSystemConfig.DataSource = .SystemConfig
                    bscModConfig.DataSource = .ModbusConfig
                    mdvDataTag.Table = .DataTagTB
                    dgvDataTag.Sort(dgcTagNo, System.ComponentModel.ListSortDirection.Ascending)
                End With
                ' The handlers are called directly because setting Checked to the value it already
                ' has raises no CheckedChanged. These handlers are also what writes the 1/0 values
                ' back and enables the dependent panels.
                chkUseStaticDNS.Checked = mbpConfig.SystemConfig.UseStaticDNS = 1
                chkUseStaticDNS_CheckedChanged(chkUseStaticDNS, Nothing)
                ' DHCP is applied after static DNS. For example, with DHCPEnable 0 and
                ' UseStaticDNS 0, the DNS handler first stores 0, and then the DHCP handler forces
                ' the DNS box on, which stores UseStaticDNS as 1.
                chkDHCPEnabled.Checked = mbpConfig.SystemConfig.DHCPEnable = 1
                chkDHCPEnabled_CheckedChanged(chkDHCPEnabled, Nothing)
                chkWriteBackEnable.Checked = mbpConfig.SystemConfig.WriteBackEnable = 1
                chkWriteBackEnable_CheckedChanged(chkWriteBackEnable, Nothing)
                ' A config still pointing at the prototype file counts as new and untitled, and
                ' Save redirects it to Save As.
                If mbpConfig.FileName = ConfigFilePrototype Then
                    Me.Text = "New Config"
                Else
                    Me.Text = String.Format(mLabel_Title, mbpConfig.FileName)
                End If
                ' Cleared after binding, so a freshly loaded config starts with no pending change.
                HaveChange = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' Only a window that has no MBC yet initialises itself. It opens the file named by the first
    ''' command-line argument, or the prototype when there is none. Windows made by smuNew already
    ''' have MBC and a config.
    ''' </summary>
    Private Sub frmRC50Config_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If MBC Is Nothing Then
            If Not InitData(My.Application.MbcApp) Then
                MsgBox(mErrMessage)
                Me.Close()
                Exit Sub
            End If
            Dim xmPath As String = ""
            If My.Application.CommandLineArgs.Count > 0 Then
                xmPath = My.Application.CommandLineArgs(0).Trim
            End If
            If xmPath = "" Then
                xmPath = ConfigFilePrototype
            End If
            Dim xbpMbcConfig As bpMbcConfig = MBC.CreateMbcConfig
            If Not xbpMbcConfig.Open(xmPath) Then
                MsgBox(xbpMbcConfig.ErrMessage)
                ' A file that can't be opened is reported, and the window then opens the prototype,
                ' so it still gets a config to edit; only if that fails too does it go on without one.
                If xmPath <> ConfigFilePrototype AndAlso xbpMbcConfig.Open(ConfigFilePrototype) Then
                    MbcConfig = xbpMbcConfig
                End If
            Else
                MbcConfig = xbpMbcConfig
            End If
        End If
        ' Every window, one from New too, sets its device buttons from its connection.
        RefreshConnectedCommandEnabled()
    End Sub

    ''' <summary>
    ''' Asks at most once, and only when a config is loaded and HaveChange is set. Answering Yes
    ''' runs the same path as the Save menu, so a config still pointing at the prototype goes
    ''' through Save As.
    ''' </summary>
    Private Sub SaveChange()
        If mbpConfig Is Nothing Then Exit Sub
        If HaveChange Then
            If MsgBox("Do you want to save changed?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                If mbpConfig.FileName = ConfigFilePrototype Then
                    smuSaveAs_Click(smuSaveAs, Nothing)
                Else
                    smuSave_Click(smuSave, Nothing)
                End If
            End If
        End If
    End Sub

    Private Sub frmRC50Config_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Prompts only when the user closes the window or Application.Exit is called. Other close
        ' reasons, such as a Windows shutdown, close without asking.
        If e.CloseReason = CloseReason.UserClosing OrElse e.CloseReason = CloseReason.ApplicationExitCall Then
            SaveChange()
        End If
    End Sub

    ''' <summary>
    ''' Shows the panel with the bar reset to 0 out of xTotalCount.
    ''' </summary>
    Private Sub ShowProgression(ByVal xTotalCount As Integer, ByVal xTitle As String)
        pgBar.Maximum = xTotalCount
        pgBar.Value = 0
        lblPg.Text = xTitle
        pnPg.Visible = True
    End Sub

    ''' <summary>
    ''' Raised when DoRegProg calls SetTotalValue. It takes the title and total from mpg and
    ''' restarts the bar at zero.
    ''' </summary>
    Private Sub mpg_OnTotalChange() Handles mpg.OnTotalChange
        lblPg.Text = mpg.Title
        pgBar.Value = 0
        pgBar.Maximum = mpg.TotalValue
    End Sub

    ''' <summary>
    ''' The explicit Refresh repaints the panel between steps, because DoRegProg runs on the UI
    ''' thread without returning to the message loop.
    ''' </summary>
    Private Sub mpg_ProgressChange(ByVal rValue As Integer, ByVal rDescription As String) Handles mpg.ProgressChange
        lblPg.Text = rDescription
        pgBar.Value = rValue
        pnPg.Refresh()
    End Sub

    ''' <summary>
    ''' Opens a fresh copy of the prototype in a separate window that shares this window's MBC. The
    ''' current window, its config and its connection are left untouched.
    ''' </summary>
    Private Sub smuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smuNew.Click
        Dim mpgconfig As bpMbcConfig = MBC.CreateMbcConfig
        If mpgconfig.Open(ConfigFilePrototype) Then
            Dim frm = New frmRC50Config
            frm.InitData(MBC)
            frm.MbcConfig = mpgconfig
            frm.Show()
        Else
            MsgBox(mpgconfig.ErrMessage)
        End If

    End Sub

    ''' <summary>
    ''' Offers to save and drops any connection before loading a different file. A failed open shows
    ''' the path and error and keeps the current config.
    ''' </summary>
    Private Sub smuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smuOpen.Click
        SaveChange()
        If mChanel IsNot Nothing Then
            btnDisconnect_Click(btnDisconnect, Nothing)
        End If

        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim xPath As String = OpenFileDialog1.FileName
            Dim mpgconfig As bpMbcConfig = MBC.CreateMbcConfig
            If Not mpgconfig.Open(xPath) Then
                mErrMessage = mpgconfig.ErrMessage
                MsgBox(xPath + vbCrLf + mErrMessage)
            Else
                Update_UI(mpgconfig)
                MbcConfig = mpgconfig
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tasks are regenerated from the current tags before every save. HaveChange is cleared only
    ''' after Save succeeds.
    ''' </summary>
    Private Sub smuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smuSave.Click
        If mbpConfig Is Nothing Then Exit Sub
        If mbpConfig.FileName = ConfigFilePrototype Then
            smuSaveAs_Click(smuSaveAs, Nothing)
            Exit Sub
        End If
        mbpConfig.CreateTasksFromTags()
        If Not mbpConfig.Save Then
            MsgBox(mbpConfig.ErrMessage)
            Exit Sub
        End If
        HaveChange = False

    End Sub

    ''' <summary>
    ''' The current file is first copied over the chosen path, and only then does FileName switch
    ''' and the config save onto that copy. A failed copy therefore leaves FileName unchanged.
    ''' Reassigning MbcConfig at the end refreshes the title from the new name.
    ''' </summary>
    Private Sub smuSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smuSaveAs.Click
        If mbpConfig Is Nothing Then Exit Sub
        If SaveFileDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            Dim xPth As String = SaveFileDialog1.FileName
            Try
                Dim xFilepath As String = mbpConfig.FileName
                My.Computer.FileSystem.CopyFile(xFilepath, xPth, True)
                mbpConfig.FileName = xPth
                mbpConfig.CreateTasksFromTags()
                If Not mbpConfig.Save Then
                    MsgBox(mbpConfig.ErrMessage)
                    Exit Sub
                End If
                HaveChange = False
                MbcConfig = mbpConfig
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If

    End Sub

    Private Sub smuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smuClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The count is read once, and OpenForms(0) is taken on every pass because each Close removes
    ''' that form from the collection. Clearing MbcConfig first makes SaveChange return at once, so
    ''' closing for exit shows no save prompt.
    ''' </summary>
    Private Sub smuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smuExit.Click
        Dim xn As Integer = My.Application.OpenForms.Count
        For i As Integer = 1 To xn
            Dim frm As Form = My.Application.OpenForms(0)
            Dim xfrm As frmRC50Config = CType(frm, frmRC50Config)
            xfrm.MbcConfig = Nothing
            frm.Close()
        Next
    End Sub

    Private Sub RefreshConnectedCommandEnabled()
        ' Connected exactly when mChanel is set. Every connection change also stops auto-read and
        ' resets its interval to 0, and stops auto-refresh.
        Dim xIsConnected As Boolean = mChanel IsNot Nothing
        btnConnect.Enabled = Not xIsConnected
        btnDisconnect.Enabled = xIsConnected
        btnReadConfig.Enabled = xIsConnected
        btnWriteConfig.Enabled = xIsConnected
        btnSetRTC.Enabled = xIsConnected
        btnRebootHW.Enabled = xIsConnected
        btnUpdateTagMode.Enabled = xIsConnected
        btnReadTag.Enabled = xIsConnected
        chkAutoReadDatatag.Enabled = xIsConnected
        ' Unchecking raises chkAutoReadDatatag_CheckedChanged. If mChanel is already Nothing, that
        ' handler returns early, and the timer's next tick sees the box unchecked and does not
        ' restart.
        chkAutoReadDatatag.Checked = False
        txtAutoReadDataTagSec.Text = "0"
        chkAutoRefreshWSV.Checked = False
        chkAutoRefreshWSV.Enabled = xIsConnected
        txtAutoRefreshWSV.Enabled = xIsConnected
        btnAutoRefreshWSV.Enabled = xIsConnected
    End Sub

    ''' <summary>
    ''' Requires mChanel to be set. It returns False with ErrMessage set when MBC has no steps for
    ''' xPid, or at the first step whose send or decode fails, naming that step's Remark; later
    ''' steps are then skipped. RREG stores the decoded reply at StartAddr in the config. WREG sends
    ''' WriteValue, or the config's current text for StartAddr and ByteLength when WriteValue is
    ''' empty or "0", and only checks that the reply decodes. Other command names just advance the
    ''' progress.
    ''' </summary>
    Private Function DoRegProg(ByVal xPid As String) As Boolean
        Dim xrdrs As DataRow() = MBC.GetRegProg(xPid)
        If xrdrs.Length <= 0 Then
            mErrMessage = "Register program not found."
            Return False
        End If
        mpg.Title = xPid
        mpg.SetTotalValue(xrdrs.Length)

        Dim xbcs As New bcRegProg
        Dim xIsSuccess As Boolean = True
        Dim xcount As Integer = 0
        ' One bcRegProg is reused, with each row loaded into it in turn. With three rows, progress
        ' reports 1, 2 and 3 out of 3, each labelled with that row's Remark.
        For Each xrds As DataRow In xrdrs
            xbcs.SourceRow = xrds
            xcount += 1
            mpg.RaiseProgressChange(xcount, xbcs.Remark)
            Dim xbtmsg As Byte()
            Select Case xbcs.CmdName
                Case "RREG"
                    xbtmsg = mProtocol.EncodeRREG(&HFF, CUShort(xbcs.StartAddr), CUShort(xbcs.ByteLength))
                    If Not mChanel.SendMessage(xbtmsg) Then
                        mErrMessage = xbcs.Remark & ": " & mChanel.ErrMessage
                        xIsSuccess = False
                        Exit For
                    End If
                    If Not mProtocol.Decode(mChanel.GetByteData) Then
                        mErrMessage = xbcs.Remark & ": " & mProtocol.ErrMessage
                        xIsSuccess = False
                        Exit For
                    End If
                    mbpConfig.SetRegAscData(xbcs.StartAddr, mProtocol.MessageData)
                Case "WREG"
                    Dim xtext As String = xbcs.WriteValue
                    If xtext = "" OrElse xtext = "0" Then
                        xtext = mbpConfig.GetRegAscData(xbcs.StartAddr, xbcs.ByteLength)
                    End If
                    xbtmsg = mProtocol.EncodeWREG(&HFF, CUShort(xbcs.StartAddr), xtext)
                    If Not mChanel.SendMessage(xbtmsg) Then
                        mErrMessage = xbcs.Remark & ": " & mChanel.ErrMessage
                        xIsSuccess = False
                        Exit For
                    End If
                    If Not mProtocol.Decode(mChanel.GetByteData) Then
                        mErrMessage = xbcs.Remark & ": " & mProtocol.ErrMessage
                        xIsSuccess = False
                        Exit For
                    End If
            End Select
        Next
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Return xIsSuccess
    End Function

    ''' <summary>
    ''' Builds a channel from the dialog's choice. USB uses the port at the selected index of
    ''' portList, COM uses the combo text, and anything else uses TCP/IP with the trimmed address.
    ''' mChanel is assigned only after Connect succeeds, so a failed attempt leaves the form
    ''' disconnected.
    ''' </summary>
    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        If dlgComm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        Dim xChanel As bcChanel
        If dlgComm.optUSB.Checked Then
            If dlgComm.cboUSB.Text = "" Then
                MsgBox("Can't open port.")
                Exit Sub
            Else
                xChanel = MBC.CreateChanel(enChanelType.SerialPort_Chanel, dlgComm.portList(dlgComm.cboUSB.SelectedIndex))
            End If
        ElseIf dlgComm.optComm.Checked Then
            If dlgComm.cboComm.Text = "" Then
                MsgBox("Can't open port.")
                Exit Sub
            Else
                xChanel = MBC.CreateChanel(enChanelType.SerialPort_Chanel, dlgComm.cboComm.Text)
            End If
        Else
            If dlgComm.txtAddress.Text = "" Then
                MsgBox("Can't open port.")
                Exit Sub
            Else
                xChanel = MBC.CreateChanel(enChanelType.TCPIP_Chanel, dlgComm.txtAddress.Text.Trim)
            End If
        End If

        If Not xChanel.Connect Then
            MsgBox(xChanel.ErrMessage)
            Exit Sub
        End If
        mChanel = xChanel
        RefreshConnectedCommandEnabled()
    End Sub

    ''' <summary>
    ''' The channel is dropped even when Disconnect reports an error, so the form always ends up
    ''' disconnected.
    ''' </summary>
    Private Sub btnDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisconnect.Click
        If mChanel Is Nothing Then Exit Sub
        If Not mChanel.Disconnect Then
            MsgBox(mChanel.ErrMessage)
        End If
        mChanel = Nothing
        RefreshConnectedCommandEnabled()
    End Sub

    ''' <summary>
    ''' ResetBindings(False) makes the bound controls re-read their values without rebuilding their
    ''' columns. An empty HostTableName checks chkCreateLogName.
    ''' </summary>
    Private Sub Update_UI(ByVal m As bpMbcConfig)
        With m
            bscSystemStatus.ResetBindings(False)
            bscSystemConfig.ResetBindings(False)
            bscModConfig.ResetBindings(False)

            chkUseStaticDNS.Checked = .SystemConfig.UseStaticDNS = 1
            chkUseStaticDNS_CheckedChanged(chkUseStaticDNS, Nothing)
            chkDHCPEnabled.Checked = .SystemConfig.DHCPEnable = 1
            chkDHCPEnabled_CheckedChanged(chkDHCPEnabled, Nothing)
            chkWriteBackEnable.Checked = .SystemConfig.WriteBackEnable = 1
            chkWriteBackEnable_CheckedChanged(chkWriteBackEnable, Nothing)
            If .SystemConfig.HostTableName = "" Then
                chkCreateLogName.Checked = True
            Else
                chkCreateLogName.Checked = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' Runs ReadConfig, ReadTasks, ReadDataTags and ReadExtras in that order. At the first failure
    ''' it shows the message, hides the panel and stops, and register text already read stays in the
    ''' config unconverted. A conversion error after all four reads is shown, but the controls are
    ''' still refreshed.
    ''' </summary>
    Private Sub btnReadConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadConfig.Click
        pnPg.Visible = True
        If Not DoRegProg("ReadConfig") Then
            MsgBox(ErrMessage)
            pnPg.Visible = False
            Exit Sub
        End If

        If Not DoRegProg("ReadTasks") Then
            MsgBox(ErrMessage)
            pnPg.Visible = False
            Exit Sub
        End If

        If Not DoRegProg("ReadDataTags") Then
            MsgBox(ErrMessage)
            pnPg.Visible = False
            Exit Sub
        End If

        If Not DoRegProg("ReadExtras") Then
            MsgBox(ErrMessage)
            pnPg.Visible = False
            Exit Sub
        End If

        If Not mbpConfig.RegAscDataToObjectData() Then
            MsgBox(mbpConfig.ErrMessage)
        End If
        Update_UI(mbpConfig)
        pnPg.Visible = False
    End Sub


    ''' <summary>
    ''' Tasks are rebuilt and object data is encoded to register text before any WREG step, because
    ''' WREG steps without a WriteValue send that stored text. A WriteConfig failure is shown and
    ''' WriteExtras still runs.
    ''' </summary>
    Private Sub btnWriteConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteConfig.Click
        ' When the box is checked, HostTableName is sent to the device empty.
        If chkCreateLogName.Checked Then
            TextBox1.Text = ""
            mbpConfig.SystemConfig.HostTableName = ""
        End If
        mbpConfig.CreateTasksFromTags()
        If Not mbpConfig.ObjectDataToRegAscData Then
            MsgBox(mbpConfig.ErrMessage)
            Exit Sub
        End If
        pnPg.Visible = True
        If Not DoRegProg("WriteConfig") Then
            MsgBox(ErrMessage)
        End If

        If Not DoRegProg("WriteExtras") Then
            MsgBox(ErrMessage)
        End If
        pnPg.Visible = False
    End Sub

    ''' <summary>
    ''' Opens the clock dialog only over a live channel, passing it the same channel and config.
    ''' </summary>
    Private Sub btnSetRTC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetRTC.Click
        If mChanel Is Nothing OrElse Not mChanel.Connected Then Exit Sub
        Dim frm As New frmRTC
        If Not frm.InitData(MBC, mChanel, mbpConfig) Then
            MsgBox(frm.ErrMessage)
            Exit Sub
        End If
        frm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Any dialog result other than No resets the auto-read and auto-refresh controls, and mChanel
    ''' itself is kept.
    ''' </summary>
    Private Sub btnRebootHw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRebootHW.Click
        If mChanel Is Nothing Then Exit Sub
        Dim frm As New frmRebootHw
        frm.InitData(MBC, mChanel, mbpConfig)
        If frm.ShowDialog() <> Windows.Forms.DialogResult.No Then

            RefreshConnectedCommandEnabled()

        End If
    End Sub
    Private Sub btnUpdateTagMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateTagMode.Click
        If mChanel Is Nothing OrElse Not mChanel.Connected Then Exit Sub
        Dim frm As New frmTagUpdateMode
        If Not frm.InitData(MBC, mChanel, mbpConfig) Then
            MsgBox(frm.ErrMessage)
            Exit Sub
        End If
        frm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Remembers the current cell and restores it after the refresh if that row index still exists.
    ''' For example, a cell at row 4, column 2 comes back when the grid still has at least 5 rows.
    ''' </summary>
    Private Sub btnReadTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadTag.Click
        Dim xRowIndex As Integer = -1
        Dim xColIndex As Integer = -1
        If dgvDataTag.CurrentCell IsNot Nothing Then
            xRowIndex = dgvDataTag.CurrentCell.RowIndex
            xColIndex = dgvDataTag.CurrentCell.ColumnIndex
        End If
        pnPg.Visible = True
        If Not DoRegProg("ReadDataTags") Then
            MsgBox(ErrMessage)
            pnPg.Visible = False
            Exit Sub
        End If
        If Not mbpConfig.RegAscDataToDataTags() Then
            MsgBox(mbpConfig.ErrMessage)
        End If
        If xRowIndex >= 0 AndAlso xRowIndex < dgvDataTag.Rows.Count Then
            dgvDataTag.CurrentCell = dgvDataTag.Rows(xRowIndex).Cells(xColIndex)
        End If
        GC.Collect()
        GC.WaitForPendingFinalizers()
        pnPg.Visible = False
    End Sub

    Private Sub txtAutoReadDataTagSec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAutoReadDataTagSec.KeyPress
        ' Keys that cDaUtil.IsKeyDigitKey rejects are marked handled, so they never reach the text
        ' box.
        If Not NSSLib.cDaUtil.IsKeyDigitKey(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Unchecking stops the timer and reopens the interval box. Checking needs a live channel and
    ''' an interval from 1 to 300 seconds; for example, "15" gives a 15000 ms timer, while Val turns
    ''' "" or "abc" into 0, which is refused. One read runs at once, and the timer starts only if
    ''' that read and the tag conversion both succeed.
    ''' </summary>
    Private Sub chkAutoReadDatatag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoReadDatatag.CheckedChanged
        If mChanel Is Nothing OrElse Not mChanel.Connected Then
            If chkAutoReadDatatag.Checked Then
                chkAutoReadDatatag.Checked = False
            End If
            Exit Sub
        End If
        If chkAutoReadDatatag.Checked = False Then
            tmReadDatatag.Enabled = False
            txtAutoReadDataTagSec.Enabled = True
            Exit Sub
        End If
        'checking interval.
        Dim xinterval As Integer = CInt(Val(txtAutoReadDataTagSec.Text))
        If xinterval <= 0 Then
            MsgBox("Reading interval time is zero.")
            ' Unchecking here re-enters this handler, which then takes the unchecked branch and
            ' disables the timer.
            chkAutoReadDatatag.Checked = False
            Exit Sub
        ElseIf xinterval > 300 Then
            MsgBox("Maximum interval time is 300sec.")
            chkAutoReadDatatag.Checked = False
            Exit Sub
        End If

        If Not DoRegProg("ReadDataTags") Then
            MsgBox(ErrMessage)
            chkAutoReadDatatag.Checked = False
            Exit Sub
        End If
        If Not mbpConfig.RegAscDataToDataTags() Then
            MsgBox(mbpConfig.ErrMessage)
            chkAutoReadDatatag.Checked = False
            Exit Sub
        End If

        tmReadDatatag.Interval = xinterval * 1000
        tmReadDatatag.Enabled = True
        txtAutoReadDataTagSec.Enabled = False
    End Sub
    Private Sub tmReadDatatag_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmReadDatatag.Tick
        ' The timer is stopped during the read and started again afterwards, so each interval
        ' counts from the end of the previous read. The box is green while reading. Failures here
        ' show no message, and a conversion error only lands in ErrMessage.
        tmReadDatatag.Stop()
        If Not chkAutoReadDatatag.Checked Then
            txtAutoReadDataTagSec.Enabled = True
            Exit Sub
        End If
        txtAutoReadDataTagSec.BackColor = Color.Green
        If DoRegProg("ReadDataTags") Then
            If Not mbpConfig.RegAscDataToDataTags() Then
                mErrMessage = mbpConfig.ErrMessage
            End If
        End If
        tmReadDatatag.Start()
        txtAutoReadDataTagSec.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' Needs a loaded config, since it writes DHCPEnable as 1 or 0. Turning DHCP off forces static
    ''' DNS on and locks the box, and through its handler this also sets UseStaticDNS to 1. Turning
    ''' DHCP on unlocks the box but leaves it checked.
    ''' </summary>
    Private Sub chkDHCPEnabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDHCPEnabled.CheckedChanged
        If chkDHCPEnabled.Checked Then
            mbpConfig.SystemConfig.DHCPEnable = 1
            pnDHCPDisabled.Enabled = False
            chkUseStaticDNS.Enabled = True
        Else
            mbpConfig.SystemConfig.DHCPEnable = 0
            pnDHCPDisabled.Enabled = True
            chkUseStaticDNS.Checked = True
            chkUseStaticDNS.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Stores the box as 1 or 0 in UseStaticDNS and enables the DNS panel only while static DNS is
    ''' on.
    ''' </summary>
    Private Sub chkUseStaticDNS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseStaticDNS.CheckedChanged
        If chkUseStaticDNS.Checked Then
            mbpConfig.SystemConfig.UseStaticDNS = 1
            pnUseStaticDNS.Enabled = True
        Else
            mbpConfig.SystemConfig.UseStaticDNS = 0
            pnUseStaticDNS.Enabled = False
        End If
    End Sub
End Class
