''' <summary>
''' Answers the modal boxes a call opens one after another: the n-th box gets the n-th answer (the last
''' answer repeats). A box answered OK that has an AcceptButton (Mono's file dialogs) is accepted by
''' clicking it, so the dialog takes the file name it shows. Returns the message of each message box
''' (Mono draws it, it is no control), or the title and texts of a dialog.
''' </summary>
Public Module ModalAnswersInTurn
    Public Function AnsweringInTurn(action As Action, ParamArray answers As DialogResult()) As List(Of String)
        Dim seen As New List(Of String)
        Dim given As New Dictionary(Of Form, DialogResult)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In New ArrayList(Application.OpenForms)
                                   If Not (f.Modal AndAlso f.Visible) Then Continue For
                                   Dim message = ModalAnswer.MessageOf(f)
                                   If Not given.ContainsKey(f) Then
                                       given(f) = answers(Math.Min(seen.Count, answers.Length - 1))
                                       seen.Add(If(CStr(message), f.Text & ": " & String.Join(" ", ModalAnswer.AllTexts(f))))
                                   End If
                                   If given(f) = DialogResult.OK AndAlso message Is Nothing AndAlso f.AcceptButton IsNot Nothing Then
                                       CType(f.AcceptButton, Button).PerformClick()
                                   Else
                                       f.DialogResult = given(f)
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
End Module
