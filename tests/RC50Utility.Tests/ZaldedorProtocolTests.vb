Imports System.Text.Encoding

Public Class ZaldedorProtocolTests
    ''' <summary>
    ''' xUnit makes a new instance for each test, so the request remembered by this protocol object
    ''' never crosses tests.
    ''' </summary>
    Private ReadOnly mProtocol As New ZaldedorProtocol

    Private Function Decode(ByVal xReply As String) As Boolean
        ' Replies end with a carriage return, like the encoded frames.
        Return mProtocol.Decode(ASCII.GetBytes(xReply & vbCr))
    End Function

    <Fact>
    Public Sub EncodesReadAndWriteFrames()
        ' Address 0x10 and count 4 appear as four hex digits each.
        Assert.Equal("#01RREG00100004" & vbCr, ASCII.GetString(mProtocol.EncodeRREG(1, &H10, 4)))
        ' Address 0x10, length 2 and data 10 + 11 sum to 39, and 256 - 39 = 217 (0xD9).
        Assert.Equal("#01WREG001000020A0BD9" & vbCr, ASCII.GetString(mProtocol.EncodeWREG(1, &H10, "0A0B")))
        Assert.Null(mProtocol.EncodeWREG(1, &H10, ""))
        Assert.Null(mProtocol.EncodeWREG(1, &H10, "0A0"))
    End Sub

    <Fact>
    Public Sub DecodesADataReplyAndAWriteReply()
        ' Decode checks a reply against the last encoded request, so a request is encoded first.
        mProtocol.EncodeRREG(255, &H10, 2)
        ' The reply checksum covers only the data: 0x0A + 0x0B = 21 and 256 - 21 = 235, which is
        ' 0xEB.
        Assert.True(Decode("RREG 0A0BEB"), mProtocol.ErrMessage)
        Assert.Equal("0A0B", mProtocol.MessageData)

        mProtocol.EncodeWREG(255, &H10, "0A0B")
        Assert.True(Decode("WREG OK"), mProtocol.ErrMessage)
    End Sub

    <Fact>
    Public Sub RejectsErrorRepliesBadChecksumsAndShortData()
        mProtocol.EncodeRREG(255, &H10, 2)
        Assert.False(Decode("ERR=5"))
        Assert.Equal("Invalid Checksum", mProtocol.ErrMessage)
        ' Checksum EC is one more than the correct EB.
        Assert.False(Decode("RREG 0A0BEC"))
        Assert.Equal("Checksum value is not correct.", mProtocol.ErrMessage)
        ' F6 is correct for 0x0A alone, but two registers were requested, so the length check
        ' fails.
        Assert.False(Decode("RREG 0AF6"))
        Assert.Equal("Response message length is not corrected.", mProtocol.ErrMessage)
        ' The remembered request is RREG, so a WREG reply is rejected.
        Assert.False(Decode("WREG OK"))
        Assert.Equal("Response function <> Request function", mProtocol.ErrMessage)
    End Sub
End Class
