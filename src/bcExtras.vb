''' <summary>
''' Wraps the single Extras row.
''' </summary>
Public Class bcExtras
    Inherits NSSLib.cNStepEntity

#Region "標準宣告"
    ''' <summary>
    ''' There is no DataRow constructor here, so the inherited SourceRow must be set before Message
    ''' is read or written.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Property Message() As String
        Get
            ' A null column reads as an empty string.
            If mdrSource.IsNull("Message") Then
                Return ""
            Else
                Return mdrSource("Message")
            End If
        End Get
        Set(ByVal value As String)
            mdrSource("Message") = value
        End Set
    End Property
#End Region
End Class
