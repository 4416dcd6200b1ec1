''' <summary>
''' Describes one volume segment by shape type, dimensions A0, A1, B0, B1, H and a fraction
''' FracNom/FracDen, and recomputes derived figures on every read. Volume gives a frustum volume for
''' Cube and Zylinder and 0 for every other type. HzuD builds on Volume to relate fractional height
''' to an equivalent circular diameter, and VolTypeName maps the type to a resource text.
''' </summary>
Public Class VolumeSegment
    Public Property Name As String
    Public Property SegmentType As enVolSegType
    Public Property AddType As enVolumeAddType
    Public Property FlamePathDirection As enFlamePathDirection

    Public Property FilterDecreaseAllVolume As Boolean
    Public Property A0 As Double
    Public Property A1 As Double
    Public Property H As Double
    Public Property B0 As Double
    Public Property B1 As Double
    Public Property FracNom As Double
    Public Property FracDen As Double

    Public Property SymmetricVenting As Boolean
    Public Property CycloneVentingType As enCycloneVentingType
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
            Dim spV As Double = 0
            If SegmentType = enVolSegType.Cube Then
                ' Rectangular frustum with ends A0×B0 and A1×B1 over height H; e.g. A0=B0=A1=B1=2,
                ' H=3 gives 1×(4+4+2+2)=12, the plain 2×2×3 box.
                spV = (H / 3) * (A0 * B0 + A1 * B1 + A0 * B1 / 2 + B0 * A1 / 2)
            ElseIf SegmentType = enVolSegType.Zylinder Then
                ' Circular frustum with A0 and A1 as end diameters; e.g. A0=A1=2, H=3 gives
                ' π×3/12×12=3π, a cylinder of radius 1.
                spV = Math.PI * H / 12 * (A0 ^ 2 + A0 * A1 + A1 ^ 2)
            End If
            Return spV
        End Get
    End Property

    Public ReadOnly Property HzuD As Double
        Get
            Dim zeH As Double
            Dim zeV As Double
            Dim zeVH As Double
            Dim zeVHzA As Double

            ' The fraction scales height and volume alike, so it cancels in zeVH (always Volume/H)
            ' and only shrinks zeH; a zero FracNom, FracDen or Volume yields NaN or Infinity in
            ' Double arithmetic rather than an exception.
            zeH = H * FracNom / FracDen
            zeV = Volume * FracNom / FracDen
            zeVH = zeV / zeH

            ' Diameter of a circle whose area is the mean cross-section Volume/H; e.g. Zylinder
            ' A0=A1=2, H=3, fraction 1/2: zeVH=π, diameter 2, result 1.5/2=0.75.
            zeVHzA = ((4 * zeVH) / Math.PI) ^ (1 / 2)
            Return zeH / zeVHzA
        End Get
    End Property

    Public ReadOnly Property VolTypeName() As String
        Get
            ' Stays empty for Cube, Zylinder and any type not matched below.
            Dim spVolName As String = ""
            'VolName
            If SegmentType = enVolSegType.Cyclone Then
                ' A Cyclone whose venting type matches none of the three cases below keeps only
                ' this base name with its trailing space.
                spVolName = My.Resources.sVolSegTypeNameCyclone & " "
                If CycloneVentingType = enCycloneVentingType.TubeVenting Then
                    spVolName = spVolName & My.Resources.sCycloneTubeVenting
                ElseIf CycloneVentingType = enCycloneVentingType.SideVenting Then
                    spVolName = spVolName & My.Resources.sCycloneSideVenting
                ElseIf CycloneVentingType = enCycloneVentingType.TopVenting Then
                    spVolName = spVolName & My.Resources.sCycloneTopVenting
                End If

            ElseIf SegmentType = enVolSegType.FilterCube Then
                spVolName = My.Resources.sVolSegTypeNameFilter

            ElseIf SegmentType = enVolSegType.FilterZylinder Then
                spVolName = My.Resources.sVolSegTypeNameFilterZyl

            ElseIf SegmentType = enVolSegType.VesselCubeSideVenting Then
                spVolName = My.Resources.sVolSegTypeNameVessel
            ElseIf SegmentType = enVolSegType.VesseZylinderSideVenting Then
                spVolName = My.Resources.sVolSegTypeNameVesselZylinderSideVenting
            ElseIf SegmentType = enVolSegType.VesselZylinderTopVenting Then
                spVolName = My.Resources.sVolSegTypeNameVesselZylinderTopVenting
            ElseIf SegmentType = enVolSegType.VesselCubeTopVenting Then
                spVolName = My.Resources.sVolSegTypeNameVesselCubeTopVenting
            End If
            Return spVolName
        End Get
    End Property
End Class
