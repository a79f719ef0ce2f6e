' Runs a tag update mode change on a connected module and follows it until the module reports an
' outcome. InitData stores the module objects and fills the mode list; OK then writes a
' clear-status command and starts the timer. Each timer tick sends one register request through
' mChanel, decodes the reply with mProtocol and moves mState on, so the module is polled until it
' reports success or failure, or has a response ready. The selected mode plus the option controls
' give the value sent to the module and saved in mMbcConfig.
Imports NSSLib

Public Class frmTagUpdateMode

    Private mErrMessage As String
    Private mbc As bpMbc
    Private mChanel As bcChanel
    Private mMbcConfig As bpMbcConfig
    Private mProtocol As ZaldedorProtocol = New ZaldedorProtocol
    Private mdtUpdateStatusValue As DataTable

    ' ระดับการทำงาน
    Private mState As Integer = 0
    ' 0 - ไม่ได้ติดต่อเครื่อง, 1 - ติดต่อเครื่อง เขียน ReadClearStatus, 2 - เขียน ReadTagupdateMode, 3 - อ่าน response
    ' 4 - เกิด error, 5 - finish

#Region "Property"

    Public ReadOnly Property ErrMessage() As String
        Get
            Return mErrMessage
        End Get
    End Property

#End Region

    ''' <summary>
    ''' The click and tick handlers use the objects stored here, so this runs before OK is pressed.
    ''' It returns True in every case.
    ''' </summary>
    Public Function InitData(ByVal xbpMbc As bpMbc, ByVal xChanel As bcChanel, ByVal xMbcConfig As bpMbcConfig) As Boolean

        mbc = xbpMbc
        mChanel = xChanel
        mMbcConfig = xMbcConfig

        With Me.cboTbTagUpdateMode
            .DataSource = mbc.TableTagUpdateModeValueTb
            .DisplayMember = "ValueName"
            .ValueMember = "PropValue"
            ' Preselects the mode stored in the config, which WriteTagupdateMode later overwrites
            ' with the value actually sent.
            .SelectedValue = mMbcConfig.SystemStatus.SynchronizeTableMode
        End With

        mdtUpdateStatusValue = mbc.TableTagUpdateStatusTb

        lblLogTableName.Text = mMbcConfig.SystemConfig.HostTableName
        ' With no host table name configured, the label uses a name built from the model ID, e.g.
        ' model ID ABC gives wsv_log_abc.
        If lblLogTableName.Text = "" Then
            lblLogTableName.Text = "wsv_log_" + mMbcConfig.SystemStatus.ModelID.ToLower
        End If

        Return True

    End Function

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Nothing happens without a selected mode. OK stays disabled from here on, so the sequence
        ' runs once per form, and after a failed clear the only way out is Close.
        If cboTbTagUpdateMode.SelectedIndex >= 0 Then

            btnOk.Enabled = False

            ' step 1 เคลียร์หน่วยความจำก่อน
            If WriteClearStatus() = False Then
                btnCancel.Text = "Close"
                btnCancel.Enabled = True
                Exit Sub
            End If

            ' เดินระบบต่อ
            btnCancel.Text = "Abort"
            btnCancel.Enabled = True
            Me.tm.Enabled = True

        End If
    End Sub

    Private Function WriteClearStatus() As Boolean

        ' เขียนคำสั่ง WriteClearStatus

        ' encode
        Dim xByte() As Byte = mProtocol.EncodeWREG(255, Val("&H58"), "55555555")
        If Not mChanel.SendMessage(xByte) Then
            lblState.Text = "Write Clear Status: " + mChanel.ErrMessage
            mState = 4
            Return False
        End If
        If Not mProtocol.Decode(mChanel.GetByteData) Then
            lblState.Text = "Write Clear Status: " + mProtocol.ErrMessage
            mState = 4
            Return False
        End If

        lblState.Text = "Please wait... Data in buffer is transfering to server ..."
        mState = 1

        Return True
    End Function
    Private Function WriteClearPause() As Boolean

        ' เขียนคำสั่ง WriteClearPause

        ' encode
        Dim xByte() As Byte = mProtocol.EncodeWREG(255, Val("&H5A"), "0000")
        If Not mChanel.SendMessage(xByte) Then
            lblState.Text = ": " + mChanel.ErrMessage
            Return False
        End If
        If Not mProtocol.Decode(mChanel.GetByteData) Then
            lblState.Text = ": " + mProtocol.ErrMessage
            Return False
        End If

        Return True
    End Function

    Private Function WriteTagupdateMode() As Boolean
        ' The register address comes from the WriteTagUpdateMode program row. Without that row the
        ' sequence stops in state 4, and the timer is already off.
        Dim xRow() As DataRow = mbc.GetRegProg("WriteTagUpdateMode")
        If xRow.Length <= 0 Then
            MsgBox("WriteTagUpdateMode program not found.")
            mState = 4
            Return False
        End If

        Dim xReg As bcRegProg = New bcRegProg(xRow(0))

        ' save value to mMbcConfig
        mMbcConfig.SystemStatus.SynchronizeTableMode = cboTbTagUpdateMode.SelectedValue + GetOptCommand()

        ' encode
        Dim xByte() As Byte = mProtocol.EncodeWREG(255, xReg.StartAddr, CShort(cboTbTagUpdateMode.SelectedValue + GetOptCommand()).ToString("X2") + "55")
        If Not mChanel.SendMessage(xByte) Then
            lblState.Text = xReg.Remark + ": " + mChanel.ErrMessage
            mState = 4
            Return False
        End If
        If Not mProtocol.Decode(mChanel.GetByteData) Then
            lblState.Text = xReg.Remark + ": " + mProtocol.ErrMessage
            mState = 4
            Return False
        End If

        lblState.Text = "Start connection..."
        mState = 2

        Return True
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' While the module is being polled (states 1 and 2), Abort only sets state -1. The form
        ' then closes on the next tick instead of in the middle of a send. Before sending, and
        ' from state 3 on, the timer is stopped and the form closes at once.
        If mState = 0 OrElse mState >= 3 Then
            Me.tm.Enabled = False
            Me.Close()
            Exit Sub
        End If
        mState = -1
        btnCancel.Enabled = False
    End Sub

    Private Sub tm_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tm.Tick
        ' The timer is stopped on entry so a slow send cannot overlap the next tick. Each case
        ' re-enables it only when another step must follow, so states 3, 4 and 5 end the polling.
        ' Besides the states listed at the field, -1 is a pending abort, and 6 and 7 are one-tick
        ' pauses before the response read.
        Me.tm.Enabled = False

        Select Case mState
            Case -1
                Me.Close()
            Case 1
                ' ติดต่อเครื่อง เขียน ReadClearStatus
                Dim xByte() As Byte = mProtocol.EncodeRREG(255, Val("&H59"), 1)
                If Not mChanel.SendMessage(xByte) Then
                    lblState.Text = mChanel.ErrMessage
                    mState = 4
                    btnCancel.Text = "Close"
                    Exit Sub
                End If
                If Not mProtocol.Decode(mChanel.GetByteData) Then
                    lblState.Text = mProtocol.ErrMessage
                    mState = 4
                    btnCancel.Text = "Close"
                    Exit Sub
                End If

                ' ถ้าอ่านได้
                If Val("&H" + mProtocol.MessageData) = Val("&HAA") Then
                    ' เขียน ReadTagupdateMode
                    If WriteTagupdateMode() = False Then
                        btnCancel.Text = "Close"
                        Exit Sub
                    End If
                End If

                ' Until register 0x59 reads AA the state stays 1 and the next tick polls again.
                ' After a successful write the state is 2.
                tm.Enabled = True

            Case 2
                ' เขียน ReadTagupdateStatus อ่าน ReadTagupdateStatus
                Dim xByte() As Byte = mProtocol.EncodeRREG(255, Val("&H52"), 1)
                If Not mChanel.SendMessage(xByte) Then
                    lblState.Text = mChanel.ErrMessage
                    mState = 4
                    btnCancel.Text = "Close"
                    Exit Sub
                End If
                If Not mProtocol.Decode(mChanel.GetByteData) Then
                    lblState.Text = mProtocol.ErrMessage
                    mState = 4
                    btnCancel.Text = "Close"
                    Exit Sub
                End If

                ' ตรวจสอบสถานะ
                Dim xValue As Integer = Val("&H" + mProtocol.MessageData)
                ' The status value is matched by PropValue to give a readable label. An unknown
                ' value leaves the previous text on screen.
                Dim xRow() As DataRow = mdtUpdateStatusValue.Select("PropValue = " + xValue.ToString)
                If xRow.Length > 0 Then
                    lblState.Text = xRow(0).Item("ValueName")
                End If

                ' แยกตามสถานะ
                If xValue > &H80 Then
                    ' Only values above 0x80 end this polling: AA means success (7), 81 and 82
                    ' mean failure (4), and any other value, e.g. 90, means a response is waiting
                    ' (6). Values of 80 and below keep the state at 2.
                    If xValue = &HAA Then
                        mState = 7
                    ElseIf xValue <= &H82 Then
                        mState = 4
                    Else
                        mState = 6
                    End If

                End If

                ' The timer is re-enabled even when state 4 was just set, so the next tick reaches
                ' Case 4 and shows Close.
                tm.Enabled = True

            Case 3
                ' อ่าน response
                ReadResp()
                btnCancel.Text = "Close"

            Case 4
                ' Error
                btnCancel.Text = "Close"

            Case 5
                ' finish
                ReadResp()
                btnCancel.Text = "Close"

                ' แจ้งให้ Reboot
                MessageBox.Show("Please reboot module.", "Completed")

            ' States 6 and 7 only change state and wait one more tick, so the status label from
            ' the last poll is visible before ReadResp runs.
            Case 6
                ' wait read response
                mState = 3
                tm.Enabled = True

            Case 7
                ' update succeed
                mState = 5
                tm.Enabled = True

            Case Else
                btnCancel.Text = "Close"
        End Select

    End Sub

    Public Sub ReadResp()
        Dim xRspLVal As String

        ' Reads two blocks of 256 from 0x1E00 and 0x1F00 and joins their hex data. Any failed send
        ' or decode shows the error in txtResp and skips the rest.
        Dim xByte() As Byte = mProtocol.EncodeRREG(255, Val("&H1E00"), 256)
        If Not mChanel.SendMessage(xByte) Then
            txtResp.Text = mChanel.ErrMessage
            Exit Sub
        End If
        If Not mProtocol.Decode(mChanel.GetByteData) Then
            txtResp.Text = mProtocol.ErrMessage
            Exit Sub
        End If

        xRspLVal = mProtocol.MessageData

        xByte = mProtocol.EncodeRREG(255, Val("&H1F00"), 256)
        If Not mChanel.SendMessage(xByte) Then
            txtResp.Text = mChanel.ErrMessage
            Exit Sub
        End If
        If Not mProtocol.Decode(mChanel.GetByteData) Then
            txtResp.Text = mProtocol.ErrMessage
            Exit Sub
        End If

        xRspLVal += mProtocol.MessageData

        ' แปลงให้อยู่ในรูป string
        Dim xStrByte() As Byte = mMbcConfig.ConvAsciiToStringByte(xRspLVal, xRspLVal.Length \ 2)
        ' The byte count passed is half the joined hex length, e.g. 8 characters give 4 bytes. The
        ' ASCII text is trimmed before it is shown.
        txtResp.Text = System.Text.Encoding.ASCII.GetString(xStrByte).Trim
    End Sub

    Private Sub cboTbTagUpdateMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTbTagUpdateMode.SelectedIndexChanged
        ' Index 0 shows the option buttons, backup box and log table name and hides chkRemTag;
        ' index 1 does the reverse. Any other index, including -1 with nothing selected, only
        ' disables the first group and changes no visibility. Backup is enabled only while optCmd1
        ' is checked.
        Select Case cboTbTagUpdateMode.SelectedIndex
            Case 0
                optCmd1.Enabled = True
                optCmd2.Enabled = True
                If optCmd1.Checked Then
                    chkBackup.Enabled = True
                Else
                    chkBackup.Enabled = False
                End If

                lblTitleLog.Enabled = True
                lblLogTableName.Enabled = True

                chkRemTag.Visible = False
                optCmd1.Visible = True
                optCmd2.Visible = True
                chkBackup.Visible = True
                lblTitleLog.Visible = True
                lblLogTableName.Visible = True

            Case 1
                optCmd1.Visible = False
                optCmd2.Visible = False
                chkBackup.Visible = False
                lblTitleLog.Visible = False
                lblLogTableName.Visible = False

                chkRemTag.Visible = True

            Case Else
                optCmd1.Enabled = False
                optCmd2.Enabled = False
                chkBackup.Enabled = False
                lblLogTableName.Enabled = False
                lblTitleLog.Enabled = False

        End Select

    End Sub

    ''' <summary>
    ''' Gives the offset added to the mode value. In mode index 0, optCmd2 gives 0; otherwise backup
    ''' checked gives 1 and unchecked gives 2. In any other mode it gives 0 when chkRemTag is
    ''' checked and 1 when not. The backup box is read even when disabled, but only in the optCmd1
    ''' branch.
    ''' </summary>
    Private Function GetOptCommand() As Integer

        If cboTbTagUpdateMode.SelectedIndex = 0 Then
            If optCmd2.Checked = True Then
                Return 0
            Else
                If chkBackup.Checked = True Then
                    Return 1
                Else
                    Return 2
                End If
            End If
        Else
            If chkRemTag.Checked = True Then
                Return 0
            Else
                Return 1
            End If
        End If

    End Function

    ''' <summary>
    ''' Together with optCmd2_Click, this keeps chkBackup enabled only while optCmd1 is chosen in
    ''' mode index 0. Its checked state is kept while it is disabled.
    ''' </summary>
    Private Sub optCmd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCmd1.Click
        If cboTbTagUpdateMode.SelectedIndex = 0 Then
            If optCmd1.Checked Then
                chkBackup.Enabled = True
            End If
        End If
    End Sub

    Private Sub optCmd2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCmd2.Click
        If cboTbTagUpdateMode.SelectedIndex = 0 Then
            If optCmd2.Checked Then
                chkBackup.Enabled = False
            End If
        End If
    End Sub
End Class
