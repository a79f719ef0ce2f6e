''' <summary>
''' A form that reads a device's real-time clock over a channel, shows it beside the PC clock, and
''' lets the user set it. InitData must run first: it stores the device objects, runs the "ReadRTC"
''' register program and records the offset between device time and PC time. From then on the timer
''' shows the device time as PC time plus that offset, without asking the device again. Both set
''' buttons put a new value into SystemStatus.SystemTime, write it with "WriteRTC", read it back
''' with "ReadRTC" and recompute the offset. DoRegProg is the shared path: it turns each register
''' program row into an RREG or WREG message, sends it and decodes the reply, in order.
''' </summary>
Public Class frmRTC
#Region " Member Variables "
    Private mErrMessage As String
    Private mbc As bpMbc
    Private mChanel As bcChanel
    Private mMbcConfig As bpMbcConfig
    Private mProtocol As New ZaldedorProtocol
    ''' <summary>
    ''' Device time minus PC time at the last read. For example, device 10:00:05 and PC 10:00:00
    ''' give +5 s, so a tick at 10:30:00 shows 10:30:05.
    ''' </summary>
    Private mHwDateDiff As New TimeSpan(0)
#End Region

#Region " Properties "
    Public ReadOnly Property ErrMessage() As String
        Get
            Return mErrMessage
        End Get
    End Property
#End Region

#Region " Public Procedure "
    Public Function InitData(ByVal xbpMbc As bpMbc, ByVal xChanel As bcChanel, ByVal xMbcConfig As bpMbcConfig) As Boolean
        mbc = xbpMbc
        mChanel = xChanel
        mMbcConfig = xMbcConfig

        ' Read the RTC.
        If Not DoRegProg("ReadRTC") Then
            Return False
        End If

        Dim xPCDateTime As Date
        ' Drops the PC's sub-second part, so the offset holds no fraction from the PC side.
        xPCDateTime = New Date(Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, Now.Second)
        ' SystemTime holds the time just read, because each RREG step converts its register data
        ' into object data.
        mHwDateDiff = mMbcConfig.SystemStatus.SystemTime.Subtract(xPCDateTime)

        ' The timer starts only after a successful read, so it never shows a device time based on
        ' an offset that was never measured.
        tmUpdate.Enabled = True

        Return True
    End Function
#End Region

#Region " Private Procedure "
    Private Function DoRegProg(ByVal xPid As String) As Boolean
        ' An empty result fails before anything is sent.
        Dim xRegProgDr() As DataRow = mbc.GetRegProg(xPid)
        If xRegProgDr.Length <= 0 Then
            mErrMessage = "Register program not found."
            Return False
        End If
        Dim xRegProg As New bcRegProg
        Dim xProcessOK As Boolean = True
        Dim xCount As Integer = 0
        For Each dr As DataRow In xRegProgDr
            ' One bcRegProg is reused and pointed at each row in turn.
            xRegProg.SourceRow = dr
            xCount += 1
            Select Case xRegProg.CmdName
                Case "RREG"
                    Dim xBytes() As Byte = mProtocol.EncodeRREG(&HFF, CUShort(xRegProg.StartAddr), CUShort(xRegProg.ByteLength))
                    If Not mChanel.SendMessage(xBytes) Then
                        mErrMessage = xRegProg.Remark & ": " & mChanel.ErrMessage
                        xProcessOK = False
                        Exit For
                    End If
                    ' Any send or decode failure stops the loop, and rows already processed stay
                    ' applied. The message is prefixed with that row's Remark.
                    If Not mProtocol.Decode(mChanel.GetByteData) Then
                        mErrMessage = xRegProg.Remark & ": " & mProtocol.ErrMessage
                        xProcessOK = False
                        Exit For
                    End If
                    ' The address range is inclusive: StartAddr 16 with ByteLength 4 covers 16 to
                    ' 19.
                    Dim xRegDrs() As DataRow = mMbcConfig.GetRegAscDataDrs(xRegProg.StartAddr, xRegProg.StartAddr + xRegProg.ByteLength - 1)
                    mMbcConfig.SetRegAscData(xRegDrs, mProtocol.MessageData)
                    mMbcConfig.RegAscDataToObjectData(xRegDrs)
                Case "WREG"
                    Dim xWriteValue As String = xRegProg.WriteValue
                    ' An empty or "0" value sends the register data already held in the config.
                    ' This is how the time prepared by WriteSystemTime reaches the device.
                    If xWriteValue = "" OrElse xWriteValue = "0" Then
                        xWriteValue = mMbcConfig.GetRegAscData(xRegProg.StartAddr, xRegProg.ByteLength)
                    End If
                    Dim xBytes() As Byte = mProtocol.EncodeWREG(&HFF, CUShort(xRegProg.StartAddr), xWriteValue)
                    If Not mChanel.SendMessage(xBytes) Then
                        mErrMessage = xRegProg.Remark & ": " & mChanel.ErrMessage
                        xProcessOK = False
                        Exit For
                    End If
                    If Not mProtocol.Decode(mChanel.GetByteData) Then
                        mErrMessage = xRegProg.Remark & ": " & mProtocol.ErrMessage
                        xProcessOK = False
                        Exit For
                    End If
            End Select
        Next
        Return xProcessOK
    End Function
#End Region

#Region " Class Procedure "
    Private Sub tmUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmUpdate.Tick
        ' A single Now is used for both boxes, so the PC and device times shown stay exactly one
        ' offset apart.
        Dim xNow As Date = Now
        txtPCDateTime.Text = xNow.ToString("dd/MM/yyyy HH:mm:ss")
        If mMbcConfig IsNot Nothing Then
            Dim xHwDateTime As DateTime = xNow.Add(mHwDateDiff)
            txtHwDateTime.Text = xHwDateTime.ToString("dd/MM/yyyy HH:mm:ss")
        End If
    End Sub

    Private Function WriteSystemTime() As Boolean
        ' The object value must first be converted to register data, or WREG would send stale
        ' registers.
        If Not mMbcConfig.ObjectDataToRegAscData(mMbcConfig.PageName_SystemStatus, "SystemTime") Then
            mErrMessage = mMbcConfig.ErrMessage
            Return False
        Else
            Return DoRegProg("WriteRTC")
        End If
    End Function

    Private Sub btnSyncToPCTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSyncToPCTime.Click
        If mMbcConfig Is Nothing Then Exit Sub
        If mChanel Is Nothing Then Exit Sub
        Dim xPCNow As Date
        xPCNow = Now
        txtPCDateTime.Text = xPCNow.ToString("dd/MM/yyyy HH:mm:ss")
        mMbcConfig.SystemStatus.SystemTime = xPCNow
        If Not WriteSystemTime() Then
            MsgBox(ErrMessage)
            Exit Sub
        End If
        ' The time is read back so the new offset reflects what the device actually holds, not
        ' what was sent.
        If Not DoRegProg("ReadRTC") Then
            MsgBox(ErrMessage)
            Exit Sub
        End If
        Dim xPCDateTime As Date
        xPCDateTime = New Date(Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, Now.Second)
        mHwDateDiff = mMbcConfig.SystemStatus.SystemTime.Subtract(xPCDateTime)
        tmUpdate.Enabled = True
        MsgBox("Set Real Time Clock completed.")
    End Sub

    Private Sub btnSetHwDateTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetHwDateTime.Click
        If mMbcConfig Is Nothing Then Exit Sub
        If mChanel Is Nothing Then Exit Sub
        ' The user-chosen time follows the same write, read-back and offset path as the PC sync.
        Dim xHwDateTime As DateTime = dtpSetHwDateTime.Value
        txtHwDateTime.Text = xHwDateTime.ToString("dd/MM/yyyy HH:mm:ss")
        txtHwDateTime.Tag = xHwDateTime
        mMbcConfig.SystemStatus.SystemTime = xHwDateTime
        If Not WriteSystemTime() Then
            MsgBox(ErrMessage)
            Exit Sub
        End If
        If Not DoRegProg("ReadRTC") Then
            MsgBox(ErrMessage)
            Exit Sub
        End If
        Dim xPCDateTime As Date
        xPCDateTime = New Date(Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, Now.Second)
        mHwDateDiff = mMbcConfig.SystemStatus.SystemTime.Subtract(xPCDateTime)
        tmUpdate.Enabled = True
        MsgBox("Set Real Time Clock completed.")
    End Sub
#End Region

End Class
