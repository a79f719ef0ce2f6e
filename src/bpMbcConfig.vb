' Keeps a configuration file's register map and the typed objects built from it in step. Each
' register row holds its value as a hex string; Open fills that table from the file, then
' RegAscDataToObjectData decodes the rows into the single-row status, config and extras objects
' and into the task and tag tables. Save goes the other way: ObjectDataToRegAscData encodes every
' object back into hex and the adapter writes the rows to the file. The Get/SetRegAscData methods
' read and write raw hex by byte address, and RegAscDataToDataTags refreshes only the tag values.
' Layouts of composite values come from the type tables held by the owning bpMbc.
Imports NSSLib
Imports System.Text
Imports System.Data.OleDb

Public Class bpMbcConfig
    Inherits cNStepBase

    '### private members ###
    Dim mFilename As String
    ''' <summary>
    ''' Set by Open; FileName only rebinds the adapter once this exists.
    ''' </summary>
    Dim mDC As cDaConn
    ''' <summary>
    ''' Register image, one row per register, with its value held as a hex string of two characters
    ''' per byte. Rows.Find on it takes a page name and a register name, so its primary key is that
    ''' pair.
    ''' </summary>
    Dim mdtReg As DataTable
    ''' <summary>
    ''' Built by Open from the Reg_AddrMap table; Save pushes mdtReg back through its Insert, Update
    ''' and Delete commands.
    ''' </summary>
    Dim mdaReg As Common.DbDataAdapter

    ''' <summary>
    ''' Each of these four tables holds exactly one row, added in Open and bound to the matching
    ''' wrapper object below; the encode loops always read Rows(0).
    ''' </summary>
    Dim mdtSysStatus As DataTable
    Dim mdtSysConfig As DataTable
    Dim mdtModConfig As DataTable
    ''' <summary>
    ''' Rows are added only by RegAscDataToObjectData (active tasks) and CreateTasksFromTags; their
    ''' layout must match mMbc.mdtTypeMbTask for encoding to work.
    ''' </summary>
    Dim mdtMbTask As DataTable
    Dim mdtDataTag As DataTable
    Dim mdtExtras As DataTable

    ''' <summary>
    ''' Scratch row reused by RegAscDataToDataTags on refresh passes, so decoding does not allocate
    ''' a new row per tag; it is reset to Nothing at the end of every successful pass.
    ''' </summary>
    Dim gDataTag As DataRow = Nothing
    Dim mSystemStatus As New bcSystemStatus
    Dim mSystemConfig As New bcSystemConfig
    Dim mModbusConfig As New bcModbusConfig
    Dim mExtras As New bcExtras

    '### public members ###
    Public PageName_SystemStatus As String = "SystemStatus"
    Public PageName_SystemConfig As String = "SystemConfig"
    Public PageName_ModbusConfig As String = "ModbusConfig"
    Public PageName_ModbusTasks As String = "ModbusTask"
    Public PageName_DataTags As String = "DataTag"
    Public PageName_Extras As String = "Extras"

    ''' <summary>
    ''' Owner that supplies table schemas, the task and tag sub-field layouts, the default timeout
    ''' and the maximum task span.
    ''' </summary>
    Dim mMbc As bpMbc

