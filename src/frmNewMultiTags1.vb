''' <summary>
''' A dialog that edits one bcDataTag through the bscDataTag binding source, with its three combo
''' boxes filled from lookup tables held by a bpMbc. InitData must run first: it stores the bpMbc
''' and builds the DataViews that the selection handlers later filter. Assigning DataTag binds the
''' tag, and until then both handlers exit early. Picking a register type filters the tag-type list
''' and can force a tag type. Picking a tag type locks or unlocks the text boxes and narrows the
''' swap choices. OK and Cancel set DialogResult and hide the form instead of closing it.
''' </summary>
Public Class frmNewMultiTags1

    ''' <summary>
    ''' Set only when InitData catches an exception and read back through ErrMessage; it stays
    ''' Nothing after a successful InitData.
    ''' </summary>
    Private mErrMessage As String
    Private MBC As bpMbc
    ''' <summary>
    ''' Kept in a field so the register-type handler can change its RowFilter, and cboTagType then
    ''' lists only the rows that pass the filter.
    ''' </summary>
    Private mdvTagType As DataView
    Private mDataTag As bcDataTag = Nothing

    Public ReadOnly Property ErrMessage() As String
        Get
            Return mErrMessage
        End Get
    End Property

    ''' <summary>
    ''' Returns False and keeps the exception text if any step throws, and True otherwise.
    ''' </summary>
    Public Function InitData(ByVal xbpMbc As bpMbc) As Boolean

        Try
            MBC = xbpMbc

            'Init combox datasource:
            With cboTagType
                mdvTagType = New DataView(MBC.TagTypeValueTb)
                .DisplayMember = "ValueName"
                .ValueMember = "PropValue"
                .DataSource = mdvTagType
            End With

            With cboRegType
                .DisplayMember = "ValueName"
                .ValueMember = "PropValue"
                ' Bound straight to the table rather than to a new DataView, so no RowFilter is
                ' ever applied to the register-type list.
                .DataSource = MBC.ModCmdNoValueTb
            End With

            'Init Data Swap Method:
            With cboDataSwap
                .DisplayMember = "ValueName"
                .ValueMember = "PropValue"
                .DataSource = New DataView(MBC.DataSwapValueTb)
            End With

            ResetAfterEachWrite(Me, bscDataTag)

        Catch ex As Exception
            mErrMessage = ex.Message
            Return False
        End Try

        Return True

    End Function

    Private Sub cboRegType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRegType.SelectedIndexChanged
        Dim mrType As enModCmdNo


        ' While no tag is bound, selection changes caused by binding setup leave the filters and
        ' the tag alone.
        If mDataTag Is Nothing Then Exit Sub
        If cboRegType.SelectedIndex < 0 Then Exit Sub

        mrType = cboRegType.SelectedValue
        ' Read before the filter: under Mono the filter moves cboTagType, whose binding writes the tag.
        Dim xTagType As Short = mDataTag.TagType

        'Auto select & filter the valid tag type list:
        Select Case mrType

            'Hold register only:
            Case enModCmdNo.Read_Holding
                ' Holding registers keep only tag types above 1. A tag whose type is 1 or less,
                ' for example one left as a coil bit, is moved to UINT16 both in the tag and in
                ' the combo. Register types not listed here leave the filter unchanged.
                mdvTagType.RowFilter = "PropValue>1"
                If xTagType <= 1 Then
                    mDataTag.TagType = enTagDataType.UINT16_type
                    cboTagType.SelectedValue = CShort(enTagDataType.UINT16_type)
                End If

                'Read input reg:
            Case enModCmdNo.Read_InputRegister
                ' Input registers follow the same rule as holding registers.
                mdvTagType.RowFilter = "PropValue > 1 "
                If xTagType <= 1 Then
                    mDataTag.TagType = enTagDataType.UINT16_type
                    cboTagType.SelectedValue = CShort(enTagDataType.UINT16_type)
                End If

                'Read/write coil:
            Case enModCmdNo.Read_Coil
                ' Coils keep only PropValue 1, and BIT is selected. Unlike the register cases, the
                ' tag's type is not assigned here, only through the combo's binding.
                mdvTagType.RowFilter = "PropValue=1"
                cboTagType.SelectedValue = CShort(enTagDataType.BIT_type)

        End Select


    End Sub

    ''' <summary>
    ''' All eight boxes are unlocked first, and each case then locks its own set. A type matched by
    ''' no case leaves every box editable and the swap filter as it was.
    ''' </summary>
    Private Sub cboTagType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTagType.SelectedIndexChanged
        Dim mDataType As enTagDataType

        If mDataTag Is Nothing Then Exit Sub
        ' The guard tests cboRegType's index, not this combo's.
        If cboRegType.SelectedIndex < 0 Then Exit Sub

        'ini readonly:
        txtQty.ReadOnly = False
        txtInMin.ReadOnly = False
        txtInMax.ReadOnly = False
        txtOutMin.ReadOnly = False
        txtOutMax.ReadOnly = False
        txtDecimal.ReadOnly = False
        txtAdjGain.ReadOnly = False
        txtAdjOffset.ReadOnly = False

        mDataType = cboTagType.SelectedValue

        Select Case mDataType

            Case enTagDataType.BIT_type
                ' Quantity is fixed for every matched type except STRING.
                txtQty.ReadOnly = True
                ' cboDataSwap's source is the DataView made in InitData, so this cast needs
                ' InitData to have run. The swap ceiling is 0 for bit, char and string
                ' types, 1 for the 16 and 32 bit types, and 3 for the types in the last numeric
                ' case.
                DirectCast(cboDataSwap.DataSource, DataView).RowFilter = "PropValue <= 0"

                ' For a bit tag, the output range and decimal places stay editable while the input
                ' range, gain and offset are locked.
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
                txtAdjGain.ReadOnly = True
                txtAdjOffset.ReadOnly = True

            Case enTagDataType.INT16_type, enTagDataType.UINT16_type, enTagDataType.BCD16_type
                txtQty.ReadOnly = True
                DirectCast(cboDataSwap.DataSource, DataView).RowFilter = "PropValue <= 1"

            Case enTagDataType.INT8_Type, enTagDataType.UINT8_type, enTagDataType.BCD8_type
                txtQty.ReadOnly = True
                DirectCast(cboDataSwap.DataSource, DataView).RowFilter = "PropValue <= 1"

            Case enTagDataType.INT32_type, enTagDataType.UINT32_type, enTagDataType.FLOAT_type, enTagDataType.BCD32_type
                txtQty.ReadOnly = True
                DirectCast(cboDataSwap.DataSource, DataView).RowFilter = "PropValue <= 3"

            Case enTagDataType.STRING_type
                ' STRING is the only type whose quantity stays editable, and all scaling fields
                ' are locked.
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

    End Sub

    ''' <summary>
    ''' With Nothing, the source is bound to the type, so the controls have a schema but no item.
    ''' Otherwise the controls edit the tag object itself.
    ''' </summary>
    Public Property DataTag() As bcDataTag
        Get
            Return mDataTag
        End Get
        Set(ByVal value As bcDataTag)

            mDataTag = value
            If mDataTag Is Nothing Then
                bscDataTag.DataSource = GetType(bcDataTag)
            Else
                bscDataTag.DataSource = mDataTag
            End If

        End Set
    End Property

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Hiding keeps the form and its bound tag alive, so the caller can read DataTag after the
        ' dialog returns.
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Quantity, station and register address accept only keys that cDaUtil.IsKeyDigitKey allows.
    ''' </summary>
    Private Sub txtStationNo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQty.KeyPress, txtStationNo.KeyPress, txtRegAddr.KeyPress
        If Not (NSSLib.cDaUtil.IsKeyDigitKey(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The range boxes use the real-number key check. txtDecimal, txtAdjGain and txtAdjOffset have
    ''' no key filter here.
    ''' </summary>
    Private Sub txtInMin_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInMin.KeyPress, txtInMax.KeyPress, txtOutMax.KeyPress, txtOutMin.KeyPress
        If Not (NSSLib.cDaUtil.IsKeyRealNumberKey(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub
End Class
