' Typed access to one DataRow whose columns describe a Modbus task, built on the inherited
' mdrSource row. Each getter checks the column for DBNull and returns 0 in that case, so a missing
' value and a stored 0 read the same. Otherwise the getter unboxes the stored value with
' DirectCast. Each setter first captures the column's current value, then writes the new one, then
' raises that column's private change event with the captured value. All of this assumes the row
' has already been supplied, for example through the DataRow constructor.
Option Strict Off
Option Explicit On
Public Class bcModbusTask
	Inherits NSSLib.cNStepEntity

	Public Sub New()
		MyBase.New()
	End Sub

    ''' <summary>
    ''' Hands the row to the inherited SourceRow property. The property accessors then read and
    ''' write the inherited mdrSource field, so they rely on the base class tying the two together.
    ''' </summary>
    Public Sub New(ByRef xdr As DataRow)
        MyBase.New()

        MyBase.SourceRow = xdr
    End Sub

    Public Property TaskId() As Short
        Get
            ' IsNull throws if the row has no column named "TaskId". The same holds for every
            ' column name used by the other properties.
            If mdrSource.IsNull("TaskId") Then
                TaskId = 0
            Else
                ' DirectCast only unboxes, it does not convert. The stored value must therefore be
                ' a boxed Short. For example, a column typed Int32 that holds 5 would throw
                ' InvalidCastException here rather than return 5.
                TaskId = DirectCast(mdrSource.Item("TaskId"), Short)
            End If
        End Get
        Set(ByVal Value As Short)
            ' Reading before writing lets the event carry the prior value. If the column was null,
            ' OldValue is DBNull, not 0, so handlers can tell "was unset" apart from "was zero".
            Dim OldValue As Object = mdrSource.Item("TaskId")
            mdrSource.Item("TaskId") = Value
            RaiseEvent TaskId_Changed(OldValue)
        End Set
    End Property

    Public Property Actived() As Byte
        Get
            If mdrSource.IsNull("Actived") Then
                Actived = 0
            Else
                ' This cast needs the column to hold an actual Byte. A Short or Integer 1 stored
                ' in this column would fail the unboxing.
                Actived = DirectCast(mdrSource.Item("Actived"), Byte)
            End If
        End Get
        Set(ByVal Value As Byte)
            Dim OldValue As Object = mdrSource.Item("Actived")
            mdrSource.Item("Actived") = Value
            RaiseEvent Actived_Changed(OldValue)
        End Set
    End Property

    Public Property TimeOut() As Short
        Get
            If mdrSource.IsNull("TimeOut") Then
                TimeOut = 0
            Else
                TimeOut = DirectCast(mdrSource.Item("TimeOut"), Short)
            End If
        End Get
        Set(ByVal Value As Short)
            Dim OldValue As Object = mdrSource.Item("TimeOut")
            mdrSource.Item("TimeOut") = Value
            RaiseEvent TimeOut_Changed(OldValue)
        End Set
    End Property

    Public Property SlaveAddr() As Short
        Get
            If mdrSource.IsNull("SlaveAddr") Then
                SlaveAddr = 0
            Else
                SlaveAddr = DirectCast(mdrSource.Item("SlaveAddr"), Short)
            End If
        End Get
        Set(ByVal Value As Short)
            Dim OldValue As Object = mdrSource.Item("SlaveAddr")
            mdrSource.Item("SlaveAddr") = Value
            RaiseEvent SlaveAddr_Changed(OldValue)
        End Set
    End Property

    Public Property CommandNo() As Short
        Get
            If mdrSource.IsNull("CommandNo") Then
                CommandNo = 0
            Else
                CommandNo = DirectCast(mdrSource.Item("CommandNo"), Short)
            End If
        End Get
        Set(ByVal Value As Short)
            Dim OldValue As Object = mdrSource.Item("CommandNo")
            mdrSource.Item("CommandNo") = Value
            RaiseEvent CommandNo_Changed(OldValue)
        End Set
    End Property

    Public Property StartAddr() As Integer
        Get
            If mdrSource.IsNull("StartAddr") Then
                StartAddr = 0
            Else
                ' StartAddr, and Quantity below, are unboxed as Integer, unlike the Short-typed
                ' columns around them. Their columns must therefore hold Int32 values.
                StartAddr = DirectCast(mdrSource.Item("StartAddr"), Integer)
            End If
        End Get
        Set(ByVal Value As Integer)
            Dim OldValue As Object = mdrSource.Item("StartAddr")
            mdrSource.Item("StartAddr") = Value
            RaiseEvent StartAddr_Changed(OldValue)
        End Set
    End Property

    Public Property Quantity() As Integer
        Get
            If mdrSource.IsNull("Quantity") Then
                Quantity = 0
            Else
                Quantity = DirectCast(mdrSource.Item("Quantity"), Integer)
            End If
        End Get
        Set(ByVal Value As Integer)
            Dim OldValue As Object = mdrSource.Item("Quantity")
            mdrSource.Item("Quantity") = Value
            RaiseEvent Quantity_Changed(OldValue)
        End Set
    End Property

    Public Property StartTagID() As Short
        Get
            If mdrSource.IsNull("StartTagID") Then
                StartTagID = 0
            Else
                StartTagID = DirectCast(mdrSource.Item("StartTagID"), Short)
            End If
        End Get
        Set(ByVal Value As Short)
            Dim OldValue As Object = mdrSource.Item("StartTagID")
            mdrSource.Item("StartTagID") = Value
            RaiseEvent StartTagID_Changed(OldValue)
        End Set
    End Property

    Public Property NumTag() As Short
        Get
            If mdrSource.IsNull("NumTag") Then
                NumTag = 0
            Else
                NumTag = DirectCast(mdrSource.Item("NumTag"), Short)
            End If
        End Get
        Set(ByVal Value As Short)
            Dim OldValue As Object = mdrSource.Item("NumTag")
            mdrSource.Item("NumTag") = Value
            RaiseEvent NumTag_Changed(OldValue)
        End Set
    End Property

    Public Property TaskResponse() As Short
        Get
            If mdrSource.IsNull("TaskResponse") Then
                TaskResponse = 0
            Else
                TaskResponse = DirectCast(mdrSource.Item("TaskResponse"), Short)
            End If
        End Get
        Set(ByVal Value As Short)
            Dim OldValue As Object = mdrSource.Item("TaskResponse")
            mdrSource.Item("TaskResponse") = Value
            RaiseEvent TaskResponse_Changed(OldValue)
        End Set
    End Property

    Public Property TaskExceptionCode() As Short
        Get
            If mdrSource.IsNull("TaskExceptionCode") Then
                TaskExceptionCode = 0
            Else
                TaskExceptionCode = DirectCast(mdrSource.Item("TaskExceptionCode"), Short)
            End If
        End Get
        Set(ByVal Value As Short)
            Dim OldValue As Object = mdrSource.Item("TaskExceptionCode")
            mdrSource.Item("TaskExceptionCode") = Value
            RaiseEvent TaskExceptionCode_Changed(OldValue)
        End Set
    End Property

    Public Property Reserved() As Single
        Get

        End Get
        Set(ByVal Value As Single)

        End Set
    End Property

    ''' <summary>
    ''' One event per column, each carrying the value as it was before the setter wrote. Declared
    ''' Private, they can only be handled from inside this class.
    ''' </summary>
    Private Event TaskId_Changed(ByVal xOldValue As Object)
	Private Event Actived_Changed(ByVal xOldValue As Object)
	Private Event TimeOut_Changed(ByVal xOldValue As Object)
    Private Event SlaveAddr_Changed(ByVal xOldValue As Object)
    Private Event CommandNo_Changed(ByVal xOldValue As Object)
    Private Event StartAddr_Changed(ByVal xOldValue As Object)
    Private Event Quantity_Changed(ByVal xOldValue As Object)
	Private Event StartTagID_Changed(ByVal xOldValue As Object)
	Private Event NumTag_Changed(ByVal xOldValue As Object)
	Private Event TaskResponse_Changed(ByVal xOldValue As Object)
	Private Event TaskExceptionCode_Changed(ByVal xOldValue As Object)

End Class
