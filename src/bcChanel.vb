''' <summary>
''' Lists the transport kinds and the contract a channel meets: connect, disconnect, send bytes and
''' fetch received bytes, with timeouts and error text.
''' </summary>
Public Enum enChanelType
    SerialPort_Chanel
    TCPIP_Chanel
    USB
End Enum

Public Interface bcChanel
    ReadOnly Property ErrMessage As String
    Property ReceiveTimeout As Integer
    Property SendTimeout As Integer

    Function Connect() As Boolean
    Function Disconnect() As Boolean
    ReadOnly Property Connected() As Boolean

    Function SendMessage(xByteData() As Byte) As Boolean
    Function GetByteData() As Byte()
End Interface
