''' <summary>
''' Models a pressure relief device (burst disk, or a round or rectangular door or lid) and derives
''' its geometry, mass and kinematic values from an effective area. CalcStandardRelief reads Ae,
''' ReliefType, StandardThickness and StandardDensity, and writes the sizes, Length and Mass. It
''' then calls CalcKinematicProps, which turns those into inertia, centre of gravity, QValue and CW.
''' All state lives in public properties, so these inputs must be set before the call.
''' melnedorVentDuct holds a duct's size and reports its length-to-diameter ratio.
''' </summary>
Public Class melnedorRelief
    Public Property Name As String
    Public Property ReliefType As enReliefType
    Public Property Pstat As Double ' bar
    Public Property Ef As Double
    Public Property Mass As Double ' kg
    Public Property Length As Double ' m
    Public Property Diameter As Double ' m
    Public Property SideA As Double ' m
    Public Property SideB As Double ' m
    Public Property SideRatio As Double
    Public Property Perimeter As Double ' m
    Public Property Opening As Double ' m
    Public Property Lip As Double ' m
    Public Property Inertia As Double ' kgm²
    Public Property InertiaCM As Double ' kgm²
    Public Property CenterOfGravity As Double ' m
    Public Property QValue As Double
    Public Property VentDuct As melnedorVentDuct
    Public Property VentingDirection As enVentingDirection
    Public Property StandardThickness As Double ' mm
    Public Property StandardDensity As Double ' kg/m³
    Public Property CW As Double
    Public Property Ae As Double ' effective area in m²
    Public Property DLF As Double ' dynamic load factor; default: 1.2
    Public Property FSH As Double
    Public Property Cd As Double ' discharge coefficient

	''' <summary>
	''' Overwritten on every read of Area, so it keeps nothing between calls.
	''' </summary>
	Private mArea As Double
	''' <summary>
	''' this creates the property Area (read-only) which returns the area of a
	''' round or rectangular relief
	''' </summary>
	''' <remarks></remarks>
	Public ReadOnly Property Area As Double
		Get
			' Only rectDoor and rectLid use the sides; every other type, burstDisk included, is
			' treated as round, e.g. Diameter 0.5 gives about 0.196 m².
			If ReliefType = enReliefType.rectDoor Or ReliefType = enReliefType.rectLid Then
				mArea = SideA * SideB
			Else
				mArea = (Math.PI * Diameter ^ 2) / 4
			End If
			Return mArea
		End Get
	End Property

	Sub New()
        Ef = 1
        ReliefType = enReliefType.burstDisk
        Pstat = 0.1
        DLF = 1.2
        FSH = 1.2
        Cd = 0.7
    End Sub

    Public Sub CalcStandardRelief()
        Dim RadiusOut As Double
        ' thickness in mm!
        If ReliefType = enReliefType.roundDoor Then
            ' Circle diameter for the effective area, e.g. Ae 1 m² gives about 1.128 m.
            Diameter = 2 * Math.Sqrt(Ae / Math.PI)
            ' Adds 0.15 m to the door size; CalcKinematicProps uses Length for the pivot distance.
            Length = Diameter + 0.15
            RadiusOut = (Ae + 0.15 * Diameter + Diameter ^ 2 / 2 - Ae / 2) * StandardThickness / 1000
            Mass = RadiusOut * StandardDensity
        ElseIf ReliefType = enReliefType.rectDoor Then
            SideA = Math.Sqrt(Ae)
            SideB = SideA
            Length = SideA + 0.15
            ' Despite its name, RadiusOut is a volume in m³: area times thickness converted from
            ' mm to m. For example, Ae 1, thickness 3 mm and density 7850 give (1 + 0.15) * 0.003
            ' = 0.00345 m³, which is about 27.1 kg.
            RadiusOut = (Ae + 0.15 * SideA) * StandardThickness / 1000
            Mass = RadiusOut * StandardDensity
        ElseIf ReliefType = enReliefType.roundLid Then
            Diameter = 2 * Math.Sqrt(Ae / Math.PI)
            RadiusOut = Ae * StandardThickness / 1000
            Mass = RadiusOut * StandardDensity
        ElseIf ReliefType = enReliefType.rectLid Then
            SideA = Math.Sqrt(Ae)
            SideB = SideA
            RadiusOut = Ae * StandardThickness / 1000
            Mass = RadiusOut * StandardDensity
        End If
        ' For burstDisk no branch matches, so geometry and mass stay as set, but the kinematic
        ' values are still recalculated.
        CalcKinematicProps()
    End Sub
    ''' <summary>
    ''' With customSnTheta True, caller-set Inertia, InertiaCM and CenterOfGravity are kept, and
    ''' only QValue and CW are recomputed from them.
    ''' </summary>
    Public Sub CalcKinematicProps(Optional ByVal customSnTheta As Boolean = False)
        Dim rat As Double = 1.0#
        If Not customSnTheta Then
            Try
                If ReliefType = enReliefType.roundDoor Then
                    InertiaCM = Mass / 4 * (Diameter / 2) ^ 2
                    ' Parallel-axis rule: inertia about the pivot equals InertiaCM plus Mass times
                    ' d², where d = Length - Diameter/2 is the same distance stored as
                    ' CenterOfGravity.
                    Inertia = InertiaCM + Mass * (Diameter / 2 + Length - Diameter) ^ 2
                    CenterOfGravity = Length - (Diameter / 2)
                    QValue = Inertia / (Ae * (Length - Diameter / 2))
                    CW = 1.17
                ElseIf ReliefType = enReliefType.rectDoor Then
                    InertiaCM = Mass / 12 * SideA ^ 2
                    Inertia = (Mass / 12 * SideA ^ 2) + Mass * (SideA / 2 + Length - SideA) ^ 2
                    CenterOfGravity = Length - (SideA / 2)
                    QValue = (Inertia) / (Ae * (Length - SideA / 2))
                    If SideA >= SideB Then rat = SideA / SideB
                    If SideA < SideB Then rat = SideB / SideA
                    ' CW depends on the side ratio rat, which is always 1 or more; a square (rat
                    ' 1) gives 1.1549 + 0.01389 - 0.06857 = 1.10022.
                    CW = 1.1549 + 0.01389 * rat - 0.06857 / rat
                ElseIf ReliefType = enReliefType.roundLid Then
                    ' Lids have no pivot offset, so QValue comes straight from mass, size and
                    ' area.
                    QValue = (5 / 8) * Mass * Diameter / Ae
                    CW = 1.17
                ElseIf ReliefType = enReliefType.rectLid Then
                    QValue = (2 / 3) * Mass * SideA / Ae
                    If SideA >= SideB Then rat = SideA / SideB
                    If SideA < SideB Then rat = SideB / SideA
                    CW = 1.1549 + 0.01389 * rat - 0.06857 / rat
                End If
            Catch
            End Try
        Else
            Try
                If ReliefType = enReliefType.roundDoor Then
                    QValue = Inertia / (Ae * (Length - Diameter / 2))
                    CW = 1.17
                ElseIf ReliefType = enReliefType.rectDoor Then
                    QValue = (Inertia) / (Ae * (Length - SideA / 2))
                    If SideA >= SideB Then rat = SideA / SideB
                    If SideA < SideB Then rat = SideB / SideA
                    CW = 1.1549 + 0.01389 * rat - 0.06857 / rat
                ElseIf ReliefType = enReliefType.roundLid Then
                    QValue = (5 / 8) * Mass * Diameter / Ae
                    CW = 1.17
                ElseIf ReliefType = enReliefType.rectLid Then
                    QValue = (2 / 3) * Mass * SideA / Ae
                    If SideA >= SideB Then rat = SideA / SideB
                    If SideA < SideB Then rat = SideB / SideA
                    CW = 1.1549 + 0.01389 * rat - 0.06857 / rat
                End If
            Catch ex As Exception
            End Try
        End If
        ' Negative results, e.g. when Length is shorter than half the size, are clamped to zero.
        ' Double division by zero gives Infinity or NaN instead of throwing, and a NaN fails these
        ' comparisons, so it passes through unchanged.
        If InertiaCM < 0 Then InertiaCM = 0
        If CenterOfGravity < 0 Then CenterOfGravity = 0
        If QValue < 0 Then QValue = 0
        If Inertia < 0 Then Inertia = 0
    End Sub
End Class

Public Class melnedorVentDuct
    Public Property Length As Double ' m
    Public Property Diameter As Double ' m
    Public Property K As Double
    ''' <summary>
    ''' Length/Diameter ratio. A zero diameter with a positive length returns 9999. A nonzero
    ''' diameter with zero length returns 0. For example, Length 2 and Diameter 0.5 give 4.
    ''' </summary>
    Public ReadOnly Property HzuD As Double
        Get
            Dim erg As Double = 0
            If Diameter = 0 And Length > 0 Then
                erg = 9999
            End If
            If Diameter = 0 And Length = 0 Then
                erg = 0
            End If
            If Not Diameter = 0 And Not Length = 0 Then
                erg = Length / Diameter
            End If
            Return erg
        End Get
    End Property
    Public Sub New()
    End Sub
End Class
