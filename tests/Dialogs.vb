''' <summary>
''' Runs a click that opens forms (dialogs, message boxes) and hands each form that opens, in order,
''' to the next of the answers, which must close it. Returns the captions of the forms that opened.
''' </summary>
Friend Module Dialogs
    Function Answer(ByVal click As Action, ByVal ParamArray answers() As Action(Of Form)) As List(Of String)
        Dim pending As New Queue(Of Action(Of Form))(answers)
        Dim known As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim captions As New List(Of String)
        Dim failure As Exception = Nothing
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If f.Visible AndAlso known.Add(f) Then
                        captions.Add(f.Text)
                        Try
                            pending.Dequeue()(f)
                        Catch ex As Exception
                            If failure Is Nothing Then failure = ex
                            f.DialogResult = DialogResult.Cancel
                            f.Close()
                        End Try
                    End If
                Next
            End Sub
        timer.Start()
        Try
            click()
        Finally
            timer.Stop()
        End Try
        If failure IsNot Nothing Then Throw New Exception("an answer failed", failure)
        Return captions
    End Function

    ''' <summary>Answers a message box with the given button.</summary>
    Function Reply(ByVal button As DialogResult) As Action(Of Form)
        Return Sub(f) f.DialogResult = button
    End Function
End Module
