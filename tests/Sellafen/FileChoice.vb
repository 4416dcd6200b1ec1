''' <summary>
''' Answers a file dialog that a call opens: a Forms timer, started before the call, types the file
''' name into the name box of Mono's dialog form and clicks its accept button. A box the dialog
''' opens in turn (overwrite?) is accepted; a dialog still open after that is cancelled, so a test
''' never hangs on it.
''' </summary>
Public Module FileChoice
    Public Sub Choosing(fileName As String, action As Action)
        Dim ticks As Integer = 0
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In New ArrayList(Application.OpenForms)
                                   If f.InvokeRequired OrElse Not (f.Modal AndAlso f.Visible) Then Continue For
                                   Dim box As ComboBox = NameBox(f)
                                   If box Is Nothing Then
                                       f.DialogResult = DialogResult.OK
                                       Return
                                   End If
                                   ticks += 1
                                   If ticks = 1 Then
                                       box.Text = fileName
                                       ' clicked later, so that a box the click opens finds this timer free
                                       f.BeginInvoke(New Action(AddressOf f.AcceptButton.PerformClick))
                                   ElseIf ticks > 20 Then
                                       f.DialogResult = DialogResult.Cancel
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

    Private Function NameBox(c As Control) As ComboBox
        For Each k As Control In c.Controls
            If k.GetType() Is GetType(ComboBox) AndAlso CType(k, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then Return CType(k, ComboBox)
            Dim found As ComboBox = NameBox(k)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function
End Module
