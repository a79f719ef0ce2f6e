Namespace My
    ''' <summary>
    ''' The start: opens the application database beside the exe into the shared bpMbc, then shows
    ''' frmRC50Config. The program ends when its last window closes.
    ''' </summary>
    Partial Friend Class MyApplication
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.EnableVisualStyles = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterAllFormsClose
        End Sub

        Public ReadOnly Property MbcApp As bpMbc
            Get
                Return bpMbc.MbcApp
            End Get
        End Property

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.RC50Utility.My.Forms.frmRC50Config
        End Sub

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Global.Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            bpMbc.MbcApp = New bpMbc
            If Not bpMbc.MbcApp.InitData(New NSSLib.cDaConn(NSSLib.DataProviderType.OLEDB, "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & IO.Path.Combine(Info.DirectoryPath, "RC50Utility.db") & ";Persist Security Info=False", 1000)) Then
                MsgBox(bpMbc.MbcApp.ErrMessage)
                e.Cancel = True
            End If
        End Sub
    End Class
End Namespace
