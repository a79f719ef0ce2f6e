''' <summary>
''' Runs the register program named "RebootHw" to reboot the hardware, then drops the channel and
''' reconnects once the device is back, reporting progress in lblState. InitData must be called
''' before the dialog is shown, because both button handlers use the bpMbc, channel and config it
''' stores. mState records how far the sequence got: 0 not started, 1 register program failed, 2
''' reboot sent, 3 serial port did not return, 4 reconnect failed, 9 completed. btnNo turns that
''' state into the DialogResult, and RebootState lets the caller read it after the dialog closes.
''' </summary>
Public Class frmRebootHw
    Private mErrMessage As String
    Public ReadOnly Property ErrMessage() As String
        Get
            Return mErrMessage
        End Get
    End Property

    Private mbc As bpMbc
    Private mChanel As bcChanel
    Private mMbcConfig As bpMbcConfig
    Private mProtocol As New ZaldedorProtocol
    Private mState As Integer = 0

    Public ReadOnly Property RebootState() As Integer
        Get
            Return mState
        End Get
    End Property

    ''' <summary>
    ''' Stores the three references and does nothing else. No connection or lookup happens here.
    ''' </summary>
    Public Function InitData(ByVal xbpMbc As bpMbc, _
                            ByVal xChanel As bcChanel, _
                            ByVal xMbcConfig As bpMbcConfig) As Boolean
        mbc = xbpMbc
        mChanel = xChanel
        mMbcConfig = xMbcConfig
    End Function

    ''' <summary>
    ''' Loads the program rows for xPid and runs them in order, reusing one bcRegProg by pointing
    ''' its SourceRow at each row. Each RREG or WREG is sent and its reply decoded before the next
    ''' row runs. The first send or decode failure stops the loop and stores the message, prefixed
    ''' with that row's Remark. Rows with any other CmdName are skipped without error.
    ''' </summary>
    Private Function DoRegProg(ByVal xPid As String) As Boolean
        Dim mData() As Byte
        Dim xRows() As DataRow = mbc.GetRegProg(xPid)
        If xRows.Length <= 0 Then
            mErrMessage = "Register program not found."
            Return False
        End If

        Dim xRegProg As New bcRegProg
        Dim RetVal As Boolean = True
        Dim n As Integer = 0
        For Each xrow As DataRow In xRows
            xRegProg.SourceRow = xrow
            n += 1
            Select Case xRegProg.CmdName
                Case "RREG"
                    mData = (mProtocol.EncodeRREG(&HFF, xRegProg.StartAddr, xRegProg.ByteLength))
                    If Not (mChanel.SendMessage(mData)) Then
                        mErrMessage = xRegProg.Remark & ": " & mChanel.ErrMessage
                        RetVal = False
                        Exit For
                    End If
                    If Not mProtocol.Decode(mChanel.GetByteData) Then
                        mErrMessage = xRegProg.Remark & ": " & mProtocol.ErrMessage
                        RetVal = False
                        Exit For
                    End If
                Case "WREG"
                    Dim xValue As String = xRegProg.WriteValue
                    ' An empty or "0" WriteValue means the value comes from the loaded
                    ' configuration at the same address and length. As a result, a row cannot send
                    ' a literal "0" on its own.
                    If xValue = "" OrElse xValue = "0" Then
                        xValue = mMbcConfig.GetRegAscData(xRegProg.StartAddr, xRegProg.ByteLength)
                    End If
                    mData = (mProtocol.EncodeWREG(&HFF, xRegProg.StartAddr, xValue))
                    If Not mChanel.SendMessage(mData) Then
                        mErrMessage = xRegProg.Remark & ": " & mChanel.ErrMessage
                        RetVal = False
                        Exit For
                    End If
                    If Not mProtocol.Decode(mChanel.GetByteData) Then
                        mErrMessage = xRegProg.Remark & ": " & mProtocol.ErrMessage
                        RetVal = False
                        Exit For
                    End If
            End Select
        Next
        Return RetVal
    End Function

    Private Sub btnOk_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) Handles btnOk.Click
        ' Both buttons are locked while the reboot runs, so it cannot be started twice or closed
        ' halfway. Every exit path below re-enables only btnNo, now labelled Close.
        btnOk.Enabled = False
        btnNo.Enabled = False
        btnNo.Text = "Close"

        'execute reboot hardware
        If Not DoRegProg("RebootHw") Then
            lblState.Text = ErrMessage
            mState = 1
            btnNo.Enabled = True
            Exit Sub
        End If
        mState = 2

        'disconnect and reconnect to hardware
        mChanel.Disconnect()

        Dim n As Integer = 0
        Dim xExists As Boolean = False
        lblState.Text = "Reconnecting to Hardware."
        ' Painted now, since the waits below hold the UI thread.
        Application.DoEvents()
        ' The reconnect strategy is chosen by comparing the channel's runtime type name with the
        ' two known channel classes.
        Select Case mChanel.GetType.Name
            Case GetType(bcChanelComm).Name
                Dim xComm As bcChanelComm = DirectCast(mChanel, bcChanelComm)
                ' Polls up to 31 times, 100 ms apart (about 3 s), for the port to disappear while
                ' the device restarts. If the port never disappears, the code still goes on to the
                ' wait below.
                For n = 0 To 30
                    xExists = False
                    Dim xPort As String
                    For Each xPort In IO.Ports.SerialPort.GetPortNames
                        If xPort = xComm.COMPort.PortName Then
                            xExists = True
                            Exit For
                        End If
                    Next
                    If Not xExists Then
                        Exit For
                    End If
                    Threading.Thread.Sleep(100)
                Next
                ' Then checks up to 11 times, sleeping 1 s before each check, so the port has
                ' about 11 s to reappear before state 3 is set.
                For n = 0 To 10
                    Threading.Thread.Sleep(1000)
                    xExists = False
                    Dim xPort As String
                    For Each xPort In IO.Ports.SerialPort.GetPortNames
                        If xPort = xComm.COMPort.PortName Then
                            xExists = True
                            Exit For
                        End If
                    Next
                    If xExists Then Exit For
                Next
                If Not xExists Then
                    mState = 3
                    lblState.Text = "Port " & xComm.COMPort.PortName & " did not come back after the reboot."
                    btnNo.Enabled = True
                    Exit Sub
                End If
                If Not xComm.Connect Then
                    mState = 4
                    lblState.Text = xComm.ErrMessage
                    btnNo.Enabled = True
                    Exit Sub
                End If
                mState = 9
                lblState.Text = "Reconnect completed"
                btnNo.Enabled = True
            Case GetType(bcChanelTCP).Name
                Dim xTcp As bcChanelTCP = DirectCast(mChanel, bcChanelTCP)
                ' TCP has no port list to watch, so the code simply tries to connect three times,
                ' waiting 2 s before each try.
                For n = 0 To 2
                    Threading.Thread.Sleep(2000)
                    xExists = xTcp.Connect
                    If xExists Then Exit For
                Next
                If Not xExists Then
                    mState = 4
                    lblState.Text = xTcp.ErrMessage
                    btnNo.Enabled = True
                    Exit Sub
                End If
                mState = 9
                lblState.Text = "Reconnect completed"
                btnNo.Enabled = True
        End Select
    End Sub

    Private Sub btnNo_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) Handles btnNo.Click
        ' State 0 means the reboot was never started, so the result is No. Only a completed
        ' reconnect (9) gives OK, and every failure state gives Cancel.
        If mState = 0 Then
            Me.DialogResult = Windows.Forms.DialogResult.No
        ElseIf mState = 9 Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

End Class
