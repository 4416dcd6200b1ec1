''' <summary>
''' Range checks with error bookkeeping: melnedorErrorManager.IsRangeOK compares a value against one
''' or two bounds given as operator strings, and melnedorError holds one failed check. A failure
''' sets ErrorFlag, clears LastCalkOk and stores the error as LastError with its text in
''' Description, and with EnableList set a copy is also appended to Errors. Method and Pred are
''' sticky: omitting them reuses the last stored values, and passing them replaces those. Clear
''' resets everything and marks the calculation OK. Until then LastCalkOk is False, the Boolean
''' default.
''' </summary>
Public Class melnedorError
    Public Property Predmax As Double
    Public Property Method As String
    Public Property Description As String
End Class

Public Class melnedorErrorManager
    Public Property EnableList As Boolean
    Private mLastCalcOk As Boolean
    Property LastCalkOk As Boolean
        Get
            Return mLastCalcOk
        End Get
        Set(value As Boolean)
            mLastCalcOk = value
        End Set
    End Property
    Private mLastCalcError As melnedorError
    ReadOnly Property LastError As melnedorError
        Get
            Return mLastCalcError
        End Get
    End Property
    ''' <summary>
    ''' Filled only while EnableList is True. The setter can swap in another list, which Clear then
    ''' empties.
    ''' </summary>
    Private mErrors As New List(Of melnedorError)

    Property Errors As List(Of melnedorError)
        Get
            Return mErrors
        End Get
        Set(value As List(Of melnedorError))
            mErrors = value
        End Set
    End Property

    Private mError As Boolean
    Property ErrorFlag As Boolean
        Get
            Return mError
        End Get
        Set(value As Boolean)
            mError = value
        End Set
    End Property

    Private lastPred As Double

    Property Pred As Double
        Get
            Return lastPred
        End Get
        Set(value As Double)
            lastPred = value
        End Set
    End Property
    Private mMethod As String

    Property Method As String
        Get
            Return mMethod
        End Get
        Set(value As String)
            mMethod = value
        End Set
    End Property

    Private lastDescription As String
    Property Description As String
        Get
            Return lastDescription
        End Get
        Set(value As String)
            lastDescription = value
        End Set
    End Property
    Public Sub Clear()
        mError = False
        Errors.Clear()
        lastDescription = ""
        lastPred = 0.0
        mLastCalcError = Nothing
        mLastCalcOk = True
    End Sub
    ''' <summary>
    ''' sO1 and sO2 are joined into one operator, and a two-part operator tests v1 op v2 and v2 op
    ''' v3. IsRangeOK(0, "&lt;", 5, "&lt;=", 10) builds "&lt;&lt;=" and passes as 0&lt;5 and
    ''' 5&lt;=10. An operator string not listed leaves the result True.
    ''' </summary>
    Function IsRangeOK(v1 As Double, sO1 As String, v2 As Double, Optional sO2 As String = "", Optional v3 As Double = 0.0, Optional sDes As String = "", Optional Pred As Double = 0.0, Optional sMethod As String = Nothing) As Boolean
        Dim tmp As Boolean
        Dim o As String = sO1 & sO2
        ' An empty method name also counts as omitted, since VB treats an empty string as equal to
        ' Nothing.
        If sMethod = Nothing Then
            sMethod = mMethod
        Else
            mMethod = sMethod
        End If
        ' A Pred of 0 means omitted, so 0 itself is never stored.
        If Pred = 0 Then
            Pred = lastPred
        Else
            lastPred = Pred
        End If
        tmp = True
        Select Case o
            Case "="
                tmp = ((v1 = v2))
            Case "<>"
                tmp = ((v1 <> v2))
            Case "<"
                tmp = ((v1 < v2))

            Case ">"
                tmp = ((v1 > v2))
            Case "<="
                tmp = ((v1 <= v2))
            Case ">="
                tmp = ((v1 >= v2))
            Case "<<"
                tmp = ((v1 < v2) And (v2 < v3))
            Case "<=<"
                tmp = ((v1 <= v2) And (v2 < v3))
            Case "<<="
                tmp = ((v1 < v2) And (v2 <= v3))
            Case "<=<="
                tmp = ((v1 <= v2) And (v2 <= v3))
            Case ">>"
                tmp = ((v1 > v2) And (v2 > v3))
            Case ">=>"
                tmp = ((v1 >= v2) And (v2 > v3))
            Case ">>="
                tmp = ((v1 > v2) And (v2 >= v3))
            Case ">=>="
                tmp = ((v1 >= v2) And (v2 >= v3))
        End Select
        If Not tmp Then
            ' Two separate objects, so stripping the <sub> tags from the list entry leaves
            ' LastError and Description with the original text.
            Dim err1 As New melnedorError() With {.Predmax = Pred, .Method = sMethod, .Description = sDes}
            Dim err2 As New melnedorError() With {.Predmax = Pred, .Method = sMethod, .Description = sDes}


            If EnableList Then
                err2.Description = sDes.Replace("<sub>", "").Replace("</sub>", "")
                mErrors.Add(err2)
            End If
            ErrorFlag = True
            mLastCalcOk = False
            mLastCalcError = err1
            lastDescription = err1.Description

        End If
        Return tmp
    End Function
End Class
