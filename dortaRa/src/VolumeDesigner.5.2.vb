' Recomputes the volume and flame-path figures of two special vessels, a bag filter and a cyclone,
' whenever one of their input boxes changes. FilterChanged reads the housing, hopper and bag-grid
' inputs and keeps the bag-count spinners, grid extents and envelope boxes consistent with each
' other. It then builds four candidate flame paths and lets GetMaxFlamePathVal choose the one it
' displays. CycloneChanged derives volume, path length and equivalent diameter from the cylinder,
' cone and settling sections. On a full pass both handlers clear Warnings, fill the shared
' ptbVolume, ptbHzuD, ptbL, ptbDe and effective-value boxes, raise ValuesChanged and call
' CreateSpecialVolSeg.
Imports System.Math

Partial Public Class VolumeDesigner
    Inherits UserControl

#Region "Events"
    ''' <summary>
    ''' Also called with sender Nothing, which only refreshes box visibility before the calculation.
    ''' Setting spinner or box values inside this handler can raise their change events and so
    ''' re-enter it.
    ''' </summary>
    Private Sub FilterChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            rbFilterCube.CheckedChanged, rbFilterCylinder.CheckedChanged, ptbFilterFl.ValueChanged, _
            ptbFilterTopA.ValueChanged, ptbFilterTopB.ValueChanged, ptbFilterTopDiam.ValueChanged, _
            ptbFilterBodyHeight.ValueChanged, ptbFilterCleanHeight.ValueChanged, ptbFilterHopperA.ValueChanged, _
            ptbFilterHopperB.ValueChanged, ptbFilterHopperDiam.ValueChanged, ptbFilterHopperHeight.ValueChanged, _
            ptbFilterVentHeight.ValueChanged, ptbFilterVentToTop.ValueChanged, ptbFilterDistance.ValueChanged, _
            ptbFilterCount.ValueChanged, ptbFilterLength.ValueChanged, rbFilterBagsRound.CheckedChanged, _
            ptbFilterRadius.ValueChanged, nudFC1.ValueChanged, nudFC2.ValueChanged, _
            ptbRH.ValueChanged, ptbL1.ValueChanged, ptbL2.ValueChanged, _
            chkFilterSymmetricVenting.CheckedChanged
        ' The Static counter keeps its value across calls and tracks how deeply the handler is
        ' nested; the exits at Exit Sub after the A check and at the end decrement it.
        Static WasCalledFromHere As Integer = 0
        WasCalledFromHere += 1

        ' Warnings are rebuilt from scratch on each pass, so only the current input's problems
        ' remain.
        Warnings.Clear()

        ' Filter
        Dim FilterWidthA As Decimal = ptbFilterTopA.Value
        Dim FilterWidthB As Decimal = ptbFilterTopB.Value
        Dim FilterDiam As Decimal = ptbFilterTopDiam.Value
        Dim FilterBodyHeight As Decimal = ptbFilterBodyHeight.Value
        Dim FilterCleanHeight As Decimal = ptbFilterCleanHeight.Value
        Dim HopperA As Decimal = ptbFilterHopperA.Value
        Dim HopperB As Decimal = ptbFilterHopperB.Value
        Dim HopperD As Decimal = ptbFilterHopperDiam.Value
        Dim HopperH As Decimal = ptbFilterHopperHeight.Value
        Dim FilterVentHeight As Decimal = ptbFilterVentHeight.Value
        Dim VentToTop As Decimal = ptbFilterVentToTop.Value
        Dim ClearLength As Decimal = ptbFilterFl.Value
        Dim VolumeFilter, VolumeFunnel, VFilterAxial, VFilterRadial As Decimal
        Dim Radius As Decimal = ptbFilterRadius.Value
        Dim BagLength As Decimal = ptbFilterLength.Value
        Dim Count As Decimal
        Dim FC1 As Decimal = nudFC1.Value
        Dim FC2 As Decimal = nudFC2.Value
        Count = ptbFilterCount.Value
        Dim Distance As Decimal = ptbFilterDistance.Value
        Dim EnvelopVolume As Decimal
        Dim FilterVolume As Double
        Dim Ga As Decimal

        ' Hilfsvariable für Sattelhaug
        Dim L1 As Decimal = ptbL1.Value
        Dim L2 As Decimal = ptbL2.Value
        Dim RH As Decimal = ptbRH.Value


        ' Without a sender, only the envelope boxes are shown or hidden. Bags count as one solid
        ' envelope when their gap does not exceed the radius.
        If sender Is Nothing Then
            If rbFilterCube.Checked = True Then
                If Distance <= Radius Then
                    ptbL1.Visible = True
                    ptbL2.Visible = True
                    ptbEnvelopVolume.Visible = True
                    lblFullEnvelop.Visible = True
                Else
                    ptbL1.Visible = False
                    ptbL2.Visible = False
                    ptbEnvelopVolume.Visible = False
                    lblFullEnvelop.Visible = False
                End If
            ElseIf rbFilterCylinder.Checked = True Then
                If Distance <= Radius Then
                    ptbRH.Visible = True
                    ptbEnvelopVolume.Visible = True
                    lblFullEnvelop.Visible = True
                Else
                    ptbRH.Visible = False
                    ptbEnvelopVolume.Visible = False
                    lblFullEnvelop.Visible = False
                End If
            End If
        End If

        ' The two grid spinners are coupled: zeroing one zeroes the other, and setting one while
        ' the other is 0 sets the other to 1, so the product is either zero or a real grid.
        If sender IsNot Nothing Then
            If sender Is nudFC1 And nudFC1.Value = 0 Then
                nudFC2.Value = 0
            ElseIf sender Is nudFC1 And nudFC2.Value = 0 Then
                nudFC2.Value = 1
            End If
            If sender Is nudFC2 And nudFC2.Value = 0 Then
                nudFC1.Value = 0
            ElseIf sender Is nudFC2 And nudFC1.Value = 0 Then
                nudFC1.Value = 1
            End If
            ' Grid-related inputs are matched either directly or, for the composite boxes, through
            ' the sender's late-bound Parent.
            If sender Is nudFC1 Or sender Is nudFC2 Or sender.parent Is ptbFilterDistance Or sender.parent Is ptbFilterRadius Or sender Is rbFilterBagsRound Or sender Is rbFilterBagsSquare Or sender.parent Is ptbFilterLength Or sender.parent Is ptbFilterCount Then
                If rbFilterCylinder.Checked = True Then
                    ' For the cylinder, the bag count stays editable only while the round envelope
                    ' box is visible.
                    If ptbRH.Visible Then
                        ptbFilterCount.Enabled = True
                    Else
                        ptbFilterCount.Enabled = False
                    End If
                End If
                ' A nonzero product means the bag count comes from the grid and is locked; a zero
                ' product hands L1, L2 and the count back to the user.
                If nudFC1.Value * nudFC2.Value <> 0 Then
                    Count = nudFC2.Value * nudFC1.Value
                    If rbFilterBagsRound.Checked = True Then
                        ' Only the side whose spinner changed is recalculated; any other sender
                        ' recalculates both sides.
                        If sender IsNot nudFC2 Then
                            ' Grid extent is bag widths plus the gaps between them. Example: FC1 =
                            ' 3, Radius = 0.08, Distance = 0.05 gives 3·0.16 + 2·0.05 = 0.58.
                            L1 = FC1 * Radius * 2 + (FC1 - 1) * Distance
                            ptbL1.Value = L1
                        End If
                        If sender IsNot nudFC1 Then
                            L2 = FC2 * Radius * 2 + (FC2 - 1) * Distance
                            ptbL2.Value = L2
                        End If
                    Else
                        If sender IsNot nudFC2 Then
                            ' Square bags use Radius as the side length, so each bag adds Radius
                            ' instead of twice the radius.
                            L1 = FC1 * Radius + (FC1 - 1) * Distance
                            ptbL1.Value = L1
                        End If
                        If sender IsNot nudFC1 Then
                            L2 = FC2 * Radius + (FC2 - 1) * Distance
                            ptbL2.Value = L2
                        End If
                    End If

                    ptbFilterCount.Value = Count
                    ptbFilterCount.Enabled = False
                Else
                    ptbL1.Enabled = True
                    ptbL2.Enabled = True
                    ptbFilterCount.Enabled = True
                End If
            End If
        End If

        If rbFilterCube.Checked = True Then
            If FilterWidthA * L1 * FilterWidthB * L2 > 0 Then

                ' Filtergeometrie plausiel?
                If FilterWidthA - L1 < 0 Then
                    If nudFC1.Value + nudFC2.Value = 0 Then
                        AddWarning(My.Resources.sFilterHullAToLong, MsgBoxStyle.Critical, My.Resources.sVolSegTypeNameFilter)
                    Else
                        AddWarning(My.Resources.sFilterHullAToLong, MsgBoxStyle.Critical, My.Resources.sVolSegTypeNameFilter)
                        If rbFilterBagsRound.Checked = True Then
                            ' Adding one gap to the width lets n bags and n−1 gaps divide evenly.
                            ' Example: width 1.0, Distance 0.05, Radius 0.08 gives Int(1.05 /
                            ' 0.21) = 5, and 5·0.16 + 4·0.05 = 1.0.
                            FC1 = Int((FilterWidthA + Distance) / (Radius * 2 + Distance))
                        Else
                            FC1 = Int((FilterWidthA + Distance) / (Radius + Distance))
                        End If
                        ' Assigning the spinner re-enters this handler with the reduced grid. The
                        ' current pass then stops, leaving the full calculation to that call.
                        nudFC1.Value = FC1
                    End If
                    WasCalledFromHere -= 1
                    Exit Sub
                ElseIf FilterWidthA - L1 <= 2 * Radius And FilterWidthA <> L1 Then
                    AddWarning(My.Resources.sFilterFillUpA, MsgBoxStyle.Information, My.Resources.sVolSegTypeNameFilter)
                    L1 = FilterWidthA
                End If


                ' Same check for side B. This exit does not decrement the nesting counter.
                If FilterWidthB - L2 < 0 Then
                    If nudFC1.Value + nudFC2.Value = 0 Then
                        AddWarning(My.Resources.sFilterHullBToLong, MsgBoxStyle.Critical, My.Resources.sVolSegTypeNameFilter)
                        ptbL2.Value = L2
                    Else
                        AddWarning(My.Resources.sFilterHullBToLong, MsgBoxStyle.Critical, My.Resources.sVolSegTypeNameFilter)
                        If rbFilterBagsRound.Checked = True Then
                            FC2 = Int((FilterWidthB + Distance) / (Radius * 2 + Distance))
                        Else
                            FC2 = Int((FilterWidthB + Distance) / (Radius + Distance))
                        End If
                        nudFC2.Value = FC2
                    End If
                    Exit Sub
                ElseIf FilterWidthB - L2 <= 2 * Radius And FilterWidthB <> L2 Then
                    AddWarning(My.Resources.sFilterFillUpB, MsgBoxStyle.Information, My.Resources.sVolSegTypeNameFilter)
                    L2 = FilterWidthB
                End If
                ' The possibly snapped extents are written back and re-read below as the values
                ' used for the envelope.
                ptbL1.Value = L1
                ptbL2.Value = L2
            End If

            If Distance <= Radius Then
                ptbL1.Visible = True
                ptbL2.Visible = True
                ptbEnvelopVolume.Visible = True
                lblFullEnvelop.Visible = True
            Else
                ptbL1.Visible = False
                ptbL2.Visible = False
                ptbEnvelopVolume.Visible = False
                lblFullEnvelop.Visible = False
            End If

        Else
            RH = ptbRH.Value
            ' If the round envelope would leave less than two gaps of wall clearance, it is
            ' widened to the full housing. Example: diameter 2.0, Distance 0.05 turns any RH above
            ' 0.95 into 1.0.
            If FilterDiam * RH > 0 Then
                If FilterDiam - 2 * RH < 2 * Distance Then
                    RH = FilterDiam / 2
                    ptbRH.Value = RH
                End If
            End If
            If Distance <= Radius Then
                ptbRH.Visible = True
                ptbEnvelopVolume.Visible = True
                lblFullEnvelop.Visible = True
            Else
                ptbRH.Visible = False
                ptbEnvelopVolume.Visible = False
                lblFullEnvelop.Visible = False
            End If
        End If

        ' Values are re-read from the boxes because the steps above may have changed them.
        L1 = ptbL1.Value
        L2 = ptbL2.Value
        RH = ptbRH.Value

        ' Ga is the volume taken by all bags: circular sections for round bags, Radius² squares
        ' for square bags. Example: 20 round bags, length 2, Radius 0.08 gives about 0.804.
        If rbFilterBagsRound.Checked = True Then
            Ga = Count * BagLength * PI * Radius ^ 2
        ElseIf rbFilterBagsSquare.Checked = True Then
            Ga = Count * BagLength * Radius ^ 2
        End If

        ' Visibility of the RH box selects a cylindrical envelope; otherwise the envelope is the
        ' rectangular L1 × L2 grid.
        If ptbRH.Visible = True Then
            EnvelopVolume = PI * RH ^ 2 * BagLength
        Else
            EnvelopVolume = L1 * L2 * BagLength
        End If

        ptbEnvelopVolume.Value = Math.Round(EnvelopVolume, 2)
        ptbFilterVolume.Value = Math.Round(Ga, 2)


        If rbFilterCube.Checked Then
            VolumeFilter = FilterWidthA * FilterWidthB * FilterBodyHeight
            VolumeFunnel = HopperH / 3 * (FilterWidthA * FilterWidthB + HopperA * HopperB + HopperA * FilterWidthB / 2 + HopperB * FilterWidthA / 2)
        Else
            VolumeFilter = PI * FilterDiam ^ 2 / 4 * FilterBodyHeight
            VolumeFunnel = PI * HopperH / 3 * (FilterDiam ^ 2 / 4 + HopperD ^ 2 / 4 + HopperD * FilterDiam / 4)
        End If

        If FilterBodyHeight * BagLength > 0 Then
            ' Volume divided by height gives cross-sections. If the bags' combined section exceeds
            ' the housing section, the %ATop% and %AF% placeholders in the warning are filled with
            ' both areas.
            If VolumeFilter / FilterBodyHeight - Ga / BagLength < 0 Then
                Dim str As String = My.Resources.sFilterBagsToMany
                str = str.Replace("%ATop%", Math.Round(VolumeFilter / FilterBodyHeight, 2).ToString)
                str = str.Replace("%AF%", Math.Round(Ga / BagLength, 2).ToString)
                AddWarning(str, MsgBoxStyle.Critical, My.Resources.sVolSegTypeNameFilter)
            End If

            ' Clean side is the clean-air height times the housing section plus the bag interiors.
            ' Dirty side is the full vessel minus the bags.
            VFilterAxial = FilterCleanHeight * VolumeFilter / FilterBodyHeight + Ga
            VFilterRadial = VolumeFilter + VolumeFunnel - Ga
        End If

        ' Dense grids displace their whole envelope; sparse grids displace only the bags
        ' themselves.
        If Distance <= Radius Then
            FilterVolume = EnvelopVolume
        Else
            FilterVolume = Ga
        End If
        If FilterBodyHeight * BagLength > 0 Then
            ' The envelope is reported as full when its section equals the housing section to two
            ' decimals.
            If Round(EnvelopVolume / BagLength - VolumeFilter / FilterBodyHeight, 2) = 0 Then
                lblFullEnvelop.Text = My.Resources.sFullInfo
                lblFullEnvelop.ForeColor = System.Drawing.Color.Green
            Else
                lblFullEnvelop.Text = My.Resources.sPartInfo
                lblFullEnvelop.ForeColor = System.Drawing.Color.DarkBlue
            End If
        End If


        ' Calculated vals
        Dim FilterD As Decimal
        Dim FFilterZ1, FFilterL1, FFilterV1 As Decimal

        Dim RadiusF, LD_effF As Decimal
        Dim DeffF As Decimal
        Dim FPVFilterDownUp, FPVFilterUpDown, FPVFilterOutToIn As New FlamePathVals
        Dim FPVFilterRLtmp As New FlamePathVals
        Dim FullPathVals As New List(Of FlamePathVals)


        ' Calculate all parameters

        ' From top to down
        FPVFilterDownUp.DirectionInfo = My.Resources.sFlamePathTopDown
        ' Each path below follows the same steps. Effective area is V / L, equivalent diameter is
        ' √(4A/π) (stored in the Radius-named variables), and L/D is floored at 1. If L is not
        ' positive, the area from the previous path is kept.
        If Distance <= Radius Then
            FilterD = VolumeFilter + VolumeFunnel - EnvelopVolume
            ' Hilfsdaten für Flammenweglängen bestimmung

            If BagLength * FilterBodyHeight > 0 Then
                ' A full envelope blocks the section, so the bag length is removed from the path
                ' and the volume is the open section times the remaining length. A partial
                ' envelope keeps the whole length and subtracts the envelope.
                If Round(EnvelopVolume / BagLength - VolumeFilter / FilterBodyHeight, 2) = 0 Then
                    FFilterL1 = VentToTop + FilterVentHeight - BagLength
                    FFilterV1 = FFilterL1 * VolumeFilter / FilterBodyHeight
                Else
                    FFilterL1 = VentToTop + FilterVentHeight
                    FFilterV1 = VolumeFilter / FilterBodyHeight * FFilterL1 - EnvelopVolume
                End If
            End If
        Else
            FilterD = VolumeFilter + VolumeFunnel - Ga
            FFilterL1 = VentToTop + FilterVentHeight
            If FilterBodyHeight > 0 Then
                FFilterV1 = VolumeFilter / FilterBodyHeight * FFilterL1 - Ga
            End If
        End If


        If FFilterL1 > 0 Then
            FFilterZ1 = FFilterV1 / FFilterL1
        End If

        RadiusF = Sqrt(4 * FFilterZ1 / PI)
        If RadiusF > 0 Then
            LD_effF = FFilterL1 / RadiusF
        End If


        FPVFilterDownUp.Leff = FFilterL1
        FPVFilterDownUp.Veff = FFilterV1
        FPVFilterDownUp.Aeff = FFilterZ1
        FPVFilterDownUp.Deff = RadiusF
        FPVFilterDownUp.LDeff = Max(1, LD_effF)

        FullPathVals.Add(FPVFilterDownUp)


        ' From down to top
        FPVFilterUpDown.DirectionInfo = My.Resources.sFlamePathBottomUp
        ' The upward path runs from the hopper bottom to the vent. Hopper height and volume are
        ' weighted by conicFaktor.
        FFilterL1 = HopperH * conicFaktor + FilterBodyHeight - VentToTop
        If FilterBodyHeight > 0 Then
            FFilterV1 = VolumeFunnel * conicFaktor + VolumeFilter / FilterBodyHeight * (FilterBodyHeight - VentToTop)
        End If

        If FFilterL1 > 0 Then
            FFilterZ1 = FFilterV1 / FFilterL1
        End If

        DeffF = Sqrt(4 * FFilterZ1 / PI)
        If DeffF > 0 Then
            LD_effF = FFilterL1 / DeffF
        End If


        FPVFilterUpDown.Leff = FFilterL1
        FPVFilterUpDown.Veff = FFilterV1
        FPVFilterUpDown.Aeff = FFilterZ1
        FPVFilterUpDown.Deff = DeffF
        FPVFilterUpDown.LDeff = Max(1, LD_effF)

        FullPathVals.Add(FPVFilterUpDown)


        ' Horizontal


        If rbFilterCube.Checked = True Then
            FPVFilterOutToIn.DirectionInfo = My.Resources.sFlamePathFrontBack
            If chkFilterSymmetricVenting.Checked = True Then
                ' With symmetric venting, the flame only has to cross half the width, so length
                ' and volume are halved. The volume excludes FilterVolume, either the envelope or
                ' the bags.
                FFilterL1 = FilterWidthA / 2
                FFilterV1 = (VolumeFunnel + VolumeFilter - FilterVolume) / 2
            Else
                FFilterL1 = FilterWidthA
                FFilterV1 = VolumeFunnel + VolumeFilter - FilterVolume
            End If
        Else
            FPVFilterOutToIn.DirectionInfo = My.Resources.sFlamePathHorizontal
            If chkFilterSymmetricVenting.Checked = True Then
                FFilterL1 = FilterDiam / 2
                FFilterV1 = (VolumeFunnel + VolumeFilter - FilterVolume) / 2
            Else
                FFilterL1 = FilterDiam
                FFilterV1 = VolumeFunnel + VolumeFilter - FilterVolume
            End If
        End If


        If FFilterL1 > 0 Then
            FFilterZ1 = FFilterV1 / FFilterL1
        End If

        RadiusF = Sqrt(4 * FFilterZ1 / PI)
        If RadiusF > 0 Then
            LD_effF = FFilterL1 / RadiusF
        End If


        FPVFilterOutToIn.Leff = FFilterL1
        FPVFilterOutToIn.Veff = FFilterV1
        FPVFilterOutToIn.Aeff = FFilterZ1
        FPVFilterOutToIn.Deff = RadiusF
        FPVFilterOutToIn.LDeff = Max(1, LD_effF)

        FullPathVals.Add(FPVFilterOutToIn)
        ' From right to left
        FPVFilterRLtmp.DirectionInfo = My.Resources.sFlamePathRightLeft
        ' The right-to-left path is worked out in detail only for the rectangular housing; any
        ' exception zeroes it.
        Try
            If rbFilterCube.Checked = True Then
                FFilterL1 = ClearLength
                ' Side B is passed first, so the partial fill is measured along B up to
                ' ClearLength.
                FFilterV1 = CalcPartialFillVolumeVesselQube(FilterWidthB, FilterWidthA, FilterBodyHeight, HopperB, HopperA, HopperH, FFilterL1)
                If Distance > Radius Then
                    If L2 = 0 Then
                        If FilterWidthB > 0 Then
                            ' With no grid extent, the bag volume is treated as spread evenly over
                            ' width B.
                            FFilterV1 = FFilterV1 - Ga / FilterWidthB * FFilterL1
                        End If
                    ElseIf L2 > 0 Then
                        ' Bags occupy the central L2 of width B, starting (B − L2)/2 from the
                        ' wall. Example: B = 1.2, L2 = 0.8, ClearLength = 0.5 crosses 0.3 of 0.8,
                        ' so 37.5 % of the bag volume is removed.
                        FFilterV1 = FFilterV1 - (FFilterL1 - (FilterWidthB - L2) / 2) * Ga / L2
                    End If
                Else
                    If L2 > 0 Then
                        FFilterV1 = FFilterV1 - (FFilterL1 - (FilterWidthB - L2) / 2) * EnvelopVolume / L2
                    End If
                End If
            Else
                ' The cylinder gets a fixed short length and a small volume for this direction.
                FFilterL1 = 0.1
                FFilterV1 = 0.001
            End If

            If FFilterL1 > 0 Then
                FFilterZ1 = FFilterV1 / FFilterL1
            End If

            RadiusF = Sqrt(4 * FFilterZ1 / PI)
            If RadiusF > 0 Then
                LD_effF = FFilterL1 / RadiusF
            End If
        Catch ex As Exception
            Stop
            ' The zeroed values still enter the candidate list; LDeff becomes 1 through Max.
            FFilterL1 = 0
            FFilterV1 = 0
            FFilterZ1 = 0
            RadiusF = 0
            LD_effF = 0
        End Try


        FPVFilterRLtmp.Leff = FFilterL1
        FPVFilterRLtmp.Veff = FFilterV1
        FPVFilterRLtmp.Aeff = FFilterZ1
        FPVFilterRLtmp.Deff = RadiusF
        FPVFilterRLtmp.LDeff = Max(1, LD_effF)

        FullPathVals.Add(FPVFilterRLtmp)

        ' Find biggest flame path
        Dim FinalFPV As FlamePathVals = GetMaxFlamePathVal(FullPathVals)
        ' The chosen path supplies every displayed effective value, and its direction text names
        ' it in the label.
        lblFlameDirectionFilter.Text = FinalFPV.DirectionInfo
        FFilterL1 = FinalFPV.Leff
        FFilterV1 = FinalFPV.Veff
        FFilterZ1 = FinalFPV.Aeff
        RadiusF = FinalFPV.Deff

        LD_effF = FinalFPV.LDeff
        ' The clamp is repeated because GetMaxFlamePathVal's result is not assumed to respect the
        ' floor.
        If LD_effF < 1 Then
            LD_effF = 1
        End If
        ' Filter-specific boxes and the shared result boxes get the same figures, rounded to one
        ' or two decimals.
        ptbFilterV.Value = Math.Round(FilterD, 1)
        ptbFilterHzuD.Value = Math.Round(LD_effF, 1)
        ptbFilterVeff.Value = Math.Round(FFilterV1, 2)
        ptbFilterDeff.Value = Math.Round(RadiusF, 1)
        ptbFilterLeff.Value = Math.Round(FFilterL1, 1)

        ptbCleanAirVolume.Value = Math.Round(VFilterAxial, 2)
        ptbDirtyAirVolume.Value = Math.Round(VFilterRadial, 2)

        ptbVolume.Value = Math.Round(FilterD, 1)
        ptbHzuD.Value = Math.Round(LD_effF, 1)
        ptbL.Value = Math.Round(FFilterL1, 2)
        ptbDe.Value = Math.Round(RadiusF, 2)

        ptbLeff.Value = Math.Round(FFilterL1, 2)
        ptbAeff.Value = Math.Round(FFilterZ1, 2)
        ptbDeff.Value = Math.Round(RadiusF, 2)
        ptbVeff.Value = Math.Round(FFilterV1, 2)

        ' Listeners are notified before CreateSpecialVolSeg rebuilds the segment. Early exits
        ' above skip both.
        RaiseEvent ValuesChanged()
        CreateSpecialVolSeg()
        WasCalledFromHere -= 1
    End Sub

    ''' <summary>
    ''' Works in Double and writes results straight to the boxes.
    ''' </summary>
    Private Sub CycloneChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    ptbCycloneCylinderDiameter.ValueChanged, ptbCycloneCylinderHeight.ValueChanged, _
    ptbCycloneConicDiameter.ValueChanged, ptbCycloneConicHeight.ValueChanged, ptbCycloneSettlingDiameterTop.ValueChanged, _
    ptbCycloneSettlingDiameterBottom.ValueChanged, ptbCycloneSettlingHeight.ValueChanged, ptbCycloneAirOutHeight.ValueChanged, _
    ptbCycloneAirOutTopHeight.ValueChanged, ptbCycloneAirOutDiameterTop.ValueChanged, ptbCycloneAirOutDiameterBottom.ValueChanged, _
    ptbCycloneVentToTop.ValueChanged, ptbCycloneVentHeight.ValueChanged, rbCycloneSideVenting.CheckedChanged, rbCycloneTopVenting.CheckedChanged, _
    rbCycloneTubeVenting.CheckedChanged

        Warnings.Clear()

        Dim CDia As Double = ptbCycloneCylinderDiameter.Value
        Dim CHeight As Double = ptbCycloneCylinderHeight.Value
        Dim KDia As Double = ptbCycloneConicDiameter.Value
        Dim KHeight As Double = ptbCycloneConicHeight.Value
        Dim ADia As Double = ptbCycloneSettlingDiameterTop.Value
        Dim EDia As Double = ptbCycloneSettlingDiameterBottom.Value
        Dim AHeight As Double = ptbCycloneSettlingHeight.Value
        Dim HAus As Double = ptbCycloneAirOutHeight.Value
        Dim hzo As Double = ptbCycloneAirOutTopHeight.Value
        Dim D1 As Double = ptbCycloneAirOutDiameterTop.Value
        Dim D2 As Double = ptbCycloneAirOutDiameterBottom.Value
        Dim VentToTop As Double = ptbCycloneVentToTop.Value
        Dim VentHeight As Double = ptbCycloneVentHeight.Value
        Dim FClear, VSpar As Double
        Dim ZHatSpar, Mcyclon As Double


        Try
            ' The cone and settling sections are frusta with diameters, hence π·h/12·(D² + d² +
            ' D·d).
            Dim VCylinder As Double = PI * CDia ^ 2 / 4 * CHeight
            Dim VConic As Double = PI * KHeight / 12 * (CDia ^ 2 + KDia ^ 2 + CDia * KDia)
            Dim VSettle As Double = PI * AHeight / 12 * (ADia ^ 2 + EDia ^ 2 + ADia * EDia)
            Dim VolumeCycloneFull As Double = VCylinder + VConic + VSettle
            Dim FDeltaH As Double
            ' Top or tube venting lets the flame run the whole height. Side venting removes the
            ' cylinder slice above the vent from both length and volume. Conic sections are
            ' weighted by conicFaktor in each case.
            If rbCycloneTopVenting.Checked Or rbCycloneTubeVenting.Checked Then
                FDeltaH = conicFaktor * AHeight + conicFaktor * KHeight + CHeight
                FClear = VSettle * conicFaktor + VConic * conicFaktor + VCylinder
            Else
                FDeltaH = conicFaktor * AHeight + conicFaktor * KHeight + CHeight - VentToTop
                FClear = VSettle * conicFaktor + VConic * conicFaktor + VCylinder - PI * CDia ^ 2 / 4 * VentToTop
            End If


            ' z-Wert aus Volumen und L berechnen

            ZHatSpar = FClear / FDeltaH ' Leer belastung, Spargeschwindigkeit
            ' Mean section V / L is turned into an equivalent circle diameter. L / D is floored at
            ' 1.
            VSpar = Sqrt(4 * ZHatSpar / PI)
            Mcyclon = FDeltaH / VSpar
            If Mcyclon < 1 Then Mcyclon = 1

            ptbCycloneD.Value = Math.Round(VSpar, 2)
            ptbCycloneV.Value = Round(VolumeCycloneFull, 2)
            ptbCycloneL.Value = Math.Round(FDeltaH, 2)
            ptbCycloneHzuD.Value = Math.Round(Mcyclon, 1)


            If rbCycloneTubeVenting.Checked = True Then
                ' For tube venting, the vent area is the narrower end of the outlet tube, and the
                ' duct length is HAus.
                ptbCycloneAe.Value = Math.Min(Math.Round(PI * D1 ^ 2 / 4, 3), Math.Round(PI * D2 ^ 2 / 4, 3))
                ptbCycloneVentDuctLength.Value = HAus
            Else
                ptbCycloneAe.Value = 0
                ptbCycloneVentDuctLength.Value = 0
            End If


            ' The shared result boxes mirror the cyclone figures, as the filter handler does for
            ' its chosen path.
            ptbVolume.Value = Math.Round(VolumeCycloneFull, 1)
            ptbHzuD.Value = Math.Round(Mcyclon, 1)
            ptbL.Value = Math.Round(FDeltaH, 2)
            ptbDe.Value = Math.Round(VSpar, 2)

            ptbLeff.Value = Math.Round(FDeltaH, 2)
            ptbAeff.Value = Math.Round(ZHatSpar, 2)
            ptbDeff.Value = Math.Round(VSpar, 2)
            ptbVeff.Value = Math.Round(FClear, 2)

            RaiseEvent ValuesChanged()

        Catch ex As Exception
            ' On failure, only the four cyclone boxes are zeroed. Shared boxes keep their previous
            ' values and ValuesChanged is not raised, but the segment is still rebuilt.
            ptbCycloneD.Value = 0
            ptbCycloneV.Value = 0
            ptbCycloneL.Value = 0
            ptbCycloneHzuD.Value = 0
        End Try

        CreateSpecialVolSeg()
    End Sub
#End Region

End Class
