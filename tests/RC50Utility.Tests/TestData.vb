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
