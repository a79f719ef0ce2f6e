''' <summary>
''' Checks program start: bpMbc.InitData loads the option tables, limits and register programs from
''' the application database, and a bpMbcConfig made by CreateMbcConfig then opens and saves config
''' files. Each test builds its own bpMbc through NewMbc, so a config is only opened after its bpMbc
''' has loaded.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub InitDataFillsTheOptionListsAndPrograms()
        Dim xMbc As bpMbc = NewMbc()
        Assert.NotNull(xMbc.BaudRateValueTb.Rows.Find(9600))
        Assert.Equal(13, xMbc.TagTypeValueTb.Rows.Count)
        Assert.True(xMbc.MbTaskMaxAddrLength > 0 AndAlso xMbc.MbTaskTimeOut > 0 AndAlso xMbc.WisTCPPort > 0)
        For Each xPid As String In {"ReadConfig", "ReadTasks", "ReadDataTags", "ReadExtras", "WriteConfig", "WriteExtras", "ReadRTC", "WriteRTC", "RebootHw", "WriteTagUpdateMode"}
            Assert.NotEmpty(xMbc.GetRegProg(xPid))
        Next
    End Sub

    <Fact>
    Public Sub InitDataFailsWithAMessageWhenTheDatabaseIsMissing()
        Dim xMbc As New bpMbc
        ' This connection string omits the provider used by NewMbc, and InitData is expected to
        ' report failure through its result and ErrMessage instead of throwing.
        Assert.False(xMbc.InitData(New NSSLib.cDaConn(NSSLib.DataProviderType.OLEDB, "Data Source=" & IO.Path.Combine(Folder, "missing.db"), 1000)))
        Assert.NotEmpty(xMbc.ErrMessage)
    End Sub

    <Fact>
    Public Sub OpenOfAMissingFileOrOfOneWithoutRegistersFailsWithAMessageNamingTheFile()
        Dim xMbc As bpMbc = NewMbc()
        ' The application database is an SQLite file without Reg_AddrMap.
        For Each xPath As String In {IO.Path.Combine(Folder, "nosuch.mbc"), IO.Path.Combine(Folder, "RC50Utility.db")}
            Dim xConfig As bpMbcConfig = xMbc.CreateMbcConfig
            Assert.False(xConfig.Open(xPath))
            Assert.Contains(xPath, xConfig.ErrMessage)
        Next
    End Sub

    <Fact>
    Public Sub OpenFillsThePagesOfThePrototype()
        ' The prototype opens with default settings and empty tag and task tables, which the tag
        ' tests rely on when they add their own tags.
        Dim xConfig As bpMbcConfig = OpenConfig(NewMbc(), IO.Path.Combine(Folder, "model.rcc"))
        Assert.Equal("module1", xConfig.SystemConfig.ModuleName)
        Assert.Equal(9600, xConfig.ModbusConfig.BaudRate)
        Assert.Equal("0.0.0.0", xConfig.SystemConfig.IP4Address)
        Assert.Equal(0, xConfig.DataTagTB.Rows.Count)
        Assert.Equal(0, xConfig.MbTaskTB.Rows.Count)
    End Sub

    <Fact>
    Public Sub AnEditedValueSurvivesSaveAndOpen()
        Dim xMbc As bpMbc = NewMbc()
        ' Saving goes into a temp copy, so model.rcc stays unchanged for every other test.
        Dim xPath As String = CopyOfModel()
        Dim xConfig As bpMbcConfig = OpenConfig(xMbc, xPath)
        xConfig.SystemConfig.ModuleName = "Boiler room"
        xConfig.ModbusConfig.BaudRate = 19200
        Assert.True(xConfig.Save, xConfig.ErrMessage)

        ' A new config from the same bpMbc reads the values back from the file, not from the
        ' edited objects.
        xConfig = OpenConfig(xMbc, xPath)
        Assert.Equal("Boiler room", xConfig.SystemConfig.ModuleName)
        Assert.Equal(19200, xConfig.ModbusConfig.BaudRate)
    End Sub
End Class
