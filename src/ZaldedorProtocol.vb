' Builds ASCII request frames that read (RREG) or write (WREG) device registers, and checks the
' replies. Each Encode call stores the function, station, address and length on the instance, and
' the reply checks compare against that state, so a reply must be decoded by the same object after
' its request was encoded. Decode sends replies under 8 bytes to an ERR=n lookup and routes longer
' ones by their first four characters. Failures return Nothing or False and set mErrMessage.
Option Strict On
Option Explicit On

Imports NSSLib

''' <summary>
''' Names are written verbatim into frames and matched against reply text, so renaming one changes
''' the wire format.
''' </summary>
Public Enum enZaldedorProtocolFunction
    RREG
    WREG
End Enum

Public Class ZaldedorProtocol
    Inherits cNStepBase

    ''' <summary>
    ''' Requests open with # and end with a carriage return.
    ''' </summary>
    Private mStartFrameChar As String = "#"
    Private mEndOfFrameChar As String = ControlChars.Cr

    ''' <summary>
    ''' Set by the last Encode call; each reply decoder rejects a reply of the other function.
    ''' </summary>
    Public ProtocolFunction As enZaldedorProtocolFunction

    Public StationNo As Byte = 0
    Public SerialNo As String = ""
    Public StartAddr As UInt16 = 0
    Public ByteLength As UInt16 = 0
    Public ResponseResult As String = ""
    Public MessageData As String


    ReadOnly Property EndOfFrameChar() As String
        Get
            Return mEndOfFrameChar
        End Get
    End Property

    Public Function EncodeRREG(xStationNo As Byte, xStartAddr As UInt16, xByteLength As UInt16) As Byte()
        Dim mMessage As String

        ProtocolFunction = enZaldedorProtocolFunction.RREG
        ResponseResult = ""

        StationNo = xStationNo
        StartAddr = xStartAddr
        ByteLength = xByteLength
        MessageData = Nothing

        ' Station 1, address &H10, length 4 gives #01RREG00100004 then CR; read requests carry no
        ' checksum.
        mMessage = mStartFrameChar & StationNo.ToString("X2") & enZaldedorProtocolFunction.RREG.ToString & StartAddr.ToString("X4") & ByteLength.ToString("X4") & mEndOfFrameChar

        Return System.Text.Encoding.ASCII.GetBytes(mMessage)
    End Function

    Public Function EncodeWREG(xStationNo As Byte, xStartAddr As UInt16, xData As String) As Byte()
        Dim mMessage As System.Text.StringBuilder
        Dim xSum As Integer
        Dim i As Integer
        Dim mByteData() As Byte

        ProtocolFunction = enZaldedorProtocolFunction.WREG
        ResponseResult = ""

        StationNo = xStationNo
        StartAddr = xStartAddr
        ' Halved through a Double, so a length of 3 rounds to 2; the odd-length test below still
        ' rejects it.
        ByteLength = CType(xData.Length / 2, UInt16)
        MessageData = xData

        ' Empty data, or an odd number of characters, has no whole bytes, and no frame is built.
        If ByteLength <= 0 OrElse xData.Length Mod 2 <> 0 Then
            mErrMessage = "RegData is not valided."
            Return Nothing
        End If

        mMessage = New System.Text.StringBuilder
        mMessage.Append(mStartFrameChar & StationNo.ToString("X2") & enZaldedorProtocolFunction.WREG.ToString & StartAddr.ToString("X4") & ByteLength.ToString("X4"))

        xSum = 0
        ' Summing is order-independent, so the platform byte order of GetBytes does not matter;
        ' the station number is not summed.
        mByteData = BitConverter.GetBytes(StartAddr)
        For i = 0 To mByteData.Length - 1
            xSum = (xSum + mByteData(i)) Mod 256
        Next

        mByteData = BitConverter.GetBytes(ByteLength)
        For i = 0 To mByteData.Length - 1
            xSum = (xSum + mByteData(i)) Mod 256
        Next

        mMessage.Append(xData)

        For i = 0 To xData.Length - 1 Step 2
            xSum = CType(xSum + Val("&H" & xData.Substring(i, 2)), Integer)
            xSum = xSum Mod 256
        Next

        ' Two's complement, so address, length, data and checksum add to 0 mod 256: address &H0102
        ' sums 3, length 1 adds 1, and data FF gives 259 mod 256 = 3, so the checksum is FD.
        xSum = 256 - xSum
        xSum = xSum Mod 256

        mMessage.Append(xSum.ToString("X2") & mEndOfFrameChar)

        Return System.Text.Encoding.ASCII.GetBytes(mMessage.ToString)
    End Function

    Public Function Decode(ByVal xReceivedByte() As Byte) As Boolean
        Dim mMessage As String
        Dim xReturnValue As Double

        ' Any reply shorter than 8 bytes always fails; if it starts with ERR=, the number after it
        ' picks the message.
        If xReceivedByte.Length < 8 Then
            mMessage = System.Text.Encoding.ASCII.GetString(xReceivedByte)
            If mMessage.StartsWith("ERR=") Then
                xReturnValue = Val(mMessage.Substring(4))
                If xReturnValue = 1 Then
                    mErrMessage = "Illegal Function or Illigal Command"
                ElseIf xReturnValue = 2 Then
                    mErrMessage = "Invalid Address"
                ElseIf xReturnValue = 3 Then
                    mErrMessage = "Invalid Parameter"
                ElseIf xReturnValue = 4 Then
                    mErrMessage = "Invalid Data Length"
                ElseIf xReturnValue = 5 Then
                    mErrMessage = "Invalid Checksum"
                ElseIf xReturnValue = 6 Then
                    mErrMessage = "Data Frames or Data Sequence Error"
                ElseIf xReturnValue = 7 Then
                    mErrMessage = "Not Logged in or Login Timeout"
                ElseIf xReturnValue = 8 Then
                    mErrMessage = "Wrong Password"
                Else
                    mErrMessage = "Unknown error number"
                End If
            Else
                mErrMessage = "Received message is not correct."
            End If

            Return False
        End If

        If xReceivedByte(0) = Asc(mStartFrameChar) Then
            mErrMessage = "Can't specified protocol function."
            Return False
        End If

        ' The first four bytes name the function and choose the reply decoder.
        mMessage = System.Text.Encoding.ASCII.GetString(xReceivedByte, 0, 4)
        If mMessage = enZaldedorProtocolFunction.RREG.ToString Then
            Return DecodeReRREG(xReceivedByte)
        ElseIf mMessage = enZaldedorProtocolFunction.WREG.ToString Then
            Return DecodeReWREG(xReceivedByte)
        Else
            mErrMessage = "Can't specified protocol function."
            Return False
        End If

    End Function

    Private Function DecodeReRREG(ByVal xReceivedByte() As Byte) As Boolean
        Dim i As Integer = 0
        Dim xSum As Integer = 0
        Dim vByte As Byte

        If ProtocolFunction <> enZaldedorProtocolFunction.RREG Then
            mErrMessage = "Response function <> Request function"
            Return False
        End If

        ' 5 bytes precede the data and 3 follow it, so a 12-byte reply gives (12-8)/2 = 2 data
        ' bytes, enough for ByteLength 2.
        If (xReceivedByte.Length - 8) / 2 < ByteLength Then
            mErrMessage = "Response message length is not corrected."
            Return False
        End If

        MessageData = System.Text.Encoding.ASCII.GetString(xReceivedByte, 5, xReceivedByte.Length - 8)

        ' Sums every hex pair from index 5 through the one before the final byte, checksum
        ' included: data 10 20 with checksum D0 gives &H100, which is 0 mod 256. A non-hex pair
        ' makes CByte throw.
        For i = 5 To xReceivedByte.Length - 2 Step 2
            vByte = CByte("&H" & System.Text.Encoding.ASCII.GetString(xReceivedByte, i, 2))
            xSum = xSum + vByte
        Next
        xSum = xSum Mod 256

        ' Set before the checksum test and changed to ER on mismatch; earlier returns leave it
        ' untouched.
        ResponseResult = "OK"

        If xSum <> 0 Then
            mErrMessage = "Checksum value is not correct."
            ResponseResult = "ER"
            Return False
        Else
            Return True
        End If

    End Function

    Private Function DecodeReWREG(ByVal xReceivedByte() As Byte) As Boolean
        If ProtocolFunction <> enZaldedorProtocolFunction.WREG Then
            mErrMessage = "Response function <> Request function"
            Return False
        End If

        ' Decode ensured at least 8 bytes, so the two status characters at index 5 exist; only OK
        ' succeeds.
        ResponseResult = System.Text.Encoding.ASCII.GetString(xReceivedByte, 5, 2)

        If ResponseResult <> "OK" Then
            Return False
        Else
            Return True
        End If

    End Function
End Class
