Public Class frmExtras
    Dim msgExtra As String
    Dim mMbcConfig As bpMbcConfig
    Public Function InitData(ByRef xMbcConfig As bpMbcConfig) As Boolean
        mMbcConfig = xMbcConfig

        ' Any nonzero value counts as enabled; setting Checked raises CheckedChanged, which keeps
        ' txtExtra enabled to match.
        If mMbcConfig.SystemConfig.ExtraEnable = 0 Then
            chkEnExtra.Checked = False
        Else
            chkEnExtra.Checked = True
        End If

        txtExtra.Text = mMbcConfig.Extras.Message
    End Function

    Private Sub chkEnExtra_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEnExtra.CheckedChanged
        If chkEnExtra.Checked = True Then
            txtExtra.Enabled = True
        Else
            txtExtra.Enabled = False
        End If
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Stored as 1 or 0 only, so an earlier nonzero such as 2 becomes 1.
        If chkEnExtra.Checked = True Then
            mMbcConfig.SystemConfig.ExtraEnable = 1
        Else
            mMbcConfig.SystemConfig.ExtraEnable = 0
        End If
        mMbcConfig.Extras.Message = txtExtra.Text
        ' Closing a dialog shown with ShowDialog only hides it, so the instance stays alive for the
        ' caller to read or show again; Mono ends the dialog on Close, not on Hide.
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
