''' <summary>
''' Holds the inputs and results of one venting case as plain properties with no logic of its own. A
''' new instance starts with empty text, zero numbers, False flags and each enum at its first
''' member.
''' </summary>
Public Class BeVentDocument
    Public Property Name As String = ""
    Public Property Info As String = ""
    Public Property LA As Decimal
    Public Property LB As Decimal
    Public Property LH As Decimal
    Public Property BA As Decimal
    Public Property BB As Decimal
    Public Property BS As Decimal
    Public Property Material As enBucketMat
    Public Property VentingType As enVentingType
    Public Property FrontVenting As Boolean
    Public Property DoubleSided As Boolean
    Public Property VentDistance As enVentDistance
    Public Property AB As Decimal
    ''' <summary>
    ''' AH alone is Double, so arithmetic mixing it with the Decimal properties yields Double.
    ''' </summary>
    Public Property AH As Double
    Public Property Pm As Decimal
    Public Property KSt As Decimal
    Public Property Pmax As Decimal
End Class
