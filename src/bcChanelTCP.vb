''' <summary>
''' TCP/IP channel: sends a frame to IPAddress:PortNo and reads the reply up to its CR within
''' ReceiveTimeout.
''' </summary>
Public Class bcChanelTCP
    Implements bcChanel

    ''' <summary>
    ''' Host and port for Connect, which must be set before it is called.
    ''' </summary>
    Public IPAddress As String = ""
    Public PortNo As Integer
    Private mClient As Net.Sockets.TcpClient
    Private mErrMessage As String = ""
    Private mReceived As Byte() = New Byte() {}

    Public ReadOnly Property ErrMessage As String Implements bcChanel.ErrMessage
        Get
            Return mErrMessage
        End Get
    End Property

    ''' <summary>
    ''' Both timeouts are milliseconds. Connect copies them onto each new client, so later changes
    ''' reach only the next connection. SendTimeout also bounds the connect wait.
    ''' </summary>
    Public Property ReceiveTimeout As Integer Implements bcChanel.ReceiveTimeout
    Public Property SendTimeout As Integer Implements bcChanel.SendTimeout

    Public ReadOnly Property Connected As Boolean Implements bcChanel.Connected
        Get
            Return mClient IsNot Nothing AndAlso mClient.Connected
        End Get
    End Property

    Public Function Connect() As Boolean Implements bcChanel.Connect
        Try
            mClient = New Net.Sockets.TcpClient
            mClient.ReceiveTimeout = ReceiveTimeout
            mClient.SendTimeout = SendTimeout
            ' The connect task is awaited for at most SendTimeout ms. A timeout makes Wait return
            ' False, and the half-made client is closed.
            If Not mClient.ConnectAsync(IPAddress, PortNo).Wait(SendTimeout) Then
                mClient.Close()
                mErrMessage = "No answer from " & IPAddress & ":" & PortNo & " within " & SendTimeout & " ms."
                Return False
            End If
            Return True
        Catch ex As Exception
            ' Wait wraps connect failures in an AggregateException, so the inner exception's
            ' message is used when there is one.
            mErrMessage = If(ex.InnerException, ex).Message
            Return False
        End Try
    End Function

    Public Function Disconnect() As Boolean Implements bcChanel.Disconnect
        ' Always reports success and leaves ErrMessage untouched.
        If mClient IsNot Nothing Then mClient.Close()
        Return True
    End Function

    Public Function SendMessage(xByteData() As Byte) As Boolean Implements bcChanel.SendMessage
        Dim xReply As New List(Of Byte)
        Try
            ' mClient comes from the last Connect. Without one, the resulting exception is caught
            ' below and its text is reported.
            Dim xStream As Net.Sockets.NetworkStream = mClient.GetStream
            xStream.Write(xByteData, 0, xByteData.Length)
            Dim xByte As Integer
            Do
                ' ReadByte returns -1 once the peer closes. Exit Try skips the success path,
                ' stores the partial reply and returns False.
                xByte = xStream.ReadByte()
                If xByte < 0 Then
                    mErrMessage = "Connection closed by " & IPAddress & "."
                    Exit Try
                End If
                xReply.Add(CByte(xByte))
            Loop Until xByte = 13
            mReceived = xReply.ToArray
            Return True
        Catch ex As IO.IOException
            mErrMessage = "No reply from " & IPAddress & " within " & ReceiveTimeout & " ms."
        Catch ex As Exception
            mErrMessage = ex.Message
        End Try
        ' Bytes received before the failure are kept for GetByteData.
        mReceived = xReply.ToArray
        Return False
    End Function

    Public Function GetByteData() As Byte() Implements bcChanel.GetByteData
        Return mReceived
    End Function
End Class
