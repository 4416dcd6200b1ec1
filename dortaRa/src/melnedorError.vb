''' <summary>
''' Contains all spezial handled errors and will be automatically added to the ResultErrorList.
''' </summary>
''' <remarks></remarks>
Public Class melnedorErrorManager
    ''' <summary>
    ''' When True, failed checks are also appended to Errors; otherwise only the last-error state is
    ''' updated.
    ''' </summary>
    Property EnableList As Boolean

    Private mLastCalcOk As Boolean
    Private mLastCalcError As melnedorError

    Private mErrors As New List(Of melnedorError)
    Private mError As Boolean

    ''' <summary>
    ''' Pred and Method values are sticky: IsRangeOK falls back to them whenever a caller leaves its
    ''' own argument empty.
    ''' </summary>
    Private lastPred As Double
    Private mMethod As String
    Private lastDescription As String

    ''' <summary>
    ''' Reads False until Clear runs, since the Boolean field starts False.
    ''' </summary>
    Public Property LastCalkOk As Boolean
        Get
            Return mLastCalcOk
        End Get
        Set(ByVal value As Boolean)
            mLastCalcOk = value
        End Set
    End Property

    Public ReadOnly Property LastError As melnedorError
        Get
            Return mLastCalcError
        End Get
    End Property

    Public Property Errors As List(Of melnedorError)
        Get
            Return mErrors
        End Get
        Set(ByVal value As List(Of melnedorError))
            mErrors = value
        End Set
    End Property

    Public Property ErrorFlag As Boolean
        Get
            Return mError
        End Get
        Set(ByVal value As Boolean)
            mError = value
        End Set
    End Property

    Public Property Pred As Double
        Get
            Return lastPred
        End Get
        Set(ByVal value As Double)
            lastPred = value
        End Set
    End Property


    Public Property Method As String
        Get
            Return mMethod
        End Get
        Set(ByVal value As String)
            mMethod = value
        End Set
    End Property

    Public Property Description As String
        Get
            Return lastDescription
        End Get
        Set(ByVal value As String)
            lastDescription = value
        End Set
    End Property

    ''' <summary>
    ''' Resets per-run results but keeps Method and EnableList, so the next check still inherits the
    ''' last method name.
    ''' </summary>
    Public Sub Clear()
        mError = False
        Errors.Clear()
        lastDescription = ""
        lastPred = 0
        mLastCalcError = Nothing
        mLastCalcOk = True
    End Sub

    ''' <summary>
    ''' The operator is sO1 joined with sO2; single forms compare v1 with v2, chained forms test v1
    ''' op v2 and v2 op v3, e.g. "&lt;=" &amp; "&lt;" with 0, 5, 10 checks 0&lt;=5 and 5&lt;10,
    ''' giving True. An unknown operator leaves erg True and records nothing.
    ''' </summary>
    Function IsRangeOK(ByVal v1 As Double, ByVal sO1 As String, _
                         ByVal v2 As Double, Optional ByVal sO2 As String = "", _
                        Optional ByVal v3 As Double = 0, Optional ByVal sDes As String = "", _
        Optional ByVal Pred As Double = Nothing, Optional ByVal sMethod As String = Nothing) As Boolean

        Dim oErr As melnedorError
        Dim sOper As String = sO1 & sO2

        ' In VB a string compared with Nothing also matches "", so an empty method name reuses the
        ' stored one.
        If sMethod = Nothing Then sMethod = mMethod Else mMethod = sMethod
        ' The Double default Nothing is 0, so a real Pred of 0 cannot be passed and the stored
        ' value is used instead.
        If Pred = 0 Then Pred = lastPred Else lastPred = Pred

        Dim erg As Boolean = True


        Select Case sOper
            Case "="
                erg = v1 = v2
            Case "<>"
                erg = v1 <> v2
            Case "<"
                erg = v1 < v2
            Case ">"
                erg = v1 > v2
            Case "<="
                erg = v1 <= v2
            Case ">="
                erg = v1 >= v2
            Case "<<"
                erg = v1 < v2 And v2 < v3
            Case "<=<"
                erg = v1 <= v2 And v2 < v3
            Case "<<="
                erg = v1 < v2 And v2 <= v3
            Case "<=<="
                erg = v1 <= v2 And v2 <= v3
            Case ">>"
                erg = v1 > v2 And v2 > v3
            Case ">=>"
                erg = v1 >= v2 And v2 > v3
            Case ">>="
                erg = v1 > v2 And v2 >= v3
            Case ">=>="
                erg = v1 >= v2 And v2 >= v3
        End Select

        ' Each failure replaces LastError and Description, and ErrorFlag and LastCalkOk keep their
        ' failed state until Clear or a setter resets them.
        If erg = False Then
            oErr = New melnedorError
            oErr.Predmax = Pred
            oErr.Method = sMethod
            oErr.Description = sDes
            If EnableList = True Then mErrors.Add(oErr)
            ErrorFlag = True  'Alt
            mLastCalcOk = False
            mLastCalcError = oErr
            lastDescription = oErr.Description
        End If

        Return erg
    End Function
End Class

''' <summary>
''' Contains all spezial handled errors and will be automatically added to the ResultErrorList.
''' </summary>
''' <remarks></remarks>
Public Class melnedorError
    ''' <summary>
    ''' Predmax receives the Pred value in force when the check failed.
    ''' </summary>
    Property Predmax As Double
    Property Method As String
    Property Description As String
End Class
