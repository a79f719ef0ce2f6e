''' <summary>
''' Serial channel: sends a frame on COMPort and reads the reply up to its CR within
''' ReceiveTimeout.
''' </summary>
Public Class bcChanelComm
    Implements bcChanel

    ''' <summary>
    ''' Connect opens this port with whatever name and settings it holds at that moment, so they
    ''' must be set on it before Connect.
    ''' </summary>
    Public COMPort As New IO.Ports.SerialPort
    Private mErrMessage As String = ""
    ''' <summary>
    ''' Holds the last reply, or the partial bytes read before a failure. It starts empty, so
    ''' GetByteData never returns Nothing before the first send.
    ''' </summary>
    Private mReceived As Byte() = New Byte() {}

    Public ReadOnly Property ErrMessage As String Implements bcChanel.ErrMessage
        Get
            Return mErrMessage
        End Get
    End Property

    ''' <summary>
    ''' Both timeouts pass straight to the port in milliseconds. ReadTimeout limits each single-byte
    ''' read, not the whole reply.
    ''' </summary>
    Public Property ReceiveTimeout As Integer Implements bcChanel.ReceiveTimeout
        Get
            Return COMPort.ReadTimeout
        End Get
        Set(value As Integer)
            COMPort.ReadTimeout = value
        End Set
    End Property

    Public Property SendTimeout As Integer Implements bcChanel.SendTimeout
        Get
            Return COMPort.WriteTimeout
        End Get
        Set(value As Integer)
            COMPort.WriteTimeout = value
        End Set
    End Property

    Public ReadOnly Property Connected As Boolean Implements bcChanel.Connected
        Get
            Return COMPort.IsOpen
        End Get
    End Property

    ''' <summary>
    ''' On failure this returns False and keeps the exception text. ErrMessage is never cleared on
    ''' success, so it only describes the last failure.
    ''' </summary>
    Public Function Connect() As Boolean Implements bcChanel.Connect
        Try
            COMPort.Open()
            Return True
        Catch ex As Exception
            mErrMessage = ex.Message
            Return False
        End Try
    End Function

    Public Function Disconnect() As Boolean Implements bcChanel.Disconnect
        Try
            COMPort.Close()
            Return True
        Catch ex As Exception
            mErrMessage = ex.Message
            Return False
        End Try
    End Function

    Public Function SendMessage(xByteData() As Byte) As Boolean Implements bcChanel.SendMessage
        Dim xReply As New List(Of Byte)
        Try
            ' Stale input is dropped first so that the bytes read below answer this frame.
            COMPort.DiscardInBuffer()
            COMPort.Write(xByteData, 0, xByteData.Length)
            ' Reads one byte at a time until a CR (13), which stays in the result; for example,
            ' incoming 3A 30 31 0D gives a four-byte reply.
            Do
                xReply.Add(CByte(COMPort.ReadByte()))
            Loop Until xReply(xReply.Count - 1) = 13
            mReceived = xReply.ToArray
            Return True
        Catch ex As TimeoutException
            mErrMessage = "No reply from " & COMPort.PortName & " within " & ReceiveTimeout & " ms."
        Catch ex As Exception
            mErrMessage = ex.Message
        End Try
        ' On any failure the bytes received so far are still stored, so GetByteData returns the
        ' partial reply.
        mReceived = xReply.ToArray
        Return False
    End Function

    Public Function GetByteData() As Byte() Implements bcChanel.GetByteData
        Return mReceived
    End Function
End Class
