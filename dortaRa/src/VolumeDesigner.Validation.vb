' Validates the single volume segment being designed before focus may leave the control. It reads
' the segment's P-values into local variables, then runs shape-specific geometric checks for
' filter cube or cylinder, cyclone, vessel or room. Problems are queued through AddWarning, and
' some checks instead ask a Yes/No question that may rewrite input controls or set e.Cancel. Each
' shape branch then saves its picture as a temp JPEG. Finally the warnings grid is rebuilt from
' the shared Warnings collection, which this method reads but never clears.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class VolumeDesigner
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Setting e.Cancel to True in a Validating handler keeps focus in the control and suppresses
    ''' the Validated event. CreateSpecialVolSeg runs first, so the checks below read the segment
    ''' list as it stands after that call.
    ''' </summary>
    Private Sub VolumeDesigner_Validating(sender As Object, e As CancelEventArgs) Handles Me.Validating
        CreateSpecialVolSeg()
        ' Shape checks run only when exactly one segment exists. With zero or several segments,
        ' only the warnings grid at the end is rebuilt.
        If Me.mVolumeSegments.Count = 1 Then
            Dim volseg As New VolumeSegment
            ' The instance created on the line above is replaced at once, so every check works on
            ' the first list entry.
            volseg = mVolumeSegments(0)
            'Filter
            If volseg.SegmentType = enVolSegType.FilterCube Or volseg.SegmentType = enVolSegType.FilterZylinder Then
                ' Decimal locals named after the filter inputs; the With block fills them from P1
                ' to P16 and P19 to P21, and P17 and P18 are not read.
                Dim A1, F1, FHeight, SFL, VDenv, NH, FBl, Fd, FH, FAL, ZBT, NF1 As Decimal
                Dim NA1, NA2 As Integer
                Dim NG As String
                Dim NV As String
                Dim e2 As Exception
                Dim FiHA1, FiHA2, FiHF1, FiAA, FiAF, FiFLL, FiAL As Decimal
                With volseg
                    A1 = volseg.P1
                    FH = volseg.P2
                    SFL = volseg.P3
                    VDenv = volseg.P4
                    FHeight = volseg.P5
                    FAL = volseg.P6
                    ZBT = volseg.P7
                    NH = volseg.P8
                    FiHA1 = volseg.P9
                    FiHA2 = volseg.P10
                    FiHF1 = volseg.P11
                    F1 = volseg.P12
                    Fd = volseg.P13
                    NF1 = volseg.P14
                    FBl = volseg.P15
                    FiFLL = volseg.P16
                    FiAA = volseg.P19
                    FiAF = volseg.P20
                    FiAL = volseg.P21
                End With

                ' Only the shape-specific checks sit inside this Try. The bag-length and
                ' top-position checks after it still run when one of these throws.
                Try
                    'Cube
                    If volseg.SegmentType = enVolSegType.FilterCube Then
                        ' A zero distance or zero radius is only warned about here; the guard on
                        ' the next line then skips the bag-count computation.
                        If Fd = 0 Then AddWarning(My.Resources.sFilterNoDistance, MsgBoxStyle.Critical, My.Resources.sMsgTitleVolDesFilter)
                        If F1 = 0 Then AddWarning(My.Resources.sFilterNoFilterRadius, MsgBoxStyle.Critical, My.Resources.sMsgTitleVolDesFilter)
                        ' Both F1 and Fd must be nonzero with the same sign, which keeps every
                        ' divisor below positive. Otherwise NA1 and NA2 stay 0.
                        If F1 * Fd > 0 Then
                            If volseg.AddType = enVolumeAddType.Add Then
                                ' Round bags (Add) take a pitch of 2*F1+Fd, and the other type
                                ' takes F1+Fd, with Fix truncating. Example: A1=1.0, Fd=0.1,
                                ' F1=0.15 gives 1.1/0.4=2.75, so 2 with Add; with the other type
                                ' it gives 1.1/0.25=4.4, so 4.
                                NA1 = Fix((A1 + Fd) / (2 * F1 + Fd))
                                NA2 = Fix((SFL + Fd) / (2 * F1 + Fd))
                            Else
                                NA1 = Fix((A1 + Fd) / (F1 + Fd))
                                NA2 = Fix((SFL + Fd) / (F1 + Fd))
                            End If
                        End If
                        'Check if top of bin is filled
                        If NF1 < NA1 * NA2 Then
                            ' Reached when fewer bags are entered than the grid holds, e.g. NA1=2,
                            ' NA2=3, NF1=5. The text's $NANB$ placeholder gets 6 and $FC$ gets 5.
                            ' Answering Yes cancels validation so the user can correct the count.
                            NG = My.Resources.sFilterTopNotFilled.Replace("$NANB$", (NA1 * NA2).ToString).Replace("$FC$", NF1.ToString)
                            If MsgBoxResult.Yes = MsgBox(NG, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Defaultbutton1, My.Resources.sMsgTitleVolDesFilter) Then
                                e.Cancel = True
                            End If
                        ElseIf NF1 > NA1 * NA2 Then
                            ' Reached when more bags are entered than NA1*NA2. If the guard above
                            ' was skipped, the product is 0, so any positive count lands here.
                            NV = My.Resources.sFilterRectToManyFilterBags.Replace("$NANB$", (NA1 * NA2).ToString)
                            If MsgBoxResult.Yes = MsgBox(NV, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.Defaultbutton1, My.Resources.sMsgTitleVolDesFilter) Then
                                ' Yes writes the computed grid count into the filter-count control
                                ' and keeps focus; No leaves the entered count unchanged.
                                ptbFilterCount.Value = NA1 * NA2
                                e.Cancel = True
                            End If
                        End If
                        ' A filter length FiFLL (P16) larger than the top side SFL (P3) is
                        ' reported as too large.
                        If FiFLL > SFL Then
                            AddWarning(My.Resources.sSFLToLarge, MsgBoxStyle.Critical, My.Resources.sMsgTitleVolDesFilter)
                        End If
                        ' The envelope sides FiAA and FiAF must fit inside the top sides A1 and
                        ' SFL.
                        If A1 < FiAA Or SFL < FiAF Then AddWarning(My.Resources.sFilterEnvelopToBig, MsgBoxStyle.Critical, My.Resources.sMsgTitleVolDesFilter)
                        ' Side A must not exceed side B. Yes swaps the two top-side controls, but
                        ' validation is cancelled whatever the answer, so focus stays until A<=B.
                        If A1 > SFL Then
                            If MsgBoxResult.Yes = MsgBox(My.Resources.sABSwappedError, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.Defaultbutton1, My.Resources.sMsgTitleVolDesFilter) Then
                                ptbFilterTopA.Value = SFL
                                ptbFilterTopB.Value = A1
                            End If
                            e.Cancel = True
                        End If
                        'Cylinder
                    ElseIf volseg.SegmentType = enVolSegType.FilterZylinder Then
                        ' Half of FH is passed as the first argument. Note the reversed sense
                        ' compared with the cube questions: here answering No cancels validation
                        ' and Yes accepts the count.
                        If CountMaxFilterBagsZyl(FH / 2, F1, Fd) < NF1 Then
                            NG = My.Resources.sFilterManyFilterBags.Replace("$FC$", NF1.ToString)
                            If MsgBoxResult.No = MsgBox(NG, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.Defaultbutton1, My.Resources.sMsgTitleVolDesFilter) Then
                                e.Cancel = True
                            End If
                        End If
                        ' The envelope diameter, 2*FiAL, must not exceed FH.
                        If FH < (FiAL * 2) Then
                            AddWarning(My.Resources.sFilterEnvelopToBig, MsgBoxStyle.Critical, My.Resources.sMsgTitleVolDesFilter)
                        End If
                        'Calculatioin
                        Dim Ag As Double = Math.PI * (FiAL ^ 2)
                        ' Add (round bags) treats F1 as a radius and sums circle areas. Subtract
                        ' sums squares of F1. Example: NF1=10, F1=0.1 gives 0.314 against 0.1.
                        Dim Afi As Double
                        If volseg.AddType = enVolumeAddType.Add Then
                            Afi = NF1 * Math.PI * (F1 ^ 2)
                        Else
                            Afi = NF1 * (F1 ^ 2)
                        End If
                        ' Ag is the area of a circle of radius FiAL, e.g. FiAL=0.2 gives about
                        ' 0.126. A summed bag area Afi above that is reported.
                        If Ag < Afi Then
                            AddWarning(My.Resources.sFilterEnvlpErr, MsgBoxStyle.Critical, My.Resources.sMsgTitleVolDesFilter)
                        End If
                    End If
                    'Gemeinsam für Rechteck und Zylinder 
                    If (FH - 2 * FiAL) > 2 * F1 Then
                        ' Runs for both filter shapes and uses FH (P2) in each. Example: FH=1,
                        ' FiAL=0.3, F1=0.1 gives 0.4 > 0.2, so an information row saying the top
                        ' is not filled.
                        AddWarning(My.Resources.sFilterZylTopNotFilled, MsgBoxStyle.Information, My.Resources.sMsgTitleVolDesFilter)
                    End If
                Catch e2
                    ' Any exception in the checks above ends them and is added as a warning. The
                    ' checks below, the picture save and the grid refresh still run, and e.Cancel
                    ' keeps whatever was set so far.
                    AddWarning(e2.Message, MsgBoxStyle.Critical, My.Resources.sMsgTitleVolDesFilter)
                End Try
                'Alle
                If FBl > FHeight And FBl * FHeight <> 0 Then
                    ' Skipped when either length is zero, so an unset bag length or height raises
                    ' nothing. Example: FBl=2.5, FHeight=2 warns.
                    AddWarning(My.Resources.sFilterBagToLong, MsgBoxStyle.Exclamation, My.Resources.sMsgTitleVolDesFilter)
                End If
                ' The filter height plus ZBT must fit within FAL (P6).
                If FHeight + ZBT > FAL Then AddWarning(My.Resources.sFilterTopWrong, MsgBoxStyle.Critical, My.Resources.sMsgTitleVolDesFilter)
                ' Save Volume designer picture
                ' Every shape branch writes the same temp file, so it always holds the picture of
                ' the last validated layout.
                picFilter.Image.Save(My.Computer.FileSystem.SpecialDirectories.Temp & "\VolDes.jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                'Cyclone
            ElseIf volseg.SegmentType = enVolSegType.Cyclone Then
                ' Only P1, P3 and P4 are read for a cyclone.
                Dim CD, Cp, CP1 As Double
                Dim A1, A2 As Double
                With volseg
                    CD = volseg.P1
                    Cp = volseg.P3
                    CP1 = volseg.P4 'Wirkung
                End With

                ' Both areas come from diameters (pi*d^2/4), rounded to 3 decimals, and the
                ' smaller is kept. Example: CD=0.5 gives 0.196, CP1=0.4 gives 0.126, so A1=0.126.
                A1 = Math.Round(Math.PI * (CD ^ 2) / 4, 3)
                A2 = Math.Round(Math.PI * (CP1 ^ 2) / 4, 3)
                If A2 < A1 Then A1 = A2

                ' With tube venting the user only gets an information box filled with Cp and the
                ' effective area. Without tube venting, both vent-duct inputs are reset to 0 and
                ' no box is shown.
                If rbCycloneTubeVenting.Checked Then
                    MsgBox(My.Resources.sCycloneInfo.Replace("$L$", Cp.ToString).Replace("$Ae$", A1.ToString), MsgBoxStyle.Information, My.Resources.sMsgTitleVolDesCyclone)
                Else
                    ptbCycloneVentDuctLength.Value = 0
                    ptbCycloneAe.Value = 0
                End If

                'Save Volume designer picture
                picCyclone.Image.Save(My.Computer.FileSystem.SpecialDirectories.Temp & "\VolDes.jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                'vessel
            ElseIf volseg.SegmentType = enVolSegType.VesselCubeSideVenting Or volseg.SegmentType = enVolSegType.VesselCubeTopVenting Or volseg.SegmentType = enVolSegType.VesselZylinderTopVenting Or volseg.SegmentType = enVolSegType.VesseZylinderSideVenting Then
                'Hinzugefügt:
                'Überpfrüfung Top größer Bottom
                'Überprüfung ob Top oben ist (Effektive Fl(kaktus) +b entlüfter =<h
                'Wenn Bottom größer top swap, händisch geändert, Message zeigen
                Dim h As Double
                ' Vessel inputs: a, h and b from P1 to P3; V1, V11 and Vf from P4 to P6; W from
                ' P11; l from P12.
                Dim a, b, l As Double
                Dim V1, V11, Vf, W As Double
                With volseg
                    a = volseg.P1
                    h = volseg.P2
                    b = volseg.P3
                    V1 = volseg.P4
                    V11 = volseg.P5
                    Vf = volseg.P6
                    W = volseg.P11
                    l = volseg.P12
                End With
                'vessel
                If volseg.SegmentType = enVolSegType.VesselCubeTopVenting Or volseg.SegmentType = enVolSegType.VesselCubeSideVenting Then
                    ' For top-venting cubes, W must lie in (b/2, b]. Example: with b=2, W=0.8
                    ' warns too small and W=2.5 warns too large.
                    If volseg.SegmentType = enVolSegType.VesselCubeTopVenting Then
                        If W > b Then AddWarning(My.Resources.sSFLToLarge, MsgBoxStyle.Critical, My.Resources.sMsgTitleVolDesVessel)
                        If W <= b / 2 Then AddWarning(My.Resources.sSFLtoSmall, MsgBoxStyle.Critical, My.Resources.sMsgTitleVolDesVessel)
                    ElseIf volseg.SegmentType = enVolSegType.VesselCubeSideVenting Then
                        ' Side-venting cubes check l against side a, and check that V1+Vf does not
                        ' exceed V11.
                        If l > a Then AddWarning(My.Resources.sSFLToLarge, MsgBoxStyle.Critical, My.Resources.sMsgTitleVolDesVessel)
                        If V1 + Vf > V11 Then AddWarning(My.Resources.sVesselTopWrong, MsgBoxStyle.Critical, My.Resources.sMsgTitleVolDesVessel)
                    End If
                    ' Unlike the filter swap, validation is cancelled only when the user answers
                    ' Yes to the swap. No accepts a > b.
                    If a > b Then
                        If MsgBoxResult.Yes = MsgBox(My.Resources.sABSwappedError, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.Defaultbutton1, My.Resources.sMsgTitleVolDesVessel) Then
                            ptbVesselTopA.Value = b
                            ptbVesselTopB.Value = a
                            e.Cancel = True
                        End If
                    End If
                End If
                If volseg.SegmentType = enVolSegType.VesselZylinderTopVenting Or volseg.SegmentType = enVolSegType.VesseZylinderSideVenting Then
                    If volseg.SegmentType = enVolSegType.VesselZylinderTopVenting Then
                        ' Cylinders bound W by h instead of b. The too-small case is queued with
                        ' Question style, so its grid row gets the question icon.
                        If W > h Then AddWarning(My.Resources.sSFLToLarge, MsgBoxStyle.Critical, My.Resources.sMsgTitleVolDesVessel)
                        If W < h / 2 Then AddWarning(My.Resources.sSFLtoSmall, MsgBoxStyle.Question, My.Resources.sMsgTitleVolDesVessel)
                    ElseIf volseg.SegmentType = enVolSegType.VesseZylinderSideVenting Then
                        ' Same V1+Vf against V11 rule as the side-venting cube.
                        If V1 + Vf > V11 Then AddWarning(My.Resources.sVesselTopWrong, MsgBoxStyle.Critical, My.Resources.sMsgTitleVolDesVessel)
                    End If
                End If


                'Save Volume designer picture
                picVessel.Image.Save(My.Computer.FileSystem.SpecialDirectories.Temp & "\VolDes.jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
            ElseIf volseg.SegmentType = enVolSegType.Room Then
                'Do the math
                Dim Rx, Ry, Rz, Rw, Rv, Rh, Rlh, Rlv, Ir, Lirn As Decimal
                ' Room dimensions and vent lengths come from P1 to P10; Lirn is P5 and Ir is P10.
                Rx = volseg.P1
                Ry = volseg.P2
                Rz = volseg.P3
                Rw = volseg.P4
                Lirn = volseg.P5
                Rlh = volseg.P6
                Rlv = volseg.P7
                Rv = volseg.P8
                Rh = volseg.P9
                Ir = volseg.P10
                ' This message is a literal German text, not a resource, so it does not follow the
                ' resource language.
                If Rx > Ry Then AddWarning("Lange Seite ist kürzer als die kurze Seite", MsgBoxStyle.Critical, My.Resources.sMsgTitleVoldesRoom)
                ' The venting type picks which vent lengths are checked against which room side.
                ' Combined types run the union of their parts' checks, and types not listed run
                ' none. The same FLH and FLV texts serve both the front and side checks, so two
                ' identical rows can appear.
                Select Case volseg.RoomVentingType
                    Case enRoomVentingType.RoomVentF, enRoomVentingType.RoomVentF2
                        If Rlh > Rx Then AddWarning(My.Resources.sRoomFLHtoLong, MsgBoxStyle.Critical, My.Resources.sMsgTitleVoldesRoom)
                        If Rlv > Rz Then AddWarning(My.Resources.sRoomFLVtoLong, MsgBoxStyle.Critical, My.Resources.sMsgTitleVoldesRoom)
                    Case enRoomVentingType.RoomVentS, enRoomVentingType.RoomVentS2
                        If Rh > Ry Then AddWarning(My.Resources.sRoomFLHtoLong, MsgBoxStyle.Critical, My.Resources.sMsgTitleVoldesRoom)
                        If Rv > Rz Then AddWarning(My.Resources.sRoomFLVtoLong, MsgBoxStyle.Critical, My.Resources.sMsgTitleVoldesRoom)
                    Case enRoomVentingType.RoomVentT
                        If Ir > Rx Then AddWarning(My.Resources.sRoomTFLYtoLong, MsgBoxStyle.Critical, My.Resources.sMsgTitleVoldesRoom)
                        If Lirn > Ry Then AddWarning(My.Resources.sRoomTFLXtoLong, MsgBoxStyle.Critical, My.Resources.sMsgTitleVoldesRoom)
                    Case enRoomVentingType.RoomVentFS, enRoomVentingType.RoomVentF2S, enRoomVentingType.RoomVentFS2, enRoomVentingType.RoomVentF2S2
                        If Rlh > Rx Then AddWarning(My.Resources.sRoomFLHtoLong, MsgBoxStyle.Critical, My.Resources.sMsgTitleVoldesRoom)
                        If Rlv > Rz Then AddWarning(My.Resources.sRoomFLVtoLong, MsgBoxStyle.Critical, My.Resources.sMsgTitleVoldesRoom)
                        If Rh > Ry Then AddWarning(My.Resources.sRoomFLHtoLong, MsgBoxStyle.Critical, My.Resources.sMsgTitleVoldesRoom)
                        If Rv > Rz Then AddWarning(My.Resources.sRoomFLVtoLong, MsgBoxStyle.Critical, My.Resources.sMsgTitleVoldesRoom)
                    Case enRoomVentingType.RoomVentTF, enRoomVentingType.RoomVentTF2
                        If Rlh > Rx Then AddWarning(My.Resources.sRoomFLHtoLong, MsgBoxStyle.Critical, My.Resources.sMsgTitleVoldesRoom)
                        If Rlv > Rz Then AddWarning(My.Resources.sRoomFLVtoLong, MsgBoxStyle.Critical, My.Resources.sMsgTitleVoldesRoom)
                        If Ir > Rx Then AddWarning(My.Resources.sRoomTFLYtoLong, MsgBoxStyle.Critical, My.Resources.sMsgTitleVoldesRoom)
                        If Lirn > Ry Then AddWarning(My.Resources.sRoomTFLXtoLong, MsgBoxStyle.Critical, My.Resources.sMsgTitleVoldesRoom)
                    Case enRoomVentingType.RoomVentTS, enRoomVentingType.RoomVentTS2
                        If Ir > Rx Then AddWarning(My.Resources.sRoomTFLYtoLong, MsgBoxStyle.Critical, My.Resources.sMsgTitleVoldesRoom)
                        If Lirn > Ry Then AddWarning(My.Resources.sRoomTFLXtoLong, MsgBoxStyle.Critical, My.Resources.sMsgTitleVoldesRoom)
                        If Rh > Ry Then AddWarning(My.Resources.sRoomFLHtoLong, MsgBoxStyle.Critical, My.Resources.sMsgTitleVoldesRoom)
                        If Rv > Rz Then AddWarning(My.Resources.sRoomFLVtoLong, MsgBoxStyle.Critical, My.Resources.sMsgTitleVoldesRoom)
                    Case enRoomVentingType.RoomVentTFS, enRoomVentingType.RoomVentTF2S, enRoomVentingType.RoomVentTFS2, enRoomVentingType.RoomVentTF2S2
                        If Ir > Rx Then AddWarning(My.Resources.sRoomTFLYtoLong, MsgBoxStyle.Critical, My.Resources.sMsgTitleVoldesRoom)
                        If Lirn > Ry Then AddWarning(My.Resources.sRoomTFLXtoLong, MsgBoxStyle.Critical, My.Resources.sMsgTitleVoldesRoom)
                        If Rh > Ry Then AddWarning(My.Resources.sRoomFLHtoLong, MsgBoxStyle.Critical, My.Resources.sMsgTitleVoldesRoom)
                        If Rv > Rz Then AddWarning(My.Resources.sRoomFLVtoLong, MsgBoxStyle.Critical, My.Resources.sMsgTitleVoldesRoom)
                        If Rlh > Rx Then AddWarning(My.Resources.sRoomFLHtoLong, MsgBoxStyle.Critical, My.Resources.sMsgTitleVoldesRoom)
                        If Rlv > Rz Then AddWarning(My.Resources.sRoomFLVtoLong, MsgBoxStyle.Critical, My.Resources.sMsgTitleVoldesRoom)
                End Select
                'Save Volume designer picture
                picRoom.Image.Save(My.Computer.FileSystem.SpecialDirectories.Temp & "\VolDes.jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
            End If
        End If
        ' Rows are cleared and rebuilt from Warnings. Each message's style selects a 16-pixel
        ' icon, and a message with any other style gets no row.
        dgWarnings.Rows.Clear()
        If Warnings.Count > 0 Then
            For Each w As VDMessage In Warnings
                If w.MessageType = MsgBoxStyle.Critical Then dgWarnings.Rows.Add(My.Resources.Critical16, w.Message)
                If w.MessageType = MsgBoxStyle.Information Then dgWarnings.Rows.Add(My.Resources.Information16, w.Message)
                If w.MessageType = MsgBoxStyle.Exclamation Then dgWarnings.Rows.Add(My.Resources.Exclamation16, w.Message)
                If w.MessageType = MsgBoxStyle.Question Then dgWarnings.Rows.Add(My.Resources.Question16, w.Message)
            Next

            ' The group box is only ever made visible here, never hidden, so it stays shown after
            ' the warnings are gone.
            gbWarnings.Visible = True
        End If


    End Sub

End Class
