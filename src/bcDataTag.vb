' Exposes one tag's settings as typed properties over the fields of a data row, reading a null
' field as 0, an empty string, False or DefaultDate. Most setters write the field and then raise a
' private change event carrying the previous value, and the class handles some of those events
' itself. Changing CommandNo or StartAddr rebuilds the text address in ModAddr. Changing ModAddr
' parses it back into CommandNo and StartAddr. Changing TagType loads default quantity and
' scaling. The address sync methods write the row fields directly rather than through the
' properties, so one sync never raises the event that would start the other; CalScaleResolution,
' which derives ScaleGain from the two scaling ranges, is run only when called explicitly.
Imports NSSLib
Public Class bcDataTag
    Inherits cNStepEntity

#Region "Class Members Accessors"
    ''' <summary>
    ''' Like most properties below, the getter turns a null field into a default before casting, and
    ''' the setter captures the old field value before writing it. The event is raised after the
    ''' write, so any handler reads the new value through the properties and receives the old one as
    ''' its argument.
    ''' </summary>
    Public Property TagID() As Short
        Get
            If mdrSource.IsNull("TagID") Then
                Return 0
            Else
                Return CType(mdrSource("TagID"), Short)
            End If
        End Get
        Set(ByVal Value As Short)
            Dim xOldValue As Object = mdrSource("TagID")
            mdrSource("TagID") = Value
            RaiseEvent TagID_Changed(xOldValue)
        End Set
    End Property
    Public Property TagName() As String
        Get
            If mdrSource.IsNull("TagName") Then
                Return ""
            Else
                Return CType(mdrSource("TagName"), String)
            End If
        End Get
        Set(ByVal Value As String)
            Dim xOldValue As Object = mdrSource("TagName")
            mdrSource("TagName") = Value
            RaiseEvent TagName_Changed(xOldValue)
        End Set
    End Property
    Public Property Unit() As String
        Get
            If mdrSource.IsNull("Unit") Then
                Return ""
            Else
                Return CType(mdrSource("Unit"), String)
            End If
        End Get
        Set(ByVal Value As String)
            Dim xOldValue As Object = mdrSource("Unit")
            mdrSource("Unit") = Value
            RaiseEvent Unit_Changed(xOldValue)
        End Set
    End Property
    Public Property TagNo() As Short
        Get
            If mdrSource.IsNull("TagNo") Then
                Return 0
            Else
                Return CType(mdrSource("TagNo"), Short)
            End If
        End Get
        Set(ByVal Value As Short)
            Dim xOldValue As Object = mdrSource("TagNo")
            mdrSource("TagNo") = Value
            RaiseEvent TagNo_Changed(xOldValue)
        End Set
    End Property
    Public Property TaskID() As Short
        Get
            If mdrSource.IsNull("TaskID") Then
                Return 0
            Else
                Return CType(mdrSource("TaskID"), Short)
            End If
        End Get
        Set(ByVal Value As Short)
            Dim xOldValue As Object = mdrSource("TaskID")
            mdrSource("TaskID") = Value
            RaiseEvent TaskID_Changed(xOldValue)
        End Set
    End Property
    ''' <summary>
    ''' Setting this raises TagType_Changed, whose handler overwrites quantity, swap, scaling range,
    ''' gain and decimal point with defaults for the new type.
    ''' </summary>
    Public Property TagType() As Short
        Get
            If mdrSource.IsNull("TagType") Then
                Return 0
            Else
                Return CType(mdrSource("TagType"), Short)
            End If
        End Get
        Set(ByVal Value As Short)
            Dim xOldValue As Object = mdrSource("TagType")
            mdrSource("TagType") = Value
            RaiseEvent TagType_Changed(xOldValue)
        End Set
    End Property
    Public Property DataSwap() As Short
        Get
            If mdrSource.IsNull("DataSwap") Then
                Return 0
            Else
                Return CType(mdrSource("DataSwap"), Short)
            End If
        End Get
        Set(ByVal Value As Short)
            Dim xOldValue As Object = mdrSource("DataSwap")
            mdrSource("DataSwap") = Value
            RaiseEvent DataSwap_Changed(xOldValue)
        End Set
    End Property
    Public Property SlaveAddr() As Short
        Get
            If mdrSource.IsNull("SlaveAddr") Then
                Return 0
            Else
                Return CType(mdrSource("SlaveAddr"), Short)
            End If
        End Get
        Set(ByVal Value As Short)
            Dim xOldValue As Object = mdrSource("SlaveAddr")
            mdrSource("SlaveAddr") = Value
            RaiseEvent SlaveAddr_Changed(xOldValue)
        End Set
    End Property
    ''' <summary>
    ''' Setting this rebuilds ModAddr from the new command and the current StartAddr.
    ''' </summary>
    Public Property CommandNo() As Short
        Get
            If mdrSource.IsNull("CommandNo") Then
                Return 0
            Else
                Return CType(mdrSource("CommandNo"), Short)
            End If
        End Get
        Set(ByVal Value As Short)
            Dim xOldValue As Object = mdrSource("CommandNo")
            mdrSource("CommandNo") = Value
            RaiseEvent CommandNo_Changed(xOldValue)
        End Set
    End Property
    ''' <summary>
    ''' Zero-based register offset; the ModAddr text shows it plus one. Setting it rebuilds ModAddr
    ''' from the current CommandNo.
    ''' </summary>
    Public Property StartAddr() As Integer
        Get
            If mdrSource.IsNull("StartAddr") Then
                Return 0
            Else
                Return CType(mdrSource("StartAddr"), Integer)
            End If
        End Get
        Set(ByVal Value As Integer)
            Dim xOldValue As Object = mdrSource("StartAddr")
            mdrSource("StartAddr") = Value
            RaiseEvent StartAddr_Changed(xOldValue)
        End Set
    End Property
    Public Property Quantity() As Integer
        Get
            If mdrSource.IsNull("Quantity") Then
                Return 0
            Else
                Return CType(mdrSource("Quantity"), Integer)
            End If
        End Get
        Set(ByVal Value As Integer)
            Dim xOldValue As Object = mdrSource("Quantity")
            mdrSource("Quantity") = Value
            RaiseEvent Quantity_Changed(xOldValue)
        End Set
    End Property
    Public Property ScaleInputMax() As Single
        Get
            If mdrSource.IsNull("ScaleInputMax") Then
                Return 0
            Else
                Return CType(mdrSource("ScaleInputMax"), Single)
            End If
        End Get
        Set(ByVal Value As Single)
            Dim xOldValue As Object = mdrSource("ScaleInputMax")
            mdrSource("ScaleInputMax") = Value
            RaiseEvent ScaleInputMax_Changed(xOldValue)
        End Set
    End Property
    Public Property ScaleInputMin() As Single
        Get
            If mdrSource.IsNull("ScaleInputMin") Then
                Return 0
            Else
                Return CType(mdrSource("ScaleInputMin"), Single)
            End If
        End Get
        Set(ByVal Value As Single)
            Dim xOldValue As Object = mdrSource("ScaleInputMin")
            mdrSource("ScaleInputMin") = Value
            RaiseEvent ScaleInputMin_Changed(xOldValue)
        End Set
    End Property
    Public Property ScaleOutputMax() As Single
        Get
            If mdrSource.IsNull("ScaleOutputMax") Then
                Return 0
            Else
                Return CType(mdrSource("ScaleOutputMax"), Single)
            End If
        End Get
        Set(ByVal Value As Single)
            Dim xOldValue As Object = mdrSource("ScaleOutputMax")
            mdrSource("ScaleOutputMax") = Value
            RaiseEvent ScaleOutputMax_Changed(xOldValue)
        End Set
    End Property
    Public Property ScaleOutputMin() As Single
        Get
            If mdrSource.IsNull("ScaleOutputMin") Then
                Return 0
            Else
                Return CType(mdrSource("ScaleOutputMin"), Single)
            End If
        End Get
        Set(ByVal Value As Single)
            Dim xOldValue As Object = mdrSource("ScaleOutputMin")
            mdrSource("ScaleOutputMin") = Value
            RaiseEvent ScaleOutputMin_Changed(xOldValue)
        End Set
    End Property
    Public Property ScaleGain() As Single
        Get
            If mdrSource.IsNull("ScaleGain") Then
                Return 0
            Else
                Return CType(mdrSource("ScaleGain"), Single)
            End If
        End Get
        Set(ByVal Value As Single)
            ' This setter raises no change event, so assigning ScaleGain, including from
            ' CalScaleResolution, runs no handler.
            Dim xOldValue As Object = mdrSource("ScaleGain")
            mdrSource("ScaleGain") = Value
        End Set
    End Property
    Public Property AdjustGain() As Single
        Get
            If mdrSource.IsNull("AdjustGain") Then
                Return 0
            Else
                Return CType(mdrSource("AdjustGain"), Single)
            End If
        End Get
        Set(ByVal Value As Single)
            ' Neither AdjustGain nor AdjustOffset raises a change event when set.
            Dim xOldValue As Object = mdrSource("AdjustGain")
            mdrSource("AdjustGain") = Value
        End Set
    End Property
    Public Property AdjustOffset() As Single
        Get
            If mdrSource.IsNull("AdjustOffset") Then
                Return 0
            Else
                Return CType(mdrSource("AdjustOffset"), Single)
            End If
        End Get
        Set(ByVal Value As Single)
            Dim xOldValue As Object = mdrSource("AdjustOffset")
            mdrSource("AdjustOffset") = Value
        End Set
    End Property
    Public Property DecimalPoint() As Short
        Get
            If mdrSource.IsNull("DecimalPoint") Then
                Return 0
            Else
                Return CType(mdrSource("DecimalPoint"), Short)
            End If
        End Get
        Set(ByVal Value As Short)
            Dim xOldValue As Object = mdrSource("DecimalPoint")
            mdrSource("DecimalPoint") = Value
            RaiseEvent DecimalPoint_Changed(xOldValue)
        End Set
    End Property
    Public Property TagLastStatus() As Short
        Get
            If mdrSource.IsNull("TagLastStatus") Then
                Return 0
            Else
                Return CType(mdrSource("TagLastStatus"), Short)
            End If
        End Get
        Set(ByVal Value As Short)
            Dim xOldValue As Object = mdrSource("TagLastStatus")
            mdrSource("TagLastStatus") = Value
            RaiseEvent TagLastStatus_Changed(xOldValue)
        End Set
    End Property
    ''' <summary>
    ''' A null field reads as DefaultDate.
    ''' </summary>
    Public Property TagLastUpdateTime() As Date
        Get
            If mdrSource.IsNull("TagLastUpdateTime") Then
                Return DefaultDate
            Else
                Return CType(mdrSource("TagLastUpdateTime"), Date)
            End If
        End Get
        Set(ByVal Value As Date)
            Dim xOldValue As Object = mdrSource("TagLastUpdateTime")
            mdrSource("TagLastUpdateTime") = Value
            RaiseEvent TagLastUpdateTime_Changed(xOldValue)
        End Set
    End Property
    Public Property TagLastValue() As Single
        Get
            If mdrSource.IsNull("TagLastValue") Then
                Return 0
            Else
                Return CType(mdrSource("TagLastValue"), Single)
            End If
        End Get
        Set(ByVal Value As Single)
            Dim xOldValue As Object = mdrSource("TagLastValue")
            mdrSource("TagLastValue") = Value
            RaiseEvent TagLastValue_Changed(xOldValue)
        End Set
    End Property
    Public Property IsSelected() As Boolean
        Get
            If mdrSource.IsNull("IsSelected") Then
                Return False
            Else
                Return CType(mdrSource("IsSelected"), Boolean)
            End If
        End Get
        Set(ByVal Value As Boolean)
            Dim xOldValue As Object = mdrSource("IsSelected")
            mdrSource("IsSelected") = Value
            RaiseEvent IsSelected_Changed(xOldValue)
        End Set
    End Property
    ''' <summary>
    ''' Setting this parses the text into CommandNo and StartAddr and then replaces it with the
    ''' rebuilt form, so it can read back differently. For example, "400100" parses to 100, giving
    ''' StartAddr 99, and reads back as "40100".
    ''' </summary>
    Public Property ModAddr() As String
        Get
            If mdrSource.IsNull("ModAddr") Then
                Return ""
            Else
                Return CType(mdrSource("ModAddr"), String)
            End If
        End Get
        Set(ByVal Value As String)
            Dim xOldValue As Object = mdrSource("ModAddr")
            mdrSource("ModAddr") = Value
            RaiseEvent ModAddr_Changed(xOldValue)
        End Set
    End Property
#End Region

#Region "Class Properties"
    ''' <summary>
    ''' Being Private, these events can only be raised and handled inside this class. Only the
    ''' CommandNo, StartAddr, ModAddr and TagType events have handlers here.
    ''' </summary>
    Private Event TagID_Changed(ByVal xOldValue As Object)
    Private Event TagName_Changed(ByVal xOldValue As Object)
    Private Event Unit_Changed(ByVal xOldValue As Object)
    Private Event TagNo_Changed(ByVal xOldValue As Object)
    Private Event TaskID_Changed(ByVal xOldValue As Object)
    Private Event TagType_Changed(ByVal xOldValue As Object)
    Private Event DataSwap_Changed(ByVal xOldValue As Object)
    Private Event SlaveAddr_Changed(ByVal xOldValue As Object)
    Private Event CommandNo_Changed(ByVal xOldValue As Object)
    Private Event StartAddr_Changed(ByVal xOldValue As Object)
    Private Event Quantity_Changed(ByVal xOldValue As Object)
    Private Event ScaleInputMax_Changed(ByVal xOldValue As Object)
    Private Event ScaleInputMin_Changed(ByVal xOldValue As Object)
    Private Event ScaleOutputMax_Changed(ByVal xOldValue As Object)
    Private Event ScaleOutputMin_Changed(ByVal xOldValue As Object)
    Private Event ScaleGain_Changed(ByVal xOldValue As Object)
    Private Event DecimalPoint_Changed(ByVal xOldValue As Object)
    Private Event TagLastStatus_Changed(ByVal xOldValue As Object)
    Private Event TagLastUpdateTime_Changed(ByVal xOldValue As Object)
    Private Event TagLastValue_Changed(ByVal xOldValue As Object)
    Private Event IsSelected_Changed(ByVal xOldValue As Object)
    Private Event ModAddr_Changed(ByVal xOldValue As Object)
#End Region

#Region "Class Constructor"
    Public Sub New()
        MyBase.new()
    End Sub
    ''' <summary>
    ''' Hands the row to the base class through SourceRow.
    ''' </summary>
    Public Sub New(ByRef xdr As DataRow)
        MyBase.new()
        MyBase.SourceRow = xdr
    End Sub
