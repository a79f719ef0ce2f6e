''' <summary>
''' Wraps one Reg_Prog row: a step of a register program that reads or writes the device.
''' </summary>
Public Class bcRegProg
    Inherits NSSLib.cNStepEntity

#Region "標準宣告"
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Wraps the given row in place; DoRegProg instead reuses one instance and swaps SourceRow for
    ''' each row.
    ''' </summary>
    Public Sub New(ByRef xdr As DataRow)
        MyBase.SourceRow = xdr
    End Sub

    ''' <summary>
    ''' DoRegProg acts only on "RREG" and "WREG"; a row with any other name is counted for progress
    ''' but sends nothing.
    ''' </summary>
    Public Property CmdName() As String
        Get
            If mdrSource.IsNull("CmdName") Then
                Return ""
            Else
                Return mdrSource("CmdName")
            End If
        End Get
        Set(ByVal value As String)
            mdrSource("CmdName") = value
        End Set
    End Property

    ''' <summary>
    ''' DoRegProg converts this with CUShort, so a value outside 0 to 65535 throws an overflow
    ''' there.
    ''' </summary>
    Public Property StartAddr() As Integer
        Get
            If mdrSource.IsNull("StartAddr") Then
                Return 0
            Else
                Return mdrSource("StartAddr")
            End If
        End Get
        Set(ByVal value As Integer)
            mdrSource("StartAddr") = value
        End Set
    End Property

    ''' <summary>
    ''' Used as the read length for RREG, and for WREG rows without a fixed value as the count of
    ''' bytes taken from the register buffer.
    ''' </summary>
    Public Property ByteLength() As Short
        Get
            If mdrSource.IsNull("ByteLength") Then
                Return 0
            Else
                Return mdrSource("ByteLength")
            End If
        End Get
        Set(ByVal value As Short)
            mdrSource("ByteLength") = value
        End Set
    End Property

    ''' <summary>
    ''' An empty or "0" value makes DoRegProg send buffer data instead of this text.
    ''' </summary>
    Public Property WriteValue() As String
        Get
            If mdrSource.IsNull("WriteValue") Then
                Return ""
            Else
                Return mdrSource("WriteValue")
            End If
        End Get
        Set(ByVal value As String)
            mdrSource("WriteValue") = value
        End Set
    End Property

    ''' <summary>
    ''' Shown as the progress text for the step, and put before the error text when the step fails.
    ''' </summary>
    Public Property Remark() As String
        Get
            If mdrSource.IsNull("Remark") Then
                Return ""
            Else
                Return mdrSource("Remark")
            End If
        End Get
        Set(ByVal value As String)
            mdrSource("Remark") = value
        End Set
    End Property
#End Region
End Class
