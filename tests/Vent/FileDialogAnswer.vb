''' <summary>
''' Answers the file dialog that a call opens (Mono's Open/SaveFileDialog is a modal form): a Forms
''' timer, started before the call, types the file name into the dialog and clicks its accept button.
''' </summary>
Public Module FileDialogAnswer
    Public Sub Answering(fileName As String, action As Action)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In New ArrayList(Application.OpenForms)
                                   If f.Modal AndAlso f.Visible AndAlso f.AcceptButton IsNot Nothing Then
                                       t.Stop()
                                       For Each c As Control In f.Controls
                                           If TypeOf c Is ComboBox Then c.Text = fileName
                                       Next
                                       f.AcceptButton.PerformClick()
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
        End Try
    End Sub
End Module
