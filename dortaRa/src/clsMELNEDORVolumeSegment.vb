''' <summary>
''' One vessel, filter or cyclone section. Only Cube and Zylinder produce a volume or surface;
''' every other SegmentType gives 0 for both.
''' </summary>
Public Class VolumeSegment
    Public Property Name As String
    Public Property SegmentType As enVolSegType
    Public Property AddType As enVolumeAddType
    Public Property FlamePathDirection As enFlamePathDirection
    Public Property FilterDecreaseAllVolume As Boolean
    ''' <summary>
    ''' For a Cube, A0×B0 and A1×B1 are the two end rectangles and H the distance between them. For
    ''' a Zylinder, A0 and A1 are the end diameters and H the height, and B0 and B1 are not read.
    ''' </summary>
    Public Property A0 As Double
    Public Property A1 As Double
    Public Property H As Double
    Public Property B0 As Double
    Public Property B1 As Double
    ''' <summary>
    ''' FracNom/FracDen is the share of the segment that HzuD measures. It scales length and volume
    ''' alike, so it cancels out of the cross-section there.
    ''' </summary>
    Public Property FracNom As Double
    Public Property FracDen As Double
    Public Property SymmetricVenting As Boolean
    Public Property CycloneVentingType As enCycloneVentingType
    Public Property RoomVentingType As enRoomVentingType
    ''' <summary>
    ''' P1 to P21 are plain storage: none of them is read by Volume, Surface, HzuD or VolTypeName.
    ''' </summary>
    Public Property P1 As Double
    Public Property P2 As Double
    Public Property P3 As Double
    Public Property P4 As Double
    Public Property P5 As Double
    Public Property P6 As Double
    Public Property P7 As Double
    Public Property P8 As Double
    Public Property P9 As Double
    Public Property P10 As Double
    Public Property P11 As Double
    Public Property P12 As Double
    Public Property P13 As Double
    Public Property P14 As Double
    Public Property P15 As Double
    Public Property P16 As Double
    Public Property P17 As Double
    Public Property P18 As Double
    Public Property P19 As Double
    Public Property P20 As Double
    Public Property P21 As Double
    Public ReadOnly Property Volume As Double
        Get
            Dim tmp As Double = 0.0

            If SegmentType = enVolSegType.Cube Then
                ' This is a frustum of a rectangular pyramid with A0×B0 at one end and A1×B1 at
                ' the other. For A0=B0=2, A1=B1=1 and H=3 it gives 0.5*(4+1+9)=7.
                tmp = H / 6.0 * (A0 * B0 + A1 * B1 + (A0 + A1) * (B0 + B1))
            ElseIf SegmentType = enVolSegType.Zylinder Then
                ' This is a frustum of a cone with end diameters A0 and A1. For A0=A1=2 and H=3 it
                ' gives π*3/12*12=3π, the volume of a cylinder of radius 1 and height 3.
                tmp = Math.PI * H / 12.0 * (A0 ^ 2.0 + A0 * A1 + A1 ^ 2.0)
            End If
            Return tmp
        End Get
    End Property

    ''' <summary>
    ''' faceflag selects faces bit by bit, and the default &amp;H3F takes all of them. A cube
    ''' uses bits &amp;H20 to 1, while a cylinder reads only 4, 2 and 1.
    ''' </summary>
    Public ReadOnly Property Surface(Optional ByVal faceflag As Byte = &H3F) As Double
        Get
            Dim tmp As Double = 0.0

            Dim Ao1 As Decimal
            Dim Ao2 As Decimal
            Dim Ao3 As Decimal
            Dim Ao4 As Decimal

            If SegmentType = enVolSegType.Cube Then
                ' Ao1 is the A1×B1 end and Ao2 the A0×B0 end. Ao3 is one trapezoid side with
                ' parallel edges A0 and A1 and slant height √(H²+((B1−B0)/2)²), and Ao4 is the
                ' matching side along B, so a unit cube gives 1 for each.
                Ao1 = A1 * B1
                Ao2 = A0 * B0
                Ao3 = 0.5 * (A0 + A1) / 2 * Math.Sqrt(4.0 * H ^ 2.0 + (B1 - B0) ^ 2.0)
                Ao4 = 0.5 * (B0 + B1) / 2 * Math.Sqrt(4.0 * H ^ 2.0 + (A1 - A0) ^ 2.0)


                If (faceflag And &H20) <> 0 Then
                    tmp = Ao1
                End If
                If (faceflag And &H10) <> 0 Then
                    tmp += Ao2
                End If
                If (faceflag And &H8) <> 0 Then
                    tmp += Ao3
                End If
                ' Bits &H8 and 4 each add one of the two opposite A-edged sides, and bits 2 and 1
                ' each add one of the two B-edged sides, so &H3F on a unit cube sums to 6.
                If (faceflag And 4) <> 0 Then
                    tmp += Ao3
                End If
                If (faceflag And 2) <> 0 Then
                    tmp += Ao4
                End If
                If (faceflag And 1) <> 0 Then
                    tmp += Ao4
                End If

            ElseIf SegmentType = enVolSegType.Zylinder Then
                ' Ao1 and Ao2 are the circular ends of diameter A1 and A0. Ao3 is the frustum
                ' mantle π(r0+r1)·slant, for example 6π for A0=A1=2 and H=3.
                Ao1 = Math.PI * A1 ^ 2.0 / 4.0
                Ao2 = Math.PI * A0 ^ 2.0 / 4.0
                Ao3 = 0.25 * Math.PI * (A0 + A1) * Math.Sqrt(4.0 * H ^ 2.0 + (A1 - A0) ^ 2.0)

                If (faceflag And 4) <> 0 Then
                    tmp = Ao1
                End If
                If (faceflag And 2) <> 0 Then
                    tmp += Ao2
                End If
                If (faceflag And 1) <> 0 Then
                    tmp += Ao3
                End If
            End If
            Return tmp
        End Get
    End Property


    Public ReadOnly Property HzuD As Double
        Get
            ' Returns the length-to-diameter ratio of the fraction: Volume/H is the mean
            ' cross-section, turned into the diameter of a circle of equal area. For a Zylinder
            ' with A0=A1=2, H=3 and fraction 1/2, LvSeg=1.5, the area is π, D=2 and the result is
            ' 0.75. Zero H or FracDen, or a type whose Volume is 0, does not throw but yields NaN
            ' or Infinity.
            Dim LvSeg As Double
            LvSeg = H * FracNom / FracDen
            Dim VSeg2 As Double = Volume * FracNom / FracDen
            Dim A As Double = VSeg2 / LvSeg
            Dim D As Double = Math.Pow(4.0 * A / Math.PI, 0.5)
            Dim tmp As Double = LvSeg / D
            Return tmp
        End Get
    End Property

    Public ReadOnly Property VolTypeName As String
        Get
            ' Builds a localized display name from resources, and for a Cyclone the venting kind
            ' follows after a space. Cube, Zylinder and any type without a case here give an empty
            ' string.
            Dim tmp As String = ""
            Select Case SegmentType
                Case enVolSegType.Cyclone
                    tmp = My.Resources.sVolSegTypeNameCyclone & " "
                    Select Case CycloneVentingType
                        Case enCycloneVentingType.TubeVenting
                            tmp = tmp & My.Resources.sCycloneTubeVenting
                        Case enCycloneVentingType.SideVenting
                            tmp = tmp & My.Resources.sCycloneSideVenting
                        Case enCycloneVentingType.TopVenting
                            tmp = tmp & My.Resources.sCycloneTopVenting
                    End Select
                Case enVolSegType.FilterCube
                    tmp = My.Resources.sVolSegTypeNameFilter
                Case enVolSegType.FilterZylinder
                    tmp = My.Resources.sVolSegTypeNameFilterZyl
                Case enVolSegType.VesselCubeSideVenting
                    tmp = My.Resources.sVolSegTypeNameVessel
                Case enVolSegType.VesseZylinderSideVenting
                    tmp = My.Resources.sVolSegTypeNameVesselZylinderSideVenting
                Case enVolSegType.VesselZylinderTopVenting
                    tmp = My.Resources.sVolSegTypeNameVesselZylinderTopVenting
                Case enVolSegType.VesselCubeTopVenting
                    tmp = My.Resources.sVolSegTypeNameVesselCubeTopVenting
            End Select
            Return tmp
        End Get
    End Property
End Class

''' <summary>
''' Holds effective flame-path values as plain properties and computes or checks nothing itself.
''' </summary>
Public Class FlamePathVals
    Public Property Leff As Double
    Public Property Veff As Double
    Public Property Aeff As Double
    Public Property Deff As Double
    Public Property LDeff As Double
    Public Property Dhe As Double
    Public Property DirectionInfo As String
End Class
