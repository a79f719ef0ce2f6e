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
        mDevice.Stop()
    End Sub

    ''' <summary>
    ''' Connect, answering the connect dialog with TCP/IP to this machine.
    ''' </summary>
    Private Shared Sub Connect(ByVal xForm As frmRC50Config)
        WhenShown(Of frmComm)(Sub(d)
                                  d.optTCP.Checked = True
                                  d.txtAddress.Text = "127.0.0.1"
                                  d.btnOk.PerformClick()
                              End Sub)
        xForm.btnConnect.PerformClick()
        Assert.True(xForm.btnReadConfig.Enabled)
    End Sub

    Private Function WrittenWindow() As frmRC50Config
        Dim xForm As frmRC50Config = NewWindow(mMbc)
        xForm.MbcConfig.SystemConfig.ModuleName = "Plant7"
        xForm.MbcConfig.SystemConfig.DHCPEnable = 0
        xForm.MbcConfig.SystemConfig.IP4Address = "192.168.1.50"
        EditingTests.AddTag(xForm.MbcConfig, "Flow", 1, enModCmdNo.Read_Holding, 10)
        EditingTests.AddTag(xForm.MbcConfig, "Level", 2, enModCmdNo.Read_InputRegister, 20)
        Connect(xForm)
        xForm.btnWriteConfig.PerformClick()
        Return xForm
    End Function

    <Fact>
    Public Sub ConnectAndDisconnectSwitchTheDeviceButtons()
        Dim xForm As frmRC50Config = NewWindow(mMbc)
        Connect(xForm)
        Assert.False(xForm.btnConnect.Enabled)
        xForm.btnDisconnect.PerformClick()
        Assert.False(xForm.btnReadConfig.Enabled)
        Assert.True(xForm.btnConnect.Enabled)
        xForm.Dispose()
    End Sub

    <Fact>
    Public Sub ReadConfigInANewWindowShowsWhatWriteConfigWrote()
        WrittenWindow().Dispose()
        Dim xForm As frmRC50Config = NewWindow(mMbc)
        Connect(xForm)
        xForm.btnReadConfig.PerformClick()

        Assert.Equal("Plant7", xForm.MbcConfig.SystemConfig.ModuleName)
        Assert.Equal("192.168.1.50", xForm.MbcConfig.SystemConfig.IP4Address)
        Assert.False(xForm.chkDHCPEnabled.Checked)
        Assert.Equal("30021", New bcDataTag(xForm.MbcConfig.DataTagTB.Rows.Find("Level")).ModAddr)
        Assert.Equal(2, xForm.MbcConfig.DataTagTB.Rows.Count)
        Assert.Equal(2, xForm.MbcConfig.MbTaskTB.Rows.Count)
        xForm.Dispose()
    End Sub

    <Fact>
    Public Sub ReadTagReadsTheLastValuesIntoTheTags()
        Dim xForm As frmRC50Config = WrittenWindow()
        ' TagLastValue of the first tag record, at offset 69 of DataTag00, 12.5 as a float.
        Array.Copy(New Byte() {&H41, &H48, 0, 0}, 0, mDevice.Memory, &H2000 + 69, 4)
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
        Dim xChanel As bcChanel = mMbc.CreateChanel(enChanelType.TCPIP_Chanel, "127.0.0.1")
        Assert.True(xChanel.Connect, xChanel.ErrMessage)
        Dim xForm As New frmModTasks
        xForm.InitData(mMbc, xChanel)
        xForm.MBCConfig = OpenConfig(mMbc, CopyOfModel())
        xForm.Show()
        xForm.btnRefresh.PerformClick()
        Assert.Equal(2, xForm.MBCConfig.MbTaskTB.Rows.Count)
        Assert.Equal(CShort(2), xForm.MBCConfig.MbTaskTB.Rows.Find(CShort(1))("SlaveAddr"))
        xForm.Dispose()
        xChanel.Disconnect()
    End Sub

    <Fact>
    Public Sub AChannelReportsARefusedConnectAndAMissingReply()
        Dim xFree As New DeviceServer
        Dim xTcp As bcChanel = mMbc.CreateChanel(enChanelType.TCPIP_Chanel, "127.0.0.1")
        DirectCast(xTcp, bcChanelTCP).PortNo = xFree.Start(0)
        xFree.Stop()
        Assert.False(xTcp.Connect)
        Assert.NotEmpty(xTcp.ErrMessage)

        Dim xSilent As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        xSilent.Start()
        DirectCast(xTcp, bcChanelTCP).PortNo = CType(xSilent.LocalEndpoint, Net.IPEndPoint).Port
        Assert.True(xTcp.Connect, xTcp.ErrMessage)
        Dim xStarted As Date = Now
        Assert.False(xTcp.SendMessage(New ZaldedorProtocol().EncodeRREG(255, 0, 1)))
        Assert.StartsWith("No reply", xTcp.ErrMessage)
        Assert.InRange((Now - xStarted).TotalMilliseconds, 900, 5000)
        xTcp.Disconnect()
        xSilent.Stop()
    End Sub
End Class
