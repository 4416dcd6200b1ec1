''' <summary>
''' Answers the modal boxes that a call opens (MsgBox, InputBox, a program's own dialog): a Forms
''' timer, started before the call, closes each modal form with the given DialogResult.
''' Returns the texts of the boxes it answered.
''' </summary>
Public Module ModalAnswer
    Public Function Answering(action As Action, answer As DialogResult) As List(Of String)
        Dim seen As New List(Of String)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In New ArrayList(Application.OpenForms)
                                   If f.Modal AndAlso f.Visible Then
                                       seen.Add(f.Text & ": " & String.Join(" ", AllTexts(f)))
                                       f.DialogResult = answer
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
        End Try
        Return seen
    End Function

    Private Function AllTexts(c As Control) As IEnumerable(Of String)
        Return c.Controls.Cast(Of Control).SelectMany(Function(k) {k.Text}.Concat(AllTexts(k)))
    End Function
End Module
