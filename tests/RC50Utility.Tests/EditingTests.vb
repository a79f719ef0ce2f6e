''' <summary>
''' Exercises configuration editing with no device: the multi-tag and single-tag dialogs, deleting
''' tags, the task dialog, the extras dialog, saving under another file name, and the interval and
''' host name properties of the system config. Each test opens a fresh window or model copy, drives
''' the form controls as a user would, and then checks the rows and properties of the bpMbcConfig.
''' AddTag builds tag rows directly for these tests and for DeviceTests. It sets the type before the
''' quantity so the quantity given survives.
''' </summary>
Public Class EditingTests
    <Fact>
    Public Sub NewMultiTagsAddsNumberedTagsAtFollowingAddressesAndBuildsTheirTask()
        Dim xForm As frmRC50Config = NewWindow(NewMbc())
        Dim xShown As Integer() = Nothing
        WhenShown(Of frmNewMultiTags1)(Sub(d)
                                           d.txtNumTag.Text = "3"
                                           ' Typed: the holding register offers no BIT, so the type follows.
                                           d.ActiveControl = d.txtRegAddr
                                           d.txtRegAddr.Text = "40001"
                                           ' Moving ActiveControl to the next field takes focus
                                           ' from the one just typed in, as a user moving on
                                           ' would, before its value is used.
                                           d.ActiveControl = d.txtAdjGain
                                           d.txtAdjGain.Text = "2"
                                           d.ActiveControl = d.txtNumTag
                                           ' The register and tag types are captured before OK
                                           ' closes the dialog.
                                           xShown = {CInt(d.cboRegType.SelectedValue), CInt(d.cboTagType.SelectedValue)}
                                           d.btnOk.PerformClick()
                                       End Sub)
        xForm.btnNewMultiTags.PerformClick()

        ' 40001 selects a holding register, and with no BIT on offer the type falls to UINT16.
        Assert.Equal({CInt(enModCmdNo.Read_Holding), CInt(enTagDataType.UINT16_type)}, xShown)
        Dim xTags As DataRow() = xForm.MbcConfig.DataTagTB.Select("", "TagNo")
        Assert.Equal({"NewTag_01", "NewTag_02", "NewTag_03"}, xTags.Select(Function(r) CStr(r("TagName"))))
        ' 40001 is the first holding register, so the first tag starts at 0 and each further tag
        ' takes the next address.
        Assert.Equal({0, 1, 2}, xTags.Select(Function(r) CInt(r("StartAddr"))))
        Assert.All(xTags, Sub(r) Assert.Equal({CInt(enModCmdNo.Read_Holding), CInt(enTagDataType.UINT16_type)}, {CInt(r("CommandNo")), CInt(r("TagType"))}))
        Assert.All(xTags, Sub(r) Assert.Equal(2.0F, CSng(r("AdjustGain"))))
        Assert.Equal(3, xForm.MbcConfig.ModbusConfig.TotalOfTags)
        ' Three consecutive registers of one slave and one command make a single task of quantity
        ' 3.
        Assert.Equal(1, xForm.MbcConfig.MbTaskTB.Rows.Count)
        Assert.Equal(3, CInt(xForm.MbcConfig.MbTaskTB.Rows(0)("Quantity")))
        xForm.Dispose()
    End Sub

    <Fact>
    Public Sub TheTagDialogShowsWhatAnotherDataTypeSets()
        Dim xMbc As bpMbc = NewMbc()
        Dim xConfig As bpMbcConfig = OpenConfig(xMbc, CopyOfModel())
        AddTag(xConfig, "A", 1, enModCmdNo.Read_Holding, 0)
        Dim xForm As New frmDataTag
        Assert.True(xForm.InitData(xMbc), xForm.ErrMessage)
        xForm.DataTag = New bcDataTag(xConfig.DataTagTB.Rows.Find("A"))
        xForm.Show()
        ' A register type without BIT, after one that forced BIT, falls back to UINT16.
        xForm.cboRegType.SelectedValue = CShort(enModCmdNo.Read_Coil)
        xForm.cboRegType.SelectedValue = CShort(enModCmdNo.Read_Holding)
        Assert.Equal(CInt(enTagDataType.UINT16_type), CInt(xForm.cboTagType.SelectedValue))
        xForm.cboTagType.SelectedValue = CShort(enTagDataType.INT32_type)
        ' INT32 spans two 16-bit registers, and the quantity field follows the new type.
        Assert.Equal("2", xForm.txtQty.Text)
        xForm.btnOk.PerformClick()
        ' OK writes the dialog's quantity back into the tag row.
        Assert.Equal(2, CInt(xConfig.DataTagTB.Rows.Find("A")("Quantity")))
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedTags()
        Dim xForm As frmRC50Config = NewWindow(NewMbc())
        WhenShown(Of frmNewMultiTags1)(Sub(d)
                                           d.txtNumTag.Text = "3"
                                           d.btnOk.PerformClick()
                                       End Sub)
        xForm.btnNewMultiTags.PerformClick()
        ' IsSelected marks the row for deletion. Two rows remain, so Delete removed only the
        ' marked one, and the tag count follows.
        xForm.MbcConfig.DataTagTB.Rows.Find("NewTag_02")("IsSelected") = True
        xForm.btnTagDelete.PerformClick()

        Assert.Equal(2, xForm.MbcConfig.DataTagTB.Rows.Count)
        Assert.Null(xForm.MbcConfig.DataTagTB.Rows.Find("NewTag_02"))
        Assert.Equal(2, xForm.MbcConfig.ModbusConfig.TotalOfTags)
        xForm.Dispose()
    End Sub

    <Fact>
    Public Sub TheTaskDialogShowsTheTasksAndTheirCount()
        Dim xMbc As bpMbc = NewMbc()
        Dim xConfig As bpMbcConfig = OpenConfig(xMbc, CopyOfModel())
        AddTag(xConfig, "A", 1, enModCmdNo.Read_Holding, 0)
        AddTag(xConfig, "B", 2, enModCmdNo.Read_Holding, 0)
        ' A and B differ in slave, so two tasks are built, which the dialog's count label shows.
        Assert.True(xConfig.CreateTasksFromTags, xConfig.ErrMessage)

        Dim xForm As New frmModTasks
        xForm.InitData(xMbc, Nothing)
        xForm.MBCConfig = xConfig
        Assert.Equal("2", xForm.lblTaskCount.Text)
        ' The grid is bound to the config's task table itself.
        Assert.Same(xConfig.MbTaskTB, xForm.dgvMbTask.DataSource)
    End Sub

    <Fact>
    Public Sub ExtrasOkStoresTheFlagAndTheMessage()
        Dim xConfig As bpMbcConfig = OpenConfig(NewMbc(), CopyOfModel())
        Dim xForm As New frmExtras
        xForm.InitData(xConfig)
        xForm.Show()
        xForm.chkEnExtra.Checked = True
        xForm.txtExtra.Text = "run report.sh"
        xForm.btnOk.PerformClick()

        ' The checked box is stored as 1.
        Assert.Equal(1UI, xConfig.SystemConfig.ExtraEnable)
        Assert.Equal("run report.sh", xConfig.Extras.Message)
    End Sub

    <Fact>
    Public Sub SaveAsWritesIntoTheCopyAndLeavesTheOriginal()
        Dim xMbc As bpMbc = NewMbc()
        Dim xOriginal As String = CopyOfModel()
        Dim xCopy As String = xOriginal & ".copy.rcc"
        Dim xConfig As bpMbcConfig = OpenConfig(xMbc, xOriginal)
        xConfig.SystemConfig.ModuleName = "Copy"
        ' The model is copied first and FileName is pointed at the copy. Save then writes there,
        ' and the original still reads module1.
        IO.File.Copy(xOriginal, xCopy)
        xConfig.FileName = xCopy
        Assert.True(xConfig.Save, xConfig.ErrMessage)

        Assert.Equal("Copy", OpenConfig(xMbc, xCopy).SystemConfig.ModuleName)
        Assert.Equal("module1", OpenConfig(xMbc, xOriginal).SystemConfig.ModuleName)
    End Sub

    <Fact>
    Public Sub IntervalPartsAndHostNameKeepTheValueStored()
        Dim xConfig As bpMbcConfig = OpenConfig(NewMbc(), CopyOfModel())
        With xConfig.SystemConfig
            ' 1 day, 2 hours and 90 minutes store 86400 + 7200 + 5400 = 99000 seconds. The parts
            ' are read back from that total, so 90 minutes shows as 3 hours and 30 minutes.
            .Intervaltime_Days = 1
            .Intervaltime_Hours = 2
            .Intervaltime_Mins = 90
            Assert.Equal(86400 + 7200 + 5400, .IntervalTime)
            Assert.Equal(3, .Intervaltime_Hours)
            Assert.Equal(30, .Intervaltime_Mins)

            .HostNameOrAddress = "10.1.2.3"
            Assert.Equal("10.1.2.3", .IP4HostAddress)
            Assert.Equal("", .Hostname)
            .HostNameOrAddress = "logger.local"
            Assert.Equal("logger.local", .Hostname)
            Assert.Equal("0.0.0.0", .IP4HostAddress)
            Assert.Equal("logger.local", .HostNameOrAddress)
        End With
    End Sub

    Friend Shared Sub AddTag(ByVal xConfig As bpMbcConfig, ByVal xName As String, ByVal xSlave As Short, ByVal xCommand As enModCmdNo, ByVal xStart As Integer, Optional ByVal xQuantity As Integer = 1)
        Dim xTag As New bcDataTag(xConfig.DataTagTB.NewRow)
        xTag.TagName = xName
        ' TagNo is one more than the number of rows present, so tags are numbered from 1 in the
        ' order they are added.
        xTag.TagNo = CShort(xConfig.DataTagTB.Rows.Count + 1)
        xTag.SlaveAddr = xSlave
        xTag.CommandNo = xCommand
        xTag.StartAddr = xStart
        ' The type goes first, since a type change resets the quantity to the type's own.
        xTag.TagType = enTagDataType.UINT16_type
        xTag.Quantity = xQuantity
        ' The row joins the table only after every field is set.
        xConfig.DataTagTB.Rows.Add(xTag.SourceRow)
    End Sub
End Class
