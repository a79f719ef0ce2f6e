''' <summary>
''' Exposes one DataRow as typed properties, one per column, each reading and writing a column of
''' the same name. Each getter turns a database null into a default ("" for text, 0 for numbers)
''' instead of returning DBNull. Each setter saves the column's previous value, writes the new one
''' into the row, and then raises that column's change event with the saved value. The row itself is
''' handed to the base class's SourceRow, and every property reads and writes mdrSource.
''' </summary>
Public Class bcRegDefineType
    Inherits NSSLib.cNStepEntity

#Region "標準宣告"
    ''' <summary>
    ''' Assigns no row, so a row must be supplied through SourceRow before any property is read or
    ''' set.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' The constructor never reassigns xdr, so passing it ByRef leaves the caller's variable
    ''' unchanged.
    ''' </summary>
    Public Sub New(ByRef xdr As DataRow)
        MyBase.SourceRow = xdr
    End Sub

    Public Property RegDataType() As String
        Get
            ' IsNull is checked first, so a missing value reads as "" rather than failing the
            ' String conversion on DBNull.
            If mdrSource.IsNull("RegDataType") Then
                Return ""
            Else
                Return mdrSource("RegDataType")
            End If
        End Get
        Set(ByVal value As String)
            ' The old value is taken before the write and may itself be DBNull, so event handlers
            ' must allow for a non-string argument.
            Dim xOldValue As Object = mdrSource("RegDataType")
            mdrSource("RegDataType") = value
            RaiseEvent RegDataType_Changed(xOldValue)
        End Set
    End Property

    Public Property Reg_Name() As String
        Get
            If mdrSource.IsNull("Reg_Name") Then
                Return ""
            Else
                Return mdrSource("Reg_Name")
            End If
        End Get
        Set(ByVal value As String)
            Dim xOldValue As Object = mdrSource("Reg_Name")
            mdrSource("Reg_Name") = value
            RaiseEvent Reg_Name_Changed(xOldValue)
        End Set
    End Property

    Public Property Reg_HexAddr() As String
        Get
            If mdrSource.IsNull("Reg_HexAddr") Then
                Return ""
            Else
                Return mdrSource("Reg_HexAddr")
            End If
        End Get
        Set(ByVal value As String)
            Dim xOldValue As Object = mdrSource("Reg_HexAddr")
            mdrSource("Reg_HexAddr") = value
            RaiseEvent Reg_HexAddr_Changed(xOldValue)
        End Set
    End Property

    Public Property Reg_ByteLength() As Short
        Get
            ' A null length reads as 0, so 0 cannot be told apart from an unset length here.
            If mdrSource.IsNull("Reg_ByteLength") Then
                Return 0
            Else
                ' The stored value is narrowed to Short on return, so 40000 in the column raises
                ' an overflow, while 4 returns 4.
                Return mdrSource("Reg_ByteLength")
            End If
        End Get
        Set(ByVal value As Short)
            Dim xOldValue As Object = mdrSource("Reg_ByteLength")
            mdrSource("Reg_ByteLength") = value
            RaiseEvent Reg_ByteLength_Changed(xOldValue)
        End Set
    End Property

    ''' <summary>
    ''' This property uses the column Reg_DataType, which is separate from RegDataType above; mixing
    ''' them up writes the wrong column.
    ''' </summary>
    Public Property Reg_DataType() As String
        Get
            If mdrSource.IsNull("Reg_DataType") Then
                Return ""
            Else
                Return mdrSource("Reg_DataType")
            End If
        End Get
        Set(ByVal value As String)
            Dim xOldValue As Object = mdrSource("Reg_DataType")
            mdrSource("Reg_DataType") = value
            RaiseEvent Reg_DataType_Changed(xOldValue)
        End Set
    End Property

    Public Property Reg_Accessible() As String
        Get
            If mdrSource.IsNull("Reg_Accessible") Then
                Return ""
            Else
                Return mdrSource("Reg_Accessible")
            End If
        End Get
        Set(ByVal value As String)
            Dim xOldValue As Object = mdrSource("Reg_Accessible")
            mdrSource("Reg_Accessible") = value
            RaiseEvent Reg_Accessible_Changed(xOldValue)
        End Set
    End Property

    ''' <summary>
    ''' A null start address reads as 0, the same as a real address of 0.
    ''' </summary>
    Public Property Reg_FromAddr() As Integer
        Get
            If mdrSource.IsNull("Reg_FromAddr") Then
                Return 0
            Else
                Return mdrSource("Reg_FromAddr")
            End If
        End Get
        Set(ByVal value As Integer)
            Dim xOldValue As Object = mdrSource("Reg_FromAddr")
            mdrSource("Reg_FromAddr") = value
            RaiseEvent Reg_FromAddr_Changed(xOldValue)
        End Set
    End Property

    ''' <summary>
    ''' Nothing here checks Reg_FromAddr against Reg_ToAddr, so the row can hold a start greater
    ''' than the end.
    ''' </summary>
    Public Property Reg_ToAddr() As Integer
        Get
            If mdrSource.IsNull("Reg_ToAddr") Then
                Return 0
            Else
                Return mdrSource("Reg_ToAddr")
            End If
        End Get
        Set(ByVal value As Integer)
            Dim xOldValue As Object = mdrSource("Reg_ToAddr")
            mdrSource("Reg_ToAddr") = value
            RaiseEvent Reg_ToAddr_Changed(xOldValue)
        End Set
    End Property

    Public Property Reg_Remark() As String
        Get
            If mdrSource.IsNull("Reg_Remark") Then
                Return ""
            Else
                Return mdrSource("Reg_Remark")
            End If
        End Get
        Set(ByVal value As String)
            Dim xOldValue As Object = mdrSource("Reg_Remark")
            mdrSource("Reg_Remark") = value
            RaiseEvent Reg_Remark_Changed(xOldValue)
        End Set
    End Property
#End Region

#Region "事件"
    ''' <summary>
    ''' These events are declared Private, so only code inside this class can attach handlers to
    ''' them.
    ''' </summary>
    Private Event RegDataType_Changed(ByVal xOldValue As Object)
    Private Event Reg_Name_Changed(ByVal xOldValue As Object)
    Private Event Reg_HexAddr_Changed(ByVal xOldValue As Object)
    Private Event Reg_ByteLength_Changed(ByVal xOldValue As Object)
    Private Event Reg_DataType_Changed(ByVal xOldValue As Object)
    Private Event Reg_Accessible_Changed(ByVal xOldValue As Object)
    Private Event Reg_FromAddr_Changed(ByVal xOldValue As Object)
    Private Event Reg_ToAddr_Changed(ByVal xOldValue As Object)
    Private Event Reg_Remark_Changed(ByVal xOldValue As Object)
#End Region
End Class
