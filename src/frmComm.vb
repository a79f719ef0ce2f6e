''' <summary>
''' The connect dialog: a USB serial adapter, a COM port (listed or typed) or a TCP/IP address.
''' </summary>
Public Class frmComm
    ''' <summary>
    ''' Port names of the USB adapters, at the same index as their text in cboUSB.
    ''' </summary>
    Public portList As New List(Of String)

    Private Sub frmComm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        cboUSB.Items.Clear()
        cboComm.Items.Clear()
        portList.Clear()
        For Each xPort As String In IO.Ports.SerialPort.GetPortNames
            If xPort.Contains("USB") OrElse xPort.Contains("ACM") Then
                portList.Add(xPort)
                cboUSB.Items.Add("USB Serial Port (" & IO.Path.GetFileName(xPort) & ")")
            Else
                cboComm.Items.Add(xPort)
            End If
        Next
        If cboUSB.Items.Count > 0 Then cboUSB.SelectedIndex = 0
    End Sub
End Class
