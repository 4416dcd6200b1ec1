''' <summary>
''' Gives the choices for a document's Material; an unset property reads as Metall.
''' </summary>
Public Enum enBucketMat
    Metall
    Plastic
End Enum
