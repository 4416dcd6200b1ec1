' Recomputes the vessel figures whenever any vessel shape, venting option or dimension control
' changes. It reads every dimension and builds one FlamePathVals entry for each possible flame
' direction of the chosen shape and venting mode. GetMaxFlamePathVal picks one of these entries,
' and the effective area, diameter and length-to-diameter ratio are then derived from that entry's
' length and volume. Results go to two sets of display controls, vessel-specific and general, and
' the ValuesChanged event is raised between the general and the effective values.
' CreateSpecialVolSeg runs at the end of every pass, whether the calculation completed or fell
' into the reset path.
Partial Public Class VolumeDesigner
    Inherits System.Windows.Forms.UserControl

#Region " Vessel "
    ''' <summary>
    ''' Every vessel input shares this handler, so a change to any one control reruns the whole
    ''' calculation from the current control values. Warnings is cleared first, so only messages
    ''' raised during this pass remain.
    ''' </summary>
    Private Sub VesselChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVesselZyl.CheckedChanged, rbVesselCube.CheckedChanged, rbVesselTopVenting.CheckedChanged, rbVesselSideVenting.CheckedChanged, _
    ptbVesselBodyHeight.ValueChanged, ptbVesselTopDiam.ValueChanged, ptbVesselVentToTop.ValueChanged, ptbVesselHopperDiam.ValueChanged, _
    ptbVesselHopperHeight.ValueChanged, ptbVesselVentHeight.ValueChanged, ptbVesselTopB.ValueChanged, ptbVesselTopA.ValueChanged, _
    ptbVesselHopperB.ValueChanged, ptbVesselHopperA.ValueChanged, ptbVesselTopFl.ValueChanged, ptbVesselSideFl.ValueChanged, _
    chkSideVentingSymmetric.CheckedChanged


        Warnings.Clear()
        ' Each control value is read once into a local Double, and the formulas below work only on
        ' these copies.
        Dim VesselTopA As Double = ptbVesselTopA.Value
        Dim VesselTopB As Double = ptbVesselTopB.Value
        Dim VesselTopDiam As Double = ptbVesselTopDiam.Value
        Dim VesselBodyHeight As Double = ptbVesselBodyHeight.Value
        Dim VesselHopperA As Double = ptbVesselHopperA.Value
        Dim VesselHopperB As Double = ptbVesselHopperB.Value
        Dim VesselHopperDiam As Double = ptbVesselHopperDiam.Value
        Dim VesselHopperHeight As Double = ptbVesselHopperHeight.Value
        Dim VesselVentHeight As Double = ptbVesselVentHeight.Value
        Dim VesselVentToTop As Double = ptbVesselVentToTop.Value
        Dim VesselTopFl As Double = ptbVesselTopFl.Value
        Dim VesselSideFl As Double = ptbVesselSideFl.Value

        ' VesselV and VesselL hold the volume and length of whichever flame path is being
        ' evaluated. Each direction overwrites them in turn, and finally they are set to the
        ' selected path.
        Dim VesselV As Double
        Dim VesselL As Double
        Dim VesselTotalV As Double
        Try
            'Calculate vessel volume
            Dim ValueV As Double
            ' ValueV is the mean cross-section (volume divided by length), ValueD is the diameter
            ' of a circle with that area, and ValueHzuD is the length divided by that diameter.
            Dim ValueHzuD As Double
            Dim ValueD As Double
            If rbVesselTopVenting.Checked = True Then
                If rbVesselCube.Checked = True Then
                    ' A straight rectangular body plus a rectangular frustum for the hopper,
                    ' h/3·(top area + bottom area + half of each cross product), with the hopper
                    ' part scaled by conicFaktor. Example with A = B = 2, body height 3 and hopper
                    ' height 0: V = 12 and L = 3.
                    VesselV = VesselTopA * VesselTopB * VesselBodyHeight + conicFaktor * VesselHopperHeight / 3 * (VesselTopA * VesselTopB + VesselHopperA * VesselHopperB + (VesselTopA * VesselHopperB) / 2 + (VesselTopB * VesselHopperA) / 2)
                    VesselL = VesselBodyHeight + VesselHopperHeight * conicFaktor
                    ValueV = VesselV / VesselL
                    ' Continuing the example: Aeff = 12 / 3 = 4, Deff = √(16/π) ≈ 2.26, and L/D ≈
                    ' 3 / 2.26 ≈ 1.33.
                    ValueD = Math.Sqrt(4 * ValueV / Math.PI)
                    ValueHzuD = VesselL / ValueD
                    ' The ratio is clamped to a minimum of 1, so every short, wide path reports 1.
                    If ValueHzuD < 1 Then
                        ValueHzuD = 1
                    End If

                    'Add up- down flame path data
                    Dim UpDownFlamePathValCollection As New List(Of FlamePathVals)
                    Dim UpDownFlamePathVal As New FlamePathVals
                    UpDownFlamePathVal.DirectionInfo = My.Resources.sFlamePathBottomUp
                    UpDownFlamePathVal.Leff = VesselL
                    UpDownFlamePathVal.Veff = VesselV
                    UpDownFlamePathVal.Aeff = ValueV
                    UpDownFlamePathVal.Deff = ValueD
                    UpDownFlamePathVal.LDeff = ValueHzuD
                    UpDownFlamePathValCollection.Add(UpDownFlamePathVal)

                    'Calc and add right - left flame path data
                    If VesselTopFl > 0 Then
                        VesselL = VesselTopFl
                        ' For both top and hopper, width B is passed before length A. The
                        ' partial-fill volume up to VesselTopFl becomes this path's volume.
                        VesselV = CalcPartialFillVolumeVesselQube(VesselTopB, VesselTopA, VesselBodyHeight, VesselHopperB, VesselHopperA, VesselHopperHeight, VesselTopFl)
                        ValueV = VesselV / VesselL
                        ValueD = Math.Sqrt(4 * ValueV / Math.PI)
                        ValueHzuD = VesselL / ValueD
                        If ValueHzuD < 1 Then
                            ValueHzuD = 1
                        End If
                    End If
                    Dim RightLeftFlamePathValue As New FlamePathVals
                    RightLeftFlamePathValue.DirectionInfo = My.Resources.sFlamePathRightLeft
                    RightLeftFlamePathValue.Leff = VesselL
                    RightLeftFlamePathValue.Veff = VesselV
                    RightLeftFlamePathValue.Aeff = ValueV
                    RightLeftFlamePathValue.Deff = ValueD
                    RightLeftFlamePathValue.LDeff = ValueHzuD
                    UpDownFlamePathValCollection.Add(RightLeftFlamePathValue)

                    'Get the maxium flame pathway 
                    Dim MaxFlamePathVal As New FlamePathVals
                    ' GetMaxFlamePathVal alone decides between the entries, and the label of the
                    ' chosen entry is shown to the user.
                    MaxFlamePathVal = GetMaxFlamePathVal(UpDownFlamePathValCollection)

                    ' Copying Aeff, Deff and LDeff back has no lasting effect, because all three
                    ' are recomputed from VesselV and VesselL after the branches.
                    VesselL = MaxFlamePathVal.Leff
                    VesselV = MaxFlamePathVal.Veff
                    ValueV = MaxFlamePathVal.Aeff
                    ValueD = MaxFlamePathVal.Deff
                    ValueHzuD = MaxFlamePathVal.LDeff
                    lblFlameDirectionVessel.Text = MaxFlamePathVal.DirectionInfo

                ElseIf rbVesselZyl.Checked = True Then
                    ' A cylinder body plus a conical frustum, πh/12·(D² + d² + D·d) written as
                    ' quarter terms, with the hopper part scaled by conicFaktor.
                    VesselV = Math.PI * VesselTopDiam ^ 2 / 4 * VesselBodyHeight + conicFaktor * (Math.PI * VesselHopperHeight / 3 * ((VesselTopDiam ^ 2) / 4 + (VesselHopperDiam ^ 2) / 4 + (VesselTopDiam * VesselHopperDiam) / 4))
                    VesselL = VesselBodyHeight + VesselHopperHeight * conicFaktor
                    ValueV = VesselV / VesselL
                    ValueD = Math.Sqrt(4 * ValueV / Math.PI)
                    ValueHzuD = VesselL / ValueD
                    If ValueHzuD < 1 Then
                        ValueHzuD = 1
                    End If

                    Dim RightLeftFlamePathValCollection As New List(Of FlamePathVals)

                    'add up down flam path data to flame path value collection
                    Dim UpDownFlamePathVal As New FlamePathVals
                    UpDownFlamePathVal.DirectionInfo = My.Resources.sFlamePathBottomUp
                    UpDownFlamePathVal.Leff = VesselL
                    UpDownFlamePathVal.Veff = VesselV
                    ' This entry computes Aeff, Deff and LDeff directly from the current V and L.
                    ' Unlike the other entries, it does not clamp LDeff to 1.
                    UpDownFlamePathVal.Aeff = VesselV / VesselL
                    UpDownFlamePathVal.Deff = Math.Sqrt(4 * UpDownFlamePathVal.Aeff / Math.PI)
                    UpDownFlamePathVal.LDeff = VesselL / UpDownFlamePathVal.Deff
                    RightLeftFlamePathValCollection.Add(UpDownFlamePathVal)

                    'calc and add right left flame path data
                    Dim RightLeftFlamePathVal As New FlamePathVals
                    RightLeftFlamePathVal.DirectionInfo = My.Resources.sFlamePathRightLeft
                    ' This is the same fallback as in the rectangular case: without a positive
                    ' VesselTopFl, the right-left entry takes the bottom-up values.
                    If VesselTopFl > 0 Then
                        VesselL = VesselTopFl
                        ' Radii, not diameters, are passed here for both the top and the hopper.
                        VesselV = CalcPartialFillVolumeVesselZyl(VesselTopDiam / 2, VesselBodyHeight, VesselHopperDiam / 2, VesselHopperHeight, VesselTopFl)
                        ValueV = VesselV / VesselL
                        ValueD = Math.Sqrt(4 * ValueV / Math.PI)
                        ValueHzuD = VesselL / ValueD
                        If ValueHzuD < 1 Then
                            ValueHzuD = 1
                        End If
                    End If
                    RightLeftFlamePathVal.Leff = VesselL
                    RightLeftFlamePathVal.Veff = VesselV
                    RightLeftFlamePathVal.Aeff = ValueV
                    RightLeftFlamePathVal.Deff = ValueD
                    RightLeftFlamePathVal.LDeff = ValueHzuD
                    RightLeftFlamePathValCollection.Add(RightLeftFlamePathVal)

                    'Get the maxium flame pathway 
                    Dim MaxFlamePathVal As New FlamePathVals
                    MaxFlamePathVal = GetMaxFlamePathVal(RightLeftFlamePathValCollection)

                    ' Only the label, length and volume are taken from the chosen entry. The
                    ' derived values come from the recomputation after the branches.
                    lblFlameDirectionVessel.Text = MaxFlamePathVal.DirectionInfo
                    VesselL = MaxFlamePathVal.Leff
                    VesselV = MaxFlamePathVal.Veff
                End If
            ElseIf rbVesselSideVenting.Checked = True Then
                If rbVesselCube.Checked = True Then

                    Dim FlamePathValues As New List(Of FlamePathVals)

                    'add & calculate up- down flame path data
                    Dim UpDownFlamePathValue As New FlamePathVals
                    UpDownFlamePathValue.DirectionInfo = My.Resources.sFlamePathBottomUp

                    ' The bottom-up length and body volume both leave out the part of the body
                    ' above the vent (VesselVentToTop). The hopper part is kept whole.
                    VesselL = VesselHopperHeight * conicFaktor + VesselBodyHeight - VesselVentToTop
                    VesselV = VesselTopA * VesselTopB * (VesselBodyHeight - VesselVentToTop) + conicFaktor * VesselHopperHeight / 3 * (VesselTopA * VesselTopB + VesselHopperA * VesselHopperB + VesselHopperA * VesselTopB / 2 + VesselHopperB * VesselTopA / 2)

                    ValueV = VesselV / VesselL
                    ValueD = Math.Sqrt(4 * ValueV / Math.PI)
                    ValueHzuD = VesselL / ValueD
                    If ValueHzuD < 1 Then
                        ValueHzuD = 1
                    End If

                    UpDownFlamePathValue.Leff = VesselL
                    UpDownFlamePathValue.Veff = VesselV
                    UpDownFlamePathValue.Aeff = ValueV
                    UpDownFlamePathValue.Deff = ValueD
                    UpDownFlamePathValue.LDeff = ValueHzuD
                    FlamePathValues.Add(UpDownFlamePathValue)

                    'add & calculate top- down flame path data
                    Dim TopDownumeFlamePathValue As New FlamePathVals
                    TopDownumeFlamePathValue.DirectionInfo = My.Resources.sFlamePathTopDown

                    ' The length is VesselVentToTop plus VesselVentHeight, and the volume is the
                    ' top cross-section times that length, so Aeff equals A·B for any length. With
                    ' A = B = 2 and L = 1.5: Aeff = 4, Deff ≈ 2.26, and the raw ratio ≈ 0.66 is
                    ' raised to 1.
                    VesselL = VesselVentToTop + VesselVentHeight
                    VesselV = VesselTopA * VesselTopB * VesselL

                    ValueV = VesselV / VesselL
                    ValueD = Math.Sqrt(4 * ValueV / Math.PI)
                    ValueHzuD = VesselL / ValueD
                    If ValueHzuD < 1 Then
                        ValueHzuD = 1
                    End If

                    TopDownumeFlamePathValue.Leff = VesselL
                    TopDownumeFlamePathValue.Veff = VesselV
                    TopDownumeFlamePathValue.Aeff = ValueV
                    TopDownumeFlamePathValue.Deff = ValueD
                    TopDownumeFlamePathValue.LDeff = ValueHzuD
                    FlamePathValues.Add(TopDownumeFlamePathValue)

                    'add and calculate right- left flame path data
                    Dim RightLeftFlamePathValues As New FlamePathVals
                    RightLeftFlamePathValues.DirectionInfo = My.Resources.sFlamePathRightLeft

                    ' Unlike in top venting, the right-left entry is added only when VesselSideFl
                    ' is positive. Otherwise the list holds three entries instead of four.
                    If VesselSideFl > 0 Then
                        VesselL = VesselSideFl
                        VesselV = CalcPartialFillVolumeVesselQube(VesselTopB, VesselTopA, VesselBodyHeight, VesselHopperB, VesselHopperA, VesselHopperHeight, VesselSideFl)
                        ValueV = VesselV / VesselL
                        ValueD = Math.Sqrt(4 * ValueV / Math.PI)
                        ValueHzuD = VesselL / ValueD
                        If ValueHzuD < 1 Then
                            ValueHzuD = 1
                        End If

                        RightLeftFlamePathValues.Leff = VesselL
                        RightLeftFlamePathValues.Veff = VesselV
                        RightLeftFlamePathValues.Aeff = ValueV
                        RightLeftFlamePathValues.Deff = ValueD
                        RightLeftFlamePathValues.LDeff = ValueHzuD
                        FlamePathValues.Add(RightLeftFlamePathValues)
                    End If

                    'add & calculate front- back flame path data
                    Dim FrontBackFlamePathvalues As New FlamePathVals
                    FrontBackFlamePathvalues.DirectionInfo = My.Resources.sFlamePathFrontBack

                    ' The front-back length is the top width A, or half of it when symmetric
                    ' venting is checked. The volume is halved too, so Aeff is the same in both
                    ' cases and only the length and ratio change. With A = B = 2, body height 3
                    ' and no hopper: unsymmetric gives L = 2, V = 12, Aeff = 6, ratio ≈ 0.72
                    ' raised to 1; symmetric gives L = 1, V = 6, Aeff = 6. This whole-vessel
                    ' volume does not apply conicFaktor to the hopper term.
                    If chkSideVentingSymmetric.Checked Then
                        VesselL = VesselTopA / 2
                        VesselV = VesselTopA * VesselTopB * VesselBodyHeight + VesselHopperHeight / 3 * (VesselTopA * VesselTopB + VesselHopperA * VesselHopperB + (VesselTopA * VesselHopperB) / 2 + (VesselTopB * VesselHopperA) / 2)
                        VesselV = VesselV / 2
                    Else
                        VesselL = VesselTopA
                        VesselV = VesselTopA * VesselTopB * VesselBodyHeight + VesselHopperHeight / 3 * (VesselTopA * VesselTopB + VesselHopperA * VesselHopperB + (VesselTopA * VesselHopperB) / 2 + (VesselTopB * VesselHopperA) / 2)
                    End If

                    ValueV = VesselV / VesselL
                    ValueD = Math.Sqrt(4 * ValueV / Math.PI)
                    ValueHzuD = VesselL / ValueD
                    If ValueHzuD < 1 Then
                        ValueHzuD = 1
                    End If

                    FrontBackFlamePathvalues.Leff = VesselL
                    FrontBackFlamePathvalues.Veff = VesselV
                    FrontBackFlamePathvalues.Aeff = ValueV
                    FrontBackFlamePathvalues.Deff = ValueD
                    FrontBackFlamePathvalues.LDeff = ValueHzuD
                    FlamePathValues.Add(FrontBackFlamePathvalues)

                    'Get the maxium flame pathway 
                    Dim MaxFlamePathVal As New FlamePathVals
                    MaxFlamePathVal = GetMaxFlamePathVal(FlamePathValues)

                    VesselL = MaxFlamePathVal.Leff
                    VesselV = MaxFlamePathVal.Veff
                    lblFlameDirectionVessel.Text = MaxFlamePathVal.DirectionInfo

                ElseIf rbVesselZyl.Checked = True Then

                    Dim FlamePathValues As New List(Of FlamePathVals)

                    'add & calculate up- down flame path data
                    Dim UpDownFlamePathValue As New FlamePathVals
                    UpDownFlamePathValue.DirectionInfo = My.Resources.sFlamePathBottomUp

                    ' This is the same reduction as in the rectangular case: the cylinder height
                    ' above the vent is removed from the length and the body volume, and the
                    ' frustum hopper stays whole.
                    VesselL = VesselHopperHeight * conicFaktor + VesselBodyHeight - VesselVentToTop
                    VesselV = Math.PI * VesselTopDiam ^ 2 / 4 * (VesselBodyHeight - VesselVentToTop) + conicFaktor * Math.PI * VesselHopperHeight / 3 * ((VesselTopDiam ^ 2) / 4 + (VesselHopperDiam ^ 2) / 4 + (VesselHopperDiam * VesselTopDiam) / 4)

                    ValueV = VesselV / VesselL
                    ValueD = Math.Sqrt(4 * ValueV / Math.PI)
                    ValueHzuD = VesselL / ValueD
                    If ValueHzuD < 1 Then
                        ValueHzuD = 1
                    End If

                    UpDownFlamePathValue.Leff = VesselL
                    UpDownFlamePathValue.Veff = VesselV
                    UpDownFlamePathValue.Aeff = ValueV
                    UpDownFlamePathValue.Deff = ValueD
                    UpDownFlamePathValue.LDeff = ValueHzuD
                    FlamePathValues.Add(UpDownFlamePathValue)


                    'add & calculate top- down flame path data
                    Dim TopDownumeFlamePathValue As New FlamePathVals
                    TopDownumeFlamePathValue.DirectionInfo = My.Resources.sFlamePathTopDown

                    VesselL = VesselVentToTop + VesselVentHeight
                    ' The volume is the top circle area times the path length, so Aeff is πD²/4
                    ' and Deff equals VesselTopDiam for any length.
                    VesselV = Math.PI * VesselTopDiam ^ 2 / 4 * VesselL

                    ValueV = VesselV / VesselL
                    ValueD = Math.Sqrt(4 * ValueV / Math.PI)
                    ValueHzuD = VesselL / ValueD
                    If ValueHzuD < 1 Then
                        ValueHzuD = 1
                    End If

                    TopDownumeFlamePathValue.Leff = VesselL
                    TopDownumeFlamePathValue.Veff = VesselV
                    TopDownumeFlamePathValue.Aeff = ValueV
                    TopDownumeFlamePathValue.Deff = ValueD
                    TopDownumeFlamePathValue.LDeff = ValueHzuD
                    FlamePathValues.Add(TopDownumeFlamePathValue)

                    'add & calculate front- back flame path data
                    Dim FrontBackFlamePathvalues As New FlamePathVals
                    FrontBackFlamePathvalues.DirectionInfo = My.Resources.sFlamePathFrontBack

                    ' Front-back uses the top diameter, or half of it when symmetric venting is
                    ' checked, with the volume halved in the symmetric case as above. Cylinders
                    ' with side venting get no right-left entry, so this list always holds three
                    ' entries.
                    If chkSideVentingSymmetric.Checked Then
                        VesselL = VesselTopDiam / 2
                        VesselV = Math.PI * VesselTopDiam ^ 2 / 4 * VesselBodyHeight + Math.PI * VesselHopperHeight / 3 * ((VesselTopDiam ^ 2) / 4 + (VesselHopperDiam ^ 2) / 4 + (VesselHopperDiam * VesselTopDiam) / 4)
                        VesselV = VesselV / 2
                    Else
                        VesselL = VesselTopDiam
                        VesselV = Math.PI * VesselTopDiam ^ 2 / 4 * VesselBodyHeight + Math.PI * VesselHopperHeight / 3 * ((VesselTopDiam ^ 2) / 4 + (VesselHopperDiam ^ 2) / 4 + (VesselHopperDiam * VesselTopDiam) / 4)
                    End If

                    ValueV = VesselV / VesselL
                    ValueD = Math.Sqrt(4 * ValueV / Math.PI)
                    ValueHzuD = VesselL / ValueD
                    If ValueHzuD < 1 Then
                        ValueHzuD = 1
                    End If

                    FrontBackFlamePathvalues.Leff = VesselL
                    FrontBackFlamePathvalues.Veff = VesselV
                    FrontBackFlamePathvalues.Aeff = ValueV
                    FrontBackFlamePathvalues.Deff = ValueD
                    FrontBackFlamePathvalues.LDeff = ValueHzuD
                    FlamePathValues.Add(FrontBackFlamePathvalues)

                    'Get the maxium flame pathway 
                    Dim MaxFlamePathVal As New FlamePathVals
                    MaxFlamePathVal = GetMaxFlamePathVal(FlamePathValues)

                    lblFlameDirectionVessel.Text = MaxFlamePathVal.DirectionInfo
                    VesselL = MaxFlamePathVal.Leff
                    VesselV = MaxFlamePathVal.Veff
                End If
            End If

            'achtung doppelte rundung bis jetzt fassen wir aber den wert nur schön
            ValueV = VesselV / VesselL
            ValueD = Math.Sqrt(4 * ValueV / Math.PI)
            ValueHzuD = VesselL / ValueD
            If ValueHzuD < 1 Then
                ValueHzuD = 1
            End If

            ' The reported vessel volume is always the whole vessel computed from the shape's
            ' dimensions. It does not depend on the venting mode or flame path and does not apply
            ' conicFaktor to the hopper. Only Veff reflects the selected path. If neither shape is
            ' checked, it stays zero.
            If rbVesselCube.Checked = True Then
                VesselTotalV = VesselTopA * VesselTopB * VesselBodyHeight + VesselHopperHeight / 3 * (VesselTopA * VesselTopB + VesselHopperA * VesselHopperB + (VesselTopA * VesselHopperB) / 2 + (VesselTopB * VesselHopperA) / 2)

            ElseIf rbVesselZyl.Checked = True Then
                VesselTotalV = Math.PI * VesselTopDiam ^ 2 / 4 * VesselBodyHeight + Math.PI * VesselHopperHeight / 3 * ((VesselTopDiam ^ 2) / 4 + (VesselHopperDiam ^ 2) / 4 + (VesselHopperDiam * VesselTopDiam) / 4)
            End If

            ' The total volume and the ratio are rounded to one decimal; lengths, diameters, area
            ' and effective volume are rounded to two. The same numbers go to the vessel-specific
            ' boxes and to the general boxes.
            ptbVesselV.Value = Math.Round(VesselTotalV, 1)
            ptbVesselD.Value = Math.Round(ValueD, 2)
            ptbVesselL.Value = Math.Round(VesselL, 2)
            ptbVesselHzuD.Value = Math.Round(ValueHzuD, 1)

            ptbVolume.Value = Math.Round(VesselTotalV, 1)
            ptbHzuD.Value = Math.Round(ValueHzuD, 1)
            ptbL.Value = Math.Round(VesselL, 2)
            ptbDe.Value = Math.Round(ValueD, 2)

            ' The event fires after the general volume, ratio, length and diameter are set, but
            ' before the effective length, area, diameter and volume. Handlers that read ptbLeff,
            ' ptbAeff, ptbDeff or ptbVeff therefore still see the previous pass's values.
            RaiseEvent ValuesChanged()

            ptbLeff.Value = Math.Round(VesselL, 2)
            ptbAeff.Value = Math.Round(ValueV, 2)
            ptbDeff.Value = Math.Round(ValueD, 2)


            ' The selected path's volume, not the total vessel volume, is shown in both
            ' effective-volume boxes.
            ptbVeff.Value = Math.Round(VesselV, 2)
            ptbVesselVeff.Value = Math.Round(VesselV, 2)
            ptbVesselAeff.Value = Math.Round(ValueV, 2)

        Catch ex As Exception
            ' Double division by zero yields Infinity or NaN rather than throwing, so a zero path
            ' length alone does not reach this block. All result boxes are reset.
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
        End Try
        ' This is called after the Try block on both the normal and the reset path, so it works
        ' from whatever values were just written.
        CreateSpecialVolSeg()
    End Sub
#End Region

End Class
