' Presents one data row as a typed set of serial-link and polling settings for a Modbus setup.
' Each column-backed property reads a named column of the inherited mdrSource row and returns 0
' when the cell is DBNull. Setters write the value back, then raise a matching private change
' event that carries the previous cell value. ModbusTimeoutMs and DelayBetweenTaskMs sit on top of
' the stored properties and convert their scaled units to and from milliseconds. The DataRow
' constructor hands its row to the inherited SourceRow, and a usable row must be in place before
' any property is touched.
Imports System.Runtime.CompilerServices
Imports NSSLib

Public Class bcModbusConfig
	Inherits cNStepEntity

  ''' <summary>
  ''' This is a plain field with a default of 64. No property here reads it from or writes it to the
  ''' row.
  ''' </summary>
  Public NumberOfTasks As Integer = 64

  Public Sub New()

    MyBase.New()

  End Sub '*** New ***

  ''' <summary>
  ''' The inherited SourceRow is set only after the base constructor has run. The parameter is never
  ''' reassigned, so passing it ByRef changes nothing for the caller.
  ''' </summary>
  Public Sub New(ByRef xdr As System.Data.DataRow)

    MyBase.New()

    MyBase.SourceRow = xdr

  End Sub '*** New ***

  ''' <summary>
  ''' DirectCast needs the boxed cell to be exactly Integer, so a column holding another numeric
  ''' type throws InvalidCastException instead of converting. The other getters follow the same rule
  ''' for their own types.
  ''' </summary>
  Public Property BaudRate() As Integer
    'Long
    Get
      If mdrSource.IsNull("BaudRate") Then
        Return 0
      Else
        Return DirectCast(mdrSource("BaudRate"), Integer)
      End If
    End Get
    Set(ByVal Value As Integer)
      ' The old value is captured before the write so handlers can see what was replaced. It is
      ' DBNull when the cell was empty.
      Dim OldValue As Object = mdrSource("BaudRate")
      mdrSource("BaudRate") = Value
      RaiseEvent BaudRate_Changed(OldValue)
    End Set
  End Property

  Public Property DataBit() As Byte
    Get
      If mdrSource.IsNull("DataBit") Then
        Return 0
      Else
        Return DirectCast(mdrSource("DataBit"), Byte)
      End If
    End Get
    Set(ByVal Value As Byte)
      Dim OldValue As Object = mdrSource("DataBit")
      mdrSource("DataBit") = Value
      RaiseEvent DataBit_Changed(OldValue)
    End Set
  End Property

  Public Property ParityBit() As Byte
    Get
      If mdrSource.IsNull("ParityBit") Then
        Return 0
      Else
        Return DirectCast(mdrSource("ParityBit"), Byte)
      End If
    End Get
    Set(ByVal Value As Byte)
      Dim OldValue As Object = mdrSource("ParityBit")
      mdrSource("ParityBit") = Value
      RaiseEvent ParityBit_Changed(OldValue)
    End Set
  End Property

  Public Property StopBit() As Byte
    Get
      If mdrSource.IsNull("StopBit") Then
        Return 0
      Else
        Return DirectCast(mdrSource("StopBit"), Byte)
      End If
    End Get
    Set(ByVal Value As Byte)
      Dim OldValue As Object = mdrSource("StopBit")
      mdrSource("StopBit") = Value
      RaiseEvent StopBit_Changed(OldValue)
    End Set
  End Property

  Public Property SerialInterfaceMode() As Byte
    Get
      If mdrSource.IsNull("SerialInterfaceMode") Then
        Return 0
      Else
        Return DirectCast(mdrSource("SerialInterfaceMode"), Byte)
      End If
    End Get
    Set(ByVal Value As Byte)
      Dim OldValue As Object = mdrSource("SerialInterfaceMode")
      mdrSource("SerialInterfaceMode") = Value
      RaiseEvent SerialInterfaceMode_Changed(OldValue)
    End Set
  End Property

  Public Property SerialProtocol() As Short
    Get
      If mdrSource.IsNull("SerialProtocol") Then
        Return 0
      Else
        Return DirectCast(mdrSource("SerialProtocol"), Short)
      End If
    End Get
    Set(ByVal Value As Short)
      Dim OldValue As Object = mdrSource("SerialProtocol")
      mdrSource("SerialProtocol") = Value
      RaiseEvent SerialProtocol_Changed(OldValue)
    End Set
  End Property

  Public Property ModbusTimeout() As Short
    Get
      If mdrSource.IsNull("ModbusTimeout") Then
        Return 0
      Else
        Return DirectCast(mdrSource("ModbusTimeout"), Short)
      End If
    End Get
    Set(ByVal Value As Short)
      Dim OldValue As Object = mdrSource("ModbusTimeout")
      mdrSource("ModbusTimeout") = Value
      RaiseEvent ModbusTimeout_Changed(OldValue)
    End Set
  End Property


  Public Property DelayBetweenTask() As Integer
    'Long
    Get
      If mdrSource.IsNull("DelayBetweenTask") Then
        Return 0
      Else
        Return DirectCast(mdrSource("DelayBetweenTask"), Integer)
      End If
    End Get
    Set(ByVal Value As Integer)
      Dim OldValue As Object = mdrSource("DelayBetweenTask")
      mdrSource("DelayBetweenTask") = Value
      RaiseEvent DelayBetweenTask_Changed(OldValue)
    End Set
  End Property

  Public Property ModbusTimeoutMs() As Integer
    Get
      ' The product is Integer arithmetic, so every stored value fits. A stored 25 reads as 2500 ms.
      Return ModbusTimeout * 100 'unit is 0.1 so need convert to ms
    End Get
    Set(ByVal Value As Integer)
      ' Value / 100 is Double division and CType rounds half to even, so 2549 stores 25, 2550
      ' stores 26 and 2450 stores 24. A result beyond the Short range throws OverflowException.
      ModbusTimeout = CType(Value / 100, Short)
    End Set
  End Property
  Public Property DelayBetweenTaskMs() As Integer
    Get
      ' The stored unit is 10 ms, so 50 reads as 500.
      Return DelayBetweenTask * 10
    End Get
    Set(ByVal Value As Integer)
      ' The same half-to-even rounding applies here, so 25 stores 2, 35 stores 4 and 44 stores 4.
      ' A value whose quotient exceeds the Integer range cannot occur, since dividing an Integer
      ' by 10 shrinks it.
      DelayBetweenTask = CInt(Value / 10)
    End Set
  End Property

  Public Property TotalOfActivedTasks() As Short
    Get
      If mdrSource.IsNull("TotalOfActivedTasks") Then
        Return 0
      Else
        Return DirectCast(mdrSource("TotalOfActivedTasks"), Short)
      End If
    End Get
    Set(ByVal Value As Short)
      Dim OldValue As Object = mdrSource("TotalOfActivedTasks")
      mdrSource("TotalOfActivedTasks") = Value
      RaiseEvent TotalOfActivedTasks_Changed(OldValue)
    End Set
  End Property

  Public Property TotalOfTags() As Short
    Get
      If mdrSource.IsNull("TotalOfTags") Then
        Return 0
      Else
        Return DirectCast(mdrSource("TotalOfTags"), Short)
      End If
    End Get
    Set(ByVal Value As Short)
      Dim OldValue As Object = mdrSource("TotalOfTags")
      mdrSource("TotalOfTags") = Value
      RaiseEvent TotalOfTags_Changed(OldValue)
    End Set
  End Property

  ''' <summary>
  ''' The previous value is read, but the cell is written without raising any change event, unlike
  ''' the other stored properties. The getter still requires the cell to be boxed as Single.
  ''' </summary>
  Public Property BadValue() As Single
    Get
      If mdrSource.IsNull("BadValue") Then
        Return 0
      Else
        Return DirectCast(mdrSource("BadValue"), Single)
      End If
    End Get
    Set(ByVal Value As Single)
      Dim OldValue As Object = mdrSource("BadValue")
      mdrSource("BadValue") = Value
    End Set
  End Property


  '------------------------- EVENT HANDLES ------------------------------------
  Private Event BaudRate_Changed(ByVal xOldValue As Object)
  ''' <summary>
  ''' These events are Private, so only code inside this class can attach handlers. Each setter
  ''' raises its event after the cell already holds the new value.
  ''' </summary>
  Private Event DataBit_Changed(ByVal xOldValue As Object)
  Private Event ParityBit_Changed(ByVal xOldValue As Object)
  Private Event StopBit_Changed(ByVal xOldValue As Object)
  Private Event SerialInterfaceMode_Changed(ByVal xOldValue As Object)
  Private Event SerialProtocol_Changed(ByVal xOldValue As Object)
  Private Event DelayBetweenTask_Changed(ByVal xOldValue As Object)
  Private Event TotalOfTags_Changed(ByVal xOldValue As Object)
  Private Event TotalOfActivedTasks_Changed(ByVal xOldValue As Object)
  Private Event ModbusTimeout_Changed(ByVal xOldValue As Object)

  '------------------------- EVENTS HANDLES -----------------------------------
End Class
