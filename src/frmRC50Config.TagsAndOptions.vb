' Event handlers for the configuration form cover the data-tag table (add one, add many, edit,
' delete, clear), the write-back and interval settings, and a status poll over the open channel.
' After each change to the tag list, the same steps run in order: tag numbers are rearranged, the
' tag total is copied into ModbusConfig, tasks are rebuilt from the tags, and the grid bindings
' are refreshed. HaveChange is set whenever the table is altered. One timer repeats the status
' poll and a second timer briefly lights an indicator label on each poll.
#Region "Reference"
Imports System.Text
Imports System.Threading
Imports System.Data.SqlClient
Imports NSSLib.cDaUtil


#End Region

Partial Public Class frmRC50Config
    Inherits System.Windows.Forms.Form

#Region "Declaration"

#End Region

#Region "Interface"

    ''' <summary>
    ''' Writes the checkbox state into the system config as 1 or 0, and allows the interval box to
    ''' be edited only while write-back is on.
    ''' </summary>
    Private Sub chkWriteBackEnable_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkWriteBackEnable.CheckedChanged
        If chkWriteBackEnable.Checked Then
            mbpConfig.SystemConfig.WriteBackEnable = 1
            txtWriteBackInterval.Enabled = True
        Else
            mbpConfig.SystemConfig.WriteBackEnable = 0
            txtWriteBackInterval.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all four interval boxes: setting Handled drops every key that
    ''' IsKeyDigitKey rejects, so those keys never reach the box.
    ''' </summary>
    Private Sub txtIntervalHr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIntervalHrs.KeyPress, txtIntervalSecs.KeyPress, txtIntervalMins.KeyPress, txtIntervalDays.KeyPress
        If Not IsKeyDigitKey(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub btnModTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModTask.Click
        ' Does nothing until a configuration is loaded; otherwise the task dialog would get no
        ' config to show.
        If IsNothing(mbpConfig) Then
            Return
        End If
        Dim frmTask As New frmModTasks
        ' InitData receives the controller and channel before the config is assigned, then the
        ' dialog opens modally over this form.
        frmTask.InitData(MBC, mChanel)
        frmTask.MBCConfig = mbpConfig

        frmTask.ShowDialog(Me)
    End Sub

    Private Sub btnNewTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Refuses a new tag once the table already holds NumberOfDataTags rows; for example, with
        ' a limit of 64 and 64 rows, the message appears and nothing changes.
        If mbpConfig.DataTagTB.Rows.Count >= mbpConfig.SystemConfig.NumberOfDataTags Then  ' 23-May-2013
            MsgBox("Maximum datatag")
            Return
        End If
        HaveChange = True
        Dim objTable As DataTable
        objTable = mbpConfig.DataTagTB
        ' The tag wraps a row that NewRow created but has not yet added to the table, so the
        ' dialog edits a detached row.
        Dim objTag As New bcDataTag(objTable.NewRow)
        With objTag
            ' The new tag gets the next number after the current row count; with 5 rows it becomes
            ' tag 6, named NewTag06.
            .TagNo = objTable.Rows.Count + 1
            .TagName = "NewTag" & .TagNo.ToString("00")
            .SlaveAddr = 1
            .CommandNo = enModCmdNo.Read_Discrete
            .StartAddr = 0
            .Quantity = 1
            .TagType = enTagDataType.BIT_type
            .ScaleInputMin = 0
            .ScaleInputMax = 1.0
            .ScaleOutputMin = 0
            .ScaleOutputMax = 1.0
            ' The resolution is derived from the two scale ranges, so it must be recalculated
            ' after all four limits are set.
            .CalScaleResolution()
        End With
        mfrmTag.DataTag = objTag
        mfrmTag.ShowDialog(Me)

        ' The row is added once the dialog closes, whatever button closed it. If Add throws, only
        ' the message is shown and the renumbering and task rebuild below still run.
        Try
            objTable.Rows.Add(objTag.SourceRow)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Renumbering comes before the total and the task rebuild, so both see the final
        ' numbering. CreateTasksFromTags reports failure by returning False and leaving its reason
        ' in ErrMessage.
        mbpConfig.RearrangeTagNo()
        mbpConfig.ModbusConfig.TotalOfTags = objTable.Rows.Count
        bscModConfig.ResetBindings(False)
        If mbpConfig.CreateTasksFromTags = False Then    ' CodeNagative
            MsgBox(mbpConfig.ErrMessage)
        End If
    End Sub

    Private Sub btnNewMultiTags_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewMultiTags.Click
        '' New 22.2.05
        Dim objTable As DataTable
        objTable = mbpConfig.DataTagTB
        ' This template tag is only shown in the multi-tag dialog and is never added itself; its
        ' fields are copied into each new row below.
        Dim objTag As New bcDataTag(objTable.NewRow)
        With objTag
            .TagNo = objTable.Rows.Count + 1
            .TagName = "NewTag"
            .SlaveAddr = 1
            .CommandNo = enModCmdNo.Read_Discrete
            .StartAddr = 0
            .Quantity = 1
            .TagType = enTagDataType.BIT_type
            .ScaleInputMin = 0
            .ScaleInputMax = 1.0
            .ScaleOutputMin = 0
            .ScaleOutputMax = 1.0
            .CalScaleResolution()
        End With
        Dim frmNew As New frmNewMultiTags1
        frmNew.DataTag = objTag
        ' The start-number box is prefilled with the next free tag number, which the user may
        ' change before confirming.
        frmNew.txtStartNo.Text = objTag.TagNo.ToString
        frmNew.InitData(MBC)
        If frmNew.ShowDialog(Me) = DialogResult.Cancel Then
            Return
        End If

        '' new tags
        Dim lngNum As Integer = frmNew.txtNumTag.Text
        ' The limit is checked against the total after adding; 60 rows plus 5 new tags against a
        ' limit of 64 is refused before anything is changed.
        If mbpConfig.DataTagTB.Rows.Count + lngNum > mbpConfig.SystemConfig.NumberOfDataTags Then
            MsgBox("Maximum Datatag")
            Return
        End If
        HaveChange = True


        ' A single wrapper is reused as a view over different rows by reassigning SourceRow, so
        ' each assignment redirects every later property write.
        Dim otherTag As New bcDataTag
        Dim obj As DataRow
        Dim lngAddr As Integer
        ' Makes room by shifting every tag numbered at or after the template's number up by the
        ' count. For example, with tags 1 to 8, template number 6 and 3 new tags, tags 6, 7 and 8
        ' become 9, 10 and 11, and the new tags take 6, 7 and 8.
        For Each obj In objTable.Select("(tagNo >= " & objTag.TagNo & ")")
            otherTag.SourceRow = obj
            With otherTag
                .TagNo += lngNum
            End With
        Next
        Try
            lngAddr = objTag.StartAddr
            If lngNum = 1 Then
                ' The row is built from an array holding 0, the name and the trimmed unit for its
                ' first three columns; the tag number and the copied settings are then written
                ' through the wrapper.
                otherTag.SourceRow = objTable.Rows.Add(New Object() {0, objTag.TagName, frmNew.txtUnit.Text.Trim})  ' 09-Oct-2007
                otherTag.TagNo = objTag.TagNo
                otherTag.SlaveAddr = objTag.SlaveAddr
                otherTag.CommandNo = objTag.CommandNo
                otherTag.StartAddr = lngAddr
                otherTag.TagType = objTag.TagType
                otherTag.DataSwap = objTag.DataSwap
                otherTag.ScaleInputMin = objTag.ScaleInputMin
                otherTag.ScaleInputMax = objTag.ScaleInputMax
                otherTag.ScaleOutputMin = objTag.ScaleOutputMin
                otherTag.ScaleOutputMax = objTag.ScaleOutputMax
                otherTag.DecimalPoint = objTag.DecimalPoint
                otherTag.AdjustGain = objTag.AdjustGain
                otherTag.AdjustOffset = objTag.AdjustOffset
                otherTag.CalScaleResolution()
            Else
                ' Name suffixes count from the number in the start box, while tag numbers count
                ' from the template's number. A base name Temp with start 3 gives Temp_03, Temp_04
                ' and so on.
                Dim iStart As Integer = CType(frmNew.txtStartNo.Text, Integer)
                For idx As Integer = 0 To lngNum - 1
                    ' Each pass adds a new row and points the wrapper at it, so the assignments
                    ' below fill in that row only.
                    otherTag.SourceRow = objTable.Rows.Add(New Object() {0, objTag.TagName & "_" & (iStart + idx).ToString("00"), frmNew.txtUnit.Text.Trim})  ' 09-Oct-2007
                    otherTag.TagNo = objTag.TagNo + idx
                    otherTag.SlaveAddr = objTag.SlaveAddr
                    otherTag.CommandNo = objTag.CommandNo
                    otherTag.StartAddr = lngAddr
                    otherTag.TagType = objTag.TagType
                    otherTag.DataSwap = objTag.DataSwap
                    otherTag.ScaleInputMin = objTag.ScaleInputMin
                    otherTag.ScaleInputMax = objTag.ScaleInputMax
                    otherTag.ScaleOutputMin = objTag.ScaleOutputMin
                    otherTag.ScaleOutputMax = objTag.ScaleOutputMax
                    otherTag.DecimalPoint = objTag.DecimalPoint
                    otherTag.AdjustGain = objTag.AdjustGain
                    otherTag.AdjustOffset = objTag.AdjustOffset
                    otherTag.CalScaleResolution()
                    ' The next tag's start address moves on by the Quantity stored in the row just
                    ' added. If that Quantity is 2, start address 100 gives 100, 102, 104 and so
                    ' on, so the tags cover consecutive addresses.
                    lngAddr += otherTag.Quantity
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        mbpConfig.RearrangeTagNo()
        mbpConfig.ModbusConfig.TotalOfTags = objTable.Rows.Count
        bscModConfig.ResetBindings(False)
        If mbpConfig.CreateTasksFromTags = False Then    ' CodeNagative
            MsgBox(mbpConfig.ErrMessage)
        End If
    End Sub

    ''' <summary>
    ''' Removes every tag without asking. The result of CreateTasksFromTags is ignored here, unlike
    ''' in the add handlers.
    ''' </summary>
    Private Sub btnClearAllTags_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAllTags.Click
        HaveChange = True
        Dim objTable As DataTable = mbpConfig.DataTagTB
        objTable.Rows.Clear()
        mbpConfig.ModbusConfig.TotalOfTags = objTable.Rows.Count
        mbpConfig.CreateTasksFromTags()
        bscModConfig.ResetBindings(False)
    End Sub

    Private Sub dgvDataTag_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDataTag.CellDoubleClick
        ' A negative row index means the header was double-clicked, which has no tag to edit.
        If e.RowIndex < 0 Then
            Return
        End If
        Dim obj As DataGridViewRow = dgvDataTag.Rows(e.RowIndex)
        If (obj.DataBoundItem IsNot Nothing) Then
            '22-Aug-2011
            ' Under Mono a double-click can start editing the cell, which would write its old text
            ' back over the dialog's edit; ending it first leaves the row to the dialog.
            dgvDataTag.EndEdit()
            ' The dialog edits the grid's underlying DataRow directly, so its changes are already
            ' in the table when it closes.
            mfrmTag.DataTag = New bcDataTag(CType(obj.DataBoundItem, DataRowView).Row)
            mfrmTag.ShowDialog(Me)
            mbpConfig.RearrangeTagNo()
            ' When the task rebuild fails, the handler returns before HaveChange is set.
            If mbpConfig.CreateTasksFromTags = False Then    ' CodeNagative
                MsgBox(mbpConfig.ErrMessage)
                Return
            End If
            HaveChange = True
        End If
    End Sub

    ''' <summary>
    ''' Triggered when the grid cannot handle a cell's stored value. The handler overwrites the
    ''' value with the first item's Propvalue from that column's list, or with 0 for the last-status
    ''' column, so the row holds a value the grid can display.
    ''' </summary>
    Private Sub dgvDataTag_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgvDataTag.DataError
        Select Case e.ColumnIndex
            Case dgcRegType.Index
                CType(dgvDataTag.Rows(e.RowIndex).DataBoundItem, DataRowView).Item(dgcRegType.DataPropertyName) = CType(dgcRegType.Items.Item(0), DataRowView).Item("Propvalue")
            Case dgcDataType.Index
                CType(dgvDataTag.Rows(e.RowIndex).DataBoundItem, DataRowView).Item(dgcDataType.DataPropertyName) = CType(dgcDataType.Items.Item(0), DataRowView).Item("Propvalue")
            Case dgcTag_DataSwap.Index
                CType(dgvDataTag.Rows(e.RowIndex).DataBoundItem, DataRowView).Item(dgcTag_DataSwap.DataPropertyName) = CType(dgcTag_DataSwap.Items.Item(0), DataRowView).Item("Propvalue")
            Case dgcTagLastStatus.Index
                CType(dgvDataTag.Rows(e.RowIndex).DataBoundItem, DataRowView).Item(dgcTagLastStatus.DataPropertyName) = 0
        End Select
    End Sub

    Private Sub chkTagSelectAll_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkTagSelectAll.CheckedChanged
        If IsNothing(mbpConfig) Then
            Return
        End If
        ' Copies the checkbox state into IsSelected on every row, using one reused wrapper.
        Dim objTag As New bcDataTag
        For Each obj As DataRow In mbpConfig.DataTagTB.Rows
            objTag.SourceRow = obj
            objTag.IsSelected = chkTagSelectAll.Checked
        Next
    End Sub

    Private Sub btnTagDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTagDelete.Click
        HaveChange = True
        Dim objTable As DataTable = mbpConfig.DataTagTB
        ' Select returns an array copy, so rows can be deleted while looping without changing the
        ' collection being walked.
        Dim objs As DataRow() = objTable.Select("IsSelected=True")
        Dim obj As DataRow
        For Each obj In objs
            ' Delete removes rows added since the last AcceptChanges at once. Nothing accepts the
            ' changes of this table, so loaded tags are added rows too and go at once as well.
            obj.Delete()
        Next
        ' The total is read after the deletes, so it counts only the remaining rows.
        mbpConfig.ModbusConfig.TotalOfTags = objTable.Rows.Count
        mbpConfig.CreateTasksFromTags()
        bscModConfig.ResetBindings(False)
    End Sub

    ''' <summary>
    ''' Keeps derived fields in step after a grid edit: an edited register-address cell triggers
    ''' SetRegAddrFromModAddr, and any edited scale limit triggers CalScaleResolution. Other columns
    ''' are left as typed.
    ''' </summary>
    Private Sub dgvDataTag_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDataTag.CellEndEdit
        If e.RowIndex >= 0 Then
            ' The bound item is reached late-bound through .row, which points the shared mobjTag
            ' wrapper at the edited DataRow.
            mobjTag.SourceRow = CType(dgvDataTag.Rows(e.RowIndex).DataBoundItem, Object).row
            Select Case e.ColumnIndex
                Case dgcRegAddr.Index
                    mobjTag.SetRegAddrFromModAddr()
                Case dgcInputMin.Index, dgcInputMax.Index, dgcOutputMin.Index, dgcOutputMax.Index
                    mobjTag.CalScaleResolution()
            End Select
        End If
    End Sub

    Private Sub txtIntervalSecs_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtIntervalSecs.Validated
        If Not IsNothing(mbpConfig) Then
            ' After validation the box is rewritten from the stored config value, so it shows what
            ' the config actually holds rather than the raw typed text.
            Me.txtIntervalSecs.Text = MbcConfig.SystemConfig.Intervaltime_Secs
        End If
    End Sub
    Private Sub txtIntervalMins_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtIntervalMins.Validated
        If Not IsNothing(mbpConfig) Then
            Me.txtIntervalMins.Text = MbcConfig.SystemConfig.Intervaltime_Mins
        End If
    End Sub
    Private Sub txtIntervalHrs_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtIntervalHrs.Validated
        If Not IsNothing(mbpConfig) Then
            Me.txtIntervalHrs.Text = MbcConfig.SystemConfig.Intervaltime_Hours
        End If
    End Sub

    Private Sub txtHostName_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtHostName.Validated
        If Not IsNothing(mbpConfig) Then
            ' ResetBindings refreshes every control bound to the system config, not only this
            ' box.
            Me.bscSystemConfig.ResetBindings(False)
        End If
    End Sub

    '' [2009-10-10]
    Private Sub chkAutoRefreshWSV_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAutoRefreshWSV.CheckedChanged
        ' Auto-refresh needs a connected channel. Unchecking here raises this event again, and
        ' that call, like any uncheck, stops the timer and frees the interval and the button.
        If chkAutoRefreshWSV.Checked AndAlso (Me.mChanel Is Nothing OrElse Not Me.mChanel.Connected) Then
            chkAutoRefreshWSV.Checked = False
            Return
        End If
        If Not chkAutoRefreshWSV.Checked Then
            tmAutoRefreshWSV.Enabled = False
            txtAutoRefreshWSV.Enabled = True
            btnAutoRefreshWSV.Enabled = True
        Else
            Dim intSec As Integer
            ' Val reads only the leading number, so "abc" gives 0. The value is clamped to 1 to
            ' 300 seconds, so 0 becomes 1 and 500 becomes 300, and the box is rewritten to match.
            intSec = Val(Me.txtAutoRefreshWSV.Text)
            If intSec <= 0 Then
                intSec = 1
                txtAutoRefreshWSV.Text = intSec.ToString
            ElseIf intSec > 300 Then ' 300 seconds [2009-10-18] 26-Dec-2012
                intSec = 300
                txtAutoRefreshWSV.Text = intSec.ToString
            End If
            ' Polls once at once, then locks the interval box and the manual button so they cannot
            ' change while the timer runs.
            btnAutoRefreshWSV_Click(sender, e)
            txtAutoRefreshWSV.Enabled = False
            btnAutoRefreshWSV.Enabled = False
            tmAutoRefreshWSV.Interval = intSec * 1000
            tmAutoRefreshWSV.Enabled = True
        End If
    End Sub

    Private Sub tmAutoRefreshWSV_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmAutoRefreshWSV.Tick
        ' The timer is stopped while the poll runs, so a slow exchange cannot overlap the next
        ' tick. It restarts only if the box is still checked and the channel is still connected;
        ' otherwise polling stops and the box stays checked.
        tmAutoRefreshWSV.Enabled = False
        If Not chkAutoRefreshWSV.Checked OrElse Not mChanel.Connected Then
            Return
        End If
        btnAutoRefreshWSV_Click(sender, e)
        tmAutoRefreshWSV.Enabled = True
    End Sub

    Private Sub btnAutoRefreshWSV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoRefreshWSV.Click
        ' The indicator turns lime for 300 ms on every call, even when the channel is down;
        ' tmAutoRefreshWSVLED_Tick turns it grey again.
        Me.lblAutoRefreshWSVLED.BackColor = Color.Lime
        tmAutoRefreshWSVLED.Interval = 300
        tmAutoRefreshWSVLED.Enabled = True
        If Not Me.mChanel.Connected Then
            Return
        End If
        lblResp.Text = "" ' 11-Sep-2013

        Dim intReg As Integer
        Dim byBuff() As Byte
        ' Reads one register from the fixed address; the decoded MessageData is hex text, which
        ' Val turns into an integer by adding the &H prefix.
        byBuff = mProtocol.EncodeRREG(255, Val("&H52"), 1)
        If Me.mChanel.SendMessage(byBuff) Then
            If mProtocol.Decode(mChanel.GetByteData) Then
                intReg = Val("&H" & mProtocol.MessageData)
                Dim lstr As String
                ' Looks the value up in mdtUpdateStatusValue to show its name; a value with no
                ' matching row is shown as a plain number.
                Dim rows() As DataRow = mdtUpdateStatusValue.Select("PropValue = " & intReg.ToString)
                If rows.Length > 0 Then
                    lblLastStatus.Text = rows(0).Item("ValueName")
                Else
                    lblLastStatus.Text = intReg.ToString
                End If
                ' At or above this value, two blocks of 256 registers are read in turn and their
                ' hex texts joined. Half the text length is passed as the byte count, so two text
                ' characters become one byte, and the bytes are shown as trimmed ASCII in lblResp.
                If intReg >= &H83 Then ' 26-Dec-2012
                    byBuff = mProtocol.EncodeRREG(255, Val("&H1E00"), 256)
                    If Me.mChanel.SendMessage(byBuff) Then
                        If mProtocol.Decode(mChanel.GetByteData) Then
                            lstr = mProtocol.MessageData
                            byBuff = mProtocol.EncodeRREG(255, Val("&H1F00"), 256)
                            If Me.mChanel.SendMessage(byBuff) Then
                                If mProtocol.Decode(mChanel.GetByteData) Then
                                    lstr = lstr & mProtocol.MessageData
                                    byBuff = mbpConfig.ConvAsciiToStringByte(lstr, lstr.Length \ 2)
                                    lblResp.Text = System.Text.Encoding.ASCII.GetString(byBuff).Trim
                                Else
                                    ' Each failure level writes its own source's error text:
                                    ' protocol decode errors come from mProtocol and send errors
                                    ' from mChanel.
                                    lblResp.Text = mProtocol.ErrMessage
                                End If
                            Else
                                lblResp.Text = mChanel.ErrMessage
                            End If
                        Else
                            lblResp.Text = mProtocol.ErrMessage
                        End If
                    Else
                        lblResp.Text = mChanel.ErrMessage
                    End If
                End If
            Else
                lblLastStatus.Text = mProtocol.ErrMessage
            End If
        Else
            lblLastStatus.Text = mChanel.ErrMessage
        End If
    End Sub

    Private Sub tmAutoRefreshWSVLED_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmAutoRefreshWSVLED.Tick
        tmAutoRefreshWSVLED.Enabled = False
        Me.lblAutoRefreshWSVLED.BackColor = Color.LightGray
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Dim frm_about As New frmAbout
        frm_about.ShowDialog(Me)
    End Sub

    Private Sub btnHideCol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHideCol.Click
        ' The button's own text holds the state: "Collapse" hides grid columns 9 through 15 and
        ' switches the text to "Expand", and the other branch shows them again.
        If btnHideCol.Text = "Collapse" Then
            btnHideCol.Text = "Expand"
            Me.dgvDataTag.Columns.Item(10 - 1).Visible = False
            Me.dgvDataTag.Columns.Item(10).Visible = False
            Me.dgvDataTag.Columns.Item(11).Visible = False
            Me.dgvDataTag.Columns.Item(12).Visible = False
            Me.dgvDataTag.Columns.Item(13).Visible = False
            Me.dgvDataTag.Columns.Item(14).Visible = False
            Me.dgvDataTag.Columns.Item(15).Visible = False
        Else
            btnHideCol.Text = "Collapse"
            Me.dgvDataTag.Columns.Item(10 - 1).Visible = True
            Me.dgvDataTag.Columns.Item(10).Visible = True
            Me.dgvDataTag.Columns.Item(11).Visible = True
            Me.dgvDataTag.Columns.Item(12).Visible = True
            Me.dgvDataTag.Columns.Item(13).Visible = True
            Me.dgvDataTag.Columns.Item(14).Visible = True
            Me.dgvDataTag.Columns.Item(15).Visible = True
        End If
    End Sub

    Private Sub chkCreateLogName_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCreateLogName.CheckedChanged

        ' TextBox1 can be edited only while chkCreateLogName is unchecked.
        If chkCreateLogName.Checked = True Then
            Me.TextBox1.Enabled = False
        Else
            Me.TextBox1.Enabled = True

        End If
    End Sub

    Private Sub ScriptToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ScriptToolStripMenuItem.Click
        ' The extras dialog opens only when a configuration is loaded, and it gets that
        ' configuration through InitData.
        If Not IsNothing(mbpConfig) Then
            Dim frmExt As New frmExtras
            frmExt.InitData(mbpConfig)
            frmExt.ShowDialog(Me)
        End If
    End Sub


#End Region

End Class
