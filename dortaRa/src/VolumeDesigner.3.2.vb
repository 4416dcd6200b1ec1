' Backs the volume tabs of a designer form. Cylinder and cube inputs are copied into the working
' segment VSeg, its volume, equivalent diameter, surface and fractional effective values are
' shown, and every change runs on through FracChanged and SegmentVolumeChanged into
' AddAllSegments. AddAllSegments re-sums mVolumeSegments into totals and raises ValuesChanged. The
' add, subtract and delete buttons edit mVolumeSegments by segment name. ShowAll resets every tab
' and reloads either the custom segment names or one cyclone, filter or vessel segment. Helper
' functions pick the dominant flame-path entry and integrate partial fill volumes for
' pyramid-frustum and cylinder flame paths.
Partial Public Class VolumeDesigner

    ''' <summary>
    ''' Rebuilds VSeg from whichever shape tab is selected, so a fraction change alone still carries
    ''' the current geometry. Effective length is H·Nom/Den and effective volume is Volume·Nom/Den.
    ''' Effective area is Veff/Leff, and Deff is the diameter of a circle with that area. Example:
    ''' H=2, Volume=1.5, Nom=1, Den=2 gives Leff=1, Veff=0.75, Aeff=0.75 and Deff=√(3/π)≈0.977.
    ''' </summary>
    Private Sub FracChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ptbFracDen.ValueChanged, ptbFracNom.ValueChanged
        If tabSegment.SelectedTab Is tabZylinder Then
            VSeg.SegmentType = enVolSegType.Zylinder
            VSeg.A0 = ptbZylD0.Value
            VSeg.A1 = ptbZylD1.Value
            VSeg.H = ptbZylH.Value
        ElseIf tabSegment.SelectedTab Is tabCube Then
            VSeg.SegmentType = enVolSegType.Cube
            VSeg.A0 = ptbCubeA0.Value
            VSeg.A1 = ptbCubeA1.Value
            VSeg.B0 = ptbCubeB0.Value
            VSeg.B1 = ptbCubeB1.Value
            VSeg.H = ptbCubeH.Value
        End If
        VSeg.FracDen = ptbFracDen.Value
        VSeg.FracNom = ptbFracNom.Value

        Dim myLeff As Double
        Dim myVeff As Double
        Dim myAeff As Double
        Dim myDeff As Double

        ' Double locals start at 0. An exception part-way through leaves the values not yet
        ' reached at 0, and those zeros are what the displays below receive.
        Try
            With VSeg
                myLeff = .H * .FracNom / .FracDen
                myVeff = .Volume * .FracNom / .FracDen
                myAeff = myVeff / myLeff
                myDeff = Math.Sqrt(4 * myAeff / Math.PI)
            End With
        Catch
        End Try

        ' These writes sit outside the Try so the segment displays are refreshed even when the
        ' calculation stopped early.
        ptbSegLeff.Value = Math.Round(myLeff, 3)
        ptbSegVeff.Value = Math.Round(myVeff, 3)
        ptbSegAeff.Value = Math.Round(myAeff, 3)
        ptbSegDeff.Value = Math.Round(myDeff, 3)
        ' Re-checks the button state and re-sums all stored segments with the updated VSeg name.
        Call SegmentVolumeChanged(Me, Nothing)
    End Sub

    ''' <summary>
    ''' A0 and A1 are the two end diameters of a truncated cone of height H. The equivalent diameter
    ''' √(4V/(πH)) is that of a straight cylinder with the same volume and height. Example: V=3π and
    ''' H=3 give √4=2.
    ''' </summary>
    Private Sub Cylinder_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ptbZylD0.ValueChanged, ptbZylD1.ValueChanged, ptbZylH.ValueChanged
        VSeg.SegmentType = enVolSegType.Zylinder
        VSeg.A0 = ptbZylD0.Value
        VSeg.A1 = ptbZylD1.Value
        VSeg.H = ptbZylH.Value
        Dim myV As Double = VSeg.Volume

        Try
            ptbSegmentVol.Value = Math.Round(myV, 3)
            ptbSegmentAeDiam.Value = Math.Round((4 / Math.PI * myV / VSeg.H) ^ 0.5, 3)
            With VSeg
                ' Two end discs π/4·D² plus the frustum mantle, which is mean diameter × π × slant
                ' height, with slant √(H²+((D1−D0)/2)²). Example: D0=D1=2, H=3 gives
                ' π+π+6π=8π≈25.133.
                ptbSegmentSurface.Value = Math.Round(Math.PI / 4 * .A0 ^ 2 + Math.PI / 4 * .A1 ^ 2 + (.A0 + .A1) / 2 * Math.PI * Math.Sqrt(.H ^ 2 + (.A1 - .A0) ^ 2 / 4), 3)
            End With
        Catch
        End Try
        ' FracChanged re-reads the inputs from the selected tab, then passes the result on to the
        ' totals.
        Call FracChanged(Me, Nothing)
    End Sub

    ''' <summary>
    ''' A0·B0 and A1·B1 are the bottom and top rectangles of a truncated pyramid of height H. The
    ''' equivalent diameter uses the same cylinder formula as the cone.
    ''' </summary>
    Private Sub Cube_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ptbCubeB0.ValueChanged, ptbCubeA0.ValueChanged, ptbCubeH.ValueChanged, ptbCubeA1.ValueChanged, ptbCubeB1.ValueChanged
        VSeg.SegmentType = enVolSegType.Cube
        VSeg.A0 = ptbCubeA0.Value
        VSeg.A1 = ptbCubeA1.Value
        VSeg.B0 = ptbCubeB0.Value
        VSeg.B1 = ptbCubeB1.Value
        VSeg.H = ptbCubeH.Value
        Dim myV As Double = VSeg.Volume

        Try
            ptbSegmentVol.Value = Math.Round(myV, 3)
            ptbSegmentAeDiam.Value = Math.Round((4 / Math.PI * myV / VSeg.H) ^ 0.5, 3)

            With VSeg
                ' Two end rectangles plus two pairs of trapezoid faces. Each pair has area mean
                ' edge × √(4H²+(edge difference)²), which equals 2·mean
                ' edge·√(H²+(difference/2)²). Example: A=B=1 at both ends, H=1 gives 1+1+2+2=6.
                ptbSegmentSurface.Value = Math.Round(.A0 * .B0 + .A1 * .B1 + Math.Sqrt((.B0 - .B1) ^ 2 + 4 * .H ^ 2) * ((.A0 + .A1) / 2) + Math.Sqrt((.A0 - .A1) ^ 2 + 4 * .H ^ 2) * ((.B0 + .B1) / 2), 3)
            End With
        Catch
        End Try
        Call FracChanged(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Zeroes both shape tabs so the dimensions of the previous shape do not carry over into the
    ''' newly chosen one.
    ''' </summary>
    Private Sub TabSegmentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabSegment.SelectedIndexChanged
        ptbCubeA0.Value = 0
        ptbCubeA1.Value = 0
        ptbCubeB0.Value = 0
        ptbCubeB1.Value = 0
        ptbCubeH.Value = 0
        ptbZylD0.Value = 0
        ptbZylD1.Value = 0
        ptbZylH.Value = 0
    End Sub

    ''' <summary>
    ''' The add/subtract icon is cleared because VSeg is not stored yet. Adding or subtracting is
    ''' allowed only with a positive segment volume and a non-empty name.
    ''' </summary>
    Private Sub SegmentVolumeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ptbSegmentVol.ValueChanged, cmbSegment.TextChanged
        picAddType.Image = Nothing
        If ptbSegmentVol.Value > 0 And cmbSegment.Text <> "" Then
            btnAddSegment.Enabled = True
            btnSubSegment.Enabled = True
        Else
            btnAddSegment.Enabled = False
            btnSubSegment.Enabled = False
        End If
        VSeg.Name = cmbSegment.Text
        Call AddAllSegments()
    End Sub

    ''' <summary>
    ''' Shared by the add, subtract and delete buttons; sender selects the action. A non-add,
    ''' non-subtract sender only skips the AddType update, so VSeg keeps its previous AddType.
    ''' </summary>
    Private Sub btnAddSegment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubSegment.Click, btnAddSegment.Click, btnDelSegment.Click
        ' If any stored segment is a cyclone, filter or vessel type, the whole list is dropped so
        ' custom shapes are not mixed with it. Exit For follows Clear at once because a List must
        ' not be enumerated further after it changes.
        For Each VS As VolumeSegment In mVolumeSegments
            If VS.SegmentType <> enVolSegType.Cube And VS.SegmentType <> enVolSegType.Zylinder Then
                mVolumeSegments.Clear()
                Exit For
            End If
        Next

        Dim myFound As Boolean = False
        Dim i As Integer

        If sender Is btnAddSegment Then
            VSeg.AddType = enVolumeAddType.Add
            picAddType.Image = My.Resources.imgAddTypePlus
        ElseIf sender Is btnSubSegment Then
            VSeg.AddType = enVolumeAddType.Subtract
            picAddType.Image = My.Resources.imgAddTypeMinus
        End If
        VSeg.Name = cmbSegment.Text

        ' Delete removes the first segment whose name matches the combo text, plus that name from
        ' the combo.
        If sender Is btnDelSegment Then
            For Each myVS As VolumeSegment In mVolumeSegments
                If myVS.Name = cmbSegment.Text Then
                    mVolumeSegments.Remove(myVS)
                    ' Leaving the loop right after Remove avoids the enumerator exception a
                    ' changed List raises on its next step.
                    Exit For
                End If
            Next
            cmbSegment.Items.Remove(cmbSegment.Text)
        Else
            ' Segment names act as keys, so storing a name that already exists replaces that entry
            ' in place instead of adding a duplicate. When a match is found, i keeps its index for
            ' the selection further down.
            For i = 0 To mVolumeSegments.Count - 1
                If mVolumeSegments.Item(i).Name = VSeg.Name Then
                    myFound = True
                    mVolumeSegments.Item(i) = VSeg
                    Exit For
                End If
            Next

            If myFound = False Then
                mVolumeSegments.Add(VSeg)
                cmbSegment.Items.Add(VSeg.Name)
            End If
        End If

        ' A fresh VolumeSegment becomes the working segment for later edits.
        ptbSegmentCount.Value = mVolumeSegments.Count
        VSeg = New VolumeSegment
        If myFound = False Then
            ' After an append the new entry is last. With an empty list this sets −1, which a
            ' ComboBox accepts as no selection.
            cmbSegment.SelectedIndex = mVolumeSegments.Count - 1
        Else
            cmbSegment.SelectedIndex = i
        End If
        If mVolumeSegments.Count = 0 Then cmbSegment.Text = ""
        Call AddAllSegments()
        ' ShowAll then rebuilds the combo from the list and selects its first entry.
        Call ShowAll(Nothing)
    End Sub

    ''' <summary>
    ''' Loads the stored segment whose name matches the combo text into the shape inputs. The tab is
    ''' switched before the values are set, because the tab switch zeroes all shape inputs through
    ''' TabSegmentChanged.
    ''' </summary>
    Private Sub cmbSegment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSegment.SelectedIndexChanged
        For Each VS As VolumeSegment In mVolumeSegments
            If cmbSegment.Text = VS.Name Then
                If VS.SegmentType = enVolSegType.Cube Then
                    tabSegment.SelectedTab = tabCube
                    ptbCubeA0.Value = VS.A0
                    ptbCubeA1.Value = VS.A1
                    ptbCubeB0.Value = VS.B0
                    ptbCubeB1.Value = VS.B1
                    ptbCubeH.Value = VS.H
                    ptbFracDen.Value = VS.FracDen
                    ptbFracNom.Value = VS.FracNom
                    ' The explicit call recomputes the displays even when the assigned values
                    ' equal the current ones and raise no change event.
                    Call Cube_ValueChanged(sender, Nothing)
                End If
                If VS.SegmentType = enVolSegType.Zylinder Then
                    tabSegment.SelectedTab = tabZylinder
                    ptbZylD0.Value = VS.A0
                    ptbZylD1.Value = VS.A1
                    ptbZylH.Value = VS.H
                    ptbFracDen.Value = VS.FracDen
                    ptbFracNom.Value = VS.FracNom
                    Call Cylinder_ValueChanged(Nothing, Nothing)
                End If
                If VS.AddType = enVolumeAddType.Add Then
                    picAddType.Image = My.Resources.imgAddTypePlus
                End If
                If VS.AddType = enVolumeAddType.Subtract Then
                    picAddType.Image = My.Resources.imgAddTypeMinus
                End If
                ' A just-loaded segment can only be deleted. Editing an input runs
                ' SegmentVolumeChanged, which re-enables add and subtract.
                btnDelSegment.Enabled = True
                btnAddSegment.Enabled = False
                btnSubSegment.Enabled = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Add segments contribute volume, effective length and effective volume; subtract segments
    ''' only reduce the total volume. Example: an add segment with H=2, V=1.5, fraction 1/1 and one
    ''' with H=1, V=0.5, fraction 1/2 give Leff=2.5, Veff=1.75, Aeff=0.7, Deff≈0.944 and a
    ''' length-to-diameter ratio of 2.6.
    ''' </summary>
    Private Sub AddAllSegments()
        Dim myVolume As Double
        Dim myLeff As Double
        Dim myVeff As Double
        Dim myAeff As Double
        Dim myDeff As Double

        Try
            For Each VS As VolumeSegment In mVolumeSegments
                If VS.AddType = enVolumeAddType.Add Then
                    myVolume += VS.Volume
                    myLeff += VS.H * VS.FracNom / VS.FracDen
                    myVeff += VS.Volume * VS.FracNom / VS.FracDen
                ElseIf VS.AddType = enVolumeAddType.Subtract Then
                    myVolume -= VS.Volume
                End If
            Next
            ptbVolume.Value = Math.Round(myVolume, 1) '[l] 

            ' The inner Try keeps a failure in the effective values from suppressing
            ' ValuesChanged, while the total volume is already written.
            Try
                myAeff = myVeff / myLeff
                myDeff = (4 * myAeff / Math.PI) ^ 0.5

                ptbLeff.Value = Math.Round(myLeff, 2)
                ptbVeff.Value = Math.Round(myVeff, 2)
                ptbAeff.Value = Math.Round(myAeff, 2)
                ptbDeff.Value = Math.Round(myDeff, 2)

                ptbL.Value = Math.Round(myLeff, 3)
                ptbDe.Value = Math.Round(myDeff, 3)
                ' The length-to-diameter ratio is rounded to one decimal and kept at 1 or above.
                ptbHzuD.Value = Math.Max(1, Math.Round(myLeff / myDeff, 1))
            Catch
            End Try

            ' Raised only after all totals are written, so subscribers read current values.
            RaiseEvent ValuesChanged()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Without an argument the form's own segment list is shown. Every input on all tabs is reset
    ''' first. Custom cylinder and cube segments then fill the name combo, while the first special
    ''' segment found selects its tab, loads its parameters and ends the method.
    ''' </summary>
    Private Sub ShowAll(Optional ByVal vb As List(Of VolumeSegment) = Nothing)
        Dim myFlagEntireClear As Boolean = False
        If vb Is Nothing Then vb = mVolumeSegments
        ' Emptiness is recorded before the resets below, which may run value-changed handlers. An
        ' initially empty list is cleared again after them.
        If vb.Count = 0 Then myFlagEntireClear = True

        cmbSegment.Items.Clear()
        cmbSegment.Text = ""
        ptbDe.Value = 0
        ptbVolume.Value = 0
        ptbAeff.Value = 0

        ptbCubeA0.Value = 0
        ptbCubeA1.Value = 0
        ptbCubeB0.Value = 0
        ptbCubeB1.Value = 0
        ptbCubeH.Value = 0
        ptbZylD0.Value = 0
        ptbZylD1.Value = 0
        ptbZylH.Value = 0

        ptbDe.Value = 0
        ptbDeff.Value = 0
        ' The fraction is reset to 1/1, not 0, so later effective-value divisions have a non-zero
        ' denominator.
        ptbFracDen.Value = 1
        ptbFracNom.Value = 1
        ptbHzuD.Value = 0
        ptbL.Value = 0
        ptbLeff.Value = 0
        ptbSegAeff.Value = 0
        ptbSegDeff.Value = 0
        ptbSegLeff.Value = 0
        ptbSegmentAeDiam.Value = 0
        ptbSegmentCount.Value = 0
        ptbSegmentSurface.Value = 0
        ptbSegmentVol.Value = 0
        ptbSegVeff.Value = 0
        ptbVeff.Value = 0

        ptbVesselTopA.Value = 0
        ptbVesselTopDiam.Value = 0
        ptbVesselTopB.Value = 0
        ptbVesselVentToTop.Value = 0
        ptbVesselBodyHeight.Value = 0
        ptbVesselVentHeight.Value = 0
        ptbVesselHopperHeight.Value = 0
        ptbVesselHopperA.Value = 0
        ptbVesselHopperB.Value = 0
        ptbVesselHopperDiam.Value = 0

        ptbVesselSideFl.Value = 0
        ptbVesselTopFl.Value = 0

        ptbFilterTopA.Value = 0
        ptbFilterTopB.Value = 0
        ptbFilterTopDiam.Value = 0
        ptbFilterBodyHeight.Value = 0
        ptbFilterCleanHeight.Value = 0
        ptbFilterHopperA.Value = 0
        ptbFilterHopperB.Value = 0
        ptbFilterHopperDiam.Value = 0
        ptbFilterHopperHeight.Value = 0
        ptbFilterVentHeight.Value = 0
        ptbFilterVentToTop.Value = 0
        ptbFilterRadius.Value = 0
        ptbFilterLength.Value = 0
        ptbFilterCount.Value = 0
        ptbFilterDistance.Value = 0
        ptbFilterFl.Value = 0
        ptbVesselSideFl.Value = 0
        nudFC1.Value = 0
        nudFC2.Value = 0
        ptbL1.Value = 0
        ptbL2.Value = 0
        ptbRH.Value = 0

        ptbCycloneCylinderDiameter.Value = 0
        ptbCycloneCylinderHeight.Value = 0
        ptbCycloneConicDiameter.Value = 0
        ptbCycloneConicHeight.Value = 0
        ptbCycloneSettlingDiameterTop.Value = 0
        ptbCycloneSettlingDiameterBottom.Value = 0
        ptbCycloneSettlingHeight.Value = 0
        ptbCycloneAirOutHeight.Value = 0
        ptbCycloneAirOutTopHeight.Value = 0
        ptbCycloneAirOutDiameterTop.Value = 0
        ptbCycloneAirOutDiameterBottom.Value = 0
        ptbCycloneVentToTop.Value = 0
        ptbCycloneVentHeight.Value = 0
        ptbCycloneVentDuctLength.Value = 0
        ptbCycloneAe.Value = 0

        ' Clears anything that the reset handlers added to a list that was empty on entry.
        If myFlagEntireClear Then vb.Clear()

        For Each VS As VolumeSegment In vb
            If VS.SegmentType = enVolSegType.Cube Or VS.SegmentType = enVolSegType.Zylinder Then
                tabVolType.SelectedTab = tabCustom
                cmbSegment.Items.Add(VS.Name)
            Else
                If VS.SegmentType = enVolSegType.Cyclone Then
                    tabVolType.SelectedTab = tabCyclone
                    ' The mapping from P numbers to input fields is the only link between stored
                    ' numbers and fields. Changing the order would load values into the wrong
                    ' inputs.
                    ptbCycloneAirOutDiameterTop.Value = VS.P1
                    ptbCycloneAirOutTopHeight.Value = VS.P2
                    ptbCycloneAirOutHeight.Value = VS.P3
                    ptbCycloneAirOutDiameterBottom.Value = VS.P4
                    ptbCycloneCylinderDiameter.Value = VS.P5
                    ptbCycloneCylinderHeight.Value = VS.P6
                    ptbCycloneConicHeight.Value = VS.P7
                    ptbCycloneConicDiameter.Value = VS.P8
                    ptbCycloneSettlingDiameterTop.Value = VS.P9
                    ptbCycloneSettlingHeight.Value = VS.P10
                    ptbCycloneSettlingDiameterBottom.Value = VS.P11
                    ptbCycloneVentHeight.Value = VS.P12
                    ptbCycloneVentToTop.Value = VS.P13
                    If VS.CycloneVentingType = enCycloneVentingType.TubeVenting Then
                        rbCycloneTubeVenting.Checked = True
                    ElseIf VS.CycloneVentingType = enCycloneVentingType.SideVenting Then
                        rbCycloneSideVenting.Checked = True
                    ElseIf VS.CycloneVentingType = enCycloneVentingType.TopVenting Then
                        rbCycloneTopVenting.Checked = True
                    End If
                    Call CycloneChanged(Me, Nothing)

                ElseIf VS.SegmentType = enVolSegType.FilterCube Or VS.SegmentType = enVolSegType.FilterZylinder Then
                    tabVolType.SelectedTab = tabFilter

                    If VS.SegmentType = enVolSegType.FilterCube Then rbFilterCube.Checked = True
                    If VS.SegmentType = enVolSegType.FilterZylinder Then rbFilterCylinder.Checked = True
                    ' For filter segments AddType carries the bag shape: Add means round bags and
                    ' Subtract means square bags.
                    If VS.AddType = enVolumeAddType.Add Then rbFilterBagsRound.Checked = True
                    If VS.AddType = enVolumeAddType.Subtract Then rbFilterBagsSquare.Checked = True
                    chkFilterSymmetricVenting.Checked = VS.SymmetricVenting

                    ptbFilterTopA.Value = VS.P1
                    ptbFilterTopDiam.Value = VS.P2
                    ptbFilterTopB.Value = VS.P3
                    ptbFilterCleanHeight.Value = VS.P4
                    ptbFilterVentToTop.Value = VS.P5
                    ptbFilterBodyHeight.Value = VS.P6
                    ptbFilterVentHeight.Value = VS.P7
                    ptbFilterHopperHeight.Value = VS.P8
                    ptbFilterHopperB.Value = VS.P9
                    ptbFilterHopperDiam.Value = VS.P10
                    ptbFilterHopperA.Value = VS.P11
                    ptbFilterRadius.Value = VS.P12
                    ptbFilterDistance.Value = VS.P13
                    ptbFilterCount.Value = VS.P14
                    ptbFilterLength.Value = VS.P15
                    ptbFilterFl.Value = VS.P16
                    nudFC1.Value = VS.P17
                    nudFC2.Value = VS.P18
                    ptbL1.Value = VS.P19
                    ptbL2.Value = VS.P20
                    ptbRH.Value = VS.P21
                    Call FilterChanged(Nothing, Nothing)

                ElseIf VS.SegmentType = enVolSegType.VesselCubeSideVenting Or VS.SegmentType = enVolSegType.VesselCubeTopVenting Or VS.SegmentType = enVolSegType.VesselZylinderTopVenting Or VS.SegmentType = enVolSegType.VesseZylinderSideVenting Then
                    tabVolType.SelectedTab = tabVessel
                    'Zuerst übergeordnete Flags
                    If VS.SegmentType = enVolSegType.VesselCubeSideVenting Then
                        ' Each of the four vessel types sets one shape radio and one venting
                        ' radio. Those CheckedChanged events run VesselTypeChanged, which replaces
                        ' mVolumeSegments.
                        rbVesselCube.Checked = True
                        rbVesselSideVenting.Checked = True
                    End If
                    If VS.SegmentType = enVolSegType.VesselCubeTopVenting Then
                        rbVesselCube.Checked = True
                        rbVesselTopVenting.Checked = True
                    End If
                    If VS.SegmentType = enVolSegType.VesselZylinderTopVenting Then
                        rbVesselZyl.Checked = True
                        rbVesselTopVenting.Checked = True
                    End If
                    If VS.SegmentType = enVolSegType.VesseZylinderSideVenting Then
                        rbVesselZyl.Checked = True
                        rbVesselSideVenting.Checked = True
                    End If
                    chkSideVentingSymmetric.Checked = VS.SymmetricVenting

                    ptbVesselTopA.Value = VS.P1
                    ptbVesselTopDiam.Value = VS.P2
                    ptbVesselTopB.Value = VS.P3
                    ptbVesselVentToTop.Value = VS.P4
                    ptbVesselBodyHeight.Value = VS.P5
                    ptbVesselVentHeight.Value = VS.P6
                    ptbVesselHopperHeight.Value = VS.P7
                    ptbVesselHopperB.Value = VS.P8
                    ptbVesselHopperDiam.Value = VS.P9
                    ptbVesselHopperA.Value = VS.P10

                    ptbVesselTopFl.Value = VS.P11
                    ptbVesselSideFl.Value = VS.P12

                    ' Recomputes the vessel values from the loaded inputs.
                    Call VesselChanged(Me, Nothing)
                End If
                ' Ends the method after one special segment. This also stops the loop from
                ' stepping on after the radio handlers have changed the list it may be
                ' enumerating, and leaves the count and combo selection below unset.
                Exit Sub
            End If
        Next

        ' Selecting index 0 runs cmbSegment_SelectedIndexChanged, which loads that segment into
        ' the shape inputs.
        If vb.Count > 0 Then cmbSegment.SelectedIndex = 0
        ptbSegmentCount.Value = vb.Count
    End Sub

    ''' <summary>
    ''' Runs for the radio being unchecked as well as the one being checked, so one user switch can
    ''' run it twice. Each run discards all segments and rebuilds a single vessel segment from the
    ''' current shape and venting combination.
    ''' </summary>
    Private Sub VesselTypeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVesselZyl.CheckedChanged, rbVesselCube.CheckedChanged, rbVesselTopVenting.CheckedChanged, rbVesselSideVenting.CheckedChanged
        Warnings.Clear()
        mVolumeSegments.Clear()
        Dim myVS As New VolumeSegment

        If rbVesselCube.Checked Then
            ptbVesselTopDiam.Visible = False
            ptbVesselHopperDiam.Visible = False
            ptbVesselHopperA.Visible = True
            ptbVesselHopperB.Visible = True
            ptbVesselTopA.Visible = True
            ptbVesselTopB.Visible = True


            If rbVesselTopVenting.Checked Then
                picVessel.Image = My.Resources.CubeVesselTopVenting
                ptbVesselVentHeight.Visible = False
                ptbVesselVentToTop.Visible = False
                ptbVesselSideFl.Visible = False
                chkSideVentingSymmetric.Visible = False
                myVS.SegmentType = enVolSegType.VesselCubeTopVenting
                ptbVesselTopFl.Visible = True
                ' The moved fields are placed over the matching picture; the coordinates are pixel
                ' positions inside the field's container.
                ptbVesselTopFl.Location = New Point(297, 71)

            ElseIf rbVesselSideVenting.Checked Then
                picVessel.Image = My.Resources.CubeVesselSideVenting
                ptbVesselVentHeight.Visible = True
                ptbVesselVentToTop.Visible = True
                ptbVesselSideFl.Visible = True
                chkSideVentingSymmetric.Visible = True
                ptbVesselVentHeight.Location = New Point(270, 154)
                ptbVesselVentToTop.Location = New Point(270, 90)
                myVS.SegmentType = enVolSegType.VesselCubeSideVenting
                ptbVesselTopFl.Visible = False
            End If

        ElseIf rbVesselZyl.Checked Then
            ptbVesselTopDiam.Visible = True
            ptbVesselHopperDiam.Visible = True
            ptbVesselHopperA.Visible = False
            ptbVesselHopperB.Visible = False
            ptbVesselTopA.Visible = False
            ptbVesselTopB.Visible = False
            ' The side flame field stays hidden for both cylinder variants, unlike cube side
            ' venting.
            ptbVesselSideFl.Visible = False


            If rbVesselTopVenting.Checked Then
                picVessel.Image = My.Resources.CylVesselTopVenting
                ptbVesselVentHeight.Visible = False
                ptbVesselVentToTop.Visible = False
                chkSideVentingSymmetric.Visible = False
                myVS.SegmentType = enVolSegType.VesselZylinderTopVenting
                ptbVesselTopFl.Visible = True
                ptbVesselTopFl.Location = New Point(367, 31)

            ElseIf rbVesselSideVenting.Checked Then
                picVessel.Image = My.Resources.CylVesselSideVenting
                ptbVesselVentHeight.Visible = True
                ptbVesselVentToTop.Visible = True
                chkSideVentingSymmetric.Visible = True
                ptbVesselVentHeight.Location = New Point(570, 184)
                ptbVesselVentToTop.Location = New Point(570, 120)
                myVS.SegmentType = enVolSegType.VesseZylinderSideVenting
                ptbVesselTopFl.Visible = False
            End If
        End If
        ' If no venting radio is checked yet, the added segment keeps its default type.
        mVolumeSegments.Add(myVS)
        Call CreateSpecialVolSeg()
    End Sub

    ''' <summary>
    ''' Unlike the vessel handler, this leaves the segment list alone. It only switches labels,
    ''' visible inputs, the picture and field positions before the special segment is recreated.
    ''' </summary>
    Private Sub FilterTypeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbFilterCylinder.CheckedChanged, rbFilterCube.CheckedChanged, rbFilterBagsSquare.CheckedChanged, rbFilterBagsRound.CheckedChanged
        Warnings.Clear()

        If rbFilterBagsRound.Checked Then
            ptbFilterRadius.TextLabel = My.Resources.FiltersBagsRound
        Else
            ptbFilterRadius.TextLabel = My.Resources.FiltersBagsRect
        End If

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

            ' Cylinder filters hide the count spinners and reset the first one to 0.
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

        Call CreateSpecialVolSeg()
    End Sub

    ''' <summary>
    ''' Needs at least one entry, since Item(0) on an empty List throws ArgumentOutOfRangeException.
    ''' An entry replaces the current pick only if its LDeff is at least as large and its Leff is
    ''' strictly larger, so ties keep the earlier entry. Example: (LDeff 2, Leff 5), (3, 4), (3, 6)
    ''' gives the third entry.
    ''' </summary>
    Private Function GetMaxFlamePathVal(ByVal fpv As List(Of FlamePathVals)) As FlamePathVals
        Dim maxFPV As FlamePathVals = fpv.Item(0)
        Dim maxValue As Double = 0
        For Each FP As FlamePathVals In fpv
            If FP.LDeff >= maxFPV.LDeff Then
                If FP.Leff > maxFPV.Leff Then
                    maxFPV = FP
                End If
            End If
        Next
        Return maxFPV
    End Function


    ''' <summary>
    ''' The result is the prism term H·B1·H1 plus a hopper term. The hopper term depends on whether
    ''' the height H lies above the mean edge (A1+A2)/2. Example: A1=B1=4, A2=B2=2, H1=H2=H=1 takes
    ''' the second branch with rc=0 and FHtot=20/12, giving about 5.667.
    ''' </summary>
    Private Function CalcPartialFillVolumeVesselQube(ByVal A1 As Double, ByVal B1 As Double, ByVal H1 As Double, ByVal A2 As Double, ByVal B2 As Double, ByVal H2 As Double, ByVal H As Double) As Double
        'Calculates partial VesselFill Volume for Trapez-Cuboids flamepaths 
        Dim vd As Double = 0

        Dim FHo, FHu, FHtot As Double
        Dim rc As Double = H - (A1 - A2) / 2
        FHtot = H2 / 12 * (2 * A1 * B1 + A1 * B2 - 2 * B1 * A2 - A2 * B2)
        Dim AL, BL, FHL As Double
        ' temp, BL, AL and FHL divide by A1−A2 and feed only the first branch.
        Dim temp As Double = (B1 - B2) * (A1 - H) / (A1 - A2)
        BL = B1 - 2 * temp
        AL = 2 * H2 * (A1 - H) / (A1 - A2)
        FHL = BL * (A1 - H) * AL / 2 + 2 / 3 * temp * (A1 - H) * AL
        FHo = H2 / 3 * (A1 * B1 + A2 * B2 + A1 * B2 / 2 + A2 * B1 / 2)

        If H > (A1 + A2) / 2 Then
            vd = H * B1 * H1 + FHo - FHL

        Else
            vd = H * B1 * H1 + FHtot + (B1 + B2) / 2 * rc
        End If

        Return vd
    End Function


    ''' <summary>
    ''' Integrates circular-segment areas over L in 10000 slices. The radius runs linearly from R1
    ''' to R2, and the first slice's area is also multiplied by Lz to add a straight section. With
    ''' L=0 only one slice is taken, giving area×Lz. Example: L=0, R1=1, H=1, Lz=2 gives π/2·2=π,
    ''' half of that cylinder.
    ''' </summary>
    Private Function CalcPartialFillVolumeVesselZyl(ByVal R1 As Double, ByVal Lz As Double, ByVal R2 As Double, ByVal L As Double, ByVal H As Double) As Double
        'Calculates partial VesselFill Volume for cylinder-flamepaths
        ' C'way of partialvolume calc 13.03.08
        '             1/ R1
        '             /|\
        '          /   |  \            
        '        /     |     \        <--hb
        '      /  D1+  |       \
        '    /         |         \
        '  +-----------+----------- \------- 0
        '
        '          \           /   
        '            \       /
        '             \  D1 /
        '      ---Lz---\  /
        '               \/
        '                 0
        '
        ' This one should be correct with this shape :-( .

        'Rev##: 28.3.2011
        ' Eff. Flammweg kann größer als L_zyl sein
        '-----------------------------------------------------------------------------------------

        Dim CalcVol As Double = 0
        Dim slicesCount As Integer = 10000
        Dim D2 As Double, Hx As Double, x As Double, Avx As Double, DValue As Double
        Dim dL As Double = L / slicesCount
        CalcVol = 0

        For i As Integer = 0 To slicesCount - 1
            x = i * dL ' x-Position of the slice
            'Calc D2 
            If L = 0 Then
                D2 = R1
            Else
                D2 = (R2 - R1) / L * x + R1
            End If
            'Calc hx (dist between concentration surface and parellel lines surface)
            'Point of Intersecting the concentration surface with the body
            If x <= (2 * R1 - H) * L / (R1 - R2) Then
                If L = 0 Then
                    Hx = H
                Else
                    Hx = (R2 - R1) / L * x + H
                End If
            Else
                Hx = 2 * D2
            End If
            'Calc phi und Ax
            DValue = (D2 - Hx) / D2
            If DValue < -1 Then DValue = -1
            If DValue > 1 Then DValue = 1

            Dim d As Double = 2 * Hx * D2 - Hx ^ 2
            If d < 0 Then d = 0
            Avx = D2 ^ 2 * (Math.Acos(DValue) - DValue / D2 * Math.Sqrt(d))

            If i = 0 Then CalcVol += Avx * Lz
            CalcVol += Avx * dL

            If L = 0 Then Exit For
        Next

        Return CalcVol
    End Function

End Class
