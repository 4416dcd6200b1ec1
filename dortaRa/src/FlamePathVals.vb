''' <summary>
''' Holds five effective Double values and a direction text, with no behaviour of its own.
''' </summary>
Public Class FlamePathVals
    Public Property Leff As Double
    Public Property Veff As Double
    Public Property Aeff As Double
    Public Property Deff As Double
    Public Property LDeff As Double
    Public Property DirectionInfo As String
End Class
