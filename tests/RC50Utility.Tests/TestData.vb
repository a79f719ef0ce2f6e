''' <summary>
''' The application database and the prototype config that the build puts beside the tests, opened
''' as the program's start opens them.
''' </summary>
Module TestData
    Public ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory

    Public Function NewMbc() As bpMbc
        Dim xMbc As New bpMbc
        Assert.True(xMbc.InitData(New NSSLib.cDaConn(NSSLib.DataProviderType.OLEDB, "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & IO.Path.Combine(Folder, "RC50Utility.db") & ";Persist Security Info=False", 1000)), xMbc.ErrMessage)
        Return xMbc
    End Function

    ''' <summary>
    ''' A copy of model.rcc in the temp folder, so that a test may save into it.
    ''' </summary>
    Public Function CopyOfModel() As String
        Dim xPath As String = IO.Path.Combine(IO.Path.GetTempPath, Guid.NewGuid.ToString & ".rcc")
        IO.File.Copy(IO.Path.Combine(Folder, "model.rcc"), xPath)
        Return xPath
    End Function

    Public Function OpenConfig(ByVal xMbc As bpMbc, ByVal xPath As String) As bpMbcConfig
        Dim xConfig As bpMbcConfig = xMbc.CreateMbcConfig
        Assert.True(xConfig.Open(xPath), xConfig.ErrMessage)
        Return xConfig
    End Function
End Module

''' <summary>
''' Runs xAction on the first open form of type T (and, with xWhich, of that kind) once it shows,
''' as a user answering a dialog that the program opens with ShowDialog.
''' </summary>
Module Dialogs
    Public Sub WhenShown(Of T As System.Windows.Forms.Form)(ByVal xAction As Action(Of T), Optional ByVal xWhich As Func(Of T, Boolean) = Nothing)
        Dim xTimer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler xTimer.Tick, Sub()
                                    For Each xForm As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms
                                        If TypeOf xForm Is T AndAlso xForm.Visible AndAlso (xWhich Is Nothing OrElse xWhich(DirectCast(xForm, T))) Then
                                            xTimer.Stop()
                                            xAction(DirectCast(xForm, T))
                                            Exit For
                                        End If
                                    Next
                                End Sub
        xTimer.Start()
    End Sub

    ''' <summary>
    ''' Answers the next message box with OK and hands its text, read from Mono's message box form,
    ''' to xAction.
    ''' </summary>
    Public Sub WhenMessage(ByVal xAction As Action(Of String))
        WhenShown(Of System.Windows.Forms.Form)(Sub(f)
                                                    xAction(CStr(f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                                                    f.DialogResult = System.Windows.Forms.DialogResult.OK
                                                End Sub, Function(f) f.GetType.Name = "MessageBoxForm")
    End Sub

    ''' <summary>
    ''' Lets the forms' timers run until xDone holds, for at most xSeconds.
    ''' </summary>
    Public Sub Pump(ByVal xDone As Func(Of Boolean), Optional ByVal xSeconds As Double = 5)
        Dim xUntil As Date = Now.AddSeconds(xSeconds)
        Do Until xDone() OrElse Now > xUntil
            System.Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' The main window on a copy of the prototype, shown as File > New shows it, on its Tags tab.
    ''' </summary>
    Public Function NewWindow(ByVal xMbc As bpMbc) As frmRC50Config
        Dim xForm As New frmRC50Config
        Assert.True(xForm.InitData(xMbc), xForm.ErrMessage)
        xForm.MbcConfig = OpenConfig(xMbc, CopyOfModel())
        xForm.Show()
        xForm.tb.SelectedIndex = 2
        Return xForm
    End Function
End Module
