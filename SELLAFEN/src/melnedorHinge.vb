''' <summary>
''' Nastavení sestavy závěsu
''' </summary>
Public Class melnedorHinge

    ''' <summary>Konstrukce závěsu</summary>
    Public Property HingeBuildType As enHingeBuildType

    ''' <summary>Závěs se vším vybavením tvoří posuvné těleso</summary>
    Public Property SlidingFit As Boolean
    ''' <summary>Použitý materiál pro celý závěs</summary>
    Public Property Material As HingeMaterial
    ''' <summary>Počet stejných závěsů</summary>
    Public Property HingeCount As Integer
    ''' <summary>Činitel závěsu</summary>
    Public Property ChuckFactor As Double
    ''' <summary>Provozní faktor</summary>
    Public Property OperationModeFactor As Double
    ''' <summary>Minimální mez pevnosti u šroubu závěsu</summary>
    Public Property BoltRm As Double
    ''' <summary>Jmenovitý průměr šroubu závěsu</summary>
    Public Property BoltDiameter As Double
    ''' <summary>Průměr trubky závěsu</summary>
    Public Property YokeA As Double
    ''' <summary>Výška ucha závěsu</summary>
    Public Property YokeB As Double
    ''' <summary>Vnější průměr trubky v místě ucha</summary>
    Public Property YokeD As Double
End Class


''' <summary>
''' Třída definující použitou ocel
''' </summary>
Public Class HingeMaterial
    ''' <summary>Označení oceli</summary>
    Public Property Name As String
    ''' <summary>Dovolené napětí v oceli</summary>
    Public Property Rm As Double
End Class

''' <summary>
''' Nastavení lana
''' </summary>
Public Class melnedorRope
    ''' <summary>Typ lana</summary>
    Public Property Name As String
    ''' <summary>Průměr lana</summary>
    Public Property Diameter As Double
    ''' <summary>Délka jednoho lana</summary>
    Public Property Lenght As Double
    ''' <summary>Celkový počet lan </summary>
    Public Property Count As Double
    ''' <summary>Hmotnost 1 m lana</summary>
    Public Property MassPerLenght As Double
    ''' <summary>Hmotnost všech lan</summary>
    Public Property Mass As Double
    ''' <summary>Mez pevnosti v tahu</summary>
    Public Property Rm As Double
    ''' <summary>Modul pružnosti v tahu</summary>
    Public Property EModule As Double

End Class

''' <summary>
''' Způsob uložení šroubu závěsu
''' </summary>
Public Enum enHingeBuildType As Integer
    ''' <summary>
    ''' Zero is the default of an unset Integer-based enum, so a new melnedorHinge reports BoltLoose
    ''' until HingeBuildType is assigned.
    ''' </summary>
    BoltLoose = 0
    ''' <summary>
    ''' The values are fixed explicitly, so reordering the members does not change their numbers. An
    ''' Integer outside 0 to 2 can still be cast to this type without matching any member.
    ''' </summary>
    BoltFixedInYoke = 1
    BoltFixedInRod = 2
End Enum
