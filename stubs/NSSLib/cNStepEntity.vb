' Stand-in for NSSLib's cNStepEntity: a typed wrapper over one DataRow.
Public Class cNStepEntity
    Protected mdrSource As DataRow

    ''' <summary>
    ''' What a null date column reads as.
    ''' </summary>
    Public Shared ReadOnly Property DefaultDate As Date
        Get
            Return cDaUtil.DefaultDate
        End Get
    End Property

    Public Property SourceRow As DataRow
        Get
            Return mdrSource
        End Get
        Set(value As DataRow)
            mdrSource = value
        End Set
    End Property

    Public ReadOnly Property MyTable As DataTable
        Get
            Return mdrSource.Table
        End Get
    End Property

    Default Public Property Item(ByVal xName As String) As Object
        Get
            Return mdrSource(xName)
        End Get
        Set(value As Object)
            mdrSource(xName) = value
        End Set
    End Property

    ''' <summary>
    ''' Writes a column of the row without going through the typed property and its event.
    ''' </summary>
    Public WriteOnly Property Setting(ByVal xName As String) As Object
        Set(value As Object)
            mdrSource(xName) = value
        End Set
    End Property
End Class