#End Region

#Region "Class Methods"
    ''' <summary>
    ''' Stores the gain that maps the input range onto the output range as ScaleGain; the result is
    ''' False on every path. NA_type gets gain 0, and bit, char and string tags get gain 1 whatever
    ''' their ranges.
    ''' </summary>
    Public Function CalScaleResolution() As Boolean
        Select Case Me.TagType
            Case enTagDataType.NA_type
                ScaleGain = 0
            Case enTagDataType.BIT_type, enTagDataType.CHAR_type, enTagDataType.STRING_type
                ScaleGain = 1
            Case Else
                Dim xDeltaInputValue As Single
                ' For example, input 0..4000 and output 0..100 give 100 / 4000 = 0.025.
                xDeltaInputValue = ScaleInputMax - ScaleInputMin
                ' An input range of zero width would divide by zero, so the gain falls back to 1
                ' instead.
                If Not xDeltaInputValue = 0 Then
                    xDeltaInputValue = (Me.ScaleOutputMax - Me.ScaleOutputMin) / xDeltaInputValue
                Else
                    xDeltaInputValue = 1
                End If
                ScaleGain = xDeltaInputValue
        End Select
        Return False
    End Function

    ''' <summary>
    ''' A new command changes the address prefix, so the text address is rebuilt.
    ''' </summary>
    Private Sub bcDataTag_CommandNo_Changed(ByVal xOldValue As Object) Handles Me.CommandNo_Changed
        SetModAddrFromRegAddr()
    End Sub

    ''' <summary>
    ''' Keeps CommandNo and StartAddr in step with an address typed as text.
    ''' </summary>
    Private Sub bcDataTag_ModAddr_Changed(ByVal xOldValue As Object) Handles Me.ModAddr_Changed
        SetRegAddrFromModAddr()
    End Sub

    ''' <summary>
    ''' A new offset changes the number part of the text address, so it is rebuilt.
    ''' </summary>
    Private Sub bcDataTag_StartAddr_Changed(ByVal xOldValue As Object) Handles Me.StartAddr_Changed
        SetModAddrFromRegAddr()
    End Sub

    ''' <summary>
    ''' Builds ModAddr as one prefix digit for the read command followed by StartAddr + 1. For
    ''' example, a holding read at StartAddr 99 gives "4" &amp; "0100" = "40100". Every write goes
    ''' straight to the row, so no change event fires and the handlers cannot call each other in a
    ''' loop.
    ''' </summary>
    Public Sub SetModAddrFromRegAddr()
        Select Case Me.CommandNo
            Case enModCmdNo.Read_Coil
                ' The "0000" format pads to at least four digits: StartAddr 0 gives "00001", and
                ' 9998 gives "09999". StartAddr 9999 gives "010000", which is six characters long.
                mdrSource("ModAddr") = "0" & (StartAddr + 1).ToString("0000")
            Case enModCmdNo.Read_Discrete
                mdrSource("ModAddr") = "1" & (StartAddr + 1).ToString("0000")
            Case enModCmdNo.Read_Holding
                mdrSource("ModAddr") = "4" & (StartAddr + 1).ToString("0000")
            Case enModCmdNo.Read_InputRegister
                mdrSource("ModAddr") = "3" & (StartAddr + 1).ToString("0000")
            Case Else
                ' Any other command number is replaced by the first input register, so CommandNo,
                ' StartAddr and ModAddr still agree afterwards.
                mdrSource("CommandNo") = enModCmdNo.Read_InputRegister
                mdrSource("StartAddr") = 0
                mdrSource("ModAddr") = "30001"
        End Select
    End Sub
    Public Sub SetRegAddrFromModAddr()
        ' A null ModAddr reads as an empty string, which falls into the short-text branch below.
        Dim xModAddr As String = ModAddr.Trim
        ' Text shorter than five characters cannot hold a prefix and four digits. The typed text
        ' is dropped and ModAddr is rebuilt from the current CommandNo and StartAddr.
        If xModAddr.Length < 5 Then
            SetModAddrFromRegAddr()
            Exit Sub
        End If
        ' Everything after the first character is the one-based register number. A part that is
        ' not all digits, or too large for an Integer, parses as zero.
        Dim xCalcStartAddr As Integer
        Integer.TryParse(xModAddr.Substring(1), Globalization.NumberStyles.None, Nothing, xCalcStartAddr)
        ' Converts from one-based to zero-based. A parsed 0, including a failed parse, becomes -1
        ' and is rejected next.
        xCalcStartAddr -= 1
        ' A rejected number leaves CommandNo and StartAddr unchanged, and ModAddr reverts to the
        ' text built from them.
        If xCalcStartAddr < 0 Then
            SetModAddrFromRegAddr()
            Exit Sub
        End If
        ' The first character picks the read command. The parsed offset is kept only for the four
        ' known prefixes.
        Dim xModAddr_CmdNo As String = xModAddr.Substring(0, 1)
        Select Case xModAddr_CmdNo
            Case "0"
                mdrSource("CommandNo") = enModCmdNo.Read_Coil
                mdrSource("StartAddr") = xCalcStartAddr
            Case "1"
                mdrSource("CommandNo") = enModCmdNo.Read_Discrete
                mdrSource("StartAddr") = xCalcStartAddr
            Case "4"
                mdrSource("CommandNo") = enModCmdNo.Read_Holding
                mdrSource("StartAddr") = xCalcStartAddr
            Case "3"
                mdrSource("CommandNo") = enModCmdNo.Read_InputRegister
                mdrSource("StartAddr") = xCalcStartAddr
            ' An unknown prefix discards the parsed number as well. For example, "50010" ends as
            ' an input register at offset 0, shown as "30001".
            Case Else
                mdrSource("CommandNo") = enModCmdNo.Read_InputRegister
                mdrSource("StartAddr") = 0
        End Select
        ' Rewrites ModAddr in its built form, which normalises padding and drops surrounding
        ' spaces. For example, "  30010 " becomes a read of input registers at StartAddr 9 and
        ' reads back as "30010".
        SetModAddrFromRegAddr()
    End Sub


    ''' <summary>
    ''' Loads default quantity, swap, scaling range and gain for the new tag type and overwrites any
    ''' values the user entered earlier. Types not listed here, such as NA_type, leave every
    ''' setting unchanged.
    ''' </summary>
    Private Sub bcDataTag_TagType_Changed(ByVal xOldValue As Object) Handles Me.TagType_Changed
        ' Each case sets the full group of defaults for one type family. Types with no case, such
        ' as NA_type, leave every field as it was.
        Select Case TagType
            Case enTagDataType.BIT_type
                ' Bit and char tags read a single item with no swap, and their 0..1 range on both
                ' sides keeps gain 1.
                Me.Setting("Quantity") = 1
                Me.Setting("DataSwap") = 0
                Me.Setting("ScaleInputMin") = 0
                Me.Setting("ScaleInputMax") = 1
                Me.Setting("ScaleOutputMin") = 0
                Me.Setting("ScaleOutputMax") = 1
                Me.Setting("ScaleGain") = 1
                Me.Setting("DecimalPoint") = 0
            Case enTagDataType.CHAR_type
                Me.Setting("Quantity") = 1
                Me.Setting("DataSwap") = 0
                Me.Setting("ScaleInputMin") = 0
                Me.Setting("ScaleInputMax") = 1
                Me.Setting("ScaleOutputMin") = 0
                Me.Setting("ScaleOutputMax") = 1
                Me.Setting("ScaleGain") = 1
                Me.Setting("DecimalPoint") = 0
            ' INT8, UINT8 and BCD8 leave DecimalPoint unchanged.
            Case enTagDataType.INT8_Type
                Me.Setting("Quantity") = 1
                Me.Setting("DataSwap") = 0
                ' Input and output spans match, so the signed 8-bit range passes through unscaled
                ' at gain 1.
                Me.Setting("ScaleInputMin") = -128
                Me.Setting("ScaleInputMax") = 127
                Me.Setting("ScaleOutputMin") = -128
                Me.Setting("ScaleOutputMax") = 127
                Me.Setting("ScaleGain") = 1
            Case enTagDataType.UINT8_type, enTagDataType.BCD8_type
                Me.Setting("Quantity") = 1
                Me.Setting("DataSwap") = 0
                Me.Setting("ScaleInputMin") = 0
                Me.Setting("ScaleInputMax") = 255
                Me.Setting("ScaleOutputMin") = 0
                Me.Setting("ScaleOutputMax") = 255
                Me.Setting("ScaleGain") = 1
            Case enTagDataType.INT16_type
                Me.Setting("Quantity") = 1
                ' For 16-bit types, a DataSwap of 0 or 1 is kept and only a larger value is reset
                ' to 0.
                If Me.DataSwap > 1 Then
                    Me.Setting("dataswap") = 0
                End If
                Me.Setting("ScaleInputMin") = -32768
                Me.Setting("ScaleInputMax") = 32767
                Me.Setting("ScaleOutputMin") = -32768
                Me.Setting("ScaleOutputMax") = 32767
                Me.Setting("ScaleGain") = 1
                Me.Setting("DecimalPoint") = 0
            ' Unsigned and BCD 16-bit tags share the 0..65535 range on both sides, again at gain
            ' 1.
            Case enTagDataType.UINT16_type, enTagDataType.BCD16_type
                Me.Setting("Quantity") = 1
                If Me.DataSwap > 1 Then
                    Me.Setting("dataswap") = 0
                End If
                Me.Setting("ScaleInputMin") = 0
                Me.Setting("ScaleInputMax") = 65535
                Me.Setting("ScaleOutputMin") = 0
                Me.Setting("ScaleOutputMax") = 65535
                Me.Setting("ScaleGain") = 1
                Me.Setting("DecimalPoint") = 0
            ' Every 32-bit type, float included, sets Quantity to 2 and leaves DataSwap as it was.
            ' The 0..100 range on both sides gives gain 1 until the user sets real ranges.
            Case enTagDataType.INT32_type, enTagDataType.UINT32_type, enTagDataType.FLOAT_type, enTagDataType.BCD32_type
                Me.Setting("Quantity") = 2
                Me.Setting("ScaleInputMin") = 0
                Me.Setting("ScaleInputMax") = 100
                Me.Setting("ScaleOutputMin") = 0
                Me.Setting("ScaleOutputMax") = 100
                Me.Setting("ScaleGain") = 1
                Me.Setting("DecimalPoint") = 0
            Case enTagDataType.STRING_type
                ' A string keeps any positive Quantity already chosen, and only zero or a negative
                ' value becomes 1.
                If Me.Quantity <= 0 Then
                    Me.Setting("Quantity") = 1
                End If
                ' Strings always get swap 0 and a 0..1 range at gain 1, matching the gain
                ' CalScaleResolution fixes for string tags.
                Me.Setting("dataswap") = 0
                Me.Setting("ScaleInputMin") = 0
                Me.Setting("ScaleInputMax") = 1
                Me.Setting("ScaleOutputMin") = 0
                Me.Setting("ScaleOutputMax") = 1
                Me.Setting("ScaleGain") = 1
                Me.Setting("DecimalPoint") = 0
        End Select
    End Sub
#End Region

End Class
