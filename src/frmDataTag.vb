' A Windows Forms dialog that edits a data tag on a detached copy of its row. InitData binds the
' register-type, tag-type and data-swap combo boxes to lookup tables from the bpMbc object.
' Setting DataTag copies the tag's row and binds the form to that copy. Changing the register type
' narrows the tag-type choices, and changing the tag type locks fields and narrows the swap
' choices. OK writes the copy back to the original tag; Cancel drops it.
Option Explicit On
Imports NSSLib
Public Class frmDataTag

	Private mErrMessage As String
	''' <summary>
	''' Holds the message of the exception last caught by InitData; it stays Nothing until InitData
	''' fails.
	''' </summary>
	Public ReadOnly Property ErrMessage() As String
		Get
			Return mErrMessage
		End Get
	End Property

	Private MBC As bpMbc
	''' <summary>
	''' Kept in a field so the register-type handler can change its RowFilter; the swap view is
	''' reached by casting cboDataSwap.DataSource instead.
	''' </summary>
	Private mdvTagType As DataView
	''' <summary>
	''' Reports failure by returning False and storing the message rather than throwing, so callers
	''' should check the result and read ErrMessage.
	''' </summary>
	Public Function InitData(ByVal xbpMbc As bpMbc) As Boolean
		Try
			MBC = xbpMbc
			With cboTagType
				mdvTagType = New DataView(MBC.TagTypeValueTb)
				.DisplayMember = "ValueName"
				.ValueMember = "PropValue"
				.DataSource = mdvTagType
			End With
			With cboRegType
				.DisplayMember = "ValueName"
				.ValueMember = "PropValue"
				.DataSource = MBC.ModCmdNoValueTb
			End With
			With cboDataSwap
				.DisplayMember = "ValueName"
				.ValueMember = "PropValue"
				.DataSource = New DataView(MBC.DataSwapValueTb)
			End With
			ResetAfterEachWrite(Me, bscDataTag)
			Return True
		Catch ex As Exception
			mErrMessage = ex.Message
			Return False
		End Try
	End Function
	''' <summary>
	''' mDataTag is the caller's tag and is written only by OK. mDataTagTemp is the bound working
	''' copy, and while it is Nothing both combo handlers do nothing.
	''' </summary>
	Private mDataTag As bcDataTag = Nothing
	Private mDataTagTemp As bcDataTag = Nothing

	Private Sub cboRegType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRegType.SelectedIndexChanged
		If Not mDataTagTemp Is Nothing AndAlso cboRegType.SelectedIndex >= 0 Then
			' Coils and discrete inputs allow only BIT; holding and input registers filter it out and
			' fall back to UINT16 only when the edited tag type is BIT or lower. It is read before the
			' filter, which can move cboTagType, whose binding writes the edited tag.
			Dim xTagType As Short = mDataTagTemp.TagType
			Select Case CInt(cboRegType.SelectedValue)
				Case enModCmdNo.Read_Coil, enModCmdNo.Read_Discrete
					mdvTagType.RowFilter = "PropValue=1"
					cboTagType.SelectedValue = CShort(enTagDataType.BIT_type)
				Case enModCmdNo.Read_InputRegister
					mdvTagType.RowFilter = "PropValue > 1 "
					If xTagType <= 1 Then
						cboTagType.SelectedValue = CShort(enTagDataType.UINT16_type)
					End If
				Case enModCmdNo.Read_Holding
					mdvTagType.RowFilter = "PropValue>1"
					If xTagType <= 1 Then
						cboTagType.SelectedValue = CShort(enTagDataType.UINT16_type)
					End If
			End Select
		End If
	End Sub
	''' <summary>
	''' Every field is unlocked first, then each case relocks its own. For example, FLOAT keeps swap
	''' values up to 3, 16-bit types up to 1, and BIT, CHAR and STRING only 0 or below. Only STRING
	''' leaves txtQty editable. A type with no case keeps all fields editable and the previous swap
	''' filter.
	''' </summary>
	Private Sub cboTagType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTagType.SelectedIndexChanged
		If Not mDataTagTemp Is Nothing AndAlso cboRegType.SelectedIndex >= 0 Then
			txtQty.ReadOnly = False
			txtInMin.ReadOnly = False
			txtInMax.ReadOnly = False
			txtOutMin.ReadOnly = False
			txtOutMax.ReadOnly = False
			txtDecimal.ReadOnly = False
			txtAdjGain.ReadOnly = False
			txtAdjOffset.ReadOnly = False
			Select Case CInt(cboTagType.SelectedValue)
				Case enTagDataType.BIT_type
					txtQty.ReadOnly = True
					DirectCast(cboDataSwap.DataSource, DataView).RowFilter = "PropValue <= 0"
					txtInMin.ReadOnly = True
					txtInMax.ReadOnly = True
					txtAdjGain.ReadOnly = True
					txtAdjOffset.ReadOnly = True
				Case enTagDataType.CHAR_type
					txtQty.ReadOnly = True
					DirectCast(cboDataSwap.DataSource, DataView).RowFilter = "PropValue <= 0"
					txtInMin.ReadOnly = True
					txtInMax.ReadOnly = True
					txtOutMin.ReadOnly = True
					txtOutMax.ReadOnly = True
					txtDecimal.ReadOnly = True
				Case enTagDataType.INT8_Type, enTagDataType.UINT8_type, enTagDataType.BCD8_type
					txtQty.ReadOnly = True
					DirectCast(cboDataSwap.DataSource, DataView).RowFilter = "PropValue <= 1"
					txtInMin.ReadOnly = False
					txtInMax.ReadOnly = False
					txtOutMin.ReadOnly = False
					txtOutMax.ReadOnly = False
					txtDecimal.ReadOnly = False
				Case enTagDataType.INT16_type, enTagDataType.UINT16_type, enTagDataType.BCD16_type
					txtQty.ReadOnly = True
					DirectCast(cboDataSwap.DataSource, DataView).RowFilter = "PropValue <= 1"
					txtInMin.ReadOnly = False
					txtInMax.ReadOnly = False
					txtOutMin.ReadOnly = False
					txtOutMax.ReadOnly = False
					txtDecimal.ReadOnly = False
				Case enTagDataType.INT32_type, enTagDataType.UINT32_type, enTagDataType.FLOAT_type, enTagDataType.BCD32_type
					txtQty.ReadOnly = True
					DirectCast(cboDataSwap.DataSource, DataView).RowFilter = "PropValue <= 3"
					txtInMin.ReadOnly = False
					txtInMax.ReadOnly = False
					txtOutMin.ReadOnly = False
					txtOutMax.ReadOnly = False
					txtDecimal.ReadOnly = False
				Case enTagDataType.STRING_type
					txtQty.ReadOnly = False
					DirectCast(cboDataSwap.DataSource, DataView).RowFilter = "PropValue <= 0"
					txtInMin.ReadOnly = True
					txtInMax.ReadOnly = True
					txtOutMin.ReadOnly = True
					txtOutMax.ReadOnly = True
					txtDecimal.ReadOnly = True
					txtAdjGain.ReadOnly = True
					txtAdjOffset.ReadOnly = True
			End Select
		End If
	End Sub
	Public Property DataTag() As bcDataTag
		Get
			Return mDataTag
		End Get
		Set(ByVal value As bcDataTag)
			mDataTag = value
			If mDataTag Is Nothing Then
				' Binding to the type keeps each control's bindings against the tag's properties
				' while showing no record.
				bscDataTag.DataSource = GetType(bcDataTag)
				mDataTagTemp = Nothing
			Else
				' NewRow gives a row with the table's columns that is not added to the table, so
				' edits stay off the table until OK copies them back.
				Dim row As DataRow = mDataTag.MyTable.NewRow
				cDaUtil.CopySameFieldName(mDataTag.SourceRow, row)
				mDataTagTemp = New bcDataTag(row)
				bscDataTag.DataSource = mDataTagTemp
			End If
		End Set
	End Property
	''' <summary>
	''' Suppresses any key that IsKeyDigitKey rejects for quantity, station number and register
	''' address.
	''' </summary>
	Private Sub txtStationNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQty.KeyPress, txtStationNo.KeyPress, txtRegAddr.KeyPress
		If Not cDaUtil.IsKeyDigitKey(e.KeyChar) Then
			e.Handled = True
		End If
	End Sub

	''' <summary>
	''' Applies only to the four range boxes; the decimal, gain and offset boxes have no key filter
	''' here.
	''' </summary>
	Private Sub txtInMin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOutMax.KeyPress, txtOutMin.KeyPress, txtInMin.KeyPress, txtInMax.KeyPress
		If Not cDaUtil.IsKeyRealNumberKey(e.KeyChar) Then
			e.Handled = True
		End If
	End Sub

	Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
		' Needs DataTag to have been set to a tag, since both mDataTag and mDataTagTemp are used
		' without a check.
		cDaUtil.CopySameFieldName(mDataTagTemp.SourceRow, mDataTag.SourceRow)
		mDataTag.CalScaleResolution()
		' Clearing DataTag unbinds the controls and empties mDataTagTemp before the form closes.
		DataTag = Nothing
		Close()
	End Sub

	Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		DataTag = Nothing
		Close()
	End Sub

End Class
