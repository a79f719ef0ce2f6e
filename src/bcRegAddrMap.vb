''' <summary>
''' Wraps one Reg_AddrMap row: a register of a config page and its value as hex text.
''' </summary>
Public Class bcRegAddrMap
    Inherits NSSLib.cNStepEntity

#Region "標準宣告"
    Public Sub New()

    End Sub

    ''' <summary>
    ''' The row is only stored on the base, and every property reads and writes that row directly,
    ''' so changes land in its DataTable.
    ''' </summary>
    Public Sub New(ByRef xdr As DataRow)
        MyBase.SourceRow = xdr
    End Sub

    ''' <summary>
    ''' Each getter turns a null column into "" or 0, so an unset field reads the same as an empty
    ''' or zero one. Each setter writes straight into the row.
    ''' </summary>
    Public Property Page_Name() As String
        Get
            If mdrSource.IsNull("Page_Name") Then
                Return ""
            Else
                Return mdrSource("Page_Name")
            End If
        End Get
        Set(ByVal value As String)
            mdrSource("Page_Name") = value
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
            mdrSource("Reg_Name") = value
        End Set
    End Property

    ''' <summary>
    ''' The column value is converted implicitly to Short, so a stored number outside the Short
    ''' range throws here.
    ''' </summary>
    Public Property Reg_ByteLength() As Short
        Get
            If mdrSource.IsNull("Reg_ByteLength") Then
                Return 0
            Else
                Return mdrSource("Reg_ByteLength")
            End If
        End Get
        Set(ByVal value As Short)
            mdrSource("Reg_ByteLength") = value
        End Set
    End Property

    Public Property Reg_DataType() As String
        Get
            If mdrSource.IsNull("Reg_DataType") Then
                Return ""
            Else
                Return mdrSource("Reg_DataType")
            End If
        End Get
        Set(ByVal value As String)
            mdrSource("Reg_DataType") = value
        End Set
    End Property

    ''' <summary>
    ''' Converted implicitly to Integer on read; a null column gives 0.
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
            mdrSource("Reg_FromAddr") = value
        End Set
    End Property

    ''' <summary>
    ''' Stored and returned as text with no parsing or checking here.
    ''' </summary>
    Public Property Reg_Value() As String
        Get
            If mdrSource.IsNull("Reg_Value") Then
                Return ""
            Else
                Return mdrSource("Reg_Value")
            End If
        End Get
        Set(ByVal value As String)
            mdrSource("Reg_Value") = value
        End Set
    End Property
#End Region
End Class
