Imports Xunit

''' <summary>
''' A PhysTextBox on a form beside another box, as the programs place their value fields.
''' </summary>
<Collection("dortaRa forms and settings")>
Public Class PhysTextBoxTests

    ''' <summary>
    ''' Builds a form with the PhysTextBox and a plain TextBox 40 pixels lower, then gives focus to
    ''' the inner value box. The other box exists so that focusing it makes the value box lose
    ''' focus, which is how "leaving" is simulated. The form is closed in Finally even when an
    ''' assertion throws.
    ''' </summary>
    Private Shared Sub OnForm(test As Action(Of dortaRa.PhysTextBox, Control))
        Dim frm As New Form
        Dim ptb As New dortaRa.PhysTextBox
        Dim other As New TextBox With {.Top = 40}
        frm.Controls.Add(ptb)
        frm.Controls.Add(other)
        ' WinForms controls take focus only on a visible form, so the form is shown before Focus
        ' is called.
        frm.Show()
        Try
            ptb.txtValue.Focus()
            test(ptb, other)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TypingAValueAndLeavingRaisesValueChanged()
        OnForm(Sub(ptb, other)
                   Dim seen As New List(Of Double)
                   AddHandler ptb.ValueChanged, Sub(s, e) seen.Add(ptb.Value)
                   ' ToString uses the current culture, so the text carries the machine's own
                   ' decimal separator and parses back to 2.5.
                   ptb.txtValue.Text = (2.5).ToString()
                   ' Setting the text alone must not raise ValueChanged; the event is expected
                   ' only once focus moves away.
                   Assert.Empty(seen)
                   other.Focus()
                   Assert.Equal({2.5}, seen)
               End Sub)
    End Sub

    <Fact>
    Public Sub TypedWrongDecimalSeparatorIsReplaced()
        ' Formats 0.1 in the current culture ("0.1" or "0,1") and takes the character after the
        ' zero, which is the decimal separator.
        Dim sep As String = (0.1).ToString().Substring(1, 1)
        OnForm(Sub(ptb, other)
                   ' Types the other separator, e.g. "2.5" on a machine that uses ",", and expects
                   ' the shown text "2,5" and the value 2.5.
                   ptb.txtValue.Text = "2" & If(sep = ".", ",", ".") & "5"
                   Assert.Equal("2" & sep & "5", ptb.TextValue)
                   Assert.Equal(2.5, ptb.Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub EnterRaisesValueChangedOnceAndLeavingDoesNotRepeatIt()
        OnForm(Sub(ptb, other)
                   Dim count As Integer = 0
                   AddHandler ptb.ValueChanged, Sub(s, e) count += 1
                   ptb.txtValue.Text = "7"
                   ' Calls the private KeyDown handler by reflection with an Enter key, so the
                   ' handler's name must stay "txtValue_KeyDown".
                   ptb.GetType().GetMethod("txtValue_KeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ptb, {ptb.txtValue, New KeyEventArgs(Keys.Enter)})
                   Assert.Equal(1, count)
                   ' After Enter has reported the value, leaving the box with the same value must
                   ' not report it a second time.
                   other.Focus()
                   Assert.Equal(1, count)
               End Sub)
    End Sub

    <Fact>
    Public Sub ValueBeyondTheDecimalRangeReadsBackAsShown()
        OnForm(Sub(ptb, other)
                   ' 1.0E+30 is larger than the largest Decimal (about 7.9E+28), and the value
                   ' must still read back unchanged.
                   ptb.Value = 1.0E+30
                   Assert.Equal(1.0E+30, ptb.Value)
               End Sub)
    End Sub
End Class
