' Stand-in for NSSLib's cNStepBase, the maker's base of business classes: it only holds the last error message.
Public Class cNStepBase
    Protected mErrMessage As String = ""

    Public ReadOnly Property ErrMessage As String
        Get
            Return mErrMessage
        End Get
    End Property
End Class
