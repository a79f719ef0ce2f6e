''' <summary>
''' Defines the in-memory DataTable layouts for tags, Modbus tasks, serial and system settings,
''' device status and register maps, and loads the lookup data that goes with them from a database.
''' InitData stores the connection, reads three numeric settings from AppConfig, fills the register
''' program and type tables, and then splits the PropValue rows into one small lookup table per
''' setting through CreatePropValueTable. The read-only properties hand out those lookup tables, so
''' they return Nothing until InitData has run. CreateTable_RegPage turns one page of a register map
''' into a table with one typed column per register. CreateChanel builds a serial or TCP channel
''' from the public serial fields and from the TCP port that InitData read.
''' </summary>
Public Class bpMbc
    Inherits NSSLib.cNStepBase
    '' Variables
    ''
    Public Shared MbcApp As bpMbc

    ''' <summary>
    ''' These three tables start with no columns and no rows, and InitData fills them from the
    ''' database. CreatePropValueTable filters mdtPropValue on a PropName column, and that column
    ''' exists only after InitData has filled the table, so the lookup builders must not run
    ''' earlier.
    ''' </summary>
    Public mdtTypeMbTask As New DataTable()
    Public mdtTypeDataTag As New DataTable()
    Public mdtPropValue As New DataTable()

    ' Unit Public Configuration
    Public SerialBaudRate As Integer = 115200
    ''' <summary>
    ''' Together with SerialBaudRate these fields give 115200 baud, 8 data bits, no parity and one
    ''' stop bit by default. CreateChanel copies their current values onto the port when it builds a
    ''' serial channel.
    ''' </summary>
    Public SerialDataBits As Integer = 8
    Public SerialParity As IO.Ports.Parity = IO.Ports.Parity.None
    Public SerialStopBits As IO.Ports.StopBits = IO.Ports.StopBits.One
    Public TcpIpPortNo As Integer = 8888

    ''' <summary>
    ''' Holds the register program rows. It is Nothing until InitData assigns it the Reg_Prog layout
    ''' and fills it, so RegProgTb and GetRegProg depend on InitData having run.
    ''' </summary>
    Dim mdtRegProg As DataTable

    ''' <summary>
    ''' Each lookup table from here on stays Nothing until InitData assigns it through
    ''' CreatePropValueTable. Its rows are value-and-name pairs for a single setting, sorted by
    ''' value, and the read-only properties further down return these same instances.
    ''' </summary>
    Dim mdtBaudRateValue As DataTable
    Dim mdtDatabitValue As DataTable
    Dim mdtParityBitValue As DataTable
    Dim mdtStopBitValue As DataTable
    Dim mdtDataTransferModeValue As DataTable
    Dim mdtDHCPEnableValue As DataTable
    Dim mdtLoggingEnableValue As DataTable
    Dim mdtSerialInterfaceModeValue As DataTable
    Dim mdtSerialProtocolValue As DataTable
    Dim mdtTableTagUpdateFlagValue As DataTable
    Dim mdtTableTagUpdateModeValue As DataTable
    Dim mdtTableTagUpdateStatusValue As DataTable
    Dim mdtModCmdNoValue As DataTable

    ''' <summary>
    ''' InitData builds the TagType and TagLastStatus lists as Int16, the same type as the DataTag
    ''' columns of those names, so a bound value matches a list item.
    ''' </summary>
    Dim mdtTagTypeValue As DataTable
    Dim mdtTagStatusValue As DataTable
    Dim mdtTagLastStatus As DataTable

    ''' <summary>
    ''' The TaskActivated list is built without a type argument, so its PropValue column keeps the
    ''' Int32 type from CreateTable_PropValue.
    ''' </summary>
    Dim mdtTaskActivatedValue As DataTable
    '' 20140818
    Dim mdtDataSwapValue As DataTable

    ''' <summary>
    ''' InitData sets the connection first, so DC returns it even when a later load step fails and
    ''' InitData returns False.
    ''' </summary>
    Dim mDc As NSSLib.cDaConn
    ''' <summary>
    ''' Builds an empty DataTag table with one column per tag setting and TagName as its only key.
    ''' The key column rejects nulls and strings over 12 characters. Because DataTable comparisons
    ''' ignore case unless CaseSensitive is set, adding "T1" and then "t1" raises a
    ''' ConstraintException, just as two rows of "T1" do.
    ''' </summary>
    Public Function CreateTable_DataTag() As DataTable
        Dim res As New DataTable("DataTag")
        Dim c1 As DataColumn
        Dim arrCol(0) As DataColumn

        ' TagID accepts nulls and is not part of the key, so many rows can share one TagID.
        c1 = New DataColumn("TagID", GetType(System.Int16))
        c1.AllowDBNull = True
        ' AutoIncrement is off, so the seed and step set here, and in every later column of this
        ' file, have no effect on the values.
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        ' A MaxLength of -1 means no limit. MaxLength only constrains String columns, so on
        ' numeric columns like this one it has no effect either way.
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        ' TagName is the key. Assigning a value longer than 12 characters throws an
        ' ArgumentException, and a missing value is refused because AllowDBNull is False.
        c1 = New DataColumn("TagName", GetType(System.String))
        c1.AllowDBNull = False
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 12
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)


        c1 = New DataColumn("Unit", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 10
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("TagNo", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("TaskID", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("TagType", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        ' DataSwap is Int16, the same type InitData gives the DataSwap lookup list.
        c1 = New DataColumn("DataSwap", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("SlaveAddr", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("CommandNo", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        ' StartAddr and Quantity are Int32 while most other numeric tag columns are Int16. A value
        ' such as 40001 fits here but would overflow an Int16 column, whose maximum is 32767.
        c1 = New DataColumn("StartAddr", GetType(System.Int32))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = 0
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("Quantity", GetType(System.Int32))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = 0
        c1.ReadOnly = False
        res.Columns.Add(c1)

        ' The scaling and adjustment columns are Single and default to 0, so a new row starts with
        ' every scale bound, gain and offset at zero.
        c1 = New DataColumn("ScaleInputMax", GetType(System.Single))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CSng(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("ScaleInputMin", GetType(System.Single))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CSng(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("ScaleOutputMax", GetType(System.Single))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CSng(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("ScaleOutputMin", GetType(System.Single))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CSng(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("ScaleGain", GetType(System.Single))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CSng(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("AdjustGain", GetType(System.Single))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CSng(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("AdjustOffset", GetType(System.Single))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CSng(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("DecimalPoint", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        ' TagLastStatus is Int16, the same type as the TagLastStatus lookup list that InitData
        ' builds.
        c1 = New DataColumn("TagLastStatus", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        ' This DateTime column has no DefaultValue, so a new row holds DBNull here until a time is
        ' written, unlike the numeric columns, which start at 0.
        c1 = New DataColumn("TagLastUpdateTime", GetType(System.DateTime))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("TagLastValue", GetType(System.Single))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CSng(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        ' IsSelected is a Boolean that starts as False on each new row.
        c1 = New DataColumn("IsSelected", GetType(System.Boolean))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = False
        c1.ReadOnly = False
        res.Columns.Add(c1)

        ' ModAddr holds at most 6 characters, and a longer value is rejected when it is assigned.
        c1 = New DataColumn("ModAddr", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 6
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        ' The key is set after all the columns are added because it must refer to a column already
        ' in the table. Setting PrimaryKey also adds a unique constraint on TagName.
        arrCol(0) = res.Columns("TagName")
        res.PrimaryKey = arrCol

        Return res
    End Function

    ''' <summary>
    ''' Builds an empty ModbusTask table keyed on TaskId. Adding a second row with an existing
    ''' TaskId raises a ConstraintException, and a row must carry a TaskId because the column
    ''' rejects nulls.
    ''' </summary>
    Public Function CreateTable_ModbusTask() As DataTable
        Dim res As New DataTable("ModbusTask")
        Dim c1 As DataColumn
        Dim arrCol(0) As DataColumn

        c1 = New DataColumn("TaskId", GetType(System.Int16))
        c1.AllowDBNull = False
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        ' Actived is a Byte, so it only accepts values from 0 to 255.
        c1 = New DataColumn("Actived", GetType(System.Byte))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CByte(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("TimeOut", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("SlaveAddr", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("CommandNo", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        ' StartAddr and Quantity are Int32 here as in DataTag, so task and tag addresses share one
        ' range.
        c1 = New DataColumn("StartAddr", GetType(System.Int32))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = 0
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("Quantity", GetType(System.Int32))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = 0
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("StartTagID", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("NumTag", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("TaskResponse", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("TaskExceptionCode", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("Reserved", GetType(System.Single))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = 0
        c1.ReadOnly = False
        res.Columns.Add(c1)

        ' A single-column key on TaskId. Rows can still share SlaveAddr, CommandNo or StartAddr.
        arrCol(0) = res.Columns("TaskId")
        res.PrimaryKey = arrCol


        Return res
    End Function

    ''' <summary>
    ''' Builds an empty ModbusConfig table with no primary key, so any number of rows can be added,
    ''' including identical ones. Its column types match the lookup lists in InitData: Byte for
    ''' DataBit, ParityBit, StopBit and SerialInterfaceMode, and Int16 for SerialProtocol.
    ''' </summary>
    Public Function CreateTable_ModbusConfig() As DataTable
        Dim res As New DataTable("ModbusConfig")
        Dim c1 As DataColumn

        ' BaudRate is Int32, the same type as the Baudrate lookup list, which InitData builds
        ' without a type argument and which therefore keeps Int32.
        c1 = New DataColumn("BaudRate", GetType(System.Int32))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = 0
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("DataBit", GetType(System.Byte))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CByte(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("ParityBit", GetType(System.Byte))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CByte(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("StopBit", GetType(System.Byte))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CByte(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("SerialInterfaceMode", GetType(System.Byte))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CByte(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("SerialProtocol", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("ModbusTimeout", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("DelayBetweenTask", GetType(System.Int32))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = 0
        c1.ReadOnly = False
        res.Columns.Add(c1)

        ' The totals are Int16, so each holds at most 32767.
        c1 = New DataColumn("TotalOfActivedTasks", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("TotalOfTags", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        ' BadValue is Single with a default of 0.
        c1 = New DataColumn("BadValue", GetType(System.Single))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CSng(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        Return res
    End Function

    ''' <summary>
    ''' Builds an empty Extras table with a single Message column of up to 128 characters and no
    ''' key.
    ''' </summary>
    Public Function CreateTable_Extras() As DataTable
        Dim res As New DataTable("Extras")
        Dim c1 As DataColumn

        c1 = New DataColumn("Message", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 128
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        Return res
    End Function

    ''' <summary>
    ''' Builds an empty SystemConfig table of network, host, schedule and connection settings with
    ''' no primary key. String columns have fixed maximum lengths and default to an empty string.
    ''' The two schedule DateTime columns have no default and start as DBNull.
    ''' </summary>
    Public Function CreateTable_SystemConfig() As DataTable
        Dim res As New DataTable("SystemConfig")
        Dim c1 As DataColumn

        c1 = New DataColumn("ModuleName", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 32
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("GroupName", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 32
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("GroupPassword", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 32
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("Hostname", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 64
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("HostScriptFile", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 96
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("HostTableName", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 32
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)


        c1 = New DataColumn("IP4Address", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 20
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("IP4SubnetMask", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 20
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("IP4DefaultGateway", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 20
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("IP4DnsPrimary", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 20
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("IP4DnsSecondary", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 20
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("IP4HostAddress", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 20
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        ' HostPort is Int32, so ports up to 65535 fit, which an Int16 column could not hold.
        c1 = New DataColumn("HostPort", GetType(System.Int32))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = 0
        c1.ReadOnly = False
        res.Columns.Add(c1)

        ' DHCPEnable, LoggingEnable and DataTransferMode are Int16 flags or modes that default to
        ' 0.
        c1 = New DataColumn("DHCPEnable", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("UseStaticDNS", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("LoggingEnable", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("DataTransferMode", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("IntervalTime", GetType(System.Int32))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = 0
        c1.ReadOnly = False
        res.Columns.Add(c1)

        ' ScheduleStart and ScheduleStop have no DefaultValue, so new rows leave both as DBNull.
        c1 = New DataColumn("ScheduleStart", GetType(System.DateTime))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("ScheduleStop", GetType(System.DateTime))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.ReadOnly = False
        res.Columns.Add(c1)

        ' ScheduleWorkDay is a single Int16 value that defaults to 0.
        c1 = New DataColumn("ScheduleWorkDay", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("TrancsactionTimeout", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("ConnectionTimeout", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("ConnectionRetries", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("DelayBetweenConnect", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("WriteBackEnable", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        ' WriteBackInterval is the only unsigned column in this table, so it cannot hold a
        ' negative value and reaches up to 4294967295.
        c1 = New DataColumn("WriteBackInterval", GetType(System.UInt32))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CUInt(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("ExtrasEnable", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        Return res
    End Function

    ''' <summary>
    ''' Builds an empty SystemStatus table with firmware numbers, identity strings, current network
    ''' values, times and synchronisation flags, with no primary key. The three firmware parts are
    ''' separate Byte columns, each from 0 to 255.
    ''' </summary>
    Public Function CreateTable_SystemStatus() As DataTable
        Dim res As New DataTable("SystemStatus")
        Dim c1 As DataColumn

        c1 = New DataColumn("FirmwareRelease", GetType(System.Byte))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CByte(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("FirmwareMajor", GetType(System.Byte))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CByte(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("FirmwareMinor", GetType(System.Byte))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CByte(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        ' PCBVersion holds a single character, so a longer string is rejected when assigned.
        c1 = New DataColumn("PCBVersion", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 1
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("SerialNumber", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 8
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("ModelID", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 32
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        ' MacAddr allows 20 characters. A dashed MAC such as "00-00-00-00-00-00" takes 17.
        c1 = New DataColumn("MacAddr", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 20
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("IP4Address", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 20
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("IP4SubnetMask", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 20
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("IP4DefaultGateway", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 20
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("IP4DnsPrimary", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 20
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("IP4DnsSecondary", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 20
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        ' Both time columns have no default and start as DBNull.
        c1 = New DataColumn("LastConnectionTime", GetType(System.DateTime))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("SystemTime", GetType(System.DateTime))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.ReadOnly = False
        res.Columns.Add(c1)

        ' The three synchronisation columns are Int16, the same type InitData uses for the
        ' SynchronizationStatus, SynchronizeTableMode and SynchronizeTableFlag lookup lists.
        c1 = New DataColumn("SynchronizationStatus", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("SynchronizeTableMode", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("SynchronizeTableFlag", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("SynchronizeTagsBuffer", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        ' SaveSetting and RebootSystem are Byte columns that default to 0.
        c1 = New DataColumn("SaveSetting", GetType(System.Byte))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CByte(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("RebootSystem", GetType(System.Byte))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CByte(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        Return res
    End Function

    ''' <summary>
    ''' Builds an empty Reg_Prog table keyed on PID, CmdName and StartAddr together. Only the
    ''' combination must be unique, so for example ("P1", "W", 100) and ("P1", "W", 200) may both
    ''' exist, while a second ("P1", "W", 100) raises a ConstraintException. SeqNo is not part of
    ''' the key, so several rows can share one sequence number.
    ''' </summary>
    Public Function CreateTable_Reg_Prog() As DataTable
        Dim res As New DataTable("Reg_Prog")
        Dim c1 As DataColumn
        ' In Visual Basic an array declared with upper bound 2 has three elements, one for each
        ' key column set below.
        Dim arrCol(2) As DataColumn

        c1 = New DataColumn("PID", GetType(System.String))
        c1.AllowDBNull = False
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        ' PID holds up to 30 characters and CmdName up to 5, and all four key or order columns
        ' reject nulls.
        c1.MaxLength = 30
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("SeqNo", GetType(System.Int32))
        c1.AllowDBNull = False
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = 0
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("CmdName", GetType(System.String))
        c1.AllowDBNull = False
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 5
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("StartAddr", GetType(System.Int32))
        c1.AllowDBNull = False
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = 0
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("ByteLength", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        ' WriteValue is kept as text of up to 255 characters, whatever the target register's type.
        c1 = New DataColumn("WriteValue", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 255
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("Remark", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 255
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        ' Column order inside the key array does not change uniqueness, but all three columns must
        ' already be in the table.
        arrCol(0) = res.Columns("PID")
        arrCol(1) = res.Columns("CmdName")
        arrCol(2) = res.Columns("StartAddr")
        res.PrimaryKey = arrCol

        Return res
    End Function

    ''' <summary>
    ''' Builds an empty Reg_AddrMap table keyed on Page_Name and Reg_Name, so one register name can
    ''' appear on several pages but only once per page. CreateTable_RegPage reads a table of this
    ''' shape, filtering on Page_Name and ordering by Reg_FromAddr.
    ''' </summary>
    Public Function CreateTable_Reg_AddrMap() As DataTable
        Dim res As New DataTable("Reg_AddrMap")
        Dim c1 As DataColumn
        ' Upper bound 1 gives two elements, for the two key columns.
        Dim arrCol(1) As DataColumn
        c1 = New DataColumn("Page_Name", GetType(System.String))
        c1.AllowDBNull = False
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 30
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("Reg_Name", GetType(System.String))
        c1.AllowDBNull = False
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 50
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        ' Reg_HexAddr holds at most 5 characters.
        c1 = New DataColumn("Reg_HexAddr", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 5
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("Reg_ByteLength", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("Reg_DataType", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 20
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("Reg_Accessible", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 5
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        ' Reg_FromAddr and Reg_ToAddr are Int32 numbers, and CreateTable_RegPage sorts a page's
        ' registers by Reg_FromAddr.
        c1 = New DataColumn("Reg_FromAddr", GetType(System.Int32))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = 0
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("Reg_ToAddr", GetType(System.Int32))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = 0
        c1.ReadOnly = False
        res.Columns.Add(c1)

        ' Reg_Value is the longest text column in this file, at up to 300 characters.
        c1 = New DataColumn("Reg_Value", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 300
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        arrCol(0) = res.Columns("Page_Name")
        arrCol(1) = res.Columns("Reg_Name")
        res.PrimaryKey = arrCol

        Return res
    End Function

    ''' <summary>
    ''' Builds an empty Reg_DefineType table with the same register columns as Reg_AddrMap, minus
    ''' Reg_Value, keyed on RegDataType and Reg_Name instead of page and name. InitData reads rows
    ''' of the Reg_defineType table into mdtTypeMbTask and mdtTypeDataTag, which are plain
    ''' DataTables rather than tables of this layout.
    ''' </summary>
    Public Function CreateTable_Reg_DefineType() As DataTable
        Dim res As New DataTable("Reg_DefineType")
        Dim c1 As DataColumn
        Dim arrCol(1) As DataColumn
        ' RegDataType allows 10 characters. The two values InitData filters on, MBTASK and
        ' DATATAG, are 6 and 7 characters long.
        c1 = New DataColumn("RegDataType", GetType(System.String))
        c1.AllowDBNull = False
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 10
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("Reg_Name", GetType(System.String))
        c1.AllowDBNull = False
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 50
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("Reg_HexAddr", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 5
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("Reg_ByteLength", GetType(System.Int16))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = CShort(0)
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("Reg_DataType", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 20
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("Reg_Accessible", GetType(System.String))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 5
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)
        c1 = New DataColumn("Reg_FromAddr", GetType(System.Int32))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = 0
        c1.ReadOnly = False
        res.Columns.Add(c1)

        c1 = New DataColumn("Reg_ToAddr", GetType(System.Int32))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = 0
        c1.ReadOnly = False
        res.Columns.Add(c1)

        arrCol(0) = res.Columns("RegDataType")
        arrCol(1) = res.Columns("Reg_Name")
        res.PrimaryKey = arrCol

        Return res
    End Function

    ''' <summary>
    ''' Builds an empty two-column lookup table with the numeric value first and its display name
    ''' second, keyed on the value. Because setting PrimaryKey also makes the column reject nulls, a
    ''' row with a null value, or a second row with the same value, fails when it is added.
    ''' </summary>
    Public Function CreateTable_PropValue() As DataTable
        Dim res As New DataTable("PropValue")
        Dim c1 As DataColumn
        Dim arrCol(0) As DataColumn
        ' PropValue starts as Int32. The typed CreatePropValueTable overload changes this type
        ' before any row is added.
        c1 = New DataColumn("PropValue", GetType(System.Int32))
        c1.AllowDBNull = True
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = -1
        c1.DefaultValue = 0
        c1.ReadOnly = False
        res.Columns.Add(c1)

        ' ValueName rejects nulls and holds up to 50 characters.
        c1 = New DataColumn("ValueName", GetType(System.String))
        c1.AllowDBNull = False
        c1.AutoIncrement = False
        c1.AutoIncrementSeed = 0
        c1.AutoIncrementStep = -1
        c1.MaxLength = 50
        c1.DefaultValue = ""
        c1.ReadOnly = False
        res.Columns.Add(c1)

        arrCol(0) = res.Columns("PropValue")
        res.PrimaryKey = arrCol

        Return res

    End Function

    ''' <summary>
    ''' Builds a table with one column per register on the page named xPageName, taking registers in
    ''' Reg_FromAddr order. xdtReg needs Page_Name, Reg_FromAddr and the fields bcRegAddrMap reads,
    ''' as in the Reg_AddrMap layout. Spaces in a register name become underscores, so "Baud Rate"
    ''' becomes column "Baud_Rate". Two names that end up the same, such as "A B" and "A_B", make
    ''' Columns.Add throw. A page with no registers yields a table with no columns. The result has
    ''' no name and no key.
    ''' </summary>
    Public Function CreateTable_RegPage(ByVal xdtReg As DataTable, ByVal xPageName As String) As DataTable
        Dim res As New DataTable()
        ' A single bcRegAddrMap is reused for every row: assigning SourceRow points it at the
        ' current register before its values are read.
        Dim bcReg As New bcRegAddrMap()
        Dim c1 As DataColumn
        Dim rwReg As DataRow

        Dim colName As String
        For Each rwReg In xdtReg.Select("Page_name='" & xPageName & "'", "Reg_FromAddr")
            bcReg.SourceRow = rwReg
            colName = bcReg.Reg_Name.Replace(" ", "_")

            ' Columns.Add with only a name creates a String column. The Select Case then changes
            ' its type, which is allowed because the table has no rows yet. A data type the Select
            ' Case does not list leaves a String column with no default.
            c1 = res.Columns.Add(colName)
            With bcReg
                Select Case .Reg_DataType
                    Case esRegDataType.CHAR_TYPE
                        c1.DataType = GetType(System.String)
                        ' A CHAR register becomes a String column limited to the register's byte
                        ' length, so a register of 8 bytes accepts at most 8 characters.
                        c1.MaxLength = .Reg_ByteLength
                        c1.DefaultValue = ""
                    Case esRegDataType.UINT8_TYPE
                        ' UINT8 is stored in Int16 rather than Byte, which holds 0 to 255 with
                        ' room to spare.
                        c1.DataType = GetType(System.Int16)
                        c1.MaxLength = -1
                        c1.DefaultValue = CShort(0)
                    Case esRegDataType.UINT16_TYPE
                        c1.DataType = GetType(System.UInt16)
                        c1.MaxLength = -1
                        c1.DefaultValue = CUShort(0)
                    Case esRegDataType.UINT32_TYPE
                        c1.DataType = GetType(System.UInt32)
                        c1.MaxLength = -1
                        c1.DefaultValue = CUInt(0)
                    Case esRegDataType.FLOAT_TYPE
                        c1.DataType = GetType(System.Single)
                        c1.MaxLength = -1
                        c1.DefaultValue = CSng(0)
                    Case esRegDataType.TIME6_TYPE
                        ' TIME6 becomes a DateTime column with no default, so new rows hold DBNull
                        ' for it.
                        c1.DataType = GetType(System.DateTime)
                        c1.MaxLength = -1
                    Case esRegDataType.IPV4_TYPE
                        c1.DataType = GetType(System.String)
                        c1.MaxLength = -1
                        c1.DefaultValue = "0.0.0.0"
                    Case esRegDataType.MAC6_TYPE
                        c1.DataType = GetType(System.String)
                        ' The MAC default "00-00-00-00-00-00" is 17 characters, within the 18
                        ' allowed.
                        c1.MaxLength = 18
                        c1.DefaultValue = "00-00-00-00-00-00"
                End Select

            End With
            ' These settings apply to every column, including those whose type no Case matched.
            With c1
                .AllowDBNull = True
                .AutoIncrement = False
                .AutoIncrementSeed = 0
                .AutoIncrementStep = -1
                .ReadOnly = False
            End With
        Next

        Return res
    End Function

    ''' <summary>
    ''' Returns the table that InitData filled, not a copy, so changes made through it are visible
    ''' to GetRegProg. It is Nothing before InitData.
    ''' </summary>
    Public ReadOnly Property RegProgTb() As DataTable
        Get
            Return mdtRegProg
        End Get
    End Property

    ''' <summary>
    ''' Returns the program rows for one PID, ordered by SeqNo and then by StartAddr. For rows
    ''' (SeqNo 2, StartAddr 10), (1, 50) and (1, 20), the result is (1, 20), (1, 50), (2, 10). An
    ''' unknown PID gives an empty array. mdtRegProg must already have been assigned by InitData.
    ''' </summary>
    Public Function GetRegProg(ByVal xPID As String) As DataRow()
        Return mdtRegProg.Select("PID='" & xPID & "'", "SeqNo,StartAddr")
    End Function

    ''' <summary>
    ''' Each lookup property returns the shared instance that InitData assigned, so every caller
    ''' binding to it sees the same rows. Each returns Nothing before InitData has run.
    ''' </summary>
    Public ReadOnly Property BaudRateValueTb() As DataTable
        Get
            Return mdtBaudRateValue
        End Get
    End Property

    Public ReadOnly Property DatabitsValueTb() As DataTable
        Get
            Return mdtDatabitValue
        End Get
    End Property

    Public ReadOnly Property ParityBitValueTb() As DataTable
        Get
            Return mdtParityBitValue
        End Get
    End Property

    Public ReadOnly Property StopBitValueTb() As DataTable
        Get
            Return mdtStopBitValue
        End Get
    End Property

    Public ReadOnly Property DataTransferModeValueTb() As DataTable
        Get
            Return mdtDataTransferModeValue
        End Get
    End Property

    Public ReadOnly Property DHCPEnableValueTb() As DataTable
        Get
            Return mdtDHCPEnableValue
        End Get
    End Property

    Public ReadOnly Property LoggingEnableValueTb() As DataTable
        Get
            Return mdtLoggingEnableValue
        End Get
    End Property

    Public ReadOnly Property SerialInterfaceModeValueTb() As DataTable
        Get
            Return mdtSerialInterfaceModeValue
        End Get
    End Property

    Public ReadOnly Property SerialProtocolValueTb() As DataTable
        Get
            Return mdtSerialProtocolValue
        End Get
    End Property

    ''' <summary>
    ''' TableTagUpdateFlagValueTb returns the SynchronizeTableFlag list, and
    ''' TableTagUpdateModeValueTb below returns the SynchronizeTableMode list. Both are Int16.
    ''' </summary>
    Public ReadOnly Property TableTagUpdateFlagValueTb() As DataTable
        Get
            Return mdtTableTagUpdateFlagValue
        End Get
    End Property

    Public ReadOnly Property TableTagUpdateModeValueTb() As DataTable
        Get
            Return mdtTableTagUpdateModeValue
        End Get
    End Property

    ''' <summary>
    ''' Returns the list built from the SynchronizationStatus property name, with Int16 values.
    ''' </summary>
    Public ReadOnly Property TableTagUpdateStatusTb() As DataTable
        Get
            Return mdtTableTagUpdateStatusValue
        End Get
    End Property


    Public ReadOnly Property ModCmdNoValueTb() As DataTable
        Get
            ' Built from the ModCmdNo property name, with Int16 values.
            Return mdtModCmdNoValue
        End Get
    End Property

    Public ReadOnly Property TagTypeValueTb() As DataTable
        Get
            Return mdtTagTypeValue
        End Get
    End Property

    Public ReadOnly Property TagStatusValueTb() As DataTable
        Get
            ' Built from the TagStatus property name without a type argument, so its values are
            ' Int32.
            Return mdtTagStatusValue
        End Get
    End Property

    Public ReadOnly Property TagLastStatusTb() As DataTable
        Get
            Return mdtTagLastStatus
        End Get
    End Property

    Public ReadOnly Property TaskActivatedValueTb() As DataTable
        Get
            ' Built from the TaskActivated property name, with Int32 values.
            Return mdtTaskActivatedValue
        End Get
    End Property

    ''20160812
    Public ReadOnly Property DataSwapValueTb() As DataTable
        Get
            ' Built from the DataSwap property name, with Int16 values to match the DataTag
            ' DataSwap column.
            Return mdtDataSwapValue
        End Get
    End Property


    Public ReadOnly Property DC() As NSSLib.cDaConn
        Get
            ' The connection passed to InitData, or Nothing before the first call.
            Return Me.mDc
        End Get
    End Property
    ''' <summary>
    ''' These three values come from AppConfig rows in InitData. Each keeps its previous value, 0 on
    ''' a fresh instance, when its row is absent. WisTCPPort is filled from the row named
    ''' ZaldedorTCPPort and becomes the port of every TCP channel from CreateChanel.
    ''' </summary>
    Public MbTaskMaxAddrLength As Integer
    Public MbTaskTimeOut As Integer
    Public WisTCPPort As Integer
    ''' <summary>
    ''' Loads everything in a fixed order: connection, AppConfig values, Reg_Prog, the MBTASK and
    ''' DATATAG type rows, PropValue, and finally the lookup lists cut from PropValue. The first
    ''' failed fill stores the connection's message in mErrMessage and returns False. Any exception,
    ''' such as a bad conversion or a constraint error, is caught and returns False with the
    ''' exception's message. Fields assigned before a failure keep their new values. True is
    ''' returned only when every step has finished.
    ''' </summary>
    Public Function InitData(ByVal xDC As NSSLib.cDaConn) As Boolean
        Dim dt As New DataTable
        Dim dtc As New DataTable
        Dim rw As DataRow

        Try
            mDc = xDC

            ' Rows whose Config_name matches none of the three names are ignored. If a name
            ' appears twice, the later row overwrites the earlier value. A non-numeric
            ' config_value makes CInt throw, which lands in the Catch.
            If Not mDc.FillSelectData("Select * From AppConfig", dt) Then
                mErrMessage = mDc.ErrMessage
                Return False
            End If
            For Each rw In dt.Rows
                Select Case rw("Config_name").ToString()
                    Case "MbTaskMaxAddrLength"
                        MbTaskMaxAddrLength = CInt(rw("config_value"))
                    Case "MbTaskTimeOut"
                        MbTaskTimeOut = CInt(rw("config_value"))
                    Case "ZaldedorTCPPort"
                        WisTCPPort = CInt(rw("config_value"))
                End Select
            Next

            ' The Reg_Prog layout is created before the fill, so the table carries the Reg_Prog
            ' columns and composite key that GetRegProg sorts on.
            mdtRegProg = CreateTable_Reg_Prog()
            If Not mDc.FillSelectData("Select * from Reg_Prog", mdtRegProg) Then
                mErrMessage = mDc.ErrMessage
                Return False
            End If

            ' The MBTASK and DATATAG type rows are each ordered by Reg_FromAddr, so their rows
            ' follow register address order.
            If Not mDc.FillSelectData("Select * from Reg_defineType Where RegDataType = 'MBTASK' Order by Reg_FromAddr", mdtTypeMbTask) Then
                mErrMessage = mDc.ErrMessage
                Return False
            End If
            If Not mDc.FillSelectData("Select * from Reg_defineType Where RegDataType = 'DATATAG' Order by Reg_FromAddr", mdtTypeDataTag) Then
                mErrMessage = mDc.ErrMessage
                Return False
            End If


            ' PropValue has to be loaded before the CreatePropValueTable calls below, because each
            ' of them filters this table by PropName.
            If Not mDc.FillSelectData("Select * from PropValue", mdtPropValue) Then
                mErrMessage = mDc.ErrMessage
                Return False
            End If

            ' Each call copies the rows for one PropName. A property with no rows gives an empty
            ' list, not Nothing.
            ' A list bound to a setting takes that setting's type, so that a combo box finds the
            ' stored value among its items.
            mdtBaudRateValue = CreatePropValueTable("Baudrate")
            mdtDatabitValue = CreatePropValueTable("DataBit", GetType(System.Byte))
            mdtParityBitValue = CreatePropValueTable("ParityBit", GetType(System.Byte))
            mdtStopBitValue = CreatePropValueTable("StopBit", GetType(System.Byte))
            mdtDataTransferModeValue = CreatePropValueTable("DataTransferMode", GetType(System.Int16))
            mdtDHCPEnableValue = CreatePropValueTable("DHCPEnable")
            mdtLoggingEnableValue = CreatePropValueTable("LoggingEnable", GetType(System.Int16))
            mdtSerialInterfaceModeValue = CreatePropValueTable("SerialInterfaceMode", GetType(System.Byte))
            mdtSerialProtocolValue = CreatePropValueTable("SerialProtocol", GetType(System.Int16))
            ' These pass Int16, so PropValue takes that type; the others without a type keep the
            ' Int32 from CreateTable_PropValue. A stored value outside -32768..32767 makes the conversion
            ' throw and InitData return False.
            mdtTableTagUpdateFlagValue = CreatePropValueTable("SynchronizeTableFlag", GetType(System.Int16))
            mdtTableTagUpdateModeValue = CreatePropValueTable("SynchronizeTableMode", GetType(System.Int16))
            mdtTableTagUpdateStatusValue = CreatePropValueTable("SynchronizationStatus", GetType(System.Int16))
            mdtModCmdNoValue = CreatePropValueTable("ModCmdNo", GetType(System.Int16))

            ' The value types here match the Int16 TagType, DataSwap and TagLastStatus columns of
            ' CreateTable_DataTag.
            mdtTagTypeValue = CreatePropValueTable("TagType", GetType(System.Int16))
            mdtDataSwapValue = CreatePropValueTable("DataSwap", GetType(System.Int16))
            mdtTagStatusValue = CreatePropValueTable("TagStatus")
            mdtTagLastStatus = CreatePropValueTable("TagLastStatus", GetType(System.Int16))

            mdtTaskActivatedValue = CreatePropValueTable("TaskActivated")
            ' Reached only after every fill and every lookup list has succeeded.
            Return True
        Catch ex As Exception
            ' A duplicate value within one property reaches here as well, because
            ' CreatePropValueTable adds rows to a table keyed on the value.
            mErrMessage = ex.Message
            Return False
        End Try
    End Function

    Public Function CreateMbcConfig() As RC50Utility.bpMbcConfig
        ' Each call creates a new bpMbcConfig and passes this instance to it.
        Return New bpMbcConfig(Me)
    End Function

    ''' <summary>
    ''' Copies the value and name of every mdtPropValue row whose PropName matches xPropName into a
    ''' new lookup table, sorted by value. With rows (StopBit, 2, "Two"), (StopBit, 1, "One") and
    ''' (ParityBit, 0, "None"), a call with "StopBit" returns 1 "One" and then 2 "Two". A name
    ''' without wildcards matches like an equality test, and no matching rows give an empty table.
    ''' </summary>
    Public Function CreatePropValueTable(ByVal xPropName As String) As DataTable
        Dim res As DataTable = CreateTable_PropValue()
        Dim rw As DataRow
        For Each rw In mdtPropValue.Select("PropName like '" & xPropName & "'", "propvalue")
            ' Values are passed by position, so the order must stay PropValue first and ValueName
            ' second, as in CreateTable_PropValue.
            res.Rows.Add(New Object() {rw("PropValue"), rw("ValueName")})
        Next
        Return res
    End Function

    ''' <summary>
    ''' Same as the other overload, but the value column takes xDataType first. The type can only be
    ''' changed while the table has no rows, so the change comes before the loop. Each value is then
    ''' converted on Rows.Add, and a value that does not fit, such as 300 into Byte, throws.
    ''' </summary>
    Public Function CreatePropValueTable(ByVal xPropName As String, ByVal xDataType As System.Type) As DataTable
        Dim res As DataTable = CreateTable_PropValue()
        Dim rw As DataRow
        res.Columns("PropValue").DataType = xDataType
        For Each rw In mdtPropValue.Select("PropName like '" & xPropName & "'", "propvalue")
            res.Rows.Add(New Object() {rw("PropValue"), rw("ValueName")})
        Next
        Return res
    End Function

    ''' <summary>
    ''' Appends the matching value-and-name pairs of xdtProp to an existing table xdtCopy, which
    ''' must have two columns in that order. It returns True whenever the loop ends without an
    ''' exception.
    ''' </summary>
    Private Function CopyPropValueTable(ByVal xdtCopy As DataTable, ByVal xdtProp As DataTable, ByVal xPropName As String) As Boolean
        Dim rw As DataRow

        For Each rw In xdtProp.Select("PropName like '" & xPropName & "'", "propvalue")
            xdtCopy.Rows.Add(New Object() {rw("PropValue"), rw("ValueName")})
        Next

        Return True
    End Function


    ''' <summary>
    ''' xAddress is the serial port name for SerialPort_Chanel and the IP address for any other type. The
    ''' channel takes the serial settings and port as they are at this call; later changes to those
    ''' fields do not reach it.
    ''' </summary>
    Public Function CreateChanel(ByVal xChanelType As enChanelType, ByVal xAddress As String) As bcChanel
        ' Both branches set receive and send timeouts of 1000 before returning the channel.
        Dim res As bcChanel
        ' Every value other than SerialPort_Chanel produces a TCP channel.
        Select Case xChanelType
            Case enChanelType.SerialPort_Chanel
                res = New bcChanelComm()
                ' DirectCast cannot fail here because res was just created as a bcChanelComm.
                With DirectCast(res, bcChanelComm)
                    .ReceiveTimeout = 1000
                    .SendTimeout = 1000
                    ' The port name and serial settings are copied by value at this moment, so
                    ' later edits to SerialBaudRate and the other fields affect only channels
                    ' created afterwards.
                    .COMPort.PortName = xAddress
                    .COMPort.BaudRate = SerialBaudRate
                    .COMPort.DataBits = SerialDataBits
                    .COMPort.Parity = SerialParity
                    .COMPort.StopBits = SerialStopBits
                    ' Handshaking is set to None explicitly, so no hardware or software flow
                    ' control is used.
                    .COMPort.Handshake = IO.Ports.Handshake.None
                End With

            Case Else
                res = New bcChanelTCP()
                With DirectCast(res, bcChanelTCP)
                    .ReceiveTimeout = 1000
                    .SendTimeout = 1000
                    ' The port comes from WisTCPPort, read from AppConfig by InitData, not from
                    ' TcpIpPortNo. Before InitData it is 0.
                    .IPAddress = xAddress
                    .PortNo = WisTCPPort
                End With

        End Select

        Return res
    End Function

End Class
