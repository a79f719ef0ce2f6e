' Stand-in for NSSLib's cDaUtil: key filters and row helpers used by the forms.
Public Class cDaUtil
    Public Shared ReadOnly DefaultDate As Date = New Date(2000, 1, 1)

    ''' <summary>
    ''' Digits and Backspace pass.
    ''' </summary>
    Public Shared Function IsKeyDigitKey(ByVal xKey As Char) As Boolean
        Return Char.IsDigit(xKey) OrElse xKey = ControlChars.Back
    End Function

    ''' <summary>
    ''' Digit keys, the decimal point and the minus sign pass.
    ''' </summary>
    Public Shared Function IsKeyRealNumberKey(ByVal xKey As Char) As Boolean
        Return IsKeyDigitKey(xKey) OrElse xKey = "."c OrElse xKey = "-"c
    End Function

    ''' <summary>
    ''' Copies every column whose name both rows have.
    ''' </summary>
    Public Shared Sub CopySameFieldName(ByVal xFromRow As DataRow, ByVal xToRow As DataRow)
        For Each dc As DataColumn In xFromRow.Table.Columns
            If xToRow.Table.Columns.Contains(dc.ColumnName) Then
                xToRow(dc.ColumnName) = xFromRow(dc)
            End If
        Next
    End Sub

    Public Shared Function GetDataValue(ByVal xValue As Object, ByVal xDefault As Object) As Object
        If xValue Is Nothing OrElse IsDBNull(xValue) Then Return xDefault
        Return xValue
    End Function
End Class
