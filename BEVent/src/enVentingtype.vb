''' <summary>
''' Gives the choices for a document's VentingType; an unset property reads as HeadBootLeg.
''' </summary>
Public Enum enVentingType
    HeadBootLeg
    HeadLeg
    HeadOnly
End Enum
