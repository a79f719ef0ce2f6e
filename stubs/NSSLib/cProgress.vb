' Stand-in for NSSLib's cProgress: reports the progress of a long run through events.
Public Class cProgress
    Public Title As String = ""
    Public TotalValue As Integer

    Public Event OnTotalChange()
    Public Event ProgressChange(ByVal rValue As Integer, ByVal rDescription As String)

    Public Sub SetTotalValue(ByVal xTotal As Integer)
        TotalValue = xTotal
        RaiseEvent OnTotalChange()
    End Sub

    Public Sub RaiseProgressChange(ByVal xValue As Integer, ByVal xDescription As String)
        RaiseEvent ProgressChange(xValue, xDescription)
    End Sub
End Class
