' Computes the geometry of a bag filter (rectangular or cylindrical housing) and of a cyclone
' whenever one of their input controls changes. Each calculation handler clears Warnings, reads
' the input controls, derives volumes and candidate flame paths (effective length, volume, area,
' diameter and L/D), and writes the results to its own output boxes and to the common ptbVolume,
' ptbHzuD, ptbL, ptbDe, ptbLeff, ptbAeff, ptbDeff and ptbVeff boxes. It then raises ValuesChanged
' and calls CreateSpecialVolSeg, in that order. The filter handler may write back to inputs that
' are in its own Handles list (nudFC1, nudFC2, ptbL1, ptbL2, ptbFilterCount, ptbRH), so it can run
' again nested. A third handler only swaps the cyclone picture and the vent input visibility.
Imports System.Resources

' This file contains parts of the class VolumeDesigner
Partial Public Class VolumeDesigner
    Inherits System.Windows.Forms.UserControl

#Region " NEW """

#Region "Filter"

    ''' <summary>
    ''' Reads every filter input, optionally rebuilds the bag grid, checks the housing sizes,
    ''' computes the volumes, then builds four candidate flame paths and publishes the one
    ''' GetMaxFlamePathVal returns. Any early Exit Sub leaves all output boxes at their previous
    ''' values and skips ValuesChanged and CreateSpecialVolSeg.
    ''' </summary>
    Private Sub FilterChanged(sender As Object, e As EventArgs) Handles _
        ptbFilterLength.ValueChanged,
        ptbFilterCount.ValueChanged,
        ptbFilterDistance.ValueChanged,
        ptbFilterRadius.ValueChanged,
        rbFilterCylinder.CheckedChanged,
        rbFilterCube.CheckedChanged,
        ptbFilterTopB.ValueChanged,
        ptbFilterTopA.ValueChanged,
        ptbFilterHopperB.ValueChanged,
        ptbFilterHopperA.ValueChanged,
        ptbFilterVentToTop.ValueChanged,
        ptbFilterHopperDiam.ValueChanged,
        ptbFilterHopperHeight.ValueChanged,
        ptbFilterVentHeight.ValueChanged,
        ptbFilterBodyHeight.ValueChanged,
        ptbFilterTopDiam.ValueChanged,
        rbFilterBagsRound.CheckedChanged,
        ptbFilterCleanHeight.ValueChanged,
        ptbFilterFl.ValueChanged,
        nudFC2.ValueChanged,
        nudFC1.ValueChanged,
        ptbRH.ValueChanged,
        ptbL2.ValueChanged,
        ptbL1.ValueChanged,
        chkFilterSymmetricVenting.CheckedChanged

        ' Cleared first so that only this run's AddWarning calls are shown.
        Warnings.Clear()

        ' fFa and fFb are the rectangular housing sides and fFD is the cylinder diameter. fAa, fBb
        ' and fDd are the matching hopper dimensions, and fRh is the hopper height.
        Dim fFa As Decimal = CDec(Me.ptbFilterTopA.Value)
        Dim fFb As Decimal = CDec(Me.ptbFilterTopB.Value)
        Dim fFD As Decimal = CDec(Me.ptbFilterTopDiam.Value)
        Dim fh As Decimal = CDec(Me.ptbFilterBodyHeight.Value)
        Dim hr As Decimal = CDec(ptbFilterCleanHeight.Value)
        Dim fAa As Decimal = CDec(Me.ptbFilterHopperA.Value)
        Dim fBb As Decimal = CDec(Me.ptbFilterHopperB.Value)
        Dim fDd As Decimal = CDec(Me.ptbFilterHopperDiam.Value)
        Dim fRh As Decimal = CDec(Me.ptbFilterHopperHeight.Value)
        Dim fvs As Decimal = CDec(Me.ptbFilterVentHeight.Value)
        Dim fsfb As Decimal = CDec(Me.ptbFilterVentToTop.Value)
        Dim fFl As Decimal = CDec(Me.ptbFilterFl.Value)

        Dim Vu1 As Decimal ' Volume Frustum A1
        Dim Vu2 As Decimal ' Volume Frustum A2
        Dim Vu3 As Decimal ' Air Volume Clean
        Dim Vu4 As Decimal ' Dirty Air Volume
        Dim Vu5 As Decimal ' Filter Volume

        Dim fr As Decimal = CDec(Me.ptbFilterRadius.Value)
        Dim fL As Decimal = CDec(Me.ptbFilterLength.Value)
        Dim fc As Decimal

        ' fb1 and fb2 are the bag counts along the two sides. fc starts as the manual count and
        ' becomes their product in grid mode.
        Dim fb1 As Decimal = Me.nudFC1.Value
        Dim fb2 As Decimal = Me.nudFC2.Value
        fc = CDec(Me.ptbFilterCount.Value)
        Dim fG As Decimal = CDec(Me.ptbFilterDistance.Value)
        Dim fh_t As Decimal
        Dim fBag As Decimal
        Dim fL_eff As Decimal
        Dim fa_eff As Decimal
        Dim fD_eff As Decimal
        Dim fHzuD_eff As Decimal
        Dim fBa_t As Decimal

        ' fl1 and fl2 are the side lengths of the bag block. fRHull is the radius used for the
        ' cylindrical envelope at the π·r²·L step.
        Dim fl1 As Decimal = CDec(Me.ptbL1.Value)
        Dim fl2 As Decimal = CDec(Me.ptbL2.Value)
        Dim fRHull As Decimal = CDec(Me.ptbRH.Value)


        ' A Nothing sender skips the grid normalisation and only refreshes visibility and results.
        If (sender Is Nothing = False) Then
            ' Keeps the two counts consistent. A zero in either count zeroes the other, so the
            ' product is 0 in manual mode. Setting one count while the other is 0 starts the other
            ' at 1, so the product becomes a full grid.
            If sender Is Me.nudFC1 And Me.nudFC1.Value = 0 Then
                Me.nudFC2.Value = 0
                Me.ptbL1.Value = 0
                Me.ptbL2.Value = 0
            ElseIf sender Is Me.nudFC1 And Me.nudFC2.Value = 0 Then
                Me.nudFC2.Value = 1
            End If
            If sender Is Me.nudFC2 And Me.nudFC2.Value = 0 Then
                Me.nudFC1.Value = 0
                Me.ptbL1.AllowDrop = False
                Me.ptbL2.Value = 0
            ElseIf sender Is Me.nudFC2 And Me.nudFC1.Value = 0 Then
                Me.nudFC1.Value = 1
            End If

            ' The distance, radius, length and count inputs are matched through the late-bound
            ' sender.parent, which is the control that contains the sender, not the sender itself.
            If sender Is Me.nudFC1 Or sender Is Me.nudFC2 Or sender.parent Is Me.ptbFilterDistance Or sender.parent Is Me.ptbFilterRadius Or sender Is Me.rbFilterBagsRound Or sender Is Me.rbFilterBagsSquare Or sender.parent Is Me.ptbFilterLength Or sender.parent Is Me.ptbFilterCount Then
                If Me.rbFilterCylinder.Checked Then
                    If Me.ptbRH.Visible Then
                        Me.ptbFilterCount.Enabled = True
                    Else
                        Me.ptbFilterCount.Enabled = False
                    End If

                End If
                ' Grid mode applies when both counts are nonzero: the lengths and count are
                ' derived and locked. Example with round bags, fr 0.08, fG 0.05 and fb1 4: fl1 =
                ' 4·0.16 + 3·0.05 = 0.79. Square bags use fr as the full side, giving 4·0.08 +
                ' 3·0.05 = 0.47.
                If (Me.nudFC1.Value * Me.nudFC2.Value <> 0) Then
                    Me.ptbL1.Enabled = False
                    Me.ptbL2.Enabled = False
                    Me.ptbFilterCount.Enabled = False
                    fb1 = Me.nudFC1.Value
                    fb2 = Me.nudFC2.Value
                    fc = Me.nudFC2.Value * Me.nudFC1.Value
                    If Me.rbFilterBagsRound.Checked Then
                        fl1 = fb1 * fr * 2 + (fb1 - 1) * fG
                        Me.ptbL1.Value = CDbl(fl1)
                        fl2 = fb2 * fr * 2 + (fb2 - 1) * fG
                        Me.ptbL2.Value = CDbl(fl2)
                    Else
                        fl1 = fb1 * fr + (fb1 - 1) * fG
                        Me.ptbL1.Value = CDbl(fl1)
                        fl2 = fb2 * fr + (fb2 - 1) * fG
                        Me.ptbL2.Value = CDbl(fl2)
                    End If

                    ' The total is the grid product, for example 4 × 3 = 12 bags.
                    Me.ptbFilterCount.Value = CDbl(fc)
                Else
                    Me.ptbL1.Enabled = True
                    Me.ptbL2.Enabled = True
                    Me.ptbFilterCount.Enabled = True
                End If

            End If
        End If

        ' Test Values

        If Me.rbFilterCube.Checked Then
            ' A zero in any required dimension makes the product zero and stops the run before
            ' anything is published. Neither check runs when no housing radio button is checked.
            If fFa * fFb * fh * fAa * fBb * fRh * fvs * fsfb * fFl * fr * fL * fc * fG = 0 Then Exit Sub
        ElseIf Me.rbFilterCylinder.Checked Then ' cylinder
            If fFD * fh * fDd * fRh * fvs * fsfb * fr * fL * fc * fG = 0 Then Exit Sub
        End If
        ' When the gap fG is not larger than fr, the bag block is treated as one solid envelope:
        ' the L1/L2 or RH inputs and the envelope volume are shown. Otherwise only the individual
        ' bag volume counts. The same rule is applied again below after validation.
        If IsNothing(sender) Then
            If Me.rbFilterCube.Checked Then
                If fG <= fr Then
                    Me.ptbL1.Visible = True
                    Me.ptbL2.Visible = True
                    Me.ptbEnvelopVolume.Visible = True
                    Me.lblFullEnvelop.Visible = True
                Else
                    Me.ptbL1.Visible = False
                    Me.ptbL2.Visible = False
                    Me.ptbEnvelopVolume.Visible = False
                    Me.lblFullEnvelop.Visible = False
                End If
            ElseIf Me.rbFilterCylinder.Checked Then
                If fG <= fr Then
                    Me.ptbRH.Visible = True
                    Me.ptbEnvelopVolume.Visible = True
                    Me.lblFullEnvelop.Visible = True
                Else
                    Me.ptbRH.Visible = False
                    Me.ptbEnvelopVolume.Visible = False
                    Me.lblFullEnvelop.Visible = False
                End If
            End If
        End If

        If Me.rbFilterCube.Checked Then
            ' Runs only when all four lengths are positive. If the block is longer than the
            ' housing side, manual mode warns and stops. Grid mode warns, writes back how many
            ' bags fit and stops, and the write-back can re-run this handler. Example with fFa
            ' 1.0, round bags fr 0.08 and fG 0.05: Int(1.05 / 0.21) = 5.
            If (fFa * fl1 * fFb * fl2) > 0 Then
                If (fFa - fl1) < 0 Then
                    If (Me.nudFC1.Value + Me.nudFC2.Value) = 0 Then
                        AddWarning(My.Resources.sFilterHullAToLong, MsgBoxStyle.Critical, My.Resources.sVolSegTypeNameFilter)
                        Exit Sub
                    Else
                        ' The side width to long.
                        AddWarning(My.Resources.sFilterHullAToLong, MsgBoxStyle.Critical, My.Resources.sVolSegTypeNameFilter)
                        If Me.rbFilterBagsRound.Checked Then
                            fb1 = Int((fFa + fG) / (fr * 2 + fG))
                        Else
                            fb1 = Int((fFa + fG) / (fr + fG))
                        End If
                        Me.nudFC1.Value = fb1
                        Exit Sub
                    End If
                ElseIf fFa - fl1 <= fr * 2 And fFa - fl1 <> 0 Then
                    ' add a warning
                    AddWarning(My.Resources.sFilterFillUpA, MsgBoxStyle.Information, My.Resources.sVolSegTypeNameFilter)
                    fl1 = fFa
                End If
                ' Same check for side B, correcting nudFC2 instead of nudFC1.
                If (fFb - fl2) < 0 Then
                    If (Me.nudFC1.Value + Me.nudFC2.Value) = 0 Then
                        AddWarning(My.Resources.sFilterHullBToLong, MsgBoxStyle.Critical, My.Resources.sVolSegTypeNameFilter)
                        Exit Sub
                    Else
                        ' The side width to long.
                        AddWarning(My.Resources.sFilterHullBToLong, MsgBoxStyle.Critical, My.Resources.sVolSegTypeNameFilter)
                        If Me.rbFilterBagsRound.Checked Then
                            fb2 = Int((fFb + fG) / (fr * 2 + fG))
                        Else
                            fb2 = Int((fFb + fG) / (fr + fG))
                        End If
                        Me.nudFC2.Value = fb2
                        Exit Sub
                    End If
                ElseIf fFb - fl2 <= fr * 2 And fFb - fl2 <> 0 Then
                    ' add a warning
                    AddWarning(My.Resources.sFilterFillUpB, MsgBoxStyle.Information, My.Resources.sVolSegTypeNameFilter)
                    fl2 = fFb
                End If
                Me.ptbL1.Value = CDbl(fl1)
                Me.ptbL2.Value = CDbl(fl2)
            End If

            If fG <= fr Then
                Me.ptbL1.Visible = True
                Me.ptbL2.Visible = True
                Me.ptbEnvelopVolume.Visible = True
                Me.lblFullEnvelop.Visible = True
            Else
                Me.ptbL1.Visible = False
                Me.ptbL2.Visible = False
                Me.ptbEnvelopVolume.Visible = False
                Me.lblFullEnvelop.Visible = False
            End If
        Else
            ' If the ring between the envelope and the housing wall is narrower than 2·fG, the
            ' envelope is widened to the full housing radius. Example with fFD 1.2 and fG 0.05:
            ' fRHull 0.56 leaves 0.08 < 0.1 and becomes 0.6, while 0.55 leaves exactly 0.1 and is
            ' kept.
            fRHull = CDec(Me.ptbRH.Value)
            If fFD * fRHull > 0 Then
                If (fFD - fRHull * 2) < (fG * 2) Then
                    fRHull = fFD / 2
                    Me.ptbRH.Value = CDbl(fRHull)
                End If
            End If
            If (fG <= fr) Then
                Me.ptbRH.Visible = True
                Me.ptbEnvelopVolume.Visible = True
                Me.lblFullEnvelop.Visible = True
            Else
                Me.ptbRH.Visible = False
                Me.ptbEnvelopVolume.Visible = False
                Me.lblFullEnvelop.Visible = False
            End If

        End If
        ' Re-reading from the controls makes the displayed values, including any write-backs
        ' above, the ones used from here on.
        fl1 = CDec(Me.ptbL1.Value)
        fl2 = CDec(Me.ptbL2.Value)
        fRHull = CDec(Me.ptbRH.Value)


        ' With neither bag shape checked, fBag stays 0. Example with 12 round bags, fL 2 and fr
        ' 0.08: 12·2·π·0.0064 ≈ 0.483.
        If Me.rbFilterBagsRound.Checked Then
            fBag = CDec(fc * fL * Math.PI * fr ^ 2)
        Else
            If Me.rbFilterBagsSquare.Checked Then
                fBag = CDec(fc * fL * fr ^ 2)
            End If
        End If

        Dim envelopeVolume As Decimal
        ' The envelope shape follows the visibility of ptbRH, not the housing radio button: a
        ' cylinder of radius fRHull when ptbRH is shown, otherwise the box fl1·fl2·fL.
        If Me.ptbRH.Visible Then
            envelopeVolume = CDec(Math.PI * fRHull ^ 2 * fL)
        Else
            envelopeVolume = fl1 * fl2 * fL
        End If
        Me.ptbEnvelopVolume.Value = CDbl(Math.Round(envelopeVolume, 2))
        Me.ptbFilterVolume.Value = CDbl(Math.Round(fBag, 2))

        ' Vu1 is the housing body, computed as a frustum with equal ends (a box or a cylinder of
        ' height fh). Vu2 is the hopper, a frustum from the hopper-bottom dimensions up to the
        ' housing dimensions over fRh.
        If Me.rbFilterCube.Checked Then
            Vu1 = GetRectFrustumVolume(fFa, fFb, fFa, fFb, fh)
            Vu2 = GetRectFrustumVolume(fAa, fBb, fFa, fFb, fRh) ' Seitenaufweitung
        Else
            Vu1 = GetZylFrustumVolume(fFD, fFD, fh)
            Vu2 = GetZylFrustumVolume(fDd, fFD, fRh)

        End If

        Dim Vmin As Double

        Dim fpValsStraight As FlamePathVals
        Dim fpValsStraightB As FlamePathVals
        Dim fpValsStraightD As FlamePathVals
        Dim fpValsSpecial As FlamePathVals

        Dim fpList As List(Of FlamePathVals)
        Dim fpVals As FlamePathVals
        Dim Warning As String

        ' The guard avoids dividing by zero. Vu1/fh is the housing cross-section and fBag/fL is
        ' the total bag cross-section. Too many bags only adds a critical warning with both areas
        ' filled into the placeholders, and the run continues.
        If fh * fL > 0 Then
            If Vu1 / fh - fBag / fL < 0 Then
                Warning = My.Resources.sFilterBagsToMany
                Warning = Warning.Replace("%ATop%", Math.Round(Vu1 / fh, 2).ToString)
                Warning = Warning.Replace("%AF%", Math.Round(fBag / fL, 2).ToString)
                AddWarning(Warning, MsgBoxStyle.Critical, My.Resources.sVolSegTypeNameFilter)
            End If
            ' Clean air is the housing area times the clean height hr plus the bags. Dirty air is
            ' housing plus hopper minus the bags.
            Vu3 = hr * Vu1 / fh + fBag
            Vu4 = Vu1 + Vu2 - fBag
        End If

        ' Vmin is the volume taken up by the bags, either the envelope or the bags alone, and is
        ' removed for the horizontal path.
        If fG <= fr Then
            Vmin = CDbl(envelopeVolume)
        Else
            Vmin = CDbl(fBag)
        End If


        ' The envelope counts as full when its cross-section equals the housing cross-section to
        ' two decimals.
        If fh * fL > 0 Then
            If Math.Round(envelopeVolume / fL - Vu1 / fh, 2) = 0 Then
                Me.lblFullEnvelop.Text = (My.Resources.sFullInfo)
                Me.lblFullEnvelop.ForeColor = Color.Green
            Else
                Me.lblFullEnvelop.Text = (My.Resources.sPartInfo)
                Me.lblFullEnvelop.ForeColor = Color.DarkBlue
            End If
        End If


        ' Flame ways

        fpValsStraight = New FlamePathVals
        fpValsStraightB = New FlamePathVals
        fpValsStraightD = New FlamePathVals
        fpValsSpecial = New FlamePathVals
        fpList = New List(Of FlamePathVals)

        fpValsStraight.DirectionInfo = My.Resources.sFlamePathTopDown

        ' Top-down path. Vu5 is the free volume, with the envelope or the bags removed. A full
        ' envelope leaves only the space above the bags: with fsfb 1.5, fvs 0.8 and fL 2, fL_eff =
        ' 0.3 and the volume is 0.3 times the housing area.
        If fG <= fr Then
            ' Full filled volume
            Vu5 = Vu1 + Vu2 - envelopeVolume
            If fh * fL > 0 Then
                If Math.Round((envelopeVolume / fL - Vu1 / fh), 2) = 0 Then
                    fL_eff = fsfb + fvs - fL
                    fa_eff = fL_eff * Vu1 / fh
                Else
                    fL_eff = fsfb + fvs
                    fa_eff = Vu1 / fh * fL_eff - envelopeVolume
                End If
            End If
        Else
            ' Empty space
            Vu5 = Vu1 + Vu2 - fBag
            fL_eff = fsfb + fvs
            If fh > 0 Then
                fa_eff = Vu1 / fh * fL_eff - fBag
            End If

        End If
        ' The effective area is volume / length. If the length is not positive, fh_t keeps its
        ' previous value, which is 0 on the first path. fD_eff and fHzuD_eff carry over the same
        ' way on later paths.
        If fL_eff > 0 Then
            fh_t = fa_eff / fL_eff
        End If

        ' With _NFPA_Type, the diameter comes from the side ratio fFb/fFa. Below 1.2 it is √A.
        ' Otherwise it is 2·√(A·r)/(r+1): A 1 and r 2 give ≈ 0.943. Without _NFPA_Type the
        ' diameter is that of a circle of equal area, √(4A/π) ≈ 1.128 for A 1, with negative areas
        ' clamped to 0.
        If Me._NFPA_Type And fh_t > 0 And fFa > 0 Then ' Begrenzung der Flammenbahn auf 1
            fBa_t = fFb / fFa
            If fBa_t < 1.2 Then '1.2
                fD_eff = CDec((Math.Sqrt(fh_t)))
            Else
                fD_eff = CDec(2 * Math.Sqrt((fh_t * fBa_t)) / (fBa_t + 1))
            End If
        Else
            fD_eff = CDec(Math.Sqrt(Math.Max(0, 4 * fh_t / Math.PI)))
        End If

        If fD_eff > 0 Then
            fHzuD_eff = fL_eff / fD_eff
        End If
        ' LminD
        fpValsStraight.Leff = CDbl(fL_eff)
        fpValsStraight.Veff = CDbl(fa_eff)
        fpValsStraight.Aeff = CDbl(fh_t)
        fpValsStraight.Deff = CDbl(fD_eff)
        ' L/D is stored as at least 1.
        fpValsStraight.LDeff = CDbl(Math.Max(1, fHzuD_eff))
        fpList.Add(fpValsStraight)

        ' Bottom-up path: the hopper height and volume are weighted by conicFaktor, plus the body
        ' part below the vent (fh − fsfb).
        fpValsStraightB.DirectionInfo = My.Resources.sFlamePathBottomUp
        ' Gerade Flammenwege
        fL_eff = CDec(fRh * conicFaktor + fh - fsfb)
        If fh > 0 Then fa_eff = CDec(Vu2 * conicFaktor + Vu1 / fh * (fh - fsfb))
        If fL_eff > 0 Then
            fh_t = fa_eff / fL_eff
        End If

        If Me._NFPA_Type And fh_t > 0 And fFa > 0 Then ' Begrenzung der Flammenbahn auf 1
            fBa_t = fFb / fFa
            If fBa_t < 1.2 Then '1.2
                fD_eff = CDec((Math.Sqrt(fh_t)))
            Else
                fD_eff = CDec(2 * Math.Sqrt((fh_t * fBa_t)) / (fBa_t + 1))
            End If
        Else
            fD_eff = CDec(Math.Sqrt(Math.Max(0, 4 * fh_t / Math.PI)))
        End If
        If fD_eff > 0 Then
            fHzuD_eff = fL_eff / fD_eff
        End If
        fpValsStraightB.Leff = CDbl(fL_eff)
        fpValsStraightB.Veff = CDbl(fa_eff)
        fpValsStraightB.Aeff = CDbl(fh_t)
        fpValsStraightB.Deff = CDbl(fD_eff)
        fpValsStraightB.LDeff = CDbl(Math.Max(1, fHzuD_eff))
        fpList.Add(fpValsStraightB)

        ' Horizontal path across the full side fFa or diameter fFD, through housing plus hopper
        ' minus Vmin. Symmetric venting halves both the length and the volume. The _NFPA_Type step
        ' below still uses the fFb/fFa ratio in cylinder mode.
        If Me.rbFilterCube.Checked Then   ' rectangular
            fpValsStraightD.DirectionInfo = My.Resources.sFlamePathFrontBack
            If Me.chkFilterSymmetricVenting.Checked Then
                fL_eff = fFa / 2
                fa_eff = CDec((Vu2 + Vu1 - Vmin) / 2)
            Else
                fL_eff = fFa
                fa_eff = CDec(Vu2 + Vu1 - Vmin)
            End If
        Else

            fpValsStraightD.DirectionInfo = My.Resources.sFlamePathHorizontal
            If Me.chkFilterSymmetricVenting.Checked Then
                fL_eff = fFD / 2
                fa_eff = CDec((Vu2 + Vu1 - Vmin) / 2)
            Else
                fL_eff = fFD
                fa_eff = CDec(Vu2 + Vu1 - Vmin)
            End If
        End If
        If fL_eff > 0 Then
            fh_t = fa_eff / fL_eff
        End If

        If Me._NFPA_Type And fh_t > 0 And fFa > 0 Then ' Begrenzung der Flammenbahn auf 1
            fBa_t = fFb / fFa
            If fBa_t < 1.2 Then '1.2
                fD_eff = CDec((Math.Sqrt(fh_t)))
            Else
                fD_eff = CDec(2 * Math.Sqrt((fh_t * fBa_t)) / (fBa_t + 1))
            End If
        Else
            fD_eff = CDec(Math.Sqrt(Math.Max(0, 4 * fh_t / Math.PI)))
        End If
        If fD_eff > 0 Then
            fHzuD_eff = fL_eff / fD_eff
        End If
        fpValsStraightD.Leff = CDbl(fL_eff)
        fpValsStraightD.Veff = CDbl(fa_eff)
        fpValsStraightD.Aeff = CDbl(fh_t)
        fpValsStraightD.Deff = CDbl(fD_eff)
        fpValsStraightD.LDeff = CDbl(Math.Max(1, fHzuD_eff))
        fpList.Add(fpValsStraightD)
        ' Flammenweg St. 3:
        fpValsSpecial.DirectionInfo = My.Resources.sFlamePathRightLeft
        ' Nur für Rechteckige Segmente

        Try

            ' Fourth path, across a length fFl in rectangular housings only. The vessel volume
            ' over fFl comes from CalcPartialFillVolumeVesselQube, and the dimensions are passed
            ' with B before A. Cylinder mode uses fixed values of 0.1 and 0.001, which give an L/D
            ' clamped to 1.
            If Me.rbFilterCube.Checked Then
                fL_eff = fFl
                fa_eff = CDec(CalcPartialFillVolumeVesselQube(CDbl(fFb), CDbl(fFa), CDbl(fh), CDbl(fBb), CDbl(fAa), CDbl(fRh), CDbl(fL_eff)))
                ' The bag share inside fFl is subtracted. With no block width it is proportional
                ' to fFl/fFb. Otherwise it is the fraction (fFl − side margin) / fl2. Example with
                ' fFb 1.0, fl2 0.8 and fFl 0.5: the margin is 0.1, giving 0.4 / 0.8 = half of the
                ' bag or envelope volume.
                If fG > fr Then
                    If fl2 = 0 Then
                        If fFb > 0 Then
                            fa_eff = fa_eff - fBag / fFb * fL_eff
                        End If
                    Else
                        If fl2 > 0 Then
                            fa_eff = fa_eff - ((fL_eff - (fFb - fl2) / 2) * fBag) / fl2
                        End If
                    End If
                Else
                    If fl2 > 0 Then
                        fa_eff = fa_eff - ((fL_eff - (fFb - fl2) / 2) * envelopeVolume) / fl2
                    End If
                End If
            Else
                fL_eff = 0.1
                fa_eff = 0.001
            End If
            If fL_eff > 0 Then
                fh_t = fa_eff / fL_eff
            End If

            If Me._NFPA_Type And fh_t > 0 And fFa > 0 Then ' Begrenzung der Flammenbahn auf 1
                fBa_t = fFb / fFa
                If fBa_t < 1.2 Then '1.2
                    fD_eff = CDec((Math.Sqrt(fh_t)))
                Else
                    fD_eff = CDec(2 * Math.Sqrt((fh_t * fBa_t)) / (fBa_t + 1))
                End If
            Else
                fD_eff = CDec(Math.Sqrt(Math.Max(0, 4 * fh_t / Math.PI)))
            End If

            If fD_eff > 0 Then
                fHzuD_eff = fL_eff / fD_eff
            End If
        Catch ex As Exception
            ' An exception here is shown as a critical warning and stops the run before anything
            ' is published.
            AddWarning(ex.Message, MsgBoxStyle.Critical, My.Resources.sVolSegTypeNameFilter)
            Exit Sub
        End Try
        fpValsSpecial.Leff = CDbl(fL_eff)
        fpValsSpecial.Veff = CDbl(fa_eff)
        fpValsSpecial.Aeff = CDbl(fh_t)
        fpValsSpecial.Deff = CDbl(fD_eff)
        fpValsSpecial.LDeff = CDbl(Math.Max(1, fHzuD_eff))
        fpList.Add(fpValsSpecial)

        ' The entry GetMaxFlamePathVal returns from the four candidates supplies the direction
        ' label and every published flame-path value.
        fpVals = GetMaxFlamePathVal(fpList)
        Me.lblFlameDirectionFilter.Text = fpVals.DirectionInfo
        fL_eff = CDec(fpVals.Leff)
        fa_eff = CDec(fpVals.Veff)
        fh_t = CDec(fpVals.Aeff)
        fD_eff = CDec(fpVals.Deff)
        fHzuD_eff = CDec(fpVals.LDeff)

        ' Clamped again because the chosen entry's LDeff comes back through a Decimal conversion.
        If fHzuD_eff < 1 Then fHzuD_eff = 1

        ' Vu5 is published both as the filter volume and as the common vessel volume.
        Me.ptbFilterV.Value = CDbl(Math.Round(Vu5, 2))

        Me.ptbFilterHzuD.Value = CDbl(Math.Round(fHzuD_eff, 1))
        Me.ptbFilterVeff.Value = CDbl(Math.Round(fa_eff, 2))
        Me.ptbFilterDeff.Value = CDbl(Math.Round(fD_eff, 1))
        Me.ptbFilterLeff.Value = CDbl(Math.Round(fL_eff, 1))


        Me.ptbCleanAirVolume.Value = CDbl(Math.Round(Vu3, 2))
        Me.ptbDirtyAirVolume.Value = CDbl(Math.Round(Vu4, 2))

        Me.ptbVolume.Value = CDbl(Math.Round(Vu5, 2))



        Me.ptbHzuD.Value = CDbl(Math.Round(fHzuD_eff, 1))
        Me.ptbL.Value = CDbl(Math.Round(fL_eff, 2))
        Me.ptbDe.Value = CDbl(Math.Round(fD_eff, 2))


        Me.ptbLeff.Value = CDbl(Math.Round(fL_eff, 2))
        Me.ptbAeff.Value = CDbl(Math.Round(fh_t, 2))
        Me.ptbDeff.Value = CDbl(Math.Round(fD_eff, 2))
        Me.ptbVeff.Value = CDbl(Math.Round(fa_eff, 2))

        ' Listeners receive ValuesChanged before CreateSpecialVolSeg runs. Both calls are reached
        ' only when no Exit Sub above was taken.
        RaiseEvent ValuesChanged()
        CreateSpecialVolSeg()
    End Sub

