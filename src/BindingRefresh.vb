''' <summary>
''' What .NET's BindingSource does for its current item and Mono's does not: after a binding of
''' one of the form's controls wrote to the source's item, every bound control is read again from
''' it, so they show what the item's setters changed.
''' </summary>
Module BindingRefresh
    Public Sub ResetAfterEachWrite(ByVal xForm As Form, ByVal xSource As BindingSource)
        ' Mono's Binding drops the designer's formattingEnabled, and with it BindingComplete.
        For Each xControl As Control In xForm.Controls
            For Each xBinding As Binding In xControl.DataBindings
                xBinding.FormattingEnabled = True
                AddHandler xBinding.BindingComplete,
                    Sub(sender As Object, e As BindingCompleteEventArgs)
                        If e.BindingCompleteState = BindingCompleteState.Success AndAlso e.BindingCompleteContext = BindingCompleteContext.DataSourceUpdate Then
                            xSource.ResetBindings(False)
                        End If
                    End Sub
            Next
        Next
    End Sub
End Module
