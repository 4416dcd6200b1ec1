''' <summary>
''' Gives the choices for a document's VentDistance; an unset property reads as VD3.
''' </summary>
Public Enum enVentDistance
    VD3
    VD6
    VD12
    VDNo
End Enum
