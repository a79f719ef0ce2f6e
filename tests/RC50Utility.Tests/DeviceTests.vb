''' <summary>
''' The device jobs of the main window against the device stand-in on loopback.
''' </summary>
Public Class DeviceTests
    Implements IDisposable

    Private ReadOnly mDevice As New DeviceServer
    Private ReadOnly mMbc As bpMbc = NewMbc()

    Public Sub New()
        mMbc.WisTCPPort = mDevice.Start(0)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stopping the listener ends the accept loop through its exception. Client threads are
        ' background threads, so none keeps the run alive.
        mDevice.Stop()
    End Sub

    ''' <summary>
    ''' Connect, answering the connect dialog with TCP/IP to this machine.
    ''' </summary>
    Private Shared Sub Connect(ByVal xForm As frmRC50Config)
        ' The answer is set up before the click because the connect dialog is shown from within
        ' that click.
        WhenShown(Of frmComm)(Sub(d)
                                  d.optTCP.Checked = True
                                  d.txtAddress.Text = "127.0.0.1"
                                  d.btnOk.PerformClick()
                              End Sub)
        xForm.btnConnect.PerformClick()
        ' Read Config turning on is the sign that the connection succeeded.
        Assert.True(xForm.btnReadConfig.Enabled)
    End Sub

    Private Function WrittenWindow() As frmRC50Config
        Dim xForm As frmRC50Config = NewWindow(mMbc)
        xForm.MbcConfig.SystemConfig.ModuleName = "Plant7"
        xForm.MbcConfig.SystemConfig.DHCPEnable = 0
        xForm.MbcConfig.SystemConfig.IP4Address = "192.168.1.50"
        ' Flow and Level differ in slave and in register kind, so they make two Modbus tasks,
        ' which the read-back tests count.
        EditingTests.AddTag(xForm.MbcConfig, "Flow", 1, enModCmdNo.Read_Holding, 10)
        EditingTests.AddTag(xForm.MbcConfig, "Level", 2, enModCmdNo.Read_InputRegister, 20)
        Connect(xForm)
        xForm.btnWriteConfig.PerformClick()
        Return xForm
    End Function

    <Fact>
    Public Sub ConnectAndDisconnectSwitchTheDeviceButtons()
        ' A window from File > New starts disconnected.
        Dim xFirst As frmRC50Config = NewWindow(mMbc)
        ' File > New opens a second window, which is found as the last frmRC50Config open.
        xFirst.smuNew.PerformClick()
        Dim xForm As frmRC50Config = System.Windows.Forms.Application.OpenForms.OfType(Of frmRC50Config).Last
        Assert.Equal("New Config", xForm.Text)
        Assert.False(xForm.btnReadConfig.Enabled OrElse xForm.chkAutoRefreshWSV.Enabled)
        Connect(xForm)
        Assert.False(xForm.btnConnect.Enabled)
        xForm.btnDisconnect.PerformClick()
        Assert.False(xForm.btnReadConfig.Enabled)
        Assert.True(xForm.btnConnect.Enabled)
        xFirst.Dispose()
        xForm.Dispose()
    End Sub

    <Fact>
    Public Sub ReadConfigInANewWindowShowsWhatWriteConfigWrote()
        ' The writing window is closed first, so the second window can only get these values from
        ' the device.
        WrittenWindow().Dispose()
        Dim xForm As frmRC50Config = NewWindow(mMbc)
        Connect(xForm)
        xForm.btnReadConfig.PerformClick()

        Assert.Equal("Plant7", xForm.MbcConfig.SystemConfig.ModuleName)
        Assert.Equal("192.168.1.50", xForm.MbcConfig.SystemConfig.IP4Address)
        Assert.False(xForm.chkDHCPEnabled.Checked)
        ' Level's input register at start 20 is shown as 30021, that is, 30001 plus the start.
        Assert.Equal("30021", New bcDataTag(xForm.MbcConfig.DataTagTB.Rows.Find("Level")).ModAddr)
        Assert.Equal(2, xForm.MbcConfig.DataTagTB.Rows.Count)
        ' One task per tag, since the two tags share neither slave nor command.
        Assert.Equal(2, xForm.MbcConfig.MbTaskTB.Rows.Count)
        xForm.Dispose()
    End Sub

    <Fact>
    Public Sub ReadTagReadsTheLastValuesIntoTheTags()
        Dim xForm As frmRC50Config = WrittenWindow()
        ' TagLastValue of the first tag record, at offset 69 of DataTag00, 12.5 as a float.
        Array.Copy(New Byte() {&H41, &H48, 0, 0}, 0, mDevice.Memory, &H2000 + 69, 4)
        ' The bytes 41 48 00 00, most significant first, are 1.5625 × 2^3 = 12.5, which Read Tag
        ' must decode into the Flow tag.
        xForm.btnReadTag.PerformClick()
        Assert.Equal(12.5F, New bcDataTag(xForm.MbcConfig.DataTagTB.Rows.Find("Flow")).TagLastValue)
        xForm.Dispose()
    End Sub

    <Fact>
    Public Sub RefreshShowsTheStatusNameAndFromH83TheResponse()
        Dim xForm As frmRC50Config = NewWindow(mMbc)
        Connect(xForm)
        xForm.tb.SelectedIndex = 0
        mDevice.Memory(&H52) = &HAA
        xForm.btnAutoRefreshWSV.PerformClick()
        Assert.Equal("Synchronization succeeded", xForm.lblLastStatus.Text)
        Assert.Equal("", xForm.lblResp.Text)

        ' Status &H83 makes the refresh also show the text stored at ResponseAddr &H1E00.
        mDevice.Memory(&H52) = &H83
        Dim xText As Byte() = System.Text.Encoding.ASCII.GetBytes("table wsv_log_1 created")
        Array.Copy(xText, 0, mDevice.Memory, &H1E00, xText.Length)
        xForm.btnAutoRefreshWSV.PerformClick()
        Assert.Equal("Completed with server response", xForm.lblLastStatus.Text)
        Assert.Equal("table wsv_log_1 created", xForm.lblResp.Text)
        xForm.Dispose()
    End Sub

    <Fact>
    Public Sub TheTaskDialogRefreshReadsTheTasksFromTheDevice()
        WrittenWindow().Dispose()
        Dim xChanel As bcChanel = ConnectedChanel()
        Dim xForm As New frmModTasks
        xForm.InitData(mMbc, xChanel)
        ' The dialog gets a fresh model copy as its config, so the two tasks it shows after
        ' Refresh can only come from the device.
        xForm.MBCConfig = OpenConfig(mMbc, CopyOfModel())
        xForm.Show()
        xForm.btnRefresh.PerformClick()
        Assert.Equal(2, xForm.MBCConfig.MbTaskTB.Rows.Count)
        ' The task keyed 1 holds slave 2, the slave only Level had.
        Assert.Equal(CShort(2), xForm.MBCConfig.MbTaskTB.Rows.Find(CShort(1))("SlaveAddr"))
        xForm.Dispose()
        xChanel.Disconnect()
    End Sub

    <Fact>
    Public Sub AutoReadRefusesZeroAndOver300AndOtherwiseRepeatsTheRead()
        Dim xForm As frmRC50Config = WrittenWindow()
        ' Each refused interval shows its message when the box is checked and leaves the box
        ' unchecked.
        For Each xCase As String() In {New String() {"0", "Reading interval time is zero."}, New String() {"301", "Maximum interval time is 300sec."}}
            Dim xMessage As String = Nothing
            WhenMessage(Sub(t) xMessage = t)
            xForm.txtAutoReadDataTagSec.Text = xCase(0)
            xForm.chkAutoReadDatatag.Checked = True
            Assert.Equal(xCase(1), xMessage)
            Assert.False(xForm.chkAutoReadDatatag.Checked)
        Next

        xForm.txtAutoReadDataTagSec.Text = "1"
        xForm.chkAutoReadDatatag.Checked = True
        Assert.True(xForm.tmReadDatatag.Enabled)
        ' The value is placed after the timer started, so only a later timed read can bring it in.
        Array.Copy(New Byte() {&H41, &H48, 0, 0}, 0, mDevice.Memory, &H2000 + 69, 4)
        Pump(Function() New bcDataTag(xForm.MbcConfig.DataTagTB.Rows.Find("Flow")).TagLastValue = 12.5F, 3)
        Assert.Equal(12.5F, New bcDataTag(xForm.MbcConfig.DataTagTB.Rows.Find("Flow")).TagLastValue)
        xForm.chkAutoReadDatatag.Checked = False
        xForm.Dispose()
    End Sub

    <Fact>
    Public Sub AutoRefreshTakesAtLeastOneSecondPollsAtOnceAndEndsOnDisconnect()
        Dim xForm As frmRC50Config = NewWindow(mMbc)
        Connect(xForm)
        xForm.tb.SelectedIndex = 0
        ' Status 1 is set before the box is checked. The label right after the check therefore
        ' proves the first poll runs at once, not on the first tick.
        mDevice.Memory(&H52) = 1
        xForm.txtAutoRefreshWSV.Text = "0"
        xForm.chkAutoRefreshWSV.Checked = True
        ' An interval of 0 is raised to the minimum of one second.
        Assert.Equal("1", xForm.txtAutoRefreshWSV.Text)
        Assert.Equal("Connecting to server", xForm.lblLastStatus.Text)
        Assert.True(xForm.tmAutoRefreshWSV.Enabled)
        ' Changing the status to 2 while polling must reach the label within the wait.
        mDevice.Memory(&H52) = 2
        Pump(Function() xForm.lblLastStatus.Text = "Transferring buffered data", 3)
        Assert.Equal("Transferring buffered data", xForm.lblLastStatus.Text)
        ' Disconnecting must uncheck auto refresh and then stop its timer.
        xForm.btnDisconnect.PerformClick()
        Assert.False(xForm.chkAutoRefreshWSV.Checked)
        Pump(Function() Not xForm.tmAutoRefreshWSV.Enabled, 2)
        Assert.False(xForm.tmAutoRefreshWSV.Enabled)
        xForm.Dispose()
    End Sub

    Private Function ConnectedChanel() As bcChanel
        Dim xChanel As bcChanel = mMbc.CreateChanel(enChanelType.TCPIP_Chanel, "127.0.0.1")
        Assert.True(xChanel.Connect, xChanel.ErrMessage)
        Return xChanel
    End Function

    <Fact>
    Public Sub SetWritesTheChosenTimeToTheDeviceClockAndReadsItBack()
        Dim xConfig As bpMbcConfig = OpenConfig(mMbc, CopyOfModel())
        Dim xForm As New frmRTC
        Assert.True(xForm.InitData(mMbc, ConnectedChanel, xConfig), xForm.ErrMessage)
        xForm.Show()
        ' Every field of this time differs from the others, so a swapped byte order fails the
        ' memory check below.
        xForm.dtpSetHwDateTime.Value = New Date(2030, 1, 2, 3, 4, 5)
        Dim xMessage As String = Nothing
        WhenMessage(Sub(t) xMessage = t)
        xForm.btnSetHwDateTime.PerformClick()

        Assert.Equal("Set Real Time Clock completed.", xMessage)
        ' Second, minute, hour, day, month and year from 2000, at the SystemTime register.
        Assert.Equal(New Byte() {5, 4, 3, 2, 1, 30}, mDevice.Memory.Skip(&H4C).Take(6))
        ' After the write, the dialog reads the clock back into the config's SystemStatus.
        Assert.Equal(New Date(2030, 1, 2, 3, 4, 5), xConfig.SystemStatus.SystemTime)
        xForm.Dispose()
    End Sub

    <Fact>
    Public Sub TheDeviceTimeShownFollowsTheOffsetReadFromTheDevice()
        Dim xDeviceTime As Date = Now.AddHours(-5)
        Array.Copy(New Byte() {CByte(xDeviceTime.Second), CByte(xDeviceTime.Minute), CByte(xDeviceTime.Hour), CByte(xDeviceTime.Day), CByte(xDeviceTime.Month), CByte(xDeviceTime.Year - 2000)}, 0, mDevice.Memory, &H4C, 6)
        Dim xForm As New frmRTC
        Assert.True(xForm.InitData(mMbc, ConnectedChanel, OpenConfig(mMbc, CopyOfModel())), xForm.ErrMessage)
        xForm.Show()
        Pump(Function() xForm.txtHwDateTime.Text <> "")
        Dim xShown As Date = Date.ParseExact(xForm.txtHwDateTime.Text, "dd/MM/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
        Assert.InRange((Now.AddHours(-5) - xShown).TotalSeconds, -1, 3)
        xForm.Dispose()
    End Sub

    <Fact>
    Public Sub RebootEndsReconnectedWithTheDeviceButtonsOn()
        Dim xForm As frmRC50Config = NewWindow(mMbc)
        Connect(xForm)
        Dim xState As String = Nothing
        ' In the reboot dialog, OK reboots, and the state text is captured before No closes the
        ' dialog.
        WhenShown(Of frmRebootHw)(Sub(d)
                                      d.btnOk.PerformClick()
                                      xState = d.lblState.Text
                                      d.btnNo.PerformClick()
                                  End Sub)
        xForm.btnRebootHW.PerformClick()

        Assert.Equal("Reconnect completed", xState)
        Assert.Equal(&HAA, mDevice.Memory(&H5D))
        Assert.True(xForm.btnReadConfig.Enabled)
        ' The module name is changed in device memory after the reboot, so Read Config showing it
        ' proves the reconnected channel reads live.
        System.Text.Encoding.ASCII.GetBytes("Boiler").CopyTo(mDevice.Memory, &H100)
        xForm.btnReadConfig.PerformClick()
        Assert.Equal("Boiler", xForm.MbcConfig.SystemConfig.ModuleName)
        xForm.Dispose()
    End Sub

    <Fact>
    Public Sub AFailedRebootShowsWhyAndAnswersCancel()
        Dim xChanel As bcChanel = ConnectedChanel()
        Dim xForm As New frmRebootHw
        xForm.InitData(mMbc, xChanel, OpenConfig(mMbc, CopyOfModel()))
        ' The channel is closed before OK, so the reboot's first step fails and its reason is
        ' shown.
        xChanel.Disconnect()
        xForm.Show()
        xForm.btnOk.PerformClick()
        Assert.StartsWith("Reboot System: ", xForm.lblState.Text)
        Assert.Equal(1, xForm.RebootState)
        xForm.btnNo.PerformClick()
        Assert.Equal(System.Windows.Forms.DialogResult.Cancel, xForm.DialogResult)
        xForm.Dispose()
    End Sub

    ''' <summary>
    ''' The optional channel lets a test close it after InitData. Mode index 0 is chosen so each
    ''' caller starts from the first mode.
    ''' </summary>
    Private Function TagUpdateModeDialog(Optional ByVal xChanel As bcChanel = Nothing) As frmTagUpdateMode
        Dim xForm As New frmTagUpdateMode
        Assert.True(xForm.InitData(mMbc, If(xChanel, ConnectedChanel()), OpenConfig(mMbc, CopyOfModel())), xForm.ErrMessage)
        xForm.Show()
        xForm.cboTbTagUpdateMode.SelectedIndex = 0
        Return xForm
    End Function

    <Fact>
    Public Sub TagUpdateModeEndsWithTheResponseAndAskForAReboot()
        Dim xForm As frmTagUpdateMode = TagUpdateModeDialog()
        xForm.optCmd1.Checked = True
        xForm.chkBackup.Checked = True
        Dim xMessage As String = Nothing
        WhenMessage(Sub(t) xMessage = t)
        xForm.btnOk.PerformClick()
        Pump(Function() xMessage IsNot Nothing)

        Assert.Equal("Please reboot module.", xMessage)
        Assert.Equal(New Byte() {&H11, &H55}, mDevice.Memory.Skip(&H53).Take(2))
        Assert.Equal("Tag update mode 11 set.", xForm.txtResp.Text)
        Assert.Equal("Close", xForm.btnCancel.Text)
        xForm.Dispose()
    End Sub

    ''' <summary>
    ''' Mode index 0 gives &amp;H10 plus 0 for the existing tags, 1 with backup, or 2 without. Index
    ''' 1 gives &amp;H20 plus 0 when the remaining tags are kept, else 1.
    ''' </summary>
    <Theory>
    <InlineData(0, True, False, False, &H10)>
    <InlineData(0, False, True, False, &H11)>
    <InlineData(0, False, False, False, &H12)>
    <InlineData(1, False, False, True, &H20)>
    <InlineData(1, False, False, False, &H21)>
    Public Sub EachModeChoiceWritesTheModePlusItsOptionCode(ByVal xIndex As Integer, ByVal xUseExisting As Boolean, ByVal xBackup As Boolean, ByVal xRemainTags As Boolean, ByVal xWritten As Integer)
        Dim xForm As frmTagUpdateMode = TagUpdateModeDialog()
        xForm.cboTbTagUpdateMode.SelectedIndex = xIndex
        xForm.optCmd1.Checked = Not xUseExisting
        xForm.optCmd2.Checked = xUseExisting
        xForm.chkBackup.Checked = xBackup
        xForm.chkRemTag.Checked = xRemainTags
        xForm.btnOk.PerformClick()
        ' &H55 at &H54 shows the write has landed, since one write carries both bytes.
        Pump(Function() mDevice.Memory(&H54) = &H55)
        Assert.Equal(xWritten, mDevice.Memory(&H53))
        xForm.Dispose()
    End Sub

    <Fact>
    Public Sub StatusUpTo80KeepsPollingUntilAbortClosesTheDialog()
        Dim xForm As frmTagUpdateMode = TagUpdateModeDialog()
        xForm.btnOk.PerformClick()
        Pump(Function() mDevice.Memory(&H54) = &H55)
        ' The write already set the status to AA, so the test waits for it and then overwrites it
        ' with 1. A status up to &H80 keeps the dialog polling.
        mDevice.Memory(&H52) = 1
        Pump(Function() xForm.lblState.Text = "Connecting to server")
        Assert.Equal("Connecting to server", xForm.lblState.Text)
        Assert.Equal("Abort", xForm.btnCancel.Text)
        ' Abort does not close the dialog at once; it hides once its polling stops.
        xForm.btnCancel.PerformClick()
        Assert.True(xForm.Visible)
        Pump(Function() Not xForm.Visible)
        Assert.False(xForm.Visible)
    End Sub

    <Fact>
    Public Sub Status81EndsInErrorAndADeviceErrorOffersClose()
        Dim xForm As frmTagUpdateMode = TagUpdateModeDialog()
        xForm.btnOk.PerformClick()
        Pump(Function() mDevice.Memory(&H54) = &H55)
        ' Status &H81 ends the polling with an error and turns the button into Close.
        mDevice.Memory(&H52) = &H81
        Pump(Function() xForm.btnCancel.Text = "Close")
        Assert.Equal("Error: cannot connect to server", xForm.lblState.Text)
        xForm.Dispose()

        Dim xChanel As bcChanel = ConnectedChanel()
        xForm = TagUpdateModeDialog(xChanel)
        ' Closing the channel after InitData makes the dialog's first write, the clear-status
        ' command, fail.
        xChanel.Disconnect()
        xForm.btnOk.PerformClick()
        Assert.StartsWith("Write Clear Status: ", xForm.lblState.Text)
        Assert.Equal("Close", xForm.btnCancel.Text)
        xForm.Dispose()
    End Sub

    <Fact>
    Public Sub AChannelReportsARefusedConnectAndAMissingReply()
        Dim xFree As New DeviceServer
        Dim xTcp As bcChanel = mMbc.CreateChanel(enChanelType.TCPIP_Chanel, "127.0.0.1")
        DirectCast(xTcp, bcChanelTCP).PortNo = xFree.Start(0)
        xFree.Stop()
        Assert.False(xTcp.Connect)
        Assert.NotEmpty(xTcp.ErrMessage)

        ' This listener never accepts, reads or answers. Connect still succeeds through the
        ' backlog, but the request gets no reply.
        Dim xSilent As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        xSilent.Start()
        DirectCast(xTcp, bcChanelTCP).PortNo = CType(xSilent.LocalEndpoint, Net.IPEndPoint).Port
        Assert.True(xTcp.Connect, xTcp.ErrMessage)
        Dim xStarted As Date = Now
        Assert.False(xTcp.SendMessage(New ZaldedorProtocol().EncodeRREG(255, 0, 1)))
        Assert.StartsWith("No reply", xTcp.ErrMessage)
        ' The channel gives up after about a second without a reply; the upper bound allows for a
        ' slow run.
        Assert.InRange((Now - xStarted).TotalMilliseconds, 900, 5000)
        xTcp.Disconnect()
        xSilent.Stop()
    End Sub
End Class
