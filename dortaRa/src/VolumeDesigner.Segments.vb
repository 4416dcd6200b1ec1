' Turns the designer's input controls into volume segments and keeps the totals and effective
' flame-path figures shown on screen up to date. On the vessel, filter, cyclone and room tabs,
' CreateSpecialVolSeg rebuilds mVolumeSegments as a single preset segment. On the custom tab, the
' user edits cube or cylinder fields into the working segment VSeg. The fraction handler derives
' that segment's effective length, volume, area and diameter, and the add, subtract and delete
' buttons store it in mVolumeSegments by name, with cmbSegment listing the same names in the same
' order. AddAllSegments then sums the stored list into the overall fields and raises
' ValuesChanged.
Partial Class VolumeDesigner
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Builds the one preset segment for the selected tab, so mVolumeSegments ends up holding
    ''' exactly that segment. The meaning of P1..Pn depends on SegmentType, so the order of these
    ''' assignments must match whatever reads the segment.
    ''' </summary>
    Private Sub CreateSpecialVolSeg()
        ' On the custom tab the list belongs to the user's own segments and must not be
        ' overwritten here.
        If tabVolType.SelectedTab Is tabCustom Then Exit Sub 'Custom volume will be created in an extra (not added) Tab

        mVolumeSegments.Clear()
        Dim v As New VolumeSegment

        If tabVolType.SelectedTab Is tabVessel Then
            'Volume type "vessel" selected
            If rbVesselCube.Checked Then
                ' If neither venting radio button is checked, SegmentType keeps the default of a
                ' new VolumeSegment.
                If rbVesselTopVenting.Checked Then
                    v.SegmentType = enVolSegType.VesselCubeTopVenting
                ElseIf rbVesselSideVenting.Checked Then
                    v.SegmentType = enVolSegType.VesselCubeSideVenting
                End If
            ElseIf rbVesselZyl.Checked Then
                If rbVesselTopVenting.Checked Then
                    v.SegmentType = enVolSegType.VesselZylinderTopVenting
                ElseIf rbVesselSideVenting.Checked Then
                    v.SegmentType = enVolSegType.VesseZylinderSideVenting
                End If
            End If

            ' The flame path is decided by the label's current text, compared against the resource
            ' strings. If the text matches none of them, FlamePathDirection keeps its default.
            v.SymmetricVenting = chkSideVentingSymmetric.Checked

            'Flame Path
            If lblFlameDirectionVessel.Text = My.Resources.sFlamePathHorizontal Then
                v.FlamePathDirection = enFlamePathDirection.horizontal
            ElseIf lblFlameDirectionVessel.Text = My.Resources.sFlamePathVertical Then
                v.FlamePathDirection = enFlamePathDirection.vertical
            ElseIf lblFlameDirectionVessel.Text = My.Resources.sFlamePathTopDown Then
                v.FlamePathDirection = enFlamePathDirection.topdown
            ElseIf lblFlameDirectionVessel.Text = My.Resources.sFlamePathBottomUp Then
                v.FlamePathDirection = enFlamePathDirection.bottomup
            End If

            'Data transmission
            v.P1 = ptbVesselTopA.Value
            v.P2 = ptbVesselTopDiam.Value
            v.P3 = ptbVesselTopB.Value
            v.P4 = ptbVesselVentToTop.Value
            v.P5 = ptbVesselBodyHeight.Value
            v.P6 = ptbVesselVentHeight.Value
            v.P7 = ptbVesselHopperHeight.Value
            v.P8 = ptbVesselHopperB.Value
            v.P9 = ptbVesselHopperDiam.Value
            v.P10 = ptbVesselHopperA.Value
            v.P11 = ptbVesselTopFl.Value
            v.P12 = ptbVesselSideFl.Value

        ElseIf tabVolType.SelectedTab Is tabFilter Then
            'Volume type "filter" selected
            If rbFilterCube.Checked Then
                v.SegmentType = enVolSegType.FilterCube
            ElseIf rbFilterCylinder.Checked Then
                v.SegmentType = enVolSegType.FilterZylinder
            End If

            ' For filters, AddType records the bag shape: round bags set Add and square bags set
            ' Subtract.
            If rbFilterBagsRound.Checked Then
                v.AddType = enVolumeAddType.Add
            ElseIf rbFilterBagsSquare.Checked Then
                v.AddType = enVolumeAddType.Subtract
            End If
            v.SymmetricVenting = chkFilterSymmetricVenting.Checked

            'Flame Path
            If lblFlameDirectionFilter.Text = My.Resources.sFlamePathHorizontal Then
                v.FlamePathDirection = enFlamePathDirection.horizontal
            ElseIf lblFlameDirectionFilter.Text = My.Resources.sFlamePathVertical Then
                v.FlamePathDirection = enFlamePathDirection.vertical
            ElseIf lblFlameDirectionFilter.Text = My.Resources.sFlamePathTopDown Then
                v.FlamePathDirection = enFlamePathDirection.topdown
            ElseIf lblFlameDirectionFilter.Text = My.Resources.sFlamePathBottomUp Then
                v.FlamePathDirection = enFlamePathDirection.bottomup
            End If

            v.P1 = ptbFilterTopA.Value
            v.P2 = ptbFilterTopDiam.Value
            v.P3 = ptbFilterTopB.Value
            v.P4 = ptbFilterCleanHeight.Value
            v.P5 = ptbFilterVentToTop.Value
            v.P6 = ptbFilterBodyHeight.Value
            v.P7 = ptbFilterVentHeight.Value
            v.P8 = ptbFilterHopperHeight.Value
            v.P9 = ptbFilterHopperB.Value
            v.P10 = ptbFilterHopperDiam.Value
            v.P11 = ptbFilterHopperA.Value
            v.P12 = ptbFilterRadius.Value
            v.P13 = ptbFilterDistance.Value
            v.P14 = ptbFilterCount.Value
            v.P15 = ptbFilterLength.Value
            v.P16 = ptbFilterFl.Value
            v.P17 = nudFC1.Value
            v.P18 = nudFC2.Value
            v.P19 = ptbL1.Value
            v.P20 = ptbL2.Value
            v.P21 = ptbRH.Value

            ' The flag is set when the value from ptbFilterDistance does not exceed the one from
            ' ptbFilterRadius. For example, radius 0.1 with distance 0.1 gives True, and distance
            ' 0.15 gives False.
            If v.P13 <= v.P12 Then
                v.FilterDecreaseAllVolume = True
            Else
                v.FilterDecreaseAllVolume = False
            End If

        ElseIf tabVolType.SelectedTab Is tabCyclone Then
            'Volume type "cyclone" selected
            v.SegmentType = enVolSegType.Cyclone
            v.P1 = ptbCycloneAirOutDiameterTop.Value
            v.P2 = ptbCycloneAirOutTopHeight.Value
            v.P3 = ptbCycloneAirOutHeight.Value
            v.P4 = ptbCycloneAirOutDiameterBottom.Value
            v.P5 = ptbCycloneCylinderDiameter.Value
            v.P6 = ptbCycloneCylinderHeight.Value
            v.P7 = ptbCycloneConicHeight.Value
            v.P8 = ptbCycloneConicDiameter.Value
            v.P9 = ptbCycloneSettlingDiameterTop.Value
            v.P10 = ptbCycloneSettlingHeight.Value
            v.P11 = ptbCycloneSettlingDiameterBottom.Value
            v.P12 = ptbCycloneVentHeight.Value
            v.P13 = ptbCycloneVentToTop.Value
            ' These are separate Ifs, so if more than one radio button were checked the last
            ' matching one would win. If none is checked, the default is kept.
            If rbCycloneTopVenting.Checked Then v.CycloneVentingType = enCycloneVentingType.TopVenting
            If rbCycloneSideVenting.Checked Then v.CycloneVentingType = enCycloneVentingType.SideVenting
            If rbCycloneTubeVenting.Checked Then v.CycloneVentingType = enCycloneVentingType.TubeVenting

        ElseIf tabVolType.SelectedTab Is tabRoom Then
            'Volume type "room" selected
            v.SegmentType = enVolSegType.Room

            ' Builds a key in a fixed order (T, F, optional 2, S, optional 2), so each allowed
            ' combination maps to one string. For example, top plus front plus front-symmetric
            ' gives "TF2".
            Dim VentingDirection As String = ""
            If chkRoomVentTop.Checked Then VentingDirection = "T"
            If chkRoomVentFront.Checked Then VentingDirection += "F"
            If chkRoomVentFrontSym.Checked Then VentingDirection += "2"
            If chkRoomVentSide.Checked Then VentingDirection += "S"
            If chkRoomVentSideSym.Checked Then VentingDirection += "2"

            Select Case VentingDirection
                Case "T" : v.RoomVentingType = enRoomVentingType.RoomVentT
                Case "F" : v.RoomVentingType = enRoomVentingType.RoomVentF
                Case "F2" : v.RoomVentingType = enRoomVentingType.RoomVentF2
                Case "S" : v.RoomVentingType = enRoomVentingType.RoomVentS
                Case "S2" : v.RoomVentingType = enRoomVentingType.RoomVentS2
                Case "TF" : v.RoomVentingType = enRoomVentingType.RoomVentTF
                Case "TF2" : v.RoomVentingType = enRoomVentingType.RoomVentTF2
                Case "TS" : v.RoomVentingType = enRoomVentingType.RoomVentTS
                Case "TS2" : v.RoomVentingType = enRoomVentingType.RoomVentTS2
                Case "FS" : v.RoomVentingType = enRoomVentingType.RoomVentFS
                Case "F2S" : v.RoomVentingType = enRoomVentingType.RoomVentF2S
                Case "FS2" : v.RoomVentingType = enRoomVentingType.RoomVentFS2
                Case "F2S2" : v.RoomVentingType = enRoomVentingType.RoomVentF2S2
                Case "TFS" : v.RoomVentingType = enRoomVentingType.RoomVentTFS
                Case "TF2S" : v.RoomVentingType = enRoomVentingType.RoomVentTF2S
                Case "TFS2" : v.RoomVentingType = enRoomVentingType.RoomVentTFS2
                Case "TF2S2" : v.RoomVentingType = enRoomVentingType.RoomVentTF2S2
                ' Reached when nothing is ticked (empty key), or when a symmetric box is ticked
                ' without its base box (for example "2"). RoomVentingType then keeps its default
                ' and the segment is still added.
                Case Else : MsgBox("Unknown Venting Type for Room")
            End Select

            'Flame Path
            If lblFlamePathRoom.Text = My.Resources.sFlamePathRightLeft Then
                v.FlamePathDirection = enFlamePathDirection.rightleft
            ElseIf lblFlamePathRoom.Text = My.Resources.sFlamePathFrontBack Then
                v.FlamePathDirection = enFlamePathDirection.frontback
            ElseIf lblFlamePathRoom.Text = My.Resources.sFlamePathVertical Then
                v.FlamePathDirection = enFlamePathDirection.vertical
            End If

            v.P1 = ptbRoomFront.Value
            v.P2 = ptbRoomSide.Value
            v.P3 = ptbRoomHeight.Value
            v.P4 = ptbRoomRoof.Value
            v.P5 = ptbRoomTopFLx.Value
            v.P6 = ptbRoomFrontFLHor.Value
            v.P7 = ptbRoomFrontFLVer.Value
            v.P8 = ptbRoomSideFLVer.Value
            v.P9 = ptbRoomSideFLHor.Value
            v.P10 = ptbRoomTopFLy.Value

        End If

        ' Added even when no tab branch matched, in which case the segment carries only default
        ' values.
        mVolumeSegments.Add(v)
    End Sub

    ''' <summary>
    ''' Walks the list and replaces the current pick only when an entry has LDeff at least as large
    ''' and Leff strictly larger. Starting from (LDeff 2, Leff 5), the entry (3, 5) is skipped, (3,
    ''' 6) is taken and (1, 9) is skipped. An empty list makes fpv(0) throw.
    ''' </summary>
    Private Function GetMaxFlamePathVal(ByVal fpv As List(Of FlamePathVals)) As FlamePathVals
        Dim FPVMax As FlamePathVals = fpv(0)
        For Each f As FlamePathVals In fpv
            If f.LDeff >= FPVMax.LDeff Then
                If f.Leff > FPVMax.Leff Then
                    FPVMax = f
                End If
            End If
        Next
        Return FPVMax
    End Function

#Region "volume types"
    ''' <summary>
    ''' With an empty list the tab changes freely. Otherwise the user must confirm, and declining
    ''' cancels the tab change so the existing segments stay.
    ''' </summary>
    Private Sub tabVolType_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles tabVolType.Selecting
        'Changing the volume type will delete the current volume
        If mVolumeSegments.Count > 0 Then
            If MsgBox(My.Resources.sChangeVolSegType, vbQuestion + vbYesNo) = vbYes Then
                mVolumeSegments.Clear()
                ShowAll(Nothing)
            Else
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the preset segment before announcing the change, so listeners see the list that
    ''' matches the current tab. When AddAllSegments writes ptbVolume or ptbHzuD and that raises
    ''' ValueChanged, this runs again. On the custom tab CreateSpecialVolSeg returns at once, so the
    ''' user's segments survive.
    ''' </summary>
    Private Sub ptbVolume_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ptbCycloneAe.ValueChanged, ptbCycloneVentDuctLength.ValueChanged, _
    ptbHzuD.ValueChanged, ptbVolume.ValueChanged
        CreateSpecialVolSeg()
        RaiseEvent ValuesChanged()
    End Sub
#End Region

#Region "volume segments"
    ''' <summary>
    ''' Copies the active shape tab's geometry and the fraction FracNom/FracDen into VSeg, then
    ''' derives the effective values from them. Example: H 4, volume 8, fraction 1/2 gives H_eff 2,
    ''' V_eff 4, Ae_eff 2 and De_eff = sqrt(8/PI) ≈ 1.596.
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

        Dim H_eff As Double
        Dim V_eff As Double
        Dim Ae_eff As Double
        Dim De_eff As Double

        ' If any step fails, the remaining locals stay 0 and those zeros are shown.
        Try
            With VSeg
                H_eff = .H * .FracNom / .FracDen
                V_eff = .Volume * .FracNom / .FracDen
                Ae_eff = V_eff / H_eff
                De_eff = Math.Sqrt(4 * Ae_eff / Math.PI)
            End With
        Catch
            'Nothing
        End Try

        ptbSegLeff.Value = Math.Round(H_eff, 3)
        ptbSegVeff.Value = Math.Round(V_eff, 3)
        ptbSegAeff.Value = Math.Round(Ae_eff, 3)
        ptbSegDeff.Value = Math.Round(De_eff, 3)

        ' Refreshes the button states and the overall totals after the segment's effective values
        ' change.
        SegmentVolumeChanged(Me, Nothing)

    End Sub

#Region "cylinder segment"
    ''' <summary>
    ''' Loads the cylinder fields into VSeg and shows its volume, an equivalent diameter and its
    ''' surface. It then chains into FracChanged, so the effective values follow every geometry
    ''' edit.
    ''' </summary>
    Private Sub Cylinder_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ptbZylD0.ValueChanged, ptbZylD1.ValueChanged, ptbZylH.ValueChanged
        VSeg.SegmentType = enVolSegType.Zylinder
        VSeg.A0 = ptbZylD0.Value
        VSeg.A1 = ptbZylD1.Value
        VSeg.H = ptbZylH.Value

        'calc all values of cylinder
        Dim Volume As Double = VSeg.Volume
        Try
            ptbSegmentVol.Value = Math.Round(Volume, 3)
            ' The diameter is the square root of the constant times the mean cross-section
            ' Volume/H. The cube handler uses the same formula.
            ptbSegmentAeDiam.Value = Math.Round((1.2732395447351628 * Volume / VSeg.H) ^ 0.5, 3)
            With VSeg
                ' Unlike the other two outputs, the surface is shown unrounded.
                ptbSegmentSurface.Value = .Surface
            End With
        Catch
            'Nothing
        End Try

        FracChanged(Me, Nothing)
    End Sub
#End Region

#Region "cube segment"
    ''' <summary>
    ''' Same flow as the cylinder handler, with the two base edges A and B as separate inputs.
    ''' </summary>
    Private Sub Cube_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ptbCubeB0.ValueChanged, ptbCubeA0.ValueChanged, ptbCubeH.ValueChanged, ptbCubeA1.ValueChanged, ptbCubeB1.ValueChanged
        VSeg.SegmentType = enVolSegType.Cube
        VSeg.A0 = ptbCubeA0.Value
        VSeg.A1 = ptbCubeA1.Value
        VSeg.B0 = ptbCubeB0.Value
        VSeg.B1 = ptbCubeB1.Value
        VSeg.H = ptbCubeH.Value

        'calc all values of cube
        Dim Volume As Double = VSeg.Volume
        Try
            ptbSegmentVol.Value = Math.Round(Volume, 3)
            ptbSegmentAeDiam.Value = Math.Round((1.2732395447351628 * Volume / VSeg.H) ^ 0.5, 3)
            With VSeg
                ptbSegmentSurface.Value = .Surface
            End With
        Catch
            'Nothing
        End Try

        FracChanged(Me, Nothing)
    End Sub
#End Region

    ''' <summary>
    ''' Switching shape tabs zeroes the geometry fields of both shapes, so no values carry over from
    ''' the other shape. If these assignments raise the fields' ValueChanged handlers, VSeg is
    ''' rewritten with zeros as well.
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
    ''' Add and Subtract are enabled only when the segment has a positive volume and a non-empty
    ''' name. The name is copied into VSeg because the click handler matches stored segments by
    ''' name.
    ''' </summary>
    Private Sub SegmentVolumeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ptbSegmentVol.ValueChanged, cmbSegment.TextChanged
        picAddType.Image = Nothing
        If ptbSegmentVol.Value > 0 And cmbSegment.Text <> "" Then
            'Add and substact segments always possible if Vol and name set
            'But check if segment overlap with others special volumentyp in FV
            btnAddSegment.Enabled = True
            btnSubSegment.Enabled = True
        Else
            btnAddSegment.Enabled = False
            btnSubSegment.Enabled = False
        End If
        VSeg.Name = cmbSegment.Text
        ' Totals cover only stored segments, so VSeg counts only after it has been added.
        AddAllSegments()
    End Sub

    ''' <summary>
    ''' One handler serves Add, Subtract and Delete, telling them apart by the sender.
    ''' </summary>
    Private Sub btnAddSegment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubSegment.Click, btnAddSegment.Click, btnDelSegment.Click
        'If a special volume is set, segments should not be induced
        'Delete all segments and create the premade
        For Each segment As VolumeSegment In mVolumeSegments
            ' A preset (non-cube, non-cylinder) segment means the list came from
            ' CreateSpecialVolSeg, so the whole list is discarded before custom segments are mixed
            ' in. Exit For stops the enumeration right after Clear.
            If segment.SegmentType <> enVolSegType.Cube And segment.SegmentType <> enVolSegType.Zylinder Then
                mVolumeSegments.Clear()
                Exit For
            End If
        Next

        Dim segRef As Integer
        Dim blnIsUpdatedSegment As Boolean = False
        If sender Is btnAddSegment Then
            VSeg.AddType = enVolumeAddType.Add
            picAddType.Image = My.Resources.imgAddTypePlus
        ElseIf sender Is btnSubSegment Then
            VSeg.AddType = enVolumeAddType.Subtract
            picAddType.Image = My.Resources.imgAddTypeMinus
        End If

        VSeg.Name = cmbSegment.Text
        ' Delete removes only the first stored segment whose name matches. Exiting right after
        ' Remove keeps the For Each from continuing over a list that has just changed.
        If sender Is btnDelSegment Then
            'Delete calculated segment
            For Each segment As VolumeSegment In mVolumeSegments
                If segment.Name = cmbSegment.Text Then
                    mVolumeSegments.Remove(segment)
                    Exit For
                End If
            Next
            cmbSegment.Items.Remove(cmbSegment.Text)

        Else
            'Add calculated segment
            For intCount As Integer = 0 To mVolumeSegments.Count - 1
                If mVolumeSegments(intCount).Name = VSeg.Name Then
                    blnIsUpdatedSegment = True
                    mVolumeSegments(intCount) = VSeg
                    segRef = intCount
                    Exit For
                End If
            Next
            If Not blnIsUpdatedSegment Then
                mVolumeSegments.Add(VSeg)
                cmbSegment.Items.Add(VSeg.Name)
            End If
        End If
        ptbSegmentCount.Value = mVolumeSegments.Count

        ' Stored segments are left alone from here on; further field edits build a new working
        ' segment.
        VSeg = New VolumeSegment    'Delete SegVol

        If Not blnIsUpdatedSegment Then
            ' Relies on the combo items sharing the list's order. After a delete this selects the
            ' last remaining item, or -1 when the list is empty.
            cmbSegment.SelectedIndex = mVolumeSegments.Count - 1    'Set Combo Position to last Item
        Else
            cmbSegment.SelectedIndex = segRef
        End If

        ' With nothing left, the name is blanked so Add and Subtract stay disabled until a new
        ' name is typed.
        If mVolumeSegments.Count = 0 Then
            cmbSegment.Text = ""
        End If

        AddAllSegments()
        ShowAll(Nothing)
    End Sub
    ''' <summary>
    ''' Loads the segment whose name matches the selection back into the input fields and shows its
    ''' add/subtract icon.
    ''' </summary>
    Private Sub cmbSegment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSegment.SelectedIndexChanged
        For Each segment As VolumeSegment In mVolumeSegments
            If cmbSegment.Text = segment.Name Then
                'cube taken from list
                If segment.SegmentType = enVolSegType.Cube Then
                    ' The tab is switched before the fields are filled, so a zeroing tab-change
                    ' handler cannot wipe the values being loaded.
                    tabSegment.SelectedTab = tabCube
                    ptbCubeA0.Value = segment.A0
                    ptbCubeA1.Value = segment.A1
                    ptbCubeB0.Value = segment.B0
                    ptbCubeB1.Value = segment.B1
                    ptbCubeH.Value = segment.H
                    ' The fraction is set before the shape handler runs, because that handler ends
                    ' in FracChanged, which reads both fraction fields.
                    ptbFracDen.Value = segment.FracDen
                    ptbFracNom.Value = segment.FracNom
                    Cube_ValueChanged(sender, Nothing)
                End If

                'zylinder taken from list
                If segment.SegmentType = enVolSegType.Zylinder Then
                    tabSegment.SelectedTab = tabZylinder
                    ptbZylD0.Value = segment.A0
                    ptbZylD1.Value = segment.A1
                    ptbZylH.Value = segment.H
                    ptbFracDen.Value = segment.FracDen
                    ptbFracNom.Value = segment.FracNom
                    Cylinder_ValueChanged(Nothing, Nothing)
                End If

                If segment.AddType = enVolumeAddType.Add Then
                    picAddType.Image = My.Resources.imgAddTypePlus
                End If
                If segment.AddType = enVolumeAddType.Subtract Then
                    picAddType.Image = My.Resources.imgAddTypeMinus
                End If
                ' Set after the recompute chain, which passes through SegmentVolumeChanged and
                ' would otherwise re-enable Add and Subtract. Once a stored segment is selected,
                ' only Delete is offered until its values are edited.
                btnDelSegment.Enabled = True
                btnAddSegment.Enabled = False
                btnSubSegment.Enabled = False
            End If
        Next
    End Sub
    ''' <summary>
    ''' Sums all stored segments into the overall fields. Subtracted segments only reduce the total
    ''' volume and do not count toward the effective length or volume. Example: an added segment (V
    ''' 10, H 5, fraction 1/1) and a subtracted one (V 2) give volume 8, Leff 5, Veff 10, Aeff 2,
    ''' Deff ≈ 1.60 and HzuD 3.1.
    ''' </summary>
    Private Sub AddAllSegments()
        Dim dblVolume As Double
        Dim dblLeff As Double
        Dim dblVeff As Double
        Dim dblAeff As Double
        Dim dblDeff As Double
        Try
            For Each segment As VolumeSegment In mVolumeSegments
                If segment.AddType = enVolumeAddType.Add Then
                    dblVolume += segment.Volume
                    dblLeff += segment.H * segment.FracNom / segment.FracDen
                    dblVeff += segment.Volume * segment.FracNom / segment.FracDen
                ElseIf segment.AddType = enVolumeAddType.Subtract Then
                    dblVolume -= segment.Volume
                End If
            Next
            ptbVolume.Value = Math.Round(dblVolume, 2)

            ' Kept as a separate Try so that a failure in the effective values still leaves the
            ' total volume written and ValuesChanged raised.
            Try
                dblAeff = dblVeff / dblLeff
                dblDeff = (4 * dblAeff / Math.PI) ^ 0.5
                ptbLeff.Value = Math.Round(dblLeff, 2)
                ptbVeff.Value = Math.Round(dblVeff, 2)
                ptbAeff.Value = Math.Round(dblAeff, 2)
                ptbDeff.Value = Math.Round(dblDeff, 2)
                ptbL.Value = Math.Round(dblLeff, 3)
                ptbDe.Value = Math.Round(dblDeff, 3)
                ' The length-to-diameter ratio is rounded to one decimal and never shown below 1.
                ptbHzuD.Value = Math.Max(1, Math.Round(dblLeff / dblDeff, 1))
            Catch
                'nothing
            End Try

            RaiseEvent ValuesChanged()
        Catch
            'nothing
        End Try
    End Sub


#End Region

End Class
