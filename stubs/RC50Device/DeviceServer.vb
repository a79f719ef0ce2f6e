' Stand-in for the RC50 device itself, which cannot be had here: a 64 KiB register memory behind
' the ASCII register protocol, served over TCP on 127.0.0.1. Beside the memory it does only what
' RC50Utility's dialogs wait on from a device: the clear-status handshake and the answer to a tag
' update mode.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Public Class DeviceServer
    ''' <summary>Where the clear-status command 55555555 is written, and where AA then reads.</summary>
    Public Const ClearStatusAddr As Integer = &H58
    Public Const ClearedAddr As Integer = &H59
    ''' <summary>The SynchronizeTableMode register of model.rcc, and the status and response text that follow a write to it.</summary>
    Public Const TagUpdateModeAddr As Integer = &H53
    Public Const SyncStatusAddr As Integer = &H52
    Public Const ResponseAddr As Integer = &H1E00

    Public ReadOnly Memory(65535) As Byte
    Private mListener As TcpListener

    ''' <summary>
    ''' Listens on 127.0.0.1 at xPort (0 takes a free port) and returns the port taken.
    ''' </summary>
    Public Function Start(ByVal xPort As Integer) As Integer
        mListener = New TcpListener(IPAddress.Loopback, xPort)
        mListener.Start()
        Dim xThread As New Threading.Thread(AddressOf AcceptClients) With {.IsBackground = True}
        xThread.Start()
        Return CType(mListener.LocalEndpoint, IPEndPoint).Port
    End Function

    Public Sub [Stop]()
        mListener.Stop()
    End Sub

    Private Sub AcceptClients()
        Try
            Do
                Dim xClient As TcpClient = mListener.AcceptTcpClient()
                Dim xThread As New Threading.Thread(Sub() Serve(xClient)) With {.IsBackground = True}
                xThread.Start()
            Loop
        Catch ex As Exception
            ' The listener was stopped.
        End Try
    End Sub

    Private Sub Serve(ByVal xClient As TcpClient)
        Using xClient
            Dim xStream As NetworkStream = xClient.GetStream
            Dim xFrame As New StringBuilder
            Try
                Do
                    Dim xByte As Integer = xStream.ReadByte()
                    If xByte < 0 Then Exit Do
                    If xByte = 13 Then
                        Dim xReply As Byte() = Encoding.ASCII.GetBytes(Answer(xFrame.ToString) & vbCr)
                        xStream.Write(xReply, 0, xReply.Length)
                        xFrame.Clear()
                    Else
                        xFrame.Append(ChrW(xByte))
                    End If
                Loop
            Catch ex As Exception
                ' The program closed the connection, or the listener was stopped.
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Answers one frame, given without its CR: "#", station, RREG or WREG, address and length in
    ''' hex, then for WREG the data and a checksum that makes address, length and data bytes sum to
    ''' 0. RREG answers "RREG", a separator, the data and a checksum over the data; WREG answers
    ''' "WREG OK"; a bad frame gets ERR=n.
    ''' </summary>
    Public Function Answer(ByVal xFrame As String) As String
        If xFrame.Length < 15 OrElse xFrame(0) <> "#"c Then Return "ERR=6"
        Dim xFunction As String = xFrame.Substring(3, 4)
        Dim xAddr, xLength As Integer
        If Not Integer.TryParse(xFrame.Substring(7, 4), Globalization.NumberStyles.HexNumber, Nothing, xAddr) OrElse
           Not Integer.TryParse(xFrame.Substring(11, 4), Globalization.NumberStyles.HexNumber, Nothing, xLength) Then Return "ERR=3"
        If xLength = 0 OrElse xAddr + xLength > Memory.Length Then Return "ERR=2"

        SyncLock Memory
            Select Case xFunction
                Case "RREG"
                    If xFrame.Length <> 15 Then Return "ERR=4"
                    Dim xData As New StringBuilder
                    Dim xSum As Integer = 0
                    For i As Integer = xAddr To xAddr + xLength - 1
                        xData.Append(Memory(i).ToString("X2"))
                        xSum += Memory(i)
                    Next
                    Return "RREG " & xData.ToString & ((256 - xSum Mod 256) Mod 256).ToString("X2")
                Case "WREG"
                    If xFrame.Length <> 15 + xLength * 2 + 2 Then Return "ERR=4"
                    Dim xBytes(xLength) As Byte
                    Dim xSum As Integer = (xAddr And &HFF) + (xAddr >> 8) + (xLength And &HFF) + (xLength >> 8)
                    For i As Integer = 0 To xLength
                        If Not Byte.TryParse(xFrame.Substring(15 + i * 2, 2), Globalization.NumberStyles.HexNumber, Nothing, xBytes(i)) Then Return "ERR=3"
                        xSum += xBytes(i)
                    Next
                    If xSum Mod 256 <> 0 Then Return "ERR=5"
                    Array.Copy(xBytes, 0, Memory, xAddr, xLength)
                    AfterWrite(xAddr, xLength)
                    Return "WREG OK"
                Case Else
                    Return "ERR=1"
            End Select
        End SyncLock
    End Function

    Private Sub AfterWrite(ByVal xAddr As Integer, ByVal xLength As Integer)
        If xAddr = ClearStatusAddr AndAlso xLength = 4 AndAlso Memory(xAddr) = &H55 Then
            Memory(ClearedAddr) = &HAA
        ElseIf xAddr = TagUpdateModeAddr Then
            Memory(SyncStatusAddr) = &HAA
            Dim xText As Byte() = Encoding.ASCII.GetBytes("Tag update mode " & Memory(xAddr).ToString("X2") & " set.")
            Array.Clear(Memory, ResponseAddr, 512)
            Array.Copy(xText, 0, Memory, ResponseAddr, xText.Length)
        End If
    End Sub
End Class
