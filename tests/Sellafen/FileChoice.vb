''' <summary>
''' Chooses a file in a file dialog whose accept opens a further box (a SaveFileDialog asks
''' "overwrite?" when an existing file is chosen): as ModalAnswer does with a file name, but the
''' accept button is clicked after the timer's tick, so that the timer is free to accept that box.
''' </summary>
Public Module FileChoice
    Public Sub Choosing(fileName As String, action As Action)
        Dim typed As Boolean = False
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In New ArrayList(Application.OpenForms)
                                   If Not (f.Modal AndAlso f.Visible) Then Continue For
                                   If f.GetType().Name <> "DialogForm" Then
                                       f.DialogResult = DialogResult.OK
                                   ElseIf Not typed Then
                                       typed = True
                                       For Each c As ComboBox In f.Controls.OfType(Of ComboBox)()
                                           c.Text = fileName
                                       Next
                                       f.BeginInvoke(New Action(AddressOf CType(f.AcceptButton, Button).PerformClick))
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
