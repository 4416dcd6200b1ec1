Imports System.Reflection

''' <summary>
''' Drives frmBEVent as a user does: types into its value boxes and leaves them, calls its private
''' handlers, answers its message boxes and file dialogs.
''' </summary>
Public Module BEVentDriver
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>Types a value into a PhysTextBox and leaves it (its inner box is validated).</summary>
    Public Sub TypeValue(box As dortaRa.PhysTextBox, value As Double)
        box.Value = value
        Dim inner As TextBox = box.Controls.OfType(Of TextBox)().First()
        GetType(Control).GetMethod("OnValidated", Hidden).Invoke(inner, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Types a small elevator: leg 0.2 x 0.15 m and 10 m high, buckets 0.15 x 0.1 m spaced 0.15 m,
    ''' burst pressure pm (KSt and Pmax stay as the demo locks them).
    ''' </summary>
    Public Sub TypeSmallElevator(f As BEVent.frmBEVent, Optional pm As Double = 0.3)
        TypeValue(f.ptbLA, 0.2) : TypeValue(f.ptbLB, 0.15) : TypeValue(f.ptbLH, 10)
        TypeValue(f.ptbBA, 0.15) : TypeValue(f.ptbBB, 0.1) : TypeValue(f.ptbBS, 0.15)
        TypeValue(f.ptbPberst, pm)
    End Sub

    Public Sub CallHandler(f As Form, name As String)
        f.GetType().GetMethod(name, Hidden).Invoke(f, {f, EventArgs.Empty})
    End Sub

    ''' <summary>Clicks Calculate; returns the texts of the message boxes it showed (answered OK).</summary>
    Public Function Calculate(f As BEVent.frmBEVent) As List(Of String)
        f.btnCalc.Focus()
        Return MessagesOf(Sub() f.btnCalc.PerformClick())
    End Function

    ''' <summary>Runs the action and answers the file dialog it opens with the given file name.</summary>
    Public Function AnsweringFile(action As Action, fileName As String) As List(Of String)
        Return ModalAnswer.Answering(action, DialogResult.Yes, fileName)
    End Function

    ''' <summary>Runs the action, answers its message boxes and returns their texts.</summary>
    Public Function MessagesOf(action As Action, Optional answer As DialogResult = DialogResult.OK) As List(Of String)
        Return ModalAnswer.Answering(action, answer)
    End Function

    Public Function TempFile(name As String) As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(folder)
        Return IO.Path.Combine(folder, name)
    End Function

    Public ReadOnly Property ReportFile As String
        Get
            Return IO.Path.Combine(FileIO.SpecialDirectories.Temp, "BeVentReportTMP.html")
        End Get
    End Property
End Module
