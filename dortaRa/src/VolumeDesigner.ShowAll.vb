' Loads a list of volume segments into the designer's tabs, after first resetting every input box,
' result box, label and the warning grid to its empty state. Cube and cylinder segments are
' collected by name into the segment combo on the custom tab. A cyclone, filter, vessel or room
' segment instead fills its own tab from the segment's numbered P-values and then runs that tab's
' change handler. Each of those branches leaves the method at once, so only the first such segment
' is shown. The combo selection and the segment count are set only when the loop runs to its end.
Partial Public Class VolumeDesigner
    Inherits System.Windows.Forms.UserControl

#Region "Properties"

#End Region

#Region "Methoden"


    ''' <summary>
    ''' Zeigt die Liste mit allen Volumen-Segmenten
    ''' </summary>
    Private Sub ShowAll(Optional vb As List(Of VolumeSegment) = Nothing)

        Dim _clear = False

        ' Called without an argument, the method works on the designer's own mVolumeSegments list
        ' by reference, not on a copy.
        If vb Is Nothing Then
            vb = mVolumeSegments
        End If

        ' An empty list makes the call a pure reset: every field below ends at its reset value,
        ' the loop body never runs, and the segment count shows 0.
        If vb.Count = 0 Then _clear = True


        'Warnings
        gbWarnings.Visible = False
        ' Warnings from an earlier display are dropped and their group hidden before anything new
        ' is loaded, so no warning belongs to a segment that is no longer shown.
        dgWarnings.Rows.Clear()

        '1: Segments löschen
        cmbSegment.Items.Clear()
        cmbSegment.Text = ""

        ' Every box is reset before loading so that no value from a previously shown segment
        ' survives into a tab the new list does not fill. A filter load, for example, leaves the
        ' vessel, cyclone and room tabs at these values.
        ptbDe.Value = 0.0
        ptbVolume.Value = 0.0
        ptbAeff.Value = 0.0

        ptbCubeA0.Value = 0.0
        ptbCubeA1.Value = 0.0
        ptbCubeB0.Value = 0.0
        ptbCubeB1.Value = 0.0
        ptbCubeH.Value = 0.0

        ptbZylD0.Value = 0.0
        ptbZylD1.Value = 0.0
        ptbZylH.Value = 0.0

        ptbDe.Value = 0.0
        ptbDeff.Value = 0.0
        ptbFracDen.Value = 1.0
        ptbFracNom.Value = 1.0
        ptbHzuD.Value = 0.0
        ptbL.Value = 0.0
        ptbLeff.Value = 0.0

        ptbSegAeff.Value = 0.0
        ptbSegDeff.Value = 0.0
        ptbSegLeff.Value = 0.0

        ptbSegmentAeDiam.Value = 0.0
        ptbSegmentCount.Value = 0.0
        ptbSegmentSurface.Value = 0.0
        ptbSegmentVol.Value = 0.0
        ptbSegVeff.Value = 0.0
        ptbVeff.Value = 0.0

        'Vessel
        ptbVesselTopA.Value = 0.0
        ptbVesselTopDiam.Value = 0.0
        ptbVesselTopB.Value = 0.0
        ptbVesselVentToTop.Value = 0.0
        ptbVesselBodyHeight.Value = 0.0
        ptbVesselVentHeight.Value = 0.0
        ptbVesselHopperHeight.Value = 0.0
        ptbVesselHopperA.Value = 0.0
        ptbVesselHopperB.Value = 0.0
        ptbVesselHopperDiam.Value = 0.0

        ptbVesselSideFl.Value = 0.0
        ptbVesselTopFl.Value = 0.0

        ptbVesselAeff.Value = 0.0
        ptbVesselV.Value = 0.0
        ptbVesselHzuD.Value = 0.0
        ptbVesselVeff.Value = 0.0
        ptbVesselL.Value = 0.0
        ptbVesselD.Value = 0.0
        lblFlameDirectionVessel.Text = "-"


        'Filter
        ptbFilterTopA.Value = 0.0
        ptbFilterTopB.Value = 0.0
        ptbFilterTopDiam.Value = 0.0

        ptbFilterBodyHeight.Value = 0.0
        ptbFilterCleanHeight.Value = 0.0

        ptbFilterHopperA.Value = 0.0
        ptbFilterHopperB.Value = 0.0
        ptbFilterHopperDiam.Value = 0.0

        ptbFilterHopperHeight.Value = 0.0
        ptbFilterVentHeight.Value = 0.0
        ptbFilterVentToTop.Value = 0.0

        ptbFilterRadius.Value = 0.0
        ptbFilterLength.Value = 0.0
        ptbFilterCount.Value = 0.0
        ptbFilterDistance.Value = 0.0
        ptbFilterFl.Value = 0.0
        ptbVesselSideFl.Value = 0.0

        ' NumericUpDown throws ArgumentOutOfRangeException for a Value outside its Minimum and
        ' Maximum. Both this 0 and the P17/P18 values loaded later must therefore lie within the
        ' controls' range.
        nudFC1.Value = 0
        nudFC2.Value = 0
        ptbL1.Value = 0.0
        ptbL2.Value = 0.0
        ptbRH.Value = 0.0

        ptbFilterV.Value = 0.0
        ptbFilterHzuD.Value = 0.0
        ptbFilterVeff.Value = 0.0
        ptbFilterLeff.Value = 0.0
        ptbFilterDeff.Value = 0.0
        ptbDirtyAirVolume.Value = 0.0
        ptbCleanAirVolume.Value = 0.0
        ptbFilterVolume.Value = 0.0
        ptbEnvelopVolume.Value = 0.0

        lblFlameDirectionFilter.Text = "-"
        lblFullEnvelop.Text = ""


        'Cyclone
        ptbCycloneCylinderDiameter.Value = 0.0
        ptbCycloneCylinderHeight.Value = 0.0
        ptbCycloneConicDiameter.Value = 0.0
        ptbCycloneConicHeight.Value = 0.0
        ptbCycloneSettlingDiameterTop.Value = 0.0
        ptbCycloneSettlingDiameterBottom.Value = 0.0
        ptbCycloneSettlingHeight.Value = 0.0
        ptbCycloneAirOutHeight.Value = 0.0
        ptbCycloneAirOutTopHeight.Value = 0.0
        ptbCycloneAirOutDiameterTop.Value = 0.0
        ptbCycloneAirOutDiameterBottom.Value = 0.0
        ptbCycloneVentToTop.Value = 0.0
        ptbCycloneVentHeight.Value = 0.0
        ptbCycloneVentDuctLength.Value = 0.0
        ptbCycloneAe.Value = 0.0
        ptbCycloneV.Value = 0.0
        ptbCycloneHzuD.Value = 0.0
        ptbCycloneL.Value = 0.0
        ptbCycloneD.Value = 0.0

        'Room
        ptbRoomFront.Value = 0.0
        ptbRoomSide.Value = 0.0
        ptbRoomHeight.Value = 0.0
        ptbRoomRoof.Value = 0.0
        ptbRoomTopFLx.Value = 0.0
        ptbRoomTopFLy.Value = 0.0

        ptbRoomFrontFLHor.Value = 0.0
        ptbRoomFrontFLVer.Value = 0.0

        ptbRoomSideFLVer.Value = 0.0
        ptbRoomSideFLHor.Value = 0.0

        ptbRoomAs.Value = 0.0
        ptbRoomV.Value = 0.0
        ptbRoomHzuD.Value = 0.0
        ptbRoomVeff.Value = 0.0
        ptbRoomLeff.Value = 0.0
        ptbRoomDeff.Value = 0.0
        ptbRoomAeff.Value = 0.0

        lblFlamePathRoom.Text = "-"

        If _clear Then vb.Clear()


        ' Segments are handled in list order. Cube and cylinder entries continue the loop, but
        ' every other branch ends the whole method. For example, with Cube "A" followed by a
        ' filter, the combo holds only "A". The filter tab is then loaded, the method exits, and
        ' the combo index and the count are never set.
        For Each VolSeg As VolumeSegment In vb

            ' The custom tab is selected again on every cube or cylinder pass, and each name is
            ' appended to cmbSegment. Example: for Cube "A" and Zylinder "B", the combo ends with
            ' A and B, index 0 is selected, and the count shows 2.
            If VolSeg.SegmentType = enVolSegType.Cube Or VolSeg.SegmentType = enVolSegType.Zylinder Then
                tabVolType.SelectedTab = tabCustom
                cmbSegment.Items.Add(VolSeg.Name)

            ElseIf VolSeg.SegmentType = enVolSegType.Cyclone Then

                tabVolType.SelectedTab = tabCyclone

                ' Cyclone inputs are read positionally from P1 to P13. The meaning of each slot is
                ' fixed only by this mapping, so it must stay in step with wherever a cyclone
                ' segment's P-values are written.
                ptbCycloneAirOutDiameterTop.Value = VolSeg.P1
                ptbCycloneAirOutTopHeight.Value = VolSeg.P2

                ptbCycloneAirOutHeight.Value = VolSeg.P3
                ptbCycloneAirOutDiameterBottom.Value = VolSeg.P4

                ptbCycloneCylinderDiameter.Value = VolSeg.P5
                ptbCycloneCylinderHeight.Value = VolSeg.P6

                ptbCycloneConicHeight.Value = VolSeg.P7
                ptbCycloneConicDiameter.Value = VolSeg.P8

                ptbCycloneSettlingDiameterTop.Value = VolSeg.P9
                ptbCycloneSettlingHeight.Value = VolSeg.P10
                ptbCycloneSettlingDiameterBottom.Value = VolSeg.P11

                ptbCycloneVentHeight.Value = VolSeg.P12
                ptbCycloneVentToTop.Value = VolSeg.P13

                ' A venting type matching none of the three cases leaves all three radio buttons
                ' as they were before this call.
                If VolSeg.CycloneVentingType = enCycloneVentingType.TubeVenting Then
                    rbCycloneTubeVenting.Checked = True
                ElseIf VolSeg.CycloneVentingType = enCycloneVentingType.SideVenting Then
                    rbCycloneSideVenting.Checked = True
                ElseIf VolSeg.CycloneVentingType = enCycloneVentingType.TopVenting Then
                    rbCycloneTopVenting.Checked = True
                End If

                ' The handler runs once, after every cyclone input is in place. Setting Checked
                ' above can already raise CheckedChanged while some boxes still hold their reset
                ' zeros. Exit Sub then skips any later segments as well as the combo and count
                ' updates at the end.
                CycloneChanged(Me, Nothing)
                Exit Sub

            ElseIf VolSeg.SegmentType = enVolSegType.FilterCube _
                                Or VolSeg.SegmentType = enVolSegType.FilterZylinder Then

                tabVolType.SelectedTab = tabFilter
                ' Filter shape comes from the segment type itself. Each of the two filter types
                ' checks exactly one of the two shape buttons.
                If VolSeg.SegmentType = enVolSegType.FilterCube Then rbFilterCube.Checked = True
                If VolSeg.SegmentType = enVolSegType.FilterZylinder Then rbFilterCylinder.Checked = True

                ' For filters, AddType is reused to pick the bag shape: Add checks round bags and
                ' Subtract checks square bags. Any other value leaves both buttons unchanged.
                If VolSeg.AddType = enVolumeAddType.Add Then rbFilterBagsRound.Checked = True
                If VolSeg.AddType = enVolumeAddType.Subtract Then rbFilterBagsSquare.Checked = True

                chkFilterSymmetricVenting.Checked = VolSeg.SymmetricVenting

                'True Filter Body
                ptbFilterTopA.Value = VolSeg.P1
                ' Filter slots run from P1 to P21. Slot numbers have no shared meaning across
                ' types: here P4 is the clean height, while for a vessel P4 is the vent-to-top
                ' distance.
                ptbFilterTopDiam.Value = VolSeg.P2
                ptbFilterTopB.Value = VolSeg.P3
                ptbFilterCleanHeight.Value = VolSeg.P4
                ptbFilterVentToTop.Value = VolSeg.P5
                ptbFilterBodyHeight.Value = VolSeg.P6
                ptbFilterVentHeight.Value = VolSeg.P7
                ptbFilterHopperHeight.Value = VolSeg.P8
                ptbFilterHopperB.Value = VolSeg.P9
                ptbFilterHopperDiam.Value = VolSeg.P10
                ptbFilterHopperA.Value = VolSeg.P11
                ptbFilterRadius.Value = VolSeg.P12
                ptbFilterDistance.Value = VolSeg.P13
                ptbFilterCount.Value = VolSeg.P14
                ptbFilterLength.Value = VolSeg.P15
                ptbFilterFl.Value = VolSeg.P16
                ' P17 and P18 are converted to Decimal for the NumericUpDown. Besides the range
                ' rule, any fractional part stays in Value and is not rounded to whole filters.
                nudFC1.Value = VolSeg.P17
                nudFC2.Value = VolSeg.P18
                ptbL1.Value = VolSeg.P19
                ptbL2.Value = VolSeg.P20
                ptbRH.Value = VolSeg.P21

                ' The filter handler is passed Nothing for both sender and event arguments, after
                ' all 21 inputs are loaded. The method then ends.
                FilterChanged(Nothing, Nothing)
                Exit Sub


            ElseIf VolSeg.SegmentType = enVolSegType.VesselCubeSideVenting _
                Or VolSeg.SegmentType = enVolSegType.VesselCubeTopVenting _
                Or VolSeg.SegmentType = enVolSegType.VesselZylinderTopVenting _
                Or VolSeg.SegmentType = enVolSegType.VesseZylinderSideVenting Then

                ' The four vessel types map onto two independent radio groups, shape and venting
                ' side. For example, VesselZylinderTopVenting checks rbVesselZyl and
                ' rbVesselTopVenting, while VesselCubeSideVenting checks rbVesselCube and
                ' rbVesselSideVenting.
                tabVolType.SelectedTab = tabVessel


                If VolSeg.SegmentType = enVolSegType.VesselCubeSideVenting Then
                    rbVesselCube.Checked = True
                    rbVesselSideVenting.Checked = True
                End If

                If VolSeg.SegmentType = enVolSegType.VesselCubeTopVenting Then
                    rbVesselCube.Checked = True
                    rbVesselTopVenting.Checked = True
                End If

                If VolSeg.SegmentType = enVolSegType.VesselZylinderTopVenting Then
                    rbVesselZyl.Checked = True
                    rbVesselTopVenting.Checked = True
                End If

                If VolSeg.SegmentType = enVolSegType.VesseZylinderSideVenting Then
                    rbVesselZyl.Checked = True
                    rbVesselSideVenting.Checked = True
                End If

                ' The vessel's symmetric flag goes to chkSideVentingSymmetric, which is a separate
                ' checkbox from the filter's chkFilterSymmetricVenting.
                chkSideVentingSymmetric.Checked = VolSeg.SymmetricVenting

                ' Vessel slots run from P1 to P12. P11 and P12 feed the top and side FL boxes,
                ' which were reset to zero above and are written here.
                ptbVesselTopA.Value = VolSeg.P1
                ptbVesselTopDiam.Value = VolSeg.P2
                ptbVesselTopB.Value = VolSeg.P3
                ptbVesselVentToTop.Value = VolSeg.P4
                ptbVesselBodyHeight.Value = VolSeg.P5
                ptbVesselVentHeight.Value = VolSeg.P6
                ptbVesselHopperHeight.Value = VolSeg.P7
                ptbVesselHopperB.Value = VolSeg.P8
                ptbVesselHopperDiam.Value = VolSeg.P9
                ptbVesselHopperA.Value = VolSeg.P10
                ptbVesselTopFl.Value = VolSeg.P11
                ptbVesselSideFl.Value = VolSeg.P12

                ' The vessel handler runs only after the shape, venting and all twelve inputs are
                ' set. The method then ends, so later segments are not shown.
                VesselChanged(Me, Nothing)
                Exit Sub

            ElseIf VolSeg.SegmentType = enVolSegType.Room Then

                ' Each room venting type is a code for five checkboxes. T sets top, F sets front
                ' and S sets side, and a 2 after F or S also sets that side's symmetric box.
                ' Example: RoomVentTF2S gives top, front, front-symmetric and side checked, with
                ' side-symmetric cleared. An unlisted value leaves all five boxes as they were.
                Select Case VolSeg.RoomVentingType
                    Case enRoomVentingType.RoomVentF
                        chkRoomVentTop.Checked = False
                        chkRoomVentFront.Checked = True
                        chkRoomVentFrontSym.Checked = False
                        chkRoomVentSide.Checked = False
                        chkRoomVentSideSym.Checked = False
                    Case enRoomVentingType.RoomVentF2
                        chkRoomVentTop.Checked = False
                        chkRoomVentFront.Checked = True
                        chkRoomVentFrontSym.Checked = True
                        chkRoomVentSide.Checked = False
                        chkRoomVentSideSym.Checked = False
                    Case enRoomVentingType.RoomVentF2S
                        chkRoomVentTop.Checked = False
                        chkRoomVentFront.Checked = True
                        chkRoomVentFrontSym.Checked = True
                        chkRoomVentSide.Checked = True
                        chkRoomVentSideSym.Checked = False
                    Case enRoomVentingType.RoomVentF2S2
                        chkRoomVentTop.Checked = False
                        chkRoomVentFront.Checked = True
                        chkRoomVentFrontSym.Checked = True
                        chkRoomVentSide.Checked = True
                        chkRoomVentSideSym.Checked = True
                    Case enRoomVentingType.RoomVentFS
                        chkRoomVentTop.Checked = False
                        chkRoomVentFront.Checked = True
                        chkRoomVentFrontSym.Checked = False
                        chkRoomVentSide.Checked = True
                        chkRoomVentSideSym.Checked = False
                    Case enRoomVentingType.RoomVentFS2
                        chkRoomVentTop.Checked = False
                        chkRoomVentFront.Checked = True
                        chkRoomVentFrontSym.Checked = False
                        chkRoomVentSide.Checked = True
                        chkRoomVentSideSym.Checked = True
                    Case enRoomVentingType.RoomVentS
                        chkRoomVentTop.Checked = False
                        chkRoomVentFront.Checked = False
                        chkRoomVentFrontSym.Checked = False
                        chkRoomVentSide.Checked = True
                        chkRoomVentSideSym.Checked = False
                    Case enRoomVentingType.RoomVentS2
                        chkRoomVentTop.Checked = False
                        chkRoomVentFront.Checked = False
                        chkRoomVentFrontSym.Checked = False
                        chkRoomVentSide.Checked = True
                        chkRoomVentSideSym.Checked = True
                    Case enRoomVentingType.RoomVentT
                        chkRoomVentTop.Checked = True
                        chkRoomVentFront.Checked = False
                        chkRoomVentFrontSym.Checked = False
                        chkRoomVentSide.Checked = False
                        chkRoomVentSideSym.Checked = False
                    Case enRoomVentingType.RoomVentTF
                        chkRoomVentTop.Checked = True
                        chkRoomVentFront.Checked = True
                        chkRoomVentFrontSym.Checked = False
                        chkRoomVentSide.Checked = False
                        chkRoomVentSideSym.Checked = False
                    Case enRoomVentingType.RoomVentTF2
                        chkRoomVentTop.Checked = True
                        chkRoomVentFront.Checked = True
                        chkRoomVentFrontSym.Checked = True
                        chkRoomVentSide.Checked = False
                        chkRoomVentSideSym.Checked = False
                    Case enRoomVentingType.RoomVentTF2S
                        chkRoomVentTop.Checked = True
                        chkRoomVentFront.Checked = True
                        chkRoomVentFrontSym.Checked = True
                        chkRoomVentSide.Checked = True
                        chkRoomVentSideSym.Checked = False
                    Case enRoomVentingType.RoomVentTF2S2
                        chkRoomVentTop.Checked = True
                        chkRoomVentFront.Checked = True
                        chkRoomVentFrontSym.Checked = True
                        chkRoomVentSide.Checked = True
                        chkRoomVentSideSym.Checked = True
                    Case enRoomVentingType.RoomVentTFS
                        chkRoomVentTop.Checked = True
                        chkRoomVentFront.Checked = True
                        chkRoomVentFrontSym.Checked = False
                        chkRoomVentSide.Checked = True
                        chkRoomVentSideSym.Checked = False
                    Case enRoomVentingType.RoomVentTFS2
                        chkRoomVentTop.Checked = True
                        chkRoomVentFront.Checked = True
                        chkRoomVentFrontSym.Checked = False
                        chkRoomVentSide.Checked = True
                        chkRoomVentSideSym.Checked = True
                    Case enRoomVentingType.RoomVentTS
                        chkRoomVentTop.Checked = True
                        chkRoomVentFront.Checked = False
                        chkRoomVentFrontSym.Checked = False
                        chkRoomVentSide.Checked = True
                        chkRoomVentSideSym.Checked = False
                    Case enRoomVentingType.RoomVentTS2
                        chkRoomVentTop.Checked = True
                        chkRoomVentFront.Checked = False
                        chkRoomVentFrontSym.Checked = False
                        chkRoomVentSide.Checked = True
                        chkRoomVentSideSym.Checked = True
                End Select

                ' Room slots run from P1 to P10. The top FL pair is split across the list: x comes
                ' from P5 and y from P10, with the front and side FL values in between.
                ptbRoomFront.Value = VolSeg.P1
                ptbRoomSide.Value = VolSeg.P2
                ptbRoomHeight.Value = VolSeg.P3
                ptbRoomRoof.Value = VolSeg.P4

                ptbRoomTopFLx.Value = VolSeg.P5
                ptbRoomFrontFLHor.Value = VolSeg.P6
                ptbRoomFrontFLVer.Value = VolSeg.P7

                ptbRoomSideFLVer.Value = VolSeg.P8
                ptbRoomSideFLHor.Value = VolSeg.P9
                ptbRoomTopFLy.Value = VolSeg.P10

                ' The room handler runs once the venting checkboxes and all ten dimensions are in
                ' place. The method then ends like the other single-segment branches.
                RoomParamsChanged(Me, Nothing)
                Exit Sub

            Else
                ' Any other segment type also ends the method. The remaining segments are skipped,
                ' and the combo and count keep their reset values.
                Exit Sub
            End If
        Next

        ' This point is reached only when every segment was a cube or cylinder, or the list was
        ' empty. Setting SelectedIndex to 0 raises the combo's SelectedIndexChanged event.
        If vb.Count > 0 Then
            cmbSegment.SelectedIndex = 0
        End If

        ' The count includes every cube and cylinder in the list. It stays 0 whenever a
        ' single-segment type was loaded, because those branches exit first.
        ptbSegmentCount.Value = vb.Count

    End Sub


#End Region

End Class
