Imports System.Reflection

''' <summary>
''' Answers the modal boxes that a call opens (MsgBox, InputBox, a program's own dialog, Mono's file
''' dialogs): a Forms timer, started before the call, closes each modal form with the given
''' DialogResult; a file dialog gets fileName typed into its name box and is accepted.
''' Returns the texts of the boxes it answered: the title, ": ", and the message of a message box
''' (Mono's box draws it itself, so it is read from its field) or the texts of the box's controls.
''' </summary>
Public Module ModalAnswer
    Public Function Answering(action As Action, answer As DialogResult, Optional fileName As String = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In New ArrayList(Application.OpenForms)
                                   If Not (f.Modal AndAlso f.Visible) Then Continue For
                                   If fileName IsNot Nothing AndAlso f.GetType().Name = "DialogForm" Then
                                       For Each c As ComboBox In f.Controls.OfType(Of ComboBox)()
                                           c.Text = fileName
                                       Next
                                       CType(f.AcceptButton, Button).PerformClick()
                                   Else
                                       Dim message As Object = MessageOf(f)
                                       seen.Add(f.Text & ": " & If(message, String.Join(" ", AllTexts(f))).ToString())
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

    ''' <summary>The message of Mono's message box (drawn by the box itself), Nothing for another form.</summary>
    Friend Function MessageOf(f As Form) As Object
        Return f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(f)
    End Function

    Friend Function AllTexts(c As Control) As IEnumerable(Of String)
        Return c.Controls.Cast(Of Control).SelectMany(Function(k) {k.Text}.Concat(AllTexts(k)))
    End Function
End Module
