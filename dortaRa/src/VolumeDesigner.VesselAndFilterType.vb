' Recomputes a vessel's effective explosion geometry and rearranges the vessel and filter editors
' whenever a shape, venting or dimension control changes. VesselChanged builds one FlamePathVals
' record for each possible flame direction from the dimension fields and lets GetMaxFlamePathVal
' pick one. It then writes that record's length, volume, area, diameter and L/D ratio into the
' vessel, room input and output fields, raises ValuesChanged and keeps the diameter in mDhe.
' VesselTypeChanged and FilterTypeChanged only switch visibility, positions, pictures and labels,
' and VesselTypeChanged also refills mVolumeSegments with a single vessel segment. All three
' handlers end by calling CreateSpecialVolSeg.
Partial Public Class VolumeDesigner
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Runs on every shape, venting or dimension change. The venting option and the shape option
    ''' together decide which flame paths are computed. Each path follows the same steps: Leff and
    ''' Veff from the geometry, Aeff = Veff / Leff as the mean cross-section, an equivalent diameter
    ''' Lde, and LDeff = Leff / Lde raised to at least 1. Every path overwrites the shared locals
    ''' Leff, Veff, Aeff, Lde and LDeff, so each record must be filled before the next path starts.
    ''' </summary>
    Private Sub VesselChanged(sender As Object, e As EventArgs) Handles rbVesselZyl.CheckedChanged,
                                                                        rbVesselCube.CheckedChanged, ptbVesselBodyHeight.ValueChanged,
                                                                        ptbVesselTopDiam.ValueChanged, ptbVesselVentToTop.ValueChanged,
                                                                        ptbVesselHopperDiam.ValueChanged, ptbVesselHopperHeight.ValueChanged,
                                                                        ptbVesselVentHeight.ValueChanged, ptbVesselTopB.ValueChanged,
                                                                        ptbVesselTopA.ValueChanged, ptbVesselHopperB.ValueChanged, ptbVesselHopperA.ValueChanged,
                                                                        rbVesselTopVenting.CheckedChanged, rbVesselSideVenting.CheckedChanged,
                                                                        ptbVesselTopFl.ValueChanged, ptbVesselSideFl.ValueChanged, chkSideVentingSymmetric.CheckedChanged

        Warnings.Clear()

        ' All dimensions are read once here, and every path below works from this one snapshot of
        ' the fields.
        Dim Top_A = ptbVesselTopA.Value
        Dim Top_B = ptbVesselTopB.Value
        Dim top_Da As Double = ptbVesselTopDiam.Value
        Dim body_Ha As Double = ptbVesselBodyHeight.Value 'Höhe Vesselbody
        Dim hat_A As Double = ptbVesselHopperA.Value
        Dim hat_B As Double = ptbVesselHopperB.Value
        Dim hat_Da As Double = ptbVesselHopperDiam.Value
        Dim hat_Ha As Double = ptbVesselHopperHeight.Value  'Höhe Trichter
        Dim Venting_Ha As Double = ptbVesselVentHeight.Value
        Dim Venting_u As Double = ptbVesselVentToTop.Value
        Dim Top_FlameLp As Double = ptbVesselTopFl.Value
        Dim Side_FlameLp As Double = ptbVesselSideFl.Value

        Dim Veff As Double
        Dim Aeff As Double
        Dim Leff As Double
        Dim Lde As Double

        Dim mFlameDir = New FlamePathVals

        ' Holds one record per computed flame path; the selection after the branches works only on
        ' this list.
        Dim alleFlammenwege As New List(Of FlamePathVals)
        Dim bFplus As Decimal
        Dim LDeff As Double

        Try
            If rbVesselTopVenting.Checked Then
                If rbVesselCube.Checked Then

                    ' Veff is the straight body prism (top section Top_A x Top_B over body_Ha)
                    ' plus the hopper frustum from hat_A x hat_B up to the top section. The hopper
                    ' part is weighted by conicFaktor, as hat_Ha is in Leff, so Aeff below is the
                    ' mean cross-section over the weighted length.
                    Veff = GetRectFrustumVolume(Top_A, Top_B, Top_A, Top_B, body_Ha) + GetRectFrustumVolume(hat_A, hat_B, Top_A, Top_B, hat_Ha) * conicFaktor
                    'EPU: HB II 4.2.3.4:
                    'für unterschiedliche Querschnittsflächen Top und Trichter
                    'für Top mit unterschiedlichen Seiten A und B
                    Leff = body_Ha + hat_Ha * conicFaktor

                    'EPU: HB II 4.2.1.5.1:
                    'Volumen/Länge wäre bei unterschiedlichen Querschnitten top & hopper  nich korrekt, daher mit empirischem Faktor früher Volumen/Länge
                    Aeff = Veff / Leff


                    'HB II 4.2.1.5.2                    
                    If _NFPA_Type Then
                        ' zA is the side ratio of the top section, always the longer side over the
                        ' shorter, so it is at least 1; a 2 x 3 top gives zA = 1.5.
                        Dim zA As Decimal = If(Top_B >= Top_A, Top_B / Top_A, Top_A / Top_B)

                        'HB II 4.2.1.5.2 Pkt 2
                        If (zA <= 1.2) Then
                            ' For a nearly square top (zA up to 1.2) the equivalent diameter is
                            ' the square root of the mean area, e.g. Aeff = 4.4 gives Lde ≈ 2.098.
                            Lde = Math.Sqrt(Aeff)
                        ElseIf (zA > 1.2) Then
                            'NFPA 5k Pkt 8.2.3.3.2.6 Rectangular Orifices
                            'account for continous flame extension due to an orifice that is attached on a side
                            Lde = 2 * Math.Sqrt((Aeff * zA)) / (zA + 1)

                        End If

                        ' Deq is the hydraulic diameter 4·A over the perimeter of the top
                        ' rectangle, and the larger of Lde and Deq is kept. For a 2 x 2.2 top with
                        ' Aeff = 4.4, Deq = 17.6 / 8.4 ≈ 2.095, so the square root (≈ 2.098) wins.
                        ' For a 2 x 3 prism with Aeff = 6, both formulas give 2.4.
                        Dim Deq = 4 * Aeff / ((2 * Top_A) + (2 * Top_B))
                        Lde = If(Lde > Deq, Lde, Deq)
                    Else
                        ' Deff based on Volume.    'EPU 4.2.1.5.2?
                        Lde = Math.Sqrt(4 * Aeff / Math.PI)

                    End If

                    LDeff = Leff / Lde


                    ' An L/D below 1 is raised to 1, so later consumers never see a smaller ratio;
                    ' Leff = 2 and Lde = 3 give 0.67, which is stored as 1.
                    If (LDeff < 1) Then
                        LDeff = 1
                    End If

                    ' First record: the bottom-up path through hopper and body, filled from the
                    ' values just computed.
                    Dim FlBI As New FlamePathVals

                    FlBI.DirectionInfo = My.Resources.sFlamePathBottomUp
                    FlBI.Leff = Leff
                    FlBI.Veff = Veff
                    FlBI.Aeff = Aeff
                    FlBI.Deff = Lde
                    FlBI.LDeff = LDeff

                    alleFlammenwege.Add(FlBI)



                    ' The horizontal path is recomputed only when a top flame length is entered.
                    ' Top_FlameLp becomes the path length, and Veff is the partially filled volume
                    ' for that length.
                    If Top_FlameLp > 0 Then

                        Leff = Top_FlameLp

                        ' CalcPartialFillVolumeVesselQube takes the B side before the A side for
                        ' both the top and the hopper.
                        Veff = CalcPartialFillVolumeVesselQube(Top_B, Top_A, body_Ha, hat_B, hat_A, hat_Ha, Top_FlameLp)
                        Aeff = Veff / Leff

                        'HB III 4.2.1.5.2
                        If _NFPA_Type Then
                            ' bFplus is the slant length of a hopper wall in the A direction, with
                            ' half the width difference and the hopper height as legs. Top_A = 2,
                            ' hat_A = 0.4 and hat_Ha = 0.6 give sqrt(0.64 + 0.36) = 1.
                            bFplus = Math.Sqrt(((Top_A - hat_A) ^ 2) / 4 + (hat_Ha ^ 2))
                            ' Lde is 4·Aeff over the outline of the vessel's side view: top width,
                            ' two body walls, hopper outlet width and two hopper slants. With the
                            ' numbers above, body_Ha = 3 and Aeff = 5, the outline is 2 + 6 + 0.4
                            ' + 2 = 10.4 and Lde ≈ 1.92.
                            Lde = 4 * Aeff / (Top_A + 2 * body_Ha + hat_A + 2 * bFplus)
                        Else
                            Lde = Math.Sqrt(Aeff)

                        End If

                        LDeff = Leff / Lde


                        If (LDeff < 1) Then
                            LDeff = 1
                        End If

                    End If

                    ' This record is added whether or not a top flame length was entered, and it
                    ' takes whatever the shared locals hold at this point.
                    Dim FlBII As New FlamePathVals

                    FlBII.DirectionInfo = My.Resources.sFlamePathRightLeft

                    FlBII.Leff = Leff
                    FlBII.Veff = Veff
                    FlBII.Aeff = Aeff
                    FlBII.Deff = Lde
                    FlBII.LDeff = LDeff

                    alleFlammenwege.Add(FlBII)

                ElseIf rbVesselZyl.Checked Then

                    ' Cylinder counterpart of the cube volume: a straight cylinder of diameter
                    ' top_Da plus the cone frustum from hat_Da up to top_Da, again weighted by
                    ' conicFaktor.
                    Veff = GetZylFrustumVolume(top_Da, top_Da, body_Ha) + (GetZylFrustumVolume(hat_Da, top_Da, hat_Ha) * conicFaktor)

                    'EPU: HB II 4.2.3.4:
                    'für unterschiedliche Querschnittsflächen Top und Trichter

                    'EPU: HB II 4.2.1.5.1:
                    'Volumen/Länge wäre bei unterschiedlichen Querschnitten top & hopper  nich korrekt, daher mit empirischem Faktor früher Volumen/Länge

                    Leff = body_Ha + hat_Ha * conicFaktor

                    Aeff = Veff / Leff
                    ' For a circle, sqrt(4·A/π) is the diameter of equal area: Aeff = π gives Lde
                    ' = 2.
                    Lde = Math.Sqrt((4 * Aeff) / Math.PI)

                    LDeff = Leff / Lde

                    If (LDeff < 1) Then
                        LDeff = 1
                    End If


                    Dim FlBI As New FlamePathVals

                    FlBI.DirectionInfo = My.Resources.sFlamePathBottomUp

                    FlBI.Leff = Leff
                    FlBI.Veff = Veff
                    ' Aeff and Deff of this record are computed directly from Veff and Leff rather
                    ' than taken from the locals; the formulas are the same as above.
                    FlBI.Aeff = Veff / Leff
                    FlBI.Deff = Math.Sqrt(4 * FlBI.Aeff / Math.PI)
                    FlBI.LDeff = Leff / FlBI.Deff

                    alleFlammenwege.Add(FlBI)


                    Dim FlBII As New FlamePathVals

                    FlBII.DirectionInfo = My.Resources.sFlamePathRightLeft

                    If Top_FlameLp > 0 Then
                        Leff = Top_FlameLp

                        ' The cylinder partial-fill helper takes radii, so top_Da and hat_Da are
                        ' halved.
                        Veff = CalcPartialFillVolumeVesselZyl(top_Da / 2, body_Ha, hat_Da / 2, hat_Ha, Top_FlameLp)
                        Aeff = Veff / Leff
                        Lde = Math.Sqrt(4 * Aeff / Math.PI)
                        LDeff = Leff / Lde

                        If (LDeff < 1) Then
                            LDeff = 1
                        End If

                    End If

                    FlBII.Leff = Leff
                    FlBII.Veff = Veff
                    FlBII.Aeff = Aeff
                    FlBII.Deff = Lde
                    FlBII.LDeff = LDeff

                    alleFlammenwege.Add(FlBII)

                End If

            ElseIf rbVesselSideVenting.Checked Then

                If rbVesselCube.Checked Then


                    ' A cube with a side vent yields up to four paths: bottom-up to the vent,
                    ' top-down to the vent, right-left when a side flame length is given, and a
                    ' front-back path that cannot vent.
                    Dim druckentlastungsfähigeFlBI As New FlamePathVals

                    druckentlastungsfähigeFlBI.DirectionInfo = My.Resources.sFlamePathBottomUp

                    'PKT 3 HB II
                    Leff = (hat_Ha * conicFaktor) + body_Ha - Venting_u
                    ' Venting_u is taken off the body height in both length and volume, so the
                    ' bottom-up path stops Venting_u below the body top; body_Ha = 4 and Venting_u
                    ' = 1 use 3 of the body plus the weighted hopper.
                    Veff = GetRectFrustumVolume(Top_A, Top_B, Top_A, Top_B, body_Ha - Venting_u) + GetRectFrustumVolume(hat_A, hat_B, Top_A, Top_B, hat_Ha) * conicFaktor
                    Aeff = Veff / Leff


                    If _NFPA_Type Then
                        Dim zA As Decimal = If(Top_B >= Top_A, Top_B / Top_A, Top_A / Top_B)

                        'HB II 4.2.1.5.2 Pkt 2
                        If zA <= 1.2 Then
                            Lde = Math.Sqrt(Aeff)
                        ElseIf zA > 1.2 Then
                            'NFPA 5k Pkt 8.2.3.3.2.6 Rectangular Orifices
                            'account for continous flame extension due to an orifice that is attached on a side
                            Lde = 2 * Math.Sqrt((Aeff * zA)) / (zA + 1)

                        End If

                        Dim Deq = 4 * Aeff / ((2 * Top_A) + (2 * Top_B))
                        Lde = If(Lde > Deq, Lde, Deq)
                    Else

                        Lde = Math.Sqrt(4 * Aeff / Math.PI)

                    End If

                    LDeff = Leff / Lde

                    If (LDeff < 1) Then
                        LDeff = 1
                    End If

                    druckentlastungsfähigeFlBI.Leff = Leff
                    druckentlastungsfähigeFlBI.Veff = Veff
                    druckentlastungsfähigeFlBI.Aeff = Aeff
                    druckentlastungsfähigeFlBI.Deff = Lde
                    druckentlastungsfähigeFlBI.LDeff = LDeff

                    alleFlammenwege.Add(druckentlastungsfähigeFlBI)

                    Dim druckentlastungsfähigeFpktI As New FlamePathVals

                    druckentlastungsfähigeFpktI.DirectionInfo = My.Resources.sFlamePathTopDown

                    'PKT 4 HB II
                    Leff = Venting_u + Venting_Ha

                    ' The top-down path is a straight prism of the full top section, so Aeff below
                    ' equals Top_A·Top_B exactly. Venting_u = 1 and Venting_Ha = 0.5 with a 2 x 3
                    ' top give Leff = 1.5, Veff = 9 and Aeff = 6.
                    Veff = Top_A * Top_B * Leff

                    Aeff = Veff / Leff

                    If _NFPA_Type Then

                        ' Same zA / Deq choice as for the bottom-up path. Because Aeff equals the
                        ' top area here, both formulas give the same value when zA exceeds 1.2,
                        ' and the square root is at least Deq otherwise.
                        Dim zA As Decimal = If(Top_B >= Top_A, Top_B / Top_A, Top_A / Top_B)

                        'HB II 4.2.1.5.2 Pkt 2
                        If zA <= 1.2 Then
                            Lde = Math.Sqrt(Aeff)
                        ElseIf zA > 1.2 Then
                            'NFPA 5k Pkt 8.2.3.3.2.6 Rectangular Orifices
                            'account for continous flame extension due to an orifice that is attached on a side
                            Lde = 2 * Math.Sqrt((Aeff * zA)) / (zA + 1)

                        End If

                        Dim Deq = 4 * Aeff / ((2 * Top_A) + (2 * Top_B))
                        Lde = If(Lde > Deq, Lde, Deq)
                    Else
                        Lde = Math.Sqrt(4 * Aeff / Math.PI)
                    End If

                    LDeff = Leff / Lde
                    If (LDeff < 1) Then
                        LDeff = 1
                    End If

                    druckentlastungsfähigeFpktI.Leff = Leff
                    druckentlastungsfähigeFpktI.Veff = Veff
                    druckentlastungsfähigeFpktI.Aeff = Aeff
                    druckentlastungsfähigeFpktI.Deff = Lde
                    druckentlastungsfähigeFpktI.LDeff = LDeff

                    alleFlammenwege.Add(druckentlastungsfähigeFpktI)


                    Dim druckentlastungsfähigeFlBII As New FlamePathVals

                    druckentlastungsfähigeFlBII.DirectionInfo = My.Resources.sFlamePathRightLeft

                    ' The right-left record is added only when Side_FlameLp is positive, so with
                    ' zero the list holds three paths.
                    If Side_FlameLp > 0 Then

                        Leff = Side_FlameLp

                        Veff = CalcPartialFillVolumeVesselQube(Top_B, Top_A, body_Ha, hat_B, hat_A, hat_Ha, Side_FlameLp)
                        Aeff = Veff / Leff


                        'NEU EPU neu HB III 4.2.1.5.2 s.14
                        If _NFPA_Type Then

                            ' Same slant-wall outline as for the top-venting cube, measured across
                            ' the A side.
                            bFplus = Math.Sqrt(((Top_A - hat_A) ^ 2) / 4 + (hat_Ha ^ 2))
                            Lde = 4 * Aeff / (Top_A + (2 * body_Ha) + hat_A + (2 * bFplus))
                        Else
                            Lde = Math.Sqrt(4 * Aeff / Math.PI)

                        End If

                        LDeff = Leff / Lde

                        If (LDeff < 1) Then
                            LDeff = 1
                        End If


                        druckentlastungsfähigeFlBII.Leff = Leff
                        druckentlastungsfähigeFlBII.Veff = Veff
                        druckentlastungsfähigeFlBII.Aeff = Aeff
                        druckentlastungsfähigeFlBII.Deff = Lde
                        druckentlastungsfähigeFlBII.LDeff = LDeff

                        alleFlammenwege.Add(druckentlastungsfähigeFlBII)
                    End If


                    'nicht druckentlastungsfähigeFl BIII
                    Dim nichtDruckentlastungsfähigeFlBIII As New FlamePathVals

                    ' The front-back path has length Top_A and covers the whole vessel volume
                    ' without conicFaktor. In NFPA mode its outline uses the B dimensions.
                    nichtDruckentlastungsfähigeFlBIII.DirectionInfo = My.Resources.sFlamePathFrontBack

                    Leff = Top_A

                    'nach oben wie quaderstumpf bis zur rand, nach unten ab Halböffnungsbreite senkrecht entlang trichterfL
                    Veff = GetRectFrustumVolume(Top_A, Top_B, Top_A, Top_B, body_Ha) + GetRectFrustumVolume(hat_A, hat_B, Top_A, Top_B, hat_Ha)

                    ' The symmetric option halves both length and volume, which leaves Aeff
                    ' unchanged and halves L/D. Top_A = 4 and Veff = 40 become Leff = 2 and Veff =
                    ' 20, with Aeff = 10 in both cases.
                    If chkSideVentingSymmetric.Checked = True Then
                        Leff /= 2
                        Veff /= 2
                    End If

                    Aeff = Veff / Leff


                    If _NFPA_Type Then
                        bFplus = Math.Sqrt(((Top_B - hat_B) ^ 2) / 4 + (hat_Ha ^ 2))
                        Lde = 4 * Aeff / (Top_B + 2 * body_Ha + hat_B + 2 * bFplus)
                    Else
                        Lde = Math.Sqrt(4 * Aeff / Math.PI)
                    End If

                    LDeff = Leff / Lde

                    If (LDeff < 1) Then
                        LDeff = 1
                    End If

                    nichtDruckentlastungsfähigeFlBIII.Leff = Leff
                    nichtDruckentlastungsfähigeFlBIII.Veff = Veff
                    nichtDruckentlastungsfähigeFlBIII.Aeff = Aeff
                    nichtDruckentlastungsfähigeFlBIII.Deff = Lde
                    nichtDruckentlastungsfähigeFlBIII.LDeff = LDeff

                    alleFlammenwege.Add(nichtDruckentlastungsfähigeFlBIII)


                ElseIf rbVesselZyl.Checked Then

                    ' A cylinder with a side vent has three paths: bottom-up and top-down to the
                    ' vent, plus a horizontal one across the diameter that cannot vent. There is
                    ' no separate side flame-length path.
                    Dim druckentlastungsfähigeFlI As New FlamePathVals

                    druckentlastungsfähigeFlI.DirectionInfo = My.Resources.sFlamePathBottomUp

                    Leff = (hat_Ha * conicFaktor) + body_Ha - Venting_u
                    ' As for the cube, Venting_u is taken off the body height in both length and
                    ' volume.
                    Veff = GetZylFrustumVolume(top_Da, top_Da, body_Ha - Venting_u) + GetZylFrustumVolume(hat_Da, top_Da, hat_Ha) * conicFaktor
                    Aeff = Veff / Leff
                    Lde = Math.Sqrt(4 * Aeff / Math.PI)
                    LDeff = Leff / Lde

                    If (LDeff < 1) Then
                        LDeff = 1
                    End If

                    druckentlastungsfähigeFlI.Leff = Leff
                    druckentlastungsfähigeFlI.Veff = Veff
                    druckentlastungsfähigeFlI.Aeff = Aeff
                    druckentlastungsfähigeFlI.Deff = Lde
                    druckentlastungsfähigeFlI.LDeff = LDeff

                    alleFlammenwege.Add(druckentlastungsfähigeFlI)


                    'Zeitabhängigen berechnung oberen 50% Flt bis zum Vent

                    Dim druckentlastungsfähigeFpktI As New FlamePathVals


                    'PKT 4 HB II
                    'Äquivalentdurchmesser sollte über Vol/Len gerechnet werden, siehe abfall incl Seiten-Volumen&flamlen
                    druckentlastungsfähigeFpktI.DirectionInfo = My.Resources.sFlamePathTopDown


                    Leff = Venting_u + Venting_Ha

                    ' Leff is reused as the cylinder height, so this path is a straight cylinder
                    ' and Aeff is the full circle area. Lde then equals top_Da; top_Da = 2 gives
                    ' Aeff = π and Lde = 2.
                    Veff = GetZylFrustumVolume(top_Da, top_Da, Leff)

                    Aeff = Veff / Leff


                    Lde = Math.Sqrt(4 * Aeff / Math.PI)

                    LDeff = Leff / Lde

                    If (LDeff < 1) Then
                        LDeff = 1
                    End If

                    druckentlastungsfähigeFpktI.Leff = Leff
                    druckentlastungsfähigeFpktI.Veff = Veff
                    druckentlastungsfähigeFpktI.Aeff = Aeff
                    druckentlastungsfähigeFpktI.Deff = Lde
                    druckentlastungsfähigeFpktI.LDeff = LDeff

                    alleFlammenwege.Add(druckentlastungsfähigeFpktI)

                    Dim nichtDruckentlastungsfähigeFlIl As New FlamePathVals

                    nichtDruckentlastungsfähigeFlIl.DirectionInfo = My.Resources.sFlamePathHorizontal

                    ' The path length is the full diameter, or half of it with the symmetric
                    ' option.
                    Leff = top_Da


                    Veff = GetZylFrustumVolume(top_Da, top_Da, body_Ha) + GetZylFrustumVolume(hat_Da, top_Da, hat_Ha)

                    If chkSideVentingSymmetric.Checked = True Then
                        Leff /= 2
                        Veff /= 2

                    End If

                    Aeff = Veff / Leff

                    Lde = Math.Sqrt(4 * Aeff / Math.PI)


                    If _NFPA_Type Then

                        ' bF is the slant length of the cone wall, from half the diameter
                        ' difference and the hopper height. In NFPA mode Lde is 4·Aeff over the
                        ' side-view outline: top diameter, two body walls, two cone slants and the
                        ' outlet diameter.
                        Dim bF As Decimal = Math.Sqrt(((top_Da - hat_Da) ^ 2) / 4 + (hat_Ha ^ 2))
                        Lde = 4 * Aeff / (top_Da + (2 * body_Ha) + (2 * bF) + hat_Da)
                    Else
                        Lde = Math.Sqrt(Aeff)

                    End If

                    LDeff = Leff / Lde


                    If (LDeff < 1) Then
                        LDeff = 1
                    End If

                    nichtDruckentlastungsfähigeFlIl.Leff = Leff
                    nichtDruckentlastungsfähigeFlIl.Veff = Veff
                    nichtDruckentlastungsfähigeFlIl.Aeff = Aeff
                    nichtDruckentlastungsfähigeFlIl.Deff = Lde
                    nichtDruckentlastungsfähigeFlIl.LDeff = LDeff

                    alleFlammenwege.Add(nichtDruckentlastungsfähigeFlIl)

                End If

            End If

            ' One record from the list becomes the result. Its fields replace the shared locals,
            ' so every output below comes from the same path, and the label shows that path's
            ' direction text.
            mFlameDir = GetMaxFlamePathVal(alleFlammenwege)

            lblFlameDirectionVessel.Text = mFlameDir.DirectionInfo
            Leff = mFlameDir.Leff
            Veff = mFlameDir.Veff
            Aeff = mFlameDir.Aeff
            Lde = mFlameDir.Deff
            LDeff = mFlameDir.LDeff
            ' mDhe keeps the chosen equivalent diameter for other members of the class.
            mDhe = Lde

            If (LDeff < 1) Then
                LDeff = 1
            End If

            Dim volTotal As Double

            ' volTotal and the surface describe the whole vessel, body plus an unweighted hopper,
            ' regardless of the chosen path. If neither shape option is checked, volTotal stays 0
            ' and the surface field keeps its old value.
            If rbVesselCube.Checked Then

                volTotal = GetRectFrustumVolume(Top_A, Top_B, Top_A, Top_B, body_Ha) +
                           GetRectFrustumVolume(hat_A, hat_B, Top_A, Top_B, hat_Ha)

                ptbRoomAs.Value = GetRectFrustumSurface(Top_A, Top_B, Top_A, Top_B, body_Ha, 47) +
                                  GetRectFrustumSurface(hat_A, hat_B, Top_A, Top_B, hat_Ha, 31)

            ElseIf rbVesselZyl.Checked Then

                volTotal = GetZylFrustumVolume(top_Da, top_Da, body_Ha) +
                         GetZylFrustumVolume(hat_Da, top_Da, hat_Ha)

                ptbRoomAs.Value = GetZylFrustumSurface(top_Da, top_Da, body_Ha, 5) +
                                  GetZylFrustumSurface(hat_Da, top_Da, hat_Ha, 3)
            End If

            ' Displayed lengths, areas and volumes are rounded to two decimals, and L/D ratios to
            ' one.
            ptbVesselV.Value = Math.Round(volTotal, 2)
            ptbVesselD.Value = Math.Round(Lde, 2)
            ptbVesselL.Value = Math.Round(Leff, 2)
            ptbVesselHzuD.Value = Math.Round(LDeff, 1)

            ' update Room-InputParams
            ptbVolume.Value = Math.Round(volTotal, 2)
            ' The room inputs are set before ValuesChanged is raised, but the output and
            ' vessel-geometry fields below are set after it. Handlers of that event therefore read
            ' the new room inputs but still the previous output values.
            ptbHzuD.Value = Math.Round(LDeff, 1)
            ptbL.Value = Math.Round(Leff, 2)
            ptbDe.Value = Math.Round(Lde, 2)

            'update (hidden) EffectiveGeomVals
            RaiseEvent ValuesChanged()

            'update Output-Values
            ptbLeff.Value = Math.Round(Leff, 2)
            ptbAeff.Value = Math.Round(Aeff, 2)
            ptbDeff.Value = Math.Round(Lde, 2)
            ptbVeff.Value = Math.Round(Veff, 2)

            'update VesselGeoms
            ptbVesselVeff.Value = Math.Round(Veff, 2)
            ptbVesselAeff.Value = Math.Round(Aeff, 2)

        Catch ex As Exception

            ' On any exception the vessel, room input and output fields are zeroed and
            ' ValuesChanged is raised; the flame label keeps its previous value.
            ptbVesselV.Value = 0
            ptbVesselD.Value = 0
            ptbVesselL.Value = 0
            ptbVesselHzuD.Value = 0

            ptbVolume.Value = 0
            ptbHzuD.Value = 0
            ptbL.Value = 0
            ptbDe.Value = 0

            ptbLeff.Value = 0
            ptbAeff.Value = 0
            ptbDeff.Value = 0
            ptbVeff.Value = 0

            ptbVesselVeff.Value = 0
            ptbVesselAeff.Value = 0

            RaiseEvent ValuesChanged()

        End Try



        ' Placed after the Try block, so it runs both after a successful update and after the
        ' zeroing in Catch.
        CreateSpecialVolSeg()


    End Sub

    ''' <summary>
    ''' Shares four CheckedChanged events with VesselChanged and only rearranges the form: the
    ''' fields for the chosen shape, the picture for shape and venting, and the segment type.
    ''' mVolumeSegments is emptied and refilled with one vessel segment before CreateSpecialVolSeg
    ''' runs.
    ''' </summary>
    Private Sub VesselTypeChanged(sender As Object, e As EventArgs) Handles rbVesselZyl.CheckedChanged,
                                                                            rbVesselCube.CheckedChanged,
                                                                            rbVesselTopVenting.CheckedChanged,
                                                                            rbVesselSideVenting.CheckedChanged

        Warnings.Clear()

        mVolumeSegments.Clear()
        Dim segVessel = New VolumeSegment

        ' A cube shows the A/B side fields and hides both diameters; the cylinder branch does the
        ' reverse.
        If rbVesselCube.Checked Then

            ptbVesselTopDiam.Visible = False
            ptbVesselHopperDiam.Visible = False
            ptbVesselHopperA.Visible = True
            ptbVesselHopperB.Visible = True
            ptbVesselTopA.Visible = True
            ptbVesselTopB.Visible = True

            ' Top venting hides vent height, vent distance, side flame length and the symmetric
            ' option, and moves the top flame length field into place on the cube picture.
            If rbVesselTopVenting.Checked Then

                picVessel.Image = My.Resources.CubeVesselTopVenting
                ptbVesselVentHeight.Visible = False
                ptbVesselVentToTop.Visible = False
                ptbVesselSideFl.Visible = False
                chkSideVentingSymmetric.Visible = False

                segVessel.SegmentType = enVolSegType.VesselCubeTopVenting
                ptbVesselTopFl.Visible = True
                ptbVesselTopFl.Location = New Point(297, 71)

            ElseIf rbVesselSideVenting.Checked Then

                picVessel.Image = My.Resources.CubeVesselSideVenting
                ptbVesselVentHeight.Visible = True
                ptbVesselVentToTop.Visible = True
                ptbVesselSideFl.Visible = True
                chkSideVentingSymmetric.Visible = True

                ' The vent fields are placed to match the cube side-venting picture; the cylinder
                ' branch uses other positions for its own picture.
                ptbVesselVentHeight.Location = New Point(270, 154)
                ptbVesselVentToTop.Location = New Point(270, 90)

                segVessel.SegmentType = enVolSegType.VesselCubeSideVenting
                ptbVesselTopFl.Visible = False

            End If

        ElseIf rbVesselZyl.Checked Then


            ptbVesselTopDiam.Visible = True
            ptbVesselHopperDiam.Visible = True
            ptbVesselHopperA.Visible = False
            ptbVesselHopperB.Visible = False
            ptbVesselTopA.Visible = False
            ptbVesselTopB.Visible = False
            ' The side flame length field is hidden for both cylinder venting types; VesselChanged
            ' reads Side_FlameLp only for the cube.
            ptbVesselSideFl.Visible = False


            If rbVesselTopVenting.Checked Then

                picVessel.Image = My.Resources.CylVesselTopVenting

                ptbVesselVentHeight.Visible = False
                ptbVesselVentToTop.Visible = False
                chkSideVentingSymmetric.Visible = False

                segVessel.SegmentType = enVolSegType.VesselZylinderTopVenting
                ptbVesselTopFl.Visible = True
                ptbVesselTopFl.Location = New Point(367, 31)


            ElseIf rbVesselSideVenting.Checked Then

                picVessel.Image = My.Resources.CylVesselSideVenting

                ptbVesselVentHeight.Visible = True
                ptbVesselVentToTop.Visible = True
                chkSideVentingSymmetric.Visible = True

                ptbVesselVentHeight.Location = New Point(570, 184)
                ptbVesselVentToTop.Location = New Point(570, 120)


                segVessel.SegmentType = enVolSegType.VesseZylinderSideVenting
                ptbVesselTopFl.Visible = False

            End If
        End If


        ' The segment is added even when neither venting option is checked, and then keeps its
        ' default SegmentType.
        mVolumeSegments.Add(segVessel)
        CreateSpecialVolSeg()

    End Sub


    ''' <summary>
    ''' Adapts the filter editor to the housing shape and bag type. The radius field's label follows
    ''' the bag shape. The housing shape decides which dimension fields, counters and picture are
    ''' visible and where the vent and height fields sit.
    ''' </summary>
    Private Sub FilterTypeChanged(sender As Object, e As EventArgs) Handles rbFilterCylinder.CheckedChanged,
                                                                            rbFilterCube.CheckedChanged,
                                                                            rbFilterBagsSquare.CheckedChanged,
                                                                            rbFilterBagsRound.CheckedChanged
        Warnings.Clear()
        ' The label depends only on whether round bags are selected, whichever option raised the
        ' event.
        If rbFilterBagsRound.Checked Then
            ptbFilterRadius.TextLabel = My.Resources.FiltersBagsRound
        Else
            ptbFilterRadius.TextLabel = My.Resources.FiltersBagsRect
        End If

        ' The cube housing shows the L1/L2 fields, the A/B sizes, the filter flame length and both
        ' nudFC counters with Label5.
        If rbFilterCube.Checked Then
            ptbL1.Visible = True
            ptbL2.Visible = True
            ptbRH.Visible = False

            picFilter.Image = My.Resources.CubeFilter
            ptbFilterTopDiam.Visible = False
            ptbFilterHopperDiam.Visible = False
            ptbFilterHopperA.Visible = True
            ptbFilterHopperB.Visible = True
            ptbFilterTopA.Visible = True
            ptbFilterTopB.Visible = True
            ptbFilterFl.Visible = True
            picFilter.Image = My.Resources.CubeFilter

            nudFC1.Visible = True
            nudFC2.Visible = True
            Label5.Visible = True

            ptbFilterVentToTop.Location = New Point(270, 105)
            ptbFilterVentHeight.Location = New Point(270, 154)
            ptbFilterBodyHeight.Location = New Point(574, 183)
            ptbFilterCleanHeight.Location = New Point(582, 92)

        ElseIf rbFilterCylinder.Checked Then
            ptbL1.Visible = False
            ptbL2.Visible = False
            ptbRH.Visible = True

            ptbFilterCount.Enabled = True
            ' Switching to the cylinder housing resets nudFC1 to 0 and enables the filter count
            ' before the counters are hidden.
            nudFC1.Value = 0
            picFilter.Image = My.Resources.ZylFilter
            ptbFilterTopDiam.Visible = True
            ptbFilterHopperDiam.Visible = True
            ptbFilterHopperA.Visible = False
            ptbFilterHopperB.Visible = False
            ptbFilterTopA.Visible = False
            ptbFilterTopB.Visible = False
            ptbFilterFl.Visible = False
            nudFC1.Visible = False
            nudFC2.Visible = False
            Label5.Visible = False

            ptbFilterVentToTop.Location = New Point(574, 127)

            ptbFilterVentHeight.Location = New Point(574, 186)
            ptbFilterBodyHeight.Location = New Point(596, 158)
            ptbFilterCleanHeight.Location = New Point(596, 72)


        End If
        ' Runs on every filter option change, as in the vessel handlers.
        CreateSpecialVolSeg()

    End Sub


End Class
