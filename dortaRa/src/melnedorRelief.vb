Option Strict Off
Imports System.Math
Imports System.ComponentModel

''' <summary>
''' Represents a relief that a vessel may have
''' </summary>
''' <remarks></remarks>
Public Class melnedorRelief

    ''' <summary>
    ''' The name of this object
    ''' </summary>
    ''' <remarks>Doesn't affect anything beyond the user interface</remarks>
    Public Property Name As String

    ''' <summary>
    ''' Indicates the type of the relief being calculated
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ReliefType As enReliefType

    ''' <summary>
    ''' Static activation pressure on the relief in barg
    ''' </summary>
    Public Property Pstat As Double

    ''' <summary>
    ''' Explosion pressure at the location of the relief (barg)
    ''' </summary>
    Public Property Ef As Double

    ''' <summary>
    ''' Mass of the relief
    ''' </summary>
    Public Property Mass As Double

    ''' <summary>
    ''' Length of the relief in m
    ''' </summary>
    ''' <remarks>For vents that hinge, length is the distance
    ''' from the hinge to the center of the top of the vent frame, 
    ''' measured perpendicular to the hinge</remarks>
    Public Property Length As Double

    ''' <summary>
    ''' Diameter of the relief in m
    ''' </summary>
    ''' <remarks>Only applies to round vents</remarks>
    Public Property Diameter As Double

    ''' <summary>
    ''' Side a in m
    ''' </summary>
    ''' <remarks>Only applies to rectangular vents</remarks>
    Public Property SideA As Double

    ''' <summary>
    ''' Side b in m
    ''' </summary>
    ''' <remarks>Only applies to rectangular vents</remarks>
    Public Property SideB As Double

    ''' <summary>
    ''' The ratio of the shortest to the longest side
    ''' </summary>
    ''' <remarks></remarks>
    Public Property SideRatio As Double

    ''' <summary>
    ''' Perimeter of the relief
    ''' </summary>
    ''' <remarks>Only relevant for some relief models
    ''' which model the impact of the flame front 
    ''' of gases traveling around the perimeter of
    ''' the relief</remarks>
    Public Property Perimeter As Double

    ''' <summary>
    ''' Opening of the relief in m
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Opening As Double

    ''' <summary>
    ''' The lip of the relief in m
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Lip As Double

    ''' <summary>
    ''' Inertia factor for relief
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Inertia As Double

    ''' <summary>
    ''' Cubic inertia for relief
    ''' </summary>
    ''' <remarks></remarks>
    Public Property InertiaCM As Double

    ''' <summary>
    ''' Center of pressure of the reliefs
    ''' </summary>
    ''' <remarks></remarks>
    Public Property CenterOfGravity As Double

    ''' <summary>
    ''' Inertia factor/center of gravity factor for relief
    ''' </summary>
    ''' <remarks>Defined in NFPA68 as QValue</remarks>
    Public Property QValue As Double
    Public Property VentDuct As melnedorVentDuct

    ''' <summary>
    ''' The venting direction
    ''' </summary>
    ''' <remarks></remarks>
    Public Property VentingDirection As enVentingDirection

    ''' <summary>
    ''' The Standard Thickness in mm
    ''' </summary>
    ''' <remarks></remarks>
    Public Property StandardThickness As Double

    ''' <summary>
    ''' Standard Glass Density
    ''' </summary>
    ''' <remarks></remarks>
    Public Property StandardDensity As Double

    ''' <summary>
    ''' The release pressure coefficient
    ''' </summary>
    ''' <remarks></remarks>
    Public Property CW As Double

    ''' <summary>
    ''' The vent area for a given calculation
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Ae As Double

    ''' <summary>
    ''' The Dynamic Load Factor for a given calculation
    ''' </summary>
    ''' <remarks></remarks>
    Public Property DLF As Double

    ''' <summary>
    ''' The Final Safety Factor for a given calculation
    ''' </summary>
    ''' <remarks></remarks>
    Public Property FSH As Double

    ''' <summary>
    ''' The Lift Coefficient for a given calculation
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Cd As Double

    Private Shadows mArea As Double

    ''' <summary>
    ''' StandardThickness and StandardDensity stay at zero, so CalcStandardRelief gives zero mass
    ''' until they are set. The default burstDisk type matches none of the branches in the sizing
    ''' methods.
    ''' </summary>
    Public Sub New()
        Ef = 1
        ReliefType = enReliefType.burstDisk
        Pstat = 0.1
        DLF = 1.2
        FSH = 1.1
        Cd = 0.7
    End Sub

    ''' <summary>
    ''' Sizes a square or circular panel from Ae, which must be set first, then derives its mass and
    ''' kinematic properties. Thickness is in mm, hence the division by 1000. Other relief types
    ''' leave size and mass untouched.
    ''' </summary>
    Public Sub CalcStandardRelief()
        Dim Vol As Double

        If ReliefType = enReliefType.roundDoor Then
            ' This is the diameter of a circle of area Ae, so Area returns Ae again afterwards. Ae
            ' = 0.5 gives about 0.798.
            Diameter = 2 * Sqrt(Ae / PI)
            Length = Diameter + 0.15
            Vol = (Ae + 0.15 * Diameter + Diameter ^ 2 / 2 - Ae / 2) * StandardThickness / 1000
            Mass = Vol * StandardDensity
        ElseIf ReliefType = enReliefType.rectDoor Then
            SideA = Sqrt(Ae)
            SideB = SideA
            ' The door length adds 0.15 m beyond the panel edge. For example, Ae = 1 gives SideA =
            ' 1 and Length = 1.15. At 10 mm thickness, Vol = (1 + 0.15) * 0.01 = 0.0115, and a
            ' density of 2500 gives Mass = 28.75.
            Length = SideA + 0.15
            Vol = (Ae + 0.15 * SideA) * StandardThickness / 1000
            Mass = Vol * StandardDensity
        ElseIf ReliefType = enReliefType.roundLid Then
            Diameter = 2 * Sqrt(Ae / PI)
            Vol = Ae * StandardThickness / 1000
            Mass = Vol * StandardDensity
        ElseIf ReliefType = enReliefType.rectLid Then
            SideA = Sqrt(Ae)
            SideB = SideA
            Vol = Ae * StandardThickness / 1000
            Mass = Vol * StandardDensity
        End If

        CalcKinematicProps()

    End Sub

    ''' <summary>
    ''' Calculates various kinematic properties involving the relief such as cubic inertia and center of gravity
    ''' </summary>
    ''' <param name="customSnTheta">If set true, will not override any custom values for cubic inertia.</param>
    ''' <remarks></remarks>
    Public Sub CalcKinematicProps(Optional ByVal customSnTheta As Boolean = False)


        Dim r As Double = 1
        If customSnTheta = False Then
            Try
                If ReliefType = enReliefType.roundDoor Then
                    InertiaCM = Mass / 4 * (Diameter / 2) ^ 2
                    ' Parallel-axis step. Diameter / 2 + Length - Diameter equals Length -
                    ' Diameter / 2, the hinge-to-centre distance also used for CenterOfGravity.
                    Inertia = InertiaCM + Mass * (Diameter / 2 + Length - Diameter) ^ 2
                    CenterOfGravity = Length - Diameter / 2
                    ' An Ae of zero gives Infinity or NaN through Double division instead of an
                    ' exception. NaN also passes the clamps at the end.
                    QValue = Inertia / (Ae * (Length - Diameter / 2))
                    CW = 1.17 'for round bursting doors, according to NFPA Part VI, Appendix C
                ElseIf ReliefType = enReliefType.rectDoor Then
                    InertiaCM = Mass / 12 * SideA ^ 2
                    ' Continuing the rectDoor example, InertiaCM = 28.75 / 12 = 2.396 and the
                    ' distance is 0.65. Inertia = 2.396 + 28.75 * 0.4225 = 14.54, and QValue =
                    ' 14.54 / 0.65 = 22.37.
                    Inertia = Mass / 12 * SideA ^ 2 + Mass * (SideA / 2 + Length - SideA) ^ 2
                    CenterOfGravity = Length - SideA / 2
                    QValue = Inertia / (Ae * (Length - SideA / 2))
                    ' r is the long side over the short side, always at least 1. Panels sized by
                    ' CalcStandardRelief are square, giving r = 1 and CW = 1.10022.
                    If SideA >= SideB Then r = SideA / SideB
                    If SideA < SideB Then r = SideB / SideA
                    CW = 1.1549 + 0.01389 * r - 0.06857 / r 'CW = 1.315 recommended in my paper
                ElseIf ReliefType = enReliefType.roundLid Then
                    QValue = 0.625 * Mass * Diameter / Ae
                    CW = 1.17 'for round bursting doors, according to NFPA Part VI, Appendix C
                ElseIf ReliefType = enReliefType.rectLid Then
                    ' For example, Mass 25 with SideA 1 and Ae 1 gives QValue 16.67.
                    QValue = 2 / 3 * Mass * SideA / Ae
                    If SideA >= SideB Then r = SideA / SideB
                    If SideA < SideB Then r = SideB / SideA
                    CW = 1.1549 + 0.01389 * r - 0.06857 / r 'CW = 1.315 recommended in my paper
                End If
            Catch
            End Try
        Else

            'The customSnTheta routine allows the user
            'to enter the Inertia manually, while still
            'calculating Q and CW automatically
            'It's used by the Vbscript dynamic API, as
            'the SnTheta/Inertia value is set vs. other
            'values like thickness or mass

            Try
                ' Inertia is kept as the caller set it, and InertiaCM and CenterOfGravity keep
                ' whatever values they had. Lids do not use Inertia, so they are computed the same
                ' way in both branches.
                If ReliefType = enReliefType.roundDoor Then
                    QValue = Inertia / (Ae * (Length - Diameter / 2))
                    CW = 1.17 'for round bursting doors, according to NFPA Part VI, Appendix C
                ElseIf ReliefType = enReliefType.rectDoor Then
                    QValue = Inertia / (Ae * (Length - SideA / 2))
                    If SideA >= SideB Then r = SideA / SideB
                    If SideA < SideB Then r = SideB / SideA
                    CW = 1.1549 + 0.01389 * r - 0.06857 / r 'CW = 1.315 recommended in my paper
                ElseIf ReliefType = enReliefType.roundLid Then
                    QValue = 0.625 * Mass * Diameter / Ae
                    CW = 1.17 'for round bursting doors, according to NFPA Part VI, Appendix C
                ElseIf ReliefType = enReliefType.rectLid Then
                    QValue = 2 / 3 * Mass * SideA / Ae
                    If SideA >= SideB Then r = SideA / SideB
                    If SideA < SideB Then r = SideB / SideA
                    CW = 1.1549 + 0.01389 * r - 0.06857 / r 'CW = 1.315 recommended in my paper
                End If
            Catch ex As Exception

            End Try

        End If

        ' A Length shorter than half the diameter or side makes CenterOfGravity and QValue
        ' negative, so they are floored at zero here.
        If InertiaCM < 0 Then InertiaCM = 0
        If CenterOfGravity < 0 Then CenterOfGravity = 0
        If QValue < 0 Then QValue = 0
        If Inertia < 0 Then Inertia = 0
    End Sub

    Public ReadOnly Property Area As Double
        Get
            ' Any type other than the two rectangular ones, burstDisk included, is treated as
            ' circular. Its area is therefore zero until Diameter is set.
            If ReliefType = enReliefType.rectDoor Or ReliefType = enReliefType.rectLid Then
                mArea = SideA * SideB
            Else
                mArea = PI * Diameter ^ 2 / 4 'calculates the area for circular releases
            End If
            Return mArea
        End Get
    End Property

End Class