#End Region

#Region " Cyclone"

    ''' <summary>
    ''' The cyclone volume is the sum of the cylinder, cone and settling frustums. The flame length
    ''' adds the cylinder height to the cone and settling heights weighted by conicFaktor, and the
    ''' flame volume weights those two volumes the same way. Side venting removes the part above the
    ''' vent from both the length and the volume.
    ''' </summary>
    Private Sub CycloneChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
       ptbCycloneAirOutHeight.ValueChanged,
       ptbCycloneAirOutTopHeight.ValueChanged,
       ptbCycloneCylinderHeight.ValueChanged,
       ptbCycloneConicHeight.ValueChanged,
       ptbCycloneSettlingHeight.ValueChanged,
       ptbCycloneSettlingDiameterBottom.ValueChanged,
       ptbCycloneSettlingDiameterTop.ValueChanged,
       ptbCycloneAirOutDiameterBottom.ValueChanged,
       ptbCycloneCylinderDiameter.ValueChanged,
       ptbCycloneAirOutDiameterTop.ValueChanged,
       ptbCycloneConicDiameter.ValueChanged,
       rbCycloneSideVenting.CheckedChanged,
       rbCycloneTubeVenting.CheckedChanged,
       ptbCycloneVentToTop.ValueChanged,
       ptbCycloneVentHeight.ValueChanged,
       rbCycloneTopVenting.CheckedChanged

        Warnings.Clear()

        ' The side-venting branch uses π·dCylinder²/4 for the cylinder section.
        Dim dCylinder As Double = Me.ptbCycloneCylinderDiameter.Value
        Dim h As Double = Me.ptbCycloneCylinderHeight.Value
        Dim dCone As Double = Me.ptbCycloneConicDiameter.Value
        Dim hr As Double = Me.ptbCycloneConicHeight.Value
        Dim dSettlingTop As Double = Me.ptbCycloneSettlingDiameterTop.Value
        Dim dSettlingBottom As Double = Me.ptbCycloneSettlingDiameterBottom.Value
        Dim hs As Double = Me.ptbCycloneSettlingHeight.Value
        Dim Ha As Double = Me.ptbCycloneAirOutHeight.Value
        Dim dAirOutTop As Double = Me.ptbCycloneAirOutDiameterTop.Value
        Dim dAirOutBottom As Double = Me.ptbCycloneAirOutDiameterBottom.Value
        Dim vfs As Double = Me.ptbCycloneVentToTop.Value


        Dim V_Setl As Double
        Dim V_cyl As Double
        Dim V_cone As Double
        Dim Vca As Double

        Try
            V_cyl = GetZylFrustumVolume(dCylinder, dCylinder, h)
            V_cone = GetZylFrustumVolume(dCone, dCylinder, hr)
            V_Setl = GetZylFrustumVolume(dSettlingBottom, dSettlingTop, hs)

            Vca = V_cyl + V_cone + V_Setl

            Dim fLhca As Double

            Dim Vfca As Double

            Dim Vfcf As Double

            Dim de As Double

            ' Any other venting choice is treated as side venting, including the case where no
            ' radio button is checked.
            If Me.rbCycloneTopVenting.Checked Or Me.rbCycloneTubeVenting.Checked Then
                Vfca = conicFaktor * hs + conicFaktor * hr + h
                Vfcf = V_Setl * conicFaktor + V_cone * conicFaktor + V_cyl
            Else
                Vfca = conicFaktor * hs + conicFaktor * hr + h - vfs
                Vfcf = V_Setl * conicFaktor + V_cone * conicFaktor + V_cyl - Math.PI * dCylinder ^ 2 / 4 * vfs
            End If

            Dim fLD As Double

            ' Example with Vfcf 6 and Vfca 3: the area is 2, de = √(8/π) ≈ 1.596 and L/D ≈ 1.88.
            ' Double division by zero yields Infinity or NaN instead of throwing, so a zero Vfca
            ' does not reach the Catch.
            fLhca = Vfcf / Vfca
            de = Math.Sqrt(4 * fLhca / Math.PI)
            fLD = Vfca / de
            If fLD < 1 Then
                fLD = 1
            End If

            Me.ptbCycloneD.Value = Math.Round(de, 2)
            Me.ptbCycloneV.Value = Math.Round(Vca, 2)
            Me.ptbCycloneL.Value = Math.Round(Vfca, 2)
            Me.ptbCycloneHzuD.Value = Math.Round(fLD, 1)

            If Me.rbCycloneTubeVenting.Checked = True Then
                ' The vent area is the smaller of the two outlet cross-sections, each rounded to
                ' three decimals. Example with diameters 0.5 and 0.4: 0.196 against 0.126 gives
                ' 0.126.
                Me.ptbCycloneAe.Value = Math.Min(Math.Round(Math.PI * dAirOutTop ^ 2 / 4, 3), Math.Round(Math.PI * dAirOutBottom ^ 2 / 4, 3))
                Me.ptbCycloneVentDuctLength.Value = Ha
            Else
                Me.ptbCycloneAe.Value = 0
                Me.ptbCycloneVentDuctLength.Value = 0
            End If

            Me.ptbVolume.Value = Math.Round(Vca, 2)
            Me.ptbHzuD.Value = Math.Round(fLD, 1)
            Me.ptbL.Value = Math.Round(Vfca, 2)
            Me.ptbDe.Value = Math.Round(de, 2)

            Me.ptbLeff.Value = Math.Round(Vfca, 2)
            Me.ptbAeff.Value = Math.Round(fLhca, 2)
            Me.ptbDeff.Value = Math.Round(de, 2)
            Me.ptbVeff.Value = Math.Round(Vfcf, 2)

            RaiseEvent ValuesChanged()
        Catch ex As Exception
            ' On any exception every output is zeroed, ValuesChanged is still raised, and
            ' CreateSpecialVolSeg runs below in both cases.
            Me.ptbCycloneD.Value = 0
            Me.ptbCycloneV.Value = 0
            Me.ptbCycloneL.Value = 0
            Me.ptbCycloneHzuD.Value = 0
            Me.ptbVolume.Value = 0
            Me.ptbHzuD.Value = 0
            Me.ptbL.Value = 0
            Me.ptbDe.Value = 0
            Me.ptbLeff.Value = 0
            Me.ptbAeff.Value = 0
            Me.ptbDeff.Value = 0
            Me.ptbVeff.Value = 0
            RaiseEvent ValuesChanged()
        End Try
        CreateSpecialVolSeg()
    End Sub

    ''' <summary>
    ''' Handles the same radio events as CycloneChanged. Only side venting shows the vent height and
    ''' vent-to-top inputs, matching the only branch that uses vfs. Each switch raises
    ''' CheckedChanged for both the old and the new button, which gives the same result twice.
    ''' </summary>
    Private Sub CycloneVentingChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        rbCycloneSideVenting.CheckedChanged,
        rbCycloneTubeVenting.CheckedChanged,
        rbCycloneTopVenting.CheckedChanged

        If Me.rbCycloneSideVenting.Checked Then
            Me.picCyclone.Image = My.Resources.CycloneSide
            Me.ptbCycloneVentHeight.Visible = True
            Me.ptbCycloneVentToTop.Visible = True
        ElseIf Me.rbCycloneTubeVenting.Checked Then
            Me.picCyclone.Image = My.Resources.Cyclone
            Me.ptbCycloneVentHeight.Visible = False
            Me.ptbCycloneVentToTop.Visible = False
        ElseIf Me.rbCycloneTopVenting.Checked Then
            Me.picCyclone.Image = My.Resources.CycloneTop
            Me.ptbCycloneVentHeight.Visible = False
            Me.ptbCycloneVentToTop.Visible = False
        End If


    End Sub

#End Region

#End Region
End Class
