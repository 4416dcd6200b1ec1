' A user control that puts a caption label, a numeric text box and a unit label side by side and
' exposes the box's text as a Double. Typing swaps the wrong decimal separator for the current
' culture's one and strips CR/LF pairs while keeping the caret in place. Any edit sets a flag, and
' the Validated handler turns that flag into a single ValueChanged event. Pressing Enter runs the
' same handler, so the event can fire without focus leaving the box. Each key press tints the
' text, and validation restores the normal color.
Imports System.ComponentModel

Public Class PhysTextBox
    ''' <summary>
    ''' Decimal separator of the current culture, found at construction from how 0.1 is formatted.
    ''' </summary>
    Private sDezimalTrenner As Char
    Private sWrongDezimalTrenner As Char
    ''' <summary>
    ''' Set on every text change and cleared once ValueChanged is raised, so the event fires once
    ''' per edit rather than once per keystroke.
    ''' </summary>
    Private bValueHasChanged As Boolean = False
    'ValueChangedEvent
    Event ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        ' Dezimaltrenner ermitteln
        sDezimalTrenner = (0.1).ToString().Chars(1)
        ' der andere Trenner ist dann ein falscher ...
        If sDezimalTrenner = "." Then sWrongDezimalTrenner = ","
        If sDezimalTrenner = "," Then sWrongDezimalTrenner = "."
    End Sub

#Region "Eigenschaften"
    <CategoryAttribute("PhysTextBox")> _
    Property TextBorderStyle() As BorderStyle
        Get
            Return txtValue.BorderStyle
        End Get
        Set(ByVal NewVal As BorderStyle)
            txtValue.BorderStyle = NewVal
        End Set
    End Property

    <CategoryAttribute("PhysTextBox")> _
    Property Value() As Double
        Get
            Dim d As Double
            Try
                ' CDec parses with the current culture. On overflow, Double.TryParse is tried and
                ' leaves d at 0 if it fails. Any other failure, such as empty or non-numeric text,
                ' yields 0.
                Return Convert.ToDouble(CDec(txtValue.Text))
            Catch ex As OverflowException
                ' A number beyond the Decimal range is read as Double.
                Double.TryParse(txtValue.Text, d)
                Return d
            Catch
                Return 0
            End Try
        End Get
        Set(ByVal NewVal As Double)
            Dim sFormat As String = ""
            ' Values above 10000 are shown in scientific notation, so 123456 becomes "1.2346E+05".
            ' Smaller values, including large negatives, use the general format.
            If NewVal > 10000 Then sFormat = "0.0###E+00"
            txtValue.Text = NewVal.ToString(sFormat)
        End Set
    End Property

    ''' <summary>
    ''' Shadows means only the text box is switched on or off; the labels keep their state.
    ''' </summary>
    Public Shadows Property Enabled() As Boolean
        Get
            Return txtValue.Enabled
        End Get
        Set(ByVal NewVal As Boolean)
            txtValue.Enabled = NewVal
        End Set
    End Property

    <CategoryAttribute("PhysTextBox")> _
    <LocalizableAttribute(True)> _
    <EditorAttribute("System.ComponentModel.Design.MultilineStringEditor, System.Design, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", _
                     GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property ToolTipText() As String
        Get
            Return ToolTip1.GetToolTip(txtValue)
        End Get
        Set(ByVal NewVal As String)
            ' The same tip is set on all three children so that hovering any part shows it. The
            ' getter reads only the box's tip.
            ToolTip1.SetToolTip(txtValue, NewVal)
            ToolTip1.SetToolTip(lblLabel, NewVal)
            ToolTip1.SetToolTip(lblUnit, NewVal)
        End Set
    End Property

    <CategoryAttribute("PhysTextBox")> _
    Public Property TextValue() As String
        Get
            Return txtValue.Text
        End Get
        Set(ByVal NewVal As String)
            txtValue.Text = NewVal
        End Set
    End Property

    <CategoryAttribute("PhysTextBox")> _
    <LocalizableAttribute(True)> _
    Public Property TextLabel() As String
        Get
            Return lblLabel.Text
        End Get
        Set(ByVal NewVal As String)
            lblLabel.Text = NewVal
        End Set
    End Property

    <CategoryAttribute("PhysTextBox")> _
    Public Property TextUnit() As String
        Get
            Return lblUnit.Text
        End Get
        Set(ByVal NewVal As String)
            lblUnit.Text = NewVal
        End Set
    End Property

    <CategoryAttribute("PhysTextBox")> _
    Public Property TextWidth() As Integer
        Get
            Return txtValue.Width
        End Get
        Set(ByVal NewVal As Integer)
            txtValue.Width = NewVal
            ' The layout is redone here because resizing a child does not raise this control's own
            ' Resize.
            PhysTextBox_Resize(Me, Nothing)
        End Set
    End Property

    <CategoryAttribute("PhysTextBox")> _
    Public Property UnitWidth() As Integer
        Get
            Return lblUnit.Width
        End Get
        Set(ByVal NewVal As Integer)
            lblUnit.Width = NewVal
            PhysTextBox_Resize(Me, Nothing)
        End Set
    End Property
#End Region

    'Größenänderung
    Private Sub PhysTextBox_Resize(ByVal sender As Object, _
                                   ByVal e As System.EventArgs) _
                                   Handles Me.Resize
        ' The unit label is anchored to the right edge, the box sits just left of it, and the
        ' caption takes the rest. For example, a width of 300 with a 40-wide unit and a 100-wide
        ' box puts the unit at 260 and the box at 160.
        lblUnit.Left = Me.Width - lblUnit.Width
        txtValue.Left = lblUnit.Left - txtValue.Width
        lblLabel.Width = txtValue.Left - lblLabel.Left
        lblUnit.Top = (Me.Height - lblUnit.Height) / 2
        txtValue.Top = (Me.Height - txtValue.Height) / 2
        lblLabel.Top = (Me.Height - lblLabel.Height) / 2
    End Sub

    ' Text in Value
    Private Sub txtValue_TextChanged(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) _
                                        Handles txtValue.TextChanged
        ' The selection is saved because assigning Text resets it.
        Dim iStart As Integer = txtValue.SelectionStart
        Dim iLength As Integer = txtValue.SelectionLength
        If txtValue.Text.Contains(sWrongDezimalTrenner) Then
            ' Assigning Text re-enters this handler; the nested call finds nothing left to
            ' replace.
            txtValue.Text = txtValue.Text.Replace(sWrongDezimalTrenner, sDezimalTrenner)
        End If
        If txtValue.Text.Contains(vbCrLf) Then
            ' The caret moves left two places for each CR/LF before it. Caret 5 in "12\r\n34"
            ' becomes 3.
            iStart = txtValue.Text.Substring(0, iStart).Replace(vbCrLf, "").Length
            txtValue.Text = txtValue.Text.Replace(vbCrLf, "")
        End If
        txtValue.SelectionStart = iStart
        txtValue.SelectionLength = iLength
        bValueHasChanged = True
    End Sub

    Private Sub txtValue_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValue.Validated
        'alle \n entfernen
        txtValue.Text = txtValue.Text.Replace(vbCrLf, "").Replace(vbLf, "").Replace(vbCr, "")
        ' Lone LF and CR characters, which TextChanged leaves in place, are gone at this point
        ' too.
        If bValueHasChanged = True Then
            RaiseEvent ValueChanged(sender, e)
            bValueHasChanged = False
        End If
        txtValue.ForeColor = SystemColors.WindowText
        ' Selecting all of the text lets the next input replace it.
        txtValue.SelectionStart = 0
        txtValue.SelectionLength = txtValue.Text.Length
    End Sub

    'Feldmarkierung automatisch einfügen ...
    Private Sub FieldSelcted(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.Click, txtValue.GotFocus
        ' Select entire text when control is entered.
        txtValue.SelectAll()
    End Sub

    'Colorblamm für Editierhinweis
    Private Sub txtValue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyDown
        ' Every key, including navigation keys, marks the text as unconfirmed until validation
        ' resets the color.
        txtValue.ForeColor = SystemColors.MenuHighlight
        If e.KeyCode = Keys.Enter Then
            ' Here ValueChanged subscribers receive Nothing as e. SuppressKeyPress keeps the Enter
            ' key from reaching the box.
            txtValue_Validated(sender, Nothing)
            e.SuppressKeyPress = True
        End If
    End Sub

End Class