#Region " Property & Constructor "

    ''' <summary>
    ''' Changing the name after Open closes the old connection and points all four adapter commands
    ''' at a new one. mdtReg is not reloaded, so the next Save writes the rows already in memory to
    ''' the new file. Before Open only the name is stored.
    ''' </summary>
    Public Property FileName As String
        Get
            Return mFilename
        End Get
        Set(value As String)
            mFilename = value
            If Not mDC Is Nothing Then
                If mDC.ActiveConnection.State = ConnectionState.Open Then mDC.ActiveConnection.Close()
                mDC = New cDaConn(DataProviderType.OLEDB, "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + mFilename + ";Persist Security Info=False", 1000)
                mdaReg.SelectCommand.Connection = mDC.ActiveConnection
                mdaReg.InsertCommand.Connection = mDC.ActiveConnection
                mdaReg.UpdateCommand.Connection = mDC.ActiveConnection
                mdaReg.DeleteCommand.Connection = mDC.ActiveConnection
            End If
        End Set
    End Property

    Public Sub New(ByVal xbpMbc As bpMbc)
        mMbc = xbpMbc
    End Sub

    Public ReadOnly Property SystemStatus As bcSystemStatus
        Get
            Return mSystemStatus
        End Get
    End Property

    Public ReadOnly Property SystemConfig As bcSystemConfig
        Get
            Return mSystemConfig
        End Get
    End Property

    Public ReadOnly Property ModbusConfig As bcModbusConfig
        Get
            Return mModbusConfig
        End Get
    End Property

    Public ReadOnly Property MbTaskTB As DataTable
        Get
            Return mdtMbTask
        End Get
    End Property

    Public ReadOnly Property DataTagTB As DataTable
        Get
            Return mdtDataTag
        End Get
    End Property

    Public ReadOnly Property Extras As bcExtras
        Get
            Return mExtras
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Turns a hex string into xByteLength bytes for text fields. Once a 00 byte is read, it and
    ''' every later byte present in the string become spaces. Bytes beyond the end of the string
    ''' stay 0. Example: "41420043" with length 4 gives 41,42,20,20.
    ''' </summary>
    Public Function ConvAsciiToStringByte(ByVal xAscii As String, ByVal xByteLength As Integer) As Byte()
        Dim vBytes As Byte() = New Byte(xByteLength - 1) {}
        Dim vFlagHasZero As Boolean = False

        Dim vIndex As Integer
        For i As Integer = 0 To xByteLength - 1
            vBytes(i) = 0
            vIndex = i * 2
            If vIndex < xAscii.Length Then
                If vFlagHasZero Then
                    vBytes(i) = &H20
                Else
                    ' Each byte is read from two hex characters at i*2, so the string is expected
                    ' to hold an even number of characters.
                    vBytes(i) = CByte("&H" & xAscii.Substring(vIndex, 2))
                    If vBytes(i) = 0 Then
                        vBytes(i) = &H20
                        vFlagHasZero = True
                    End If
                End If
            End If
        Next

        Return vBytes
    End Function

    ''' <summary>
    ''' Hex-encodes bytes after turning each carriage return into 0. This edits the caller's array
    ''' in place. Together with the Cr padding in ValueToAscData, "AB" in a 4-byte field becomes
    ''' "41420000", which decodes back to "AB".
    ''' </summary>
    Private Function ConvByteToStringAscii(ByVal xByte As Byte()) As String
        Dim vAscii As String = ""
        For i As Integer = 0 To xByte.Length - 1
            If xByte(i) = &HD Then
                xByte(i) = &H0
            End If
            vAscii &= xByte(i).ToString("X2")
        Next

        Return vAscii
    End Function

    ''' <summary>
    ''' Plain hex-to-bytes with no text handling. A short string leaves the trailing bytes 0, so
    ''' "12" with length 2 gives 12,00.
    ''' </summary>
    Private Function ConvAsciiToByte(ByVal xAscii As String, ByVal xByteLength As Integer) As Byte()
        Dim vBytes As Byte() = New Byte(xByteLength - 1) {}

        Dim vIndex As Integer
        For i As Integer = 0 To xByteLength - 1
            vBytes(i) = 0
            vIndex = i * 2
            If vIndex < xAscii.Length Then
                vBytes(i) = CByte("&H" & xAscii.Substring(vIndex, 2))
            End If
        Next

        Return vBytes
    End Function

    ''' <summary>
    ''' Inverse of ConvAsciiToByte: two upper-case hex digits per byte, in array order.
    ''' </summary>
    Private Function ConvByteToAscii(ByVal xByte As Byte()) As String
        Dim vAscii As String = ""
        For i As Integer = 0 To xByte.Length - 1
            vAscii &= xByte(i).ToString("X2")
        Next

        Return vAscii
    End Function

    ''' <summary>
    ''' Decodes one register's hex string into a typed value, chosen by the data type code. Numbers
    ''' are stored high byte first; they are reversed before BitConverter on a little-endian host.
    ''' Example: UINT16 "1234" gives bytes 12,34, passed as 34,12, which yields 4660. Unknown type
    ''' codes return Nothing.
    ''' </summary>
    Private Function AscDataToValue(ByVal xDataType As String, ByVal xByteLength As Integer, ByVal xAsciiString As String) As Object
        Dim vBytes As Byte() = Nothing

        Select Case xDataType
            Case esRegDataType.CHAR_TYPE
                vBytes = ConvAsciiToStringByte(xAsciiString, xByteLength)
                Return Encoding.ASCII.GetString(vBytes).Trim()

            Case esRegDataType.UINT8_TYPE
                ' Only the first two hex characters are used, whatever xByteLength says.
                Return CByte("&H" & xAsciiString.Substring(0, 2))

            Case esRegDataType.UINT16_TYPE
                vBytes = ConvAsciiToByte(xAsciiString, xByteLength)

                Dim vShort As UInt16 = BitConverter.ToUInt16(New Byte() {vBytes(1), vBytes(0)}, 0)
                Return vShort

            Case esRegDataType.UINT32_TYPE
                vBytes = ConvAsciiToByte(xAsciiString, xByteLength)

                Dim v32BitValue As UInt32 = BitConverter.ToUInt32(New Byte() {vBytes(3), vBytes(2), vBytes(1), vBytes(0)}, 0)
                Return v32BitValue

            Case esRegDataType.FLOAT_TYPE
                vBytes = ConvAsciiToByte(xAsciiString, xByteLength)

                Dim vFloatValue As Single = BitConverter.ToSingle(New Byte() {vBytes(3), vBytes(2), vBytes(1), vBytes(0)}, 0)
                Return vFloatValue

            Case esRegDataType.TIME6_TYPE
                ' Byte order is second, minute, hour, day, month, then year counted from 2000,
                ' matching ValueToAscData.
                vBytes = ConvAsciiToByte(xAsciiString, xByteLength)

                Try
                    Dim vTime As DateTime = New DateTime(vBytes(5) + 2000, vBytes(4), vBytes(3), vBytes(2), vBytes(1), vBytes(0))
                    Return vTime
                Catch ex As Exception
                    Return New DateTime(2000, 1, 1)
                End Try

            Case esRegDataType.IPV4_TYPE
                vBytes = ConvAsciiToByte(xAsciiString, xByteLength)

                Return String.Format("{0}.{1}.{2}.{3}", vBytes(0), vBytes(1), vBytes(2), vBytes(3))

            Case esRegDataType.MAC6_TYPE
                vBytes = ConvAsciiToByte(xAsciiString, xByteLength)

                Return String.Format("{0:X2}-{1:X2}-{2:X2}-{3:X2}-{4:X2}-{5:X2}", vBytes(0), vBytes(1), vBytes(2), vBytes(3), vBytes(4), vBytes(5))

            ' Splits the hex string into sub-fields described by the task type table. Each
            ' sub-field starts at character Reg_FromAddr*2 and is Reg_ByteLength*2 characters
            ' long. Example: a field at byte 2 of length 2 uses characters 4 to 7. Each field is
            ' decoded recursively and stored under its Reg_Name column. The returned row is new
            ' and not yet added to mdtMbTask.
            Case esRegDataType.MBTASK_TYPE
                Dim xsubtyperow As New bcRegDefineType
                Dim xMbtask As DataRow = mdtMbTask.NewRow

                For Each dr As DataRow In mMbc.mdtTypeMbTask.Rows
                    xsubtyperow.SourceRow = dr
                    Dim vSubAsciiValue As String = xAsciiString.Substring(xsubtyperow.Reg_FromAddr * 2, xsubtyperow.Reg_ByteLength * 2)
                    xMbtask.Item(xsubtyperow.Reg_Name) = AscDataToValue(xsubtyperow.Reg_DataType, xsubtyperow.Reg_ByteLength, vSubAsciiValue)
                Next

                Return xMbtask

            ' Same sub-field split as tasks, but driven by the tag type table and returning a
            ' fresh, unattached row of mdtDataTag.
            Case esRegDataType.DATATAG_TYPE
                Dim xsubtyperow As New bcRegDefineType
                Dim xDatatag As DataRow = mdtDataTag.NewRow

                For Each dr As DataRow In mMbc.mdtTypeDataTag.Rows
                    xsubtyperow.SourceRow = dr
                    Dim vSubAsciiValue As String = xAsciiString.Substring(xsubtyperow.Reg_FromAddr * 2, xsubtyperow.Reg_ByteLength * 2)
                    xDatatag.Item(xsubtyperow.Reg_Name) = AscDataToValue(xsubtyperow.Reg_DataType, xsubtyperow.Reg_ByteLength, vSubAsciiValue)
                Next
                xsubtyperow = Nothing
                Return xDatatag

            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Same decoding as the overload above, except that for DATATAG values it fills and returns the
    ''' caller's row instead of creating one. Callers that pass the same row each time must copy its
    ''' fields out before the next call.
    ''' </summary>
    Private Function AscDataToValue(ByVal xDataType As String, ByVal xByteLength As Integer, ByVal xAsciiString As String, ByRef xDataTag As DataRow) As Object
        Dim vBytes As Byte() = Nothing

        Select Case xDataType
            Case esRegDataType.CHAR_TYPE
                vBytes = ConvAsciiToStringByte(xAsciiString, xByteLength)
                Return Encoding.ASCII.GetString(vBytes).Trim()

            Case esRegDataType.UINT8_TYPE
                Return CByte("&H" & xAsciiString.Substring(0, 2))

            Case esRegDataType.UINT16_TYPE
                vBytes = ConvAsciiToByte(xAsciiString, xByteLength)

                Dim vShort As UInt16 = BitConverter.ToUInt16(New Byte() {vBytes(1), vBytes(0)}, 0)
                Return vShort

            Case esRegDataType.UINT32_TYPE
                vBytes = ConvAsciiToByte(xAsciiString, xByteLength)

                Dim v32BitValue As UInt32 = BitConverter.ToUInt32(New Byte() {vBytes(3), vBytes(2), vBytes(1), vBytes(0)}, 0)
                Return v32BitValue

            Case esRegDataType.FLOAT_TYPE
                vBytes = ConvAsciiToByte(xAsciiString, xByteLength)

                Dim vFloatValue As Single = BitConverter.ToSingle(New Byte() {vBytes(3), vBytes(2), vBytes(1), vBytes(0)}, 0)
                Return vFloatValue

            Case esRegDataType.TIME6_TYPE
                vBytes = ConvAsciiToByte(xAsciiString, xByteLength)

                Try
                    Dim vTime As DateTime = New DateTime(vBytes(5) + 2000, vBytes(4), vBytes(3), vBytes(2), vBytes(1), vBytes(0))
                    Return vTime
                Catch ex As Exception
                    Return New DateTime(2000, 1, 1)
                End Try

            Case esRegDataType.IPV4_TYPE
                vBytes = ConvAsciiToByte(xAsciiString, xByteLength)

                Return String.Format("{0}.{1}.{2}.{3}", vBytes(0), vBytes(1), vBytes(2), vBytes(3))

            Case esRegDataType.MAC6_TYPE
                vBytes = ConvAsciiToByte(xAsciiString, xByteLength)

                Return String.Format("{0:X2}-{1:X2}-{2:X2}-{3:X2}-{4:X2}-{5:X2}", vBytes(0), vBytes(1), vBytes(2), vBytes(3), vBytes(4), vBytes(5))

            Case esRegDataType.MBTASK_TYPE
                Dim xsubtyperow As New bcRegDefineType
                Dim xMbtask As DataRow = mdtMbTask.NewRow

                ' Nested tasks still use the three-argument overload, so they always get a fresh
                ' row.
                For Each dr As DataRow In mMbc.mdtTypeMbTask.Rows
                    xsubtyperow.SourceRow = dr
                    Dim vSubAsciiValue As String = xAsciiString.Substring(xsubtyperow.Reg_FromAddr * 2, xsubtyperow.Reg_ByteLength * 2)
                    xMbtask.Item(xsubtyperow.Reg_Name) = AscDataToValue(xsubtyperow.Reg_DataType, xsubtyperow.Reg_ByteLength, vSubAsciiValue)
                Next

                Return xMbtask

            Case esRegDataType.DATATAG_TYPE
                Dim xsubtyperow As New bcRegDefineType

                For Each dr As DataRow In mMbc.mdtTypeDataTag.Rows
                    xsubtyperow.SourceRow = dr
                    Dim vSubAsciiValue As String = xAsciiString.Substring(xsubtyperow.Reg_FromAddr * 2, xsubtyperow.Reg_ByteLength * 2)
                    xDataTag.Item(xsubtyperow.Reg_Name) = AscDataToValue(xsubtyperow.Reg_DataType, xsubtyperow.Reg_ByteLength, vSubAsciiValue)
                Next
                xsubtyperow = Nothing
                Return xDataTag

            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Encodes a typed value as the hex string stored in a register, the inverse of AscDataToValue.
    ''' Numbers are written high byte first, so a UInt32 of 1 becomes "00000001".
    ''' </summary>
    Private Function ValueToAscData(ByVal xDataType As String, ByVal xByteLength As Integer, ByVal xValue As Object) As String
        Dim vbyte As Byte() = Nothing

        Select Case xDataType
            Case esRegDataType.CHAR_TYPE
                ' Text is padded with carriage returns or cut to exactly xByteLength characters.
                ' ConvByteToStringAscii then writes those returns as 00, so the decoder stops the
                ' text there.
                Dim vString As String = Left((CType(xValue, String)).PadRight(xByteLength, ControlChars.Cr), xByteLength)
                Dim vBytes As Byte() = System.Text.Encoding.ASCII.GetBytes(vString)
                vString = ConvByteToStringAscii(vBytes)
                Return vString

            Case esRegDataType.UINT8_TYPE
                Return CByte(xValue).ToString("X2")

            Case esRegDataType.UINT16_TYPE
                Dim vReg As UInt16 = CType(xValue, System.UInt16)
                Dim vBytesA As Byte() = BitConverter.GetBytes(vReg)
                Dim vBytesB As Byte() = New Byte(1) {}
                vBytesB(0) = vBytesA(1)
                vBytesB(1) = vBytesA(0)

                Return ConvByteToAscii(vBytesB)

            Case esRegDataType.UINT32_TYPE
                Dim v32Value As UInt32 = CType(xValue, System.UInt32)
                Dim vBytesA As Byte() = BitConverter.GetBytes(v32Value)
                Dim vBytesB As Byte() = New Byte(3) {}
                vBytesB(0) = vBytesA(3)
                vBytesB(1) = vBytesA(2)
                vBytesB(2) = vBytesA(1)
                vBytesB(3) = vBytesA(0)

                Return ConvByteToAscii(vBytesB)

            Case esRegDataType.FLOAT_TYPE
                Dim vFValue As Single = CType(xValue, System.Single)
                Dim vBytesA As Byte() = BitConverter.GetBytes(vFValue)
                Dim vBytesB As Byte() = New Byte(3) {}
                vBytesB(0) = vBytesA(3)
                vBytesB(1) = vBytesA(2)
                vBytesB(2) = vBytesA(1)
                vBytesB(3) = vBytesA(0)

                Return ConvByteToAscii(vBytesB)

            Case esRegDataType.TIME6_TYPE
                Dim vTime As Date = cDaUtil.GetDataValue(xValue, cDaUtil.DefaultDate)
                Dim vBytes As Byte() = New Byte(5) {}
                vBytes(0) = CByte(vTime.Second)
                vBytes(1) = CByte(vTime.Minute)
                vBytes(2) = CByte(vTime.Hour)
                vBytes(3) = CByte(vTime.Day)
                vBytes(4) = CByte(vTime.Month)
                ' Only the last two digits of the year are kept as a decimal byte; the decoder
                ' adds 2000 back.
                vBytes(5) = CByte(Right(vTime.Year.ToString("0000"), 2))

                Return ConvByteToAscii(vBytes)

            Case esRegDataType.IPV4_TYPE
                Dim vIP As String = CType(xValue, String)
                Dim vDotPos1 As Integer = vIP.IndexOf(".")
                Dim vDotPos2 As Integer = vIP.IndexOf(".", vDotPos1 + 1)
                Dim vDotPos3 As Integer = vIP.IndexOf(".", vDotPos2 + 1)

                Dim vBytes As Byte() = New Byte(3) {}
                ' If the text lacks three dots in order, the bytes stay zero and the result is
                ' "00000000". Each part must parse as a byte, otherwise CByte throws.
                If vDotPos1 >= 0 AndAlso vDotPos2 > vDotPos1 AndAlso vDotPos3 > vDotPos2 Then
                    vBytes(0) = CByte(vIP.Substring(0, vDotPos1))
                    vBytes(1) = CByte(vIP.Substring(vDotPos1 + 1, vDotPos2 - vDotPos1 - 1))
                    vBytes(2) = CByte(vIP.Substring(vDotPos2 + 1, vDotPos3 - vDotPos2 - 1))
                    vBytes(3) = CByte(vIP.Substring(vDotPos3 + 1))
                End If

                Return ConvByteToAscii(vBytes)

            Case esRegDataType.MAC6_TYPE
                Dim vMAC As String = CType(xValue, String)
                ' The result is whatever is left after dashes are removed; its length is not
                ' checked against xByteLength.
                Return vMAC.Replace("-", "").ToUpper

            ' Encoding concatenates the sub-fields in the order the type table's rows are stored.
            ' The result lines up with the decoder's offsets only when those rows are in address
            ' order and leave no gaps.
            Case esRegDataType.MBTASK_TYPE
                Dim vMbTask As DataRow = CType(xValue, DataRow)
                Dim xsubtyperow As New bcRegDefineType
                Dim strvalue As String = ""

                For Each dr As DataRow In mMbc.mdtTypeMbTask.Rows
                    xsubtyperow.SourceRow = dr
                    strvalue &= ValueToAscData(xsubtyperow.Reg_DataType, xsubtyperow.Reg_ByteLength, vMbTask.Item(xsubtyperow.Reg_Name))
                Next

                Return strvalue

            ' Unlike the task case, this sorts the sub-field rows by Reg_FromAddr before
            ' concatenating. A Nothing row encodes as an empty string.
            Case esRegDataType.DATATAG_TYPE
                Dim vDataTag As DataRow = CType(xValue, DataRow)
                Dim xsubtyperow As New bcRegDefineType
                Dim strvalue As String = ""

                If vDataTag Is Nothing = False Then
                    For Each dr As DataRow In mMbc.mdtTypeDataTag.Select("", "Reg_FromAddr")
                        xsubtyperow.SourceRow = dr
                        strvalue &= ValueToAscData(xsubtyperow.Reg_DataType, xsubtyperow.Reg_ByteLength, vDataTag.Item(xsubtyperow.Reg_Name))
                    Next
                End If

                Return strvalue
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Rebuilds every object from mdtReg in address order; the tables must already exist, as they
    ''' do after Open. The task and tag tables are emptied first, so this is a full reload. Any
    ''' exception stops the loop, is kept in mErrMessage, and gives False; rows decoded before it
    ''' remain.
    ''' </summary>
    Public Function RegAscDataToObjectData() As Boolean

        Try
            'Clear all rows in table
            mdtMbTask.Rows.Clear()
            mdtDataTag.Rows.Clear()

            Dim xDataTag As New bcDataTag
            Dim xRegRow As New bcRegAddrMap

            For Each dr As DataRow In mdtReg.Select("", "Reg_FromAddr")
                xRegRow.SourceRow = dr
                Select Case xRegRow.Page_Name
                    Case PageName_SystemStatus
                        ' Registers with no matching column on the object are skipped, so the file
                        ' may hold registers this object does not expose.
                        If mSystemStatus.MyTable.Columns.Contains(xRegRow.Reg_Name) Then
                            mSystemStatus.Item(xRegRow.Reg_Name) = AscDataToValue(xRegRow.Reg_DataType, xRegRow.Reg_ByteLength, xRegRow.Reg_Value)
                        End If
                    Case PageName_SystemConfig
                        If mSystemConfig.MyTable.Columns.Contains(xRegRow.Reg_Name) Then
                            mSystemConfig.Item(xRegRow.Reg_Name) = AscDataToValue(xRegRow.Reg_DataType, xRegRow.Reg_ByteLength, xRegRow.Reg_Value)
                        End If
                    Case PageName_ModbusConfig
                        If mModbusConfig.MyTable.Columns.Contains(xRegRow.Reg_Name) Then
                            mModbusConfig.Item(xRegRow.Reg_Name) = AscDataToValue(xRegRow.Reg_DataType, xRegRow.Reg_ByteLength, xRegRow.Reg_Value)
                        End If
                    Case PageName_Extras
                        If mExtras.MyTable.Columns.Contains(xRegRow.Reg_Name) Then
                            mExtras.Item(xRegRow.Reg_Name) = AscDataToValue(xRegRow.Reg_DataType, xRegRow.Reg_ByteLength, xRegRow.Reg_Value)
                        End If
                    Case PageName_ModbusTasks
                        Dim vMbTask As DataRow = CType(AscDataToValue(xRegRow.Reg_DataType, xRegRow.Reg_ByteLength, xRegRow.Reg_Value), DataRow)
                        ' TaskID comes from the last two characters of the register name, so
                        ' "MbTask07" gives 7. Names must end in two digits.
                        vMbTask.Item("TaskID") = CInt(Right(xRegRow.Reg_Name, 2))
                        ' Only task rows whose actived value equals &HAA are kept; the others are
                        ' discarded, and TotalOfActivedTasks later counts only these.
                        If CInt(vMbTask.Item("actived")) = &HAA Then
                            mdtMbTask.Rows.Add(vMbTask)
                        End If
                    Case PageName_DataTags
                        Dim vDataTag As DataRow = CType(AscDataToValue(xRegRow.Reg_DataType, xRegRow.Reg_ByteLength, xRegRow.Reg_Value), DataRow)
                        vDataTag.Item("TagID") = CInt(Right(xRegRow.Reg_Name, 2))
                        ' A tag with TagNo 0 counts as an empty slot. Rows.Find by TagName means a
                        ' repeated name keeps only the first one in address order.
                        If CInt(vDataTag.Item("TagNo")) > 0 Then
                            Dim vDR As DataRow = mdtDataTag.Rows.Find(vDataTag.Item("TagName").ToString)
                            If vDR Is Nothing Then
                                mdtDataTag.Rows.Add(vDataTag)
                                xDataTag.SourceRow = vDataTag
                                xDataTag.SetModAddrFromRegAddr() ' Set module addr from reg addr.
                            End If
                        End If
                End Select
            Next
            Return True

        Catch ex As Exception
            mErrMessage = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Decodes only the given register rows into the four single-row objects; rows of other pages
    ''' are ignored. There is no column check here, so a register name the object lacks goes to that
    ''' object's Item with no guard and may raise, which returns False.
    ''' </summary>
    Public Function RegAscDataToObjectData(ByVal xdrs() As DataRow) As Boolean
        Try
            Dim xRegRow As New bcRegAddrMap

            For Each dr As DataRow In xdrs
                xRegRow.SourceRow = dr
                Select Case xRegRow.Page_Name
                    Case PageName_SystemStatus
                        mSystemStatus.Item(xRegRow.Reg_Name) = AscDataToValue(xRegRow.Reg_DataType, xRegRow.Reg_ByteLength, xRegRow.Reg_Value)
                    Case PageName_SystemConfig
                        mSystemConfig.Item(xRegRow.Reg_Name) = AscDataToValue(xRegRow.Reg_DataType, xRegRow.Reg_ByteLength, xRegRow.Reg_Value)
                    Case PageName_ModbusConfig
                        mModbusConfig.Item(xRegRow.Reg_Name) = AscDataToValue(xRegRow.Reg_DataType, xRegRow.Reg_ByteLength, xRegRow.Reg_Value)
                    Case PageName_Extras
                        mExtras.Item(xRegRow.Reg_Name) = AscDataToValue(xRegRow.Reg_DataType, xRegRow.Reg_ByteLength, xRegRow.Reg_Value)
                End Select
            Next
            Return True
        Catch ex As Exception
            mErrMessage = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Refreshes tag values from the current register image. When mdtDataTag is empty it builds the
    ''' tags as the full loader does. Otherwise it only copies TagLastValue, TagLastUpdateTime and
    ''' TagLastStatus onto the existing rows, looked up by TagName.
    ''' </summary>
    Public Function RegAscDataToDataTags() As Boolean

        Try
            Dim xDataTag As New bcDataTag
            Dim xRegRow As New bcRegAddrMap
            Dim vDR As DataRow
            Dim xtempDataTag As DataRow = Nothing

            ' The scratch row is created lazily, because it needs mdtDataTag, which exists only
            ' after Open.
            If gDataTag Is Nothing Then
                gDataTag = mdtDataTag.NewRow
            End If

            If mdtDataTag.Rows.Count <= 0 Then
                ' The page name filter is built by string concatenation, so PageName_DataTags must
                ' contain no quote character.
                For Each dr As DataRow In mdtReg.Select("page_name='" & PageName_DataTags & "'", "Reg_FromAddr")
                    xRegRow.SourceRow = dr
                    xtempDataTag = Nothing
                    xtempDataTag = CType(AscDataToValue(xRegRow.Reg_DataType, xRegRow.Reg_ByteLength, xRegRow.Reg_Value), DataRow)
                    xtempDataTag.Item("TagID") = CInt(Right(xRegRow.Reg_Name, 2))
                    If CInt(xtempDataTag.Item("TagNo")) > 0 Then
                        vDR = mdtDataTag.Rows.Find(xtempDataTag.Item("TagName").ToString)
                        If vDR Is Nothing Then
                            mdtDataTag.Rows.Add(xtempDataTag)
                            xDataTag.SourceRow = xtempDataTag
                            xDataTag.SetModAddrFromRegAddr() ' Set module addr from reg addr.
                        Else
                            vDR.Item("TagLastValue") = xtempDataTag.Item("TagLastValue")
                            vDR.Item("TagLastUpdateTime") = xtempDataTag.Item("TagLastUpdateTime")
                            vDR.Item("TagLastStatus") = xtempDataTag.Item("TagLastStatus")
                        End If
                    End If
                Next
            Else
                For Each dr As DataRow In mdtReg.Select("page_name='" & PageName_DataTags & "'", "Reg_FromAddr")
                    xRegRow.SourceRow = dr
                    xtempDataTag = Nothing
                    ' Reuses gDataTag for every register, which works because the wanted fields
                    ' are copied into vDR before the next iteration overwrites the row.
                    xtempDataTag = CType(AscDataToValue(xRegRow.Reg_DataType, xRegRow.Reg_ByteLength, xRegRow.Reg_Value, gDataTag), DataRow)
                    xtempDataTag.Item("TagID") = CInt(Right(xRegRow.Reg_Name, 2))
                    If CInt(xtempDataTag.Item("TagNo")) > 0 Then
                        ' This branch expects every active tag in the image to exist in mdtDataTag
                        ' already; an unknown name leaves vDR Nothing, the next line throws, and
                        ' the method returns False.
                        vDR = mdtDataTag.Rows.Find(xtempDataTag.Item("TagName").ToString)
                        vDR.Item("TagLastValue") = xtempDataTag.Item("TagLastValue")
                        vDR.Item("TagLastUpdateTime") = xtempDataTag.Item("TagLastUpdateTime")
                        vDR.Item("TagLastStatus") = xtempDataTag.Item("TagLastStatus")
                    End If
                Next
            End If
            gDataTag = Nothing
            xDataTag = Nothing
            xRegRow = Nothing

            Return True
        Catch ex As Exception
            mErrMessage = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Encodes all objects back into mdtReg's Reg_Value strings; the file is not written until Save
    ''' calls Update. Columns with no register of the same name on that page are skipped.
    ''' </summary>
    Public Function ObjectDataToRegAscData() As Boolean
        Dim xRegRow As New bcRegAddrMap

        For Each dc As DataColumn In mdtSysStatus.Columns
            xRegRow.SourceRow = mdtReg.Rows.Find(New Object() {PageName_SystemStatus, dc.ColumnName})
            If Not xRegRow.SourceRow Is Nothing Then
                xRegRow.Reg_Value = ValueToAscData(xRegRow.Reg_DataType, xRegRow.Reg_ByteLength, mdtSysStatus.Rows(0).Item(dc))
            End If
        Next

        For Each dc As DataColumn In mdtSysConfig.Columns
            xRegRow.SourceRow = mdtReg.Rows.Find(New Object() {PageName_SystemConfig, dc.ColumnName})
            If Not xRegRow.SourceRow Is Nothing Then
                xRegRow.Reg_Value = ValueToAscData(xRegRow.Reg_DataType, xRegRow.Reg_ByteLength, mdtSysConfig.Rows(0).Item(dc))
            End If
        Next

        For Each dc As DataColumn In mdtExtras.Columns
            xRegRow.SourceRow = mdtReg.Rows.Find(New Object() {PageName_Extras, dc.ColumnName})
            If Not xRegRow.SourceRow Is Nothing Then
                xRegRow.Reg_Value = ValueToAscData(xRegRow.Reg_DataType, xRegRow.Reg_ByteLength, mdtExtras.Rows(0).Item(dc))
            End If
        Next

        For Each dc As DataColumn In mdtModConfig.Columns
            xRegRow.SourceRow = mdtReg.Rows.Find(New Object() {PageName_ModbusConfig, dc.ColumnName})
            If Not xRegRow.SourceRow Is Nothing Then
                xRegRow.Reg_Value = ValueToAscData(xRegRow.Reg_DataType, xRegRow.Reg_ByteLength, mdtModConfig.Rows(0).Item(dc))
            End If
        Next

        ' Tasks are written in TaskID order. vTaskID ends at the highest ID written, or -1 if
        ' there are none.
        Dim vTaskID As Integer = -1
        For Each dr As DataRow In mdtMbTask.Select("", "TaskID")
            vTaskID = CInt(dr.Item("TaskID"))
            xRegRow.SourceRow = mdtReg.Rows.Find(New Object() {PageName_ModbusTasks, "MbTask" & vTaskID.ToString("00")})
            If Not xRegRow.SourceRow Is Nothing Then
                xRegRow.Reg_Value = ValueToAscData(xRegRow.Reg_DataType, xRegRow.Reg_ByteLength, dr)
            End If
        Next
        Dim vMbTask As DataRow = mdtMbTask.NewRow
        ' Every slot after the highest TaskID, up to 63, is overwritten with a blank row whose
        ' Actived is 0, so stale tasks in those registers are not reloaded. Example: tasks 0 to 4
        ' leave slots 5 to 63 cleared. Slots below the highest ID that no current row uses are
        ' left as they were.
        For i As Integer = vTaskID + 1 To 63
            vMbTask.Item("TaskID") = i   'Id no
            vMbTask.Item("Actived") = 0     'ActiveFlg
            xRegRow.SourceRow = mdtReg.Rows.Find(New Object() {PageName_ModbusTasks, "MbTask" & i.ToString("00")})
            If Not xRegRow.SourceRow Is Nothing Then
                xRegRow.Reg_Value = ValueToAscData(xRegRow.Reg_DataType, xRegRow.Reg_ByteLength, vMbTask)
            End If
        Next

        Dim vTagID As Integer = -1
        For Each dr As DataRow In mdtDataTag.Select("", "TagID")
            vTagID = CInt(dr.Item("TagID"))
            xRegRow.SourceRow = mdtReg.Rows.Find(New Object() {PageName_DataTags, "DataTag" & vTagID.ToString("00")})
            If Not xRegRow.SourceRow Is Nothing Then
                xRegRow.Reg_Value = ValueToAscData(xRegRow.Reg_DataType, xRegRow.Reg_ByteLength, dr)
            End If
        Next
        Dim vDataTag As DataRow = mdtDataTag.NewRow
        ' Same clearing for tags, up to slot 79, using TagNo 0, the value the loader treats as
        ' empty.
        For i As Integer = vTagID + 1 To 79
            vDataTag.Item("TagID") = i   'Id no
            vDataTag.Item("TagNo") = 0     'ActiveFlg
            xRegRow.SourceRow = mdtReg.Rows.Find(New Object() {PageName_DataTags, "DataTag" & i.ToString("00")})
            If Not xRegRow.SourceRow Is Nothing Then
                xRegRow.Reg_Value = ValueToAscData(xRegRow.Reg_DataType, xRegRow.Reg_ByteLength, vDataTag)
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Re-encodes a single register from the single-row object that owns its page. Task and tag
    ''' pages are not handled and return False with a message.
    ''' </summary>
    Public Function ObjectDataToRegAscData(ByVal xPagename As String, ByVal xRegname As String) As Boolean
        Dim xRegRow As New bcRegAddrMap(GetRegAscDataDr(xPagename, xRegname))
        Dim vTable As DataTable = Nothing

        Select Case xPagename
            Case PageName_SystemStatus
                vTable = mdtSysStatus
            Case PageName_SystemConfig
                vTable = mdtSysConfig
            Case PageName_ModbusConfig
                vTable = mdtModConfig
            Case PageName_Extras
                vTable = mdtExtras
        End Select

        If vTable Is Nothing Then
            mErrMessage = "Register name is not found."
            Return False
        End If

        xRegRow.Reg_Value = ValueToAscData(xRegRow.Reg_DataType, xRegRow.Reg_ByteLength, vTable.Rows(0).Item(xRegname))
        Return True
    End Function

    ''' <summary>
    ''' Loads a configuration file. The order matters: fill mdtReg, create the single-row tables and
    ''' bind their wrappers, create the task and tag tables, then decode. Decoding writes into all
    ''' of these. An empty or unreadable register table returns False with the connection's error
    ''' text.
    ''' </summary>
    Public Function Open(ByVal xFilename As String) As Boolean
        mFilename = xFilename
        mDC = New cDaConn(DataProviderType.OLEDB, "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mFilename & ";Persist Security Info=False", 1000)

        mdaReg = mDC.CreateAdapter("Select * from Reg_AddrMap")
        ' The adapter's commands are built from the schema of a fresh Reg_AddrMap table before the
        ' table used for data is created.
        mDC.BuildOledbCommandFromSchema(mdaReg, mMbc.CreateTable_Reg_AddrMap)
        mdtReg = mMbc.CreateTable_Reg_AddrMap()
        If mdaReg.Fill(mdtReg) <= 0 Then
            mErrMessage = mDC.ErrMessage
            Return False
        End If

        mdtSysStatus = mMbc.CreateTable_SystemStatus()
        ' Seed values give each single-row table its one row; they are then overwritten by any
        ' matching registers during decoding.
        mSystemStatus.SourceRow = mdtSysStatus.Rows.Add(0, 0, 0, 0)

        mdtSysConfig = mMbc.CreateTable_SystemConfig()
        mSystemConfig.SourceRow = mdtSysConfig.Rows.Add("module1")

        mdtModConfig = mMbc.CreateTable_ModbusConfig()
        mModbusConfig.SourceRow = mdtModConfig.Rows.Add(115200)

        mdtExtras = mMbc.CreateTable_Extras()
        mExtras.SourceRow = mdtExtras.Rows.Add("0")

        mdtMbTask = mMbc.CreateTable_ModbusTask
        mdtDataTag = mMbc.CreateTable_DataTag

        If Not RegAscDataToObjectData() Then Return False
        ModbusConfig.TotalOfActivedTasks = mdtMbTask.Rows.Count
        ModbusConfig.TotalOfTags = mdtDataTag.Rows.Count
        ' A stored timeout of zero or less is replaced by the owner's default task timeout.
        If ModbusConfig.ModbusTimeout <= 0 Then
            ModbusConfig.ModbusTimeout = mMbc.MbTaskTimeOut
        End If
        Return True
    End Function

    ''' <summary>
    ''' Encodes the objects into mdtReg, then writes the changed rows to the file through the
    ''' adapter. Only a failure in Update is caught and reported here.
    ''' </summary>
    Public Function Save() As Boolean

        If Not ObjectDataToRegAscData() Then Return False
        Try
            mdaReg.Update(mdtReg)
            Return True
        Catch ex As Exception
            mErrMessage = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the task list from the tags. Tags are sorted by slave, command, start and quantity,
    ''' and renumbered from 0. Each tag joins the current task when slave and command match and the
    ''' combined span stays within MbTaskMaxAddrLength; otherwise a new task starts at that tag.
    ''' Example with a maximum of 100: tags at 0 (qty 10) and 50 (qty 10) share a task of quantity
    ''' 60. A tag at 95 (qty 10) would make the span 105, so it opens a new task.
    ''' </summary>
    Public Function CreateTasksFromTags() As Boolean
        Try
            mdtMbTask.Clear()
            Dim vMbTask As New bcModbusTask
            Dim vDataTag As New bcDataTag
            Dim vTagId As Integer = -1
            Dim vTaskId As Integer = -1
            Dim vBreakTask As Boolean
            For Each dr As DataRow In mdtDataTag.Select("", "SlaveAddr,CommandNo,StartAddr,Quantity")
                vDataTag.SourceRow = dr
                vTagId += 1
                vDataTag.TagID = vTagId

                ' The first tag always opens a task, because no task row is bound yet.
                vBreakTask = vMbTask.SourceRow Is Nothing OrElse vMbTask.SlaveAddr <> vDataTag.SlaveAddr OrElse vMbTask.CommandNo <> vDataTag.CommandNo

                ' A tag that ends inside the current task's span never causes a break. The size
                ' check applies only when the tag would extend the task.
                If Not vBreakTask AndAlso vDataTag.StartAddr + vDataTag.Quantity > vMbTask.StartAddr + vMbTask.Quantity Then
                    vBreakTask = (vDataTag.StartAddr + vDataTag.Quantity - vMbTask.StartAddr > mMbc.MbTaskMaxAddrLength)
                End If

                If vBreakTask Then
                    vTaskId += 1

                    ' New task rows are marked &HAA so RegAscDataToObjectData keeps them after a
                    ' Save and reload. The tag's TagID is recorded as the first tag of the task.
                    vMbTask.SourceRow = mdtMbTask.Rows.Add(vTaskId, &HAA, ModbusConfig.ModbusTimeout, vDataTag.SlaveAddr, vDataTag.CommandNo, vDataTag.StartAddr, vDataTag.Quantity, vDataTag.TagID, 0, 0)
                End If

                ' Grows the task to cover the end of this tag. The sort by StartAddr means the
                ' task start never has to move down.
                If vDataTag.StartAddr + vDataTag.Quantity > vMbTask.StartAddr + vMbTask.Quantity Then
                    vMbTask.Quantity = vDataTag.StartAddr + vDataTag.Quantity - vMbTask.StartAddr
                End If

                vMbTask.NumTag += 1
                vDataTag.TaskID = vMbTask.TaskId
            Next

            mModbusConfig.TotalOfActivedTasks = mdtMbTask.Rows.Count
            Return True

        Catch ex As Exception
            mErrMessage = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Renumbers TagNo as 1, 2, 3... in the current TagNo order, closing gaps: 3, 7, 9 become 1, 2,
    ''' 3. Rows with TagNo 0 are numbered too, so they no longer count as empty slots.
    ''' </summary>
    Public Function RearrangeTagNo() As Boolean
        Dim v As Integer = 0
        For Each dr As DataRow In mdtDataTag.Select("", "TagNo")
            v += 1
            dr.Item("TagNo") = v
        Next
        Return True
    End Function

    ''' <summary>
    ''' Concatenates the hex values of every register whose start address lies in [xStartAddr,
    ''' xStartAddr + xByteLength), in address order. A register that starts inside the range but
    ''' runs past its end is included whole, so the result can be longer than 2*xByteLength
    ''' characters.
    ''' </summary>
    Public Function GetRegAscData(ByVal xStartAddr As Integer, ByVal xByteLength As Integer) As String
        Dim vDRs As DataRow() = mdtReg.Select("(Reg_FromAddr >= " & xStartAddr & ") and (Reg_FromAddr < " & (xStartAddr + xByteLength) & ")", "Reg_FromAddr")
        Dim vAsciiData As String = ""
        Dim xRegRow As New bcRegAddrMap
        For Each dr As DataRow In vDRs
            xRegRow.SourceRow = dr
            vAsciiData += xRegRow.Reg_Value
        Next
        Return vAsciiData
    End Function

    ''' <summary>
    ''' Writes a hex block back into registers by address. Each register's slice starts at
    ''' (Reg_FromAddr - xStartAddr)*2 and is Reg_ByteLength*2 characters long. Example: with
    ''' xStartAddr 10, a register at 12 of length 2 takes characters 4 to 7. A register starting at
    ''' or past the end of the data is skipped by the first bounds test.
    ''' </summary>
    Public Function SetRegAscData(ByVal xStartAddr As Integer, ByVal xData As String) As Boolean
        ' xData.Length / 2 is floating-point division, so an odd-length string gives a fractional
        ' bound in the filter text.
        Dim vDRs As DataRow() = mdtReg.Select("(Reg_FromAddr >= " & xStartAddr & ") and (Reg_FromAddr <= " & (xStartAddr + xData.Length / 2) & ")", "Reg_FromAddr")
        Dim xRegRow As New bcRegAddrMap
        Dim vFromCharIndex, vToCharIndex As Integer
        For Each dr As DataRow In vDRs
            xRegRow.SourceRow = dr
            vFromCharIndex = (xRegRow.Reg_FromAddr - xStartAddr) * 2
            vToCharIndex = vFromCharIndex + xRegRow.Reg_ByteLength * 2 - 1
            If vFromCharIndex < xData.Length AndAlso vToCharIndex <= xData.Length Then
                xRegRow.Reg_Value = xData.Substring(vFromCharIndex, xRegRow.Reg_ByteLength * 2)
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Same slicing as the address overload, but over given rows with the first row's address as
    ''' the base. The rows must be non-empty and sorted, as GetRegAscDataDrs returns them.
    ''' </summary>
    Public Function SetRegAscData(ByVal xdrs As DataRow(), ByVal xData As String) As Boolean
        Dim vStartAddr As Integer = CInt(xdrs(0).Item("Reg_FromAddr"))
        Dim xRegRow As New bcRegAddrMap
        Dim vFromCharIndex, vToCharIndex As Integer
        For Each dr As DataRow In xdrs
            xRegRow.SourceRow = dr
            vFromCharIndex = (xRegRow.Reg_FromAddr - vStartAddr) * 2
            vToCharIndex = vFromCharIndex + xRegRow.Reg_ByteLength * 2 - 1
            If vFromCharIndex < xData.Length AndAlso vToCharIndex <= xData.Length Then
                xRegRow.Reg_Value = xData.Substring(vFromCharIndex, xRegRow.Reg_ByteLength * 2)
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Both bounds are inclusive on the register's start address, unlike GetRegAscData.
    ''' </summary>
    Public Function GetRegAscDataDrs(ByVal xFromAddr As Integer, ByVal xToAddr As Integer) As DataRow()
        Return mdtReg.Select("(Reg_FromAddr >= " & xFromAddr & ") and (Reg_FromAddr <= " & xToAddr & ")", "Reg_FromAddr")
    End Function

    ''' <summary>
    ''' Looks up one register by its page and name, the two-column primary key of mdtReg; returns
    ''' Nothing when absent.
    ''' </summary>
    Public Function GetRegAscDataDr(ByVal xPageName As String, ByVal xRegName As String) As DataRow
        Return mdtReg.Rows.Find(New Object() {xPageName, xRegName})
    End Function

End Class
