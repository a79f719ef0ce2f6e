''' <summary>
''' Checks the tag rules of bpMbcConfig: grouping tags into Modbus tasks, parsing and rebuilding
''' ModAddr in bcDataTag, renumbering tags, and carrying tags and tasks through Save and Open. Each
''' test opens a temp copy of the prototype, adds tags with EditingTests.AddTag, then calls
''' CreateTasksFromTags or RearrangeTagNo before reading DataTagTB and MbTaskTB.
''' </summary>
Public Class TagRuleTests
    <Fact>
    Public Sub TasksBreakOnSlaveCommandAndMaximumSpan()
        Dim xMbc As bpMbc = NewMbc()
        Dim xConfig As bpMbcConfig = OpenConfig(xMbc, CopyOfModel())
        EditingTests.AddTag(xConfig, "A", 1, enModCmdNo.Read_Holding, 0, 10)
        EditingTests.AddTag(xConfig, "B", 1, enModCmdNo.Read_Holding, 50, 10)
        ' A covers 0 to 9 and B 50 to 59, a span of 60; C starts at MbTaskMaxAddrLength - 5 and
        ' with length 10 would stretch the span from 0 past that maximum, so it must start a task
        ' of its own.
        EditingTests.AddTag(xConfig, "C", 1, enModCmdNo.Read_Holding, xMbc.MbTaskMaxAddrLength - 5, 10)
        ' D differs from A only by command and E only by slave, so each starts a new task even at
        ' address 0.
        EditingTests.AddTag(xConfig, "D", 1, enModCmdNo.Read_InputRegister, 0)
        EditingTests.AddTag(xConfig, "E", 2, enModCmdNo.Read_Holding, 0)
        Assert.True(xConfig.CreateTasksFromTags, xConfig.ErrMessage)

        ' Sorting by TaskId puts the tasks in creation order; the ids start at 0, as D in the
        ' third task has TaskID 2.
        Dim xTasks As DataRow() = xConfig.MbTaskTB.Select("", "TaskId")
        Assert.Equal(4, xTasks.Length)
        ' Slave 1 holding: A and B in one task of span 60, C past the limit in its own.
        Assert.Equal({0, 60, 2}, {CInt(xTasks(0)("StartAddr")), CInt(xTasks(0)("Quantity")), CInt(xTasks(0)("NumTag"))})
        Assert.Equal(xMbc.MbTaskMaxAddrLength - 5, CInt(xTasks(1)("StartAddr")))
        Assert.Equal(CShort(enModCmdNo.Read_InputRegister), xTasks(2)("CommandNo"))
        Assert.Equal(CShort(2), xTasks(3)("SlaveAddr"))
        Assert.Equal(CShort(2), xConfig.DataTagTB.Rows.Find("D")("TaskID"))
        ' CreateTasksFromTags also sets the active task count in the Modbus settings.
        Assert.Equal(CShort(4), xConfig.ModbusConfig.TotalOfActivedTasks)
    End Sub

    <Fact>
    Public Sub ModAddrIsParsedIntoCommandAndStartAndBuiltBack()
        Dim xConfig As bpMbcConfig = OpenConfig(NewMbc(), CopyOfModel())
        Dim xTag As New bcDataTag(xConfig.DataTagTB.NewRow)
        ' Prefix 4 selects holding registers and the rest is a one-based register, so 0100 gives
        ' start 99.
        xTag.ModAddr = "40100"
        Assert.Equal(CShort(enModCmdNo.Read_Holding), xTag.CommandNo)
        Assert.Equal(99, xTag.StartAddr)
        ' Prefix 1 and register 00010 give discrete start 9, which is rebuilt with a four-digit
        ' register as 10010.
        xTag.ModAddr = "100010"
        Assert.Equal(CShort(enModCmdNo.Read_Discrete), xTag.CommandNo)
        Assert.Equal("10010", xTag.ModAddr)
        ' Too short and register zero keep the previous address.
        xTag.ModAddr = "4"
        Assert.Equal("10010", xTag.ModAddr)
        xTag.ModAddr = "40000"
        Assert.Equal("10010", xTag.ModAddr)
        xTag.ModAddr = "4ABCD"
        Assert.Equal("10010", xTag.ModAddr)
        ' An unknown prefix falls back to input register 1.
        xTag.ModAddr = "90005"
        Assert.Equal("30001", xTag.ModAddr)

        ' Setting command and start rebuilds the address: coil prefix 0 and start 7 + 1 give
        ' 00008.
        xTag.CommandNo = enModCmdNo.Read_Coil
        xTag.StartAddr = 7
        Assert.Equal("00008", xTag.ModAddr)
    End Sub

    <Fact>
    Public Sub RearrangeTagNoNumbersTheTagsInTheirOrder()
        Dim xConfig As bpMbcConfig = OpenConfig(NewMbc(), CopyOfModel())
        EditingTests.AddTag(xConfig, "A", 1, enModCmdNo.Read_Holding, 0)
        EditingTests.AddTag(xConfig, "B", 1, enModCmdNo.Read_Holding, 1)
        EditingTests.AddTag(xConfig, "C", 1, enModCmdNo.Read_Holding, 2)
        ' B keeps the number AddTag gave it, which must sort below 5 for the expected order.
        xConfig.DataTagTB.Rows.Find("A")("TagNo") = 9
        xConfig.DataTagTB.Rows.Find("C")("TagNo") = 5
        Assert.True(xConfig.RearrangeTagNo())
        ' Sorting by the old numbers gives B, C, A, and RearrangeTagNo renumbers them from 1
        ' without gaps.
        Assert.Equal({"B", "C", "A"}, xConfig.DataTagTB.Select("", "TagNo").Select(Function(r) CStr(r("TagName"))))
        Assert.Equal({1, 2, 3}, xConfig.DataTagTB.Select("", "TagNo").Select(Function(r) CInt(r("TagNo"))))
    End Sub

    <Fact>
    Public Sub TagAndTaskSlotsAreWrittenAndReadBack()
        Dim xMbc As bpMbc = NewMbc()
        Dim xPath As String = CopyOfModel()
        Dim xConfig As bpMbcConfig = OpenConfig(xMbc, xPath)
        EditingTests.AddTag(xConfig, "Flow", 1, enModCmdNo.Read_Holding, 10, 2)
        EditingTests.AddTag(xConfig, "Level", 3, enModCmdNo.Read_InputRegister, 20)
        With New bcDataTag(xConfig.DataTagTB.Rows.Find("Flow"))
            .Unit = "m3/h"
            .ScaleInputMax = 4095
            .ScaleOutputMax = 100
            ' The gain read back is expected to be 100 / 4095, derived from the scale ranges.
            .CalScaleResolution()
        End With
        Assert.True(xConfig.CreateTasksFromTags, xConfig.ErrMessage)
        Assert.True(xConfig.Save, xConfig.ErrMessage)

        Dim xRead As bpMbcConfig = OpenConfig(xMbc, xPath)
        Assert.Equal(2, xRead.DataTagTB.Rows.Count)
        Dim xFlow As New bcDataTag(xRead.DataTagTB.Rows.Find("Flow"))
        Assert.Equal("m3/h", xFlow.Unit)
        ' The stored start 10 returns as register 11, and Level's start 20 as 30021.
        Assert.Equal("40011", xFlow.ModAddr)
        Assert.Equal(2, xFlow.Quantity)
        Assert.Equal(100.0F / 4095.0F, xFlow.ScaleGain)
        Assert.Equal("30021", New bcDataTag(xRead.DataTagTB.Rows.Find("Level")).ModAddr)
        Assert.Equal(2, xRead.MbTaskTB.Rows.Count)
        ' 0xAA marks an active task; task 1 is Level's on slave 3, task 0 is Flow's.
        Assert.Equal(CByte(&HAA), xRead.MbTaskTB.Rows.Find(CShort(1))("Actived"))
        Assert.Equal(CShort(3), xRead.MbTaskTB.Rows.Find(CShort(1))("SlaveAddr"))
        Assert.Equal(2, xRead.ModbusConfig.TotalOfActivedTasks)
    End Sub
End Class
