' Turns the room's vent checkboxes and dimensions into a preview image, the room's volume and
' surface, and a flame-path result, and also provides vessel and frustum geometry helpers. The
' venting handler builds a code from the checked vents and picks the matching image. It then calls
' CreateSpecialVolSeg and RoomParamsChanged. RoomParamsChanged computes three candidate flame
' paths and reports the one returned by GetMaxFlamePathVal. It writes the values into both the
' room fields and the summary fields, sorts the room proportions and raises ValuesChanged.
Partial Public Class VolumeDesigner
    Inherits UserControl


#Region "Fields"

#End Region


#Region "Events"


    ''' <summary>
    ''' Builds a venting code from side ("S1" or "S2"), front ("F1" or "F2") and top ("T"), always
    ''' in that order, so side with symmetry plus top gives "S2T". Changing Checked on a symmetry
    ''' box in here raises CheckedChanged again, so this handler can re-enter itself before the
    ''' outer call finishes.
    ''' </summary>
    Private Sub RoomVentingChanged(sender As Object, e As EventArgs) Handles chkRoomVentSideSym.CheckedChanged,
                                                                             chkRoomVentTop.CheckedChanged,
                                                                             chkRoomVentSide.CheckedChanged,
                                                                             chkRoomVentFrontSym.CheckedChanged,
                                                                             chkRoomVentFront.CheckedChanged
        Warnings.Clear()

        Dim VentSide As String = ""
        Dim VentFront As String = ""
        Dim VentTop As String = ""
        Dim Venting As String
        ' A vent's flame-length pickers and its symmetry box are usable only while that vent is
        ' checked; unchecking the vent also clears its symmetry.
        If chkRoomVentSide.Checked Then
            VentSide = "S"
            ptbRoomSideFLHor.Visible = True
            chkRoomVentSideSym.Enabled = True
            ptbRoomSideFLVer.Visible = True
            If chkRoomVentSideSym.Checked Then
                VentSide += "2"
            Else
                VentSide += "1"
            End If
        Else
            ptbRoomSideFLHor.Visible = False
            ptbRoomSideFLVer.Visible = False
            chkRoomVentSideSym.Enabled = False
            chkRoomVentSideSym.Checked = False
        End If

        If chkRoomVentFront.Checked Then
            VentFront = "F"
            ptbRoomFrontFLHor.Visible = True
            chkRoomVentFrontSym.Enabled = True
            ptbRoomFrontFLVer.Visible = True
            If chkRoomVentFrontSym.Checked Then
                VentFront += "2"
            Else
                VentFront += "1"
            End If
        Else
            ptbRoomFrontFLHor.Visible = False
            ptbRoomFrontFLVer.Visible = False
            chkRoomVentFrontSym.Enabled = False
            chkRoomVentFrontSym.Checked = False
        End If

        If chkRoomVentTop.Checked Then
            VentTop = "T"
            ptbRoomTopFLx.Visible = True
            ptbRoomTopFLy.Visible = True
        Else
            ptbRoomTopFLx.Visible = False
            ptbRoomTopFLy.Visible = False
        End If

        'Check Venting Type

        Venting = VentSide &
                  VentFront &
                  VentTop


        ' The three parts give 3 × 3 × 2 = 18 codes, and each has a case here. Image names put the
        ' front part first, then the side part (S0 when none), then T.
        Select Case Venting
            Case "S1"
                picRoom.Image = My.Resources.roomF0S1
            Case "S2"
                picRoom.Image = My.Resources.roomF0S2
            Case "T"
                picRoom.Image = My.Resources.roomF0S0T
            Case "F1"
                picRoom.Image = My.Resources.roomF1S0
            Case "F2"
                picRoom.Image = My.Resources.roomF2S0
            Case "S1T"
                picRoom.Image = My.Resources.roomF0S1T
            Case "S2T"
                picRoom.Image = My.Resources.roomF0S2T
            Case "S1F1"
                picRoom.Image = My.Resources.roomF1S1
            Case "S2F1"
                picRoom.Image = My.Resources.roomF1S2
            Case "S1F2"
                picRoom.Image = My.Resources.roomF2S1
            Case "S2F2"
                picRoom.Image = My.Resources.roomF2S2
            Case "S1F1T"
                picRoom.Image = My.Resources.roomF1S1T
            Case "S2F1T"
                picRoom.Image = My.Resources.roomF1S2T
            Case "S1F2T"
                picRoom.Image = My.Resources.roomF2S1T
            Case "S2F2T"
                picRoom.Image = My.Resources.roomF2S2T
            Case "F1T"
                picRoom.Image = My.Resources.roomF1S0T
            Case "F2T"
                picRoom.Image = My.Resources.roomF2S0T
            ' An empty code means the last vent was just cleared. The box that raised the event is
            ' checked again, and a symmetry box brings back its parent vent as well, so a vent is
            ' turned back on. The Else branch sets Checked through late binding on sender.
            Case ""
                If sender Is chkRoomVentFrontSym Then
                    chkRoomVentFront.Checked = True
                    chkRoomVentFrontSym.Checked = True
                    chkRoomVentFrontSym.Enabled = True
                ElseIf sender Is chkRoomVentSideSym Then
                    chkRoomVentSide.Checked = True
                    chkRoomVentSideSym.Checked = True
                    chkRoomVentSideSym.Enabled = True
                Else
                    sender.checked = True
                End If
        End Select

        ' RoomParamsChanged is called directly with Nothing as the event argument, so the numbers
        ' follow the new venting and symmetry state.
        CreateSpecialVolSeg()
        RoomParamsChanged(sender, Nothing)

    End Sub

    ''' <summary>
    ''' Runs on any dimension or flame-length change and after every venting change. The roof is
    ''' modelled as adding half its height over the full footprint. For example, front 4, side 3,
    ''' height 2.5 and roof 1 give a volume of 4·3·2.5 + 4·3·1/2 = 36.
    ''' </summary>
    Private Sub RoomParamsChanged(sender As Object, e As EventArgs) Handles ptbRoomSide.ValueChanged,
                                                                            ptbRoomFront.ValueChanged,
                                                                            ptbRoomRoof.ValueChanged,
                                                                            ptbRoomHeight.ValueChanged,
                                                                            ptbRoomTopFLx.ValueChanged,
                                                                            ptbRoomSideFLHor.ValueChanged,
                                                                            ptbRoomSideFLVer.ValueChanged,
                                                                            ptbRoomFrontFLHor.ValueChanged,
                                                                            ptbRoomFrontFLVer.ValueChanged,
                                                                            ptbRoomTopFLy.ValueChanged

        Warnings.Clear()

        Dim RoomFront, RoomSide, RoomHeight, RoomRoof As Decimal
        Dim RoomFrontFLHor, RoomFrontFLVer, RoomSideFLHor, RoomSideFLVer, RoomTopFLx, RoomTopFLy As Decimal
        Dim tmp As Double

        RoomFront = ptbRoomFront.Value
        RoomSide = ptbRoomSide.Value
        RoomHeight = ptbRoomHeight.Value
        RoomRoof = ptbRoomRoof.Value

        RoomFrontFLHor = ptbRoomFrontFLHor.Value
        RoomFrontFLVer = ptbRoomFrontFLVer.Value
        RoomSideFLHor = ptbRoomSideFLHor.Value
        RoomSideFLVer = ptbRoomSideFLVer.Value
        RoomTopFLx = ptbRoomTopFLx.Value
        RoomTopFLy = ptbRoomTopFLy.Value


        Dim RoomVolume, RoomSurface As Double

        Dim Lx, Ly, Lz As Decimal

        Dim L_room, Veff_room, Aeff_room, Deff_room, LDeff_room As Double
        Dim MaxFP As New FlamePathVals
        Dim FP_List As New List(Of FlamePathVals)

        Dim FPType As FlamePathVals
        Dim FPTypeTriangle1 As FlamePathVals
        Dim FPTypeTriangle2 As FlamePathVals

        ' Any exception inside the Try leaves by Exit Sub. The proportions, the rounded summary
        ' fields and ValuesChanged are then left as they were.
        Try

            'Compute Volume
            RoomVolume = RoomFront * RoomSide * RoomHeight + RoomFront * RoomSide * RoomRoof / 2

            ptbRoomV.Value = RoomVolume

            'Compute Surface
            RoomSurface = 2 * ((RoomHeight + RoomRoof / 2) * RoomFront + (RoomHeight + RoomRoof / 2) * RoomSide + RoomFront * RoomSide)

            ' The surface treats every wall as rising to the mean height Height + Roof/2. With the
            ' numbers above: 2·(3·4 + 3·3 + 4·3) = 66.
            ptbRoomAs.Value = RoomSurface

            ' Lx runs along the side length, Ly along the front length and Lz over the mean
            ' height.
            Lx = RoomSide
            Ly = RoomFront
            Lz = RoomHeight + (RoomRoof / 2)

            ' Front symmetry halves Lx and side symmetry halves Ly, so a symmetric vent pair
            ' shortens the path across the room.
            If chkRoomVentFrontSym.Checked Then Lx /= 2
            If chkRoomVentSideSym.Checked Then Ly /= 2

            ' A flame length of zero means no limit: it falls back to the full room dimension, so
            ' the caps below leave that axis unchanged.
            If RoomFrontFLHor = 0 Then RoomFrontFLHor = RoomFront
            If RoomFrontFLVer = 0 Then RoomFrontFLVer = RoomHeight
            If RoomSideFLHor = 0 Then RoomSideFLHor = RoomSide
            If RoomSideFLVer = 0 Then RoomSideFLVer = RoomHeight
            If RoomTopFLx = 0 Then RoomTopFLx = RoomSide
            If RoomTopFLy = 0 Then RoomTopFLy = RoomFront

            ' Each checked vent caps the two path lengths lying in its plane at its flame lengths.
            ' Caps only ever shrink a length; for example, Ly 4 with a front horizontal flame
            ' length of 2.5 becomes 2.5.
            If chkRoomVentFront.Checked Then
                Ly = If(Ly > RoomFrontFLHor, RoomFrontFLHor, Ly)
                Lz = If(Lz > RoomFrontFLVer, RoomFrontFLVer, Lz)
            End If

            If chkRoomVentSide.Checked Then
                Lx = If(Lx > RoomSideFLHor, RoomSideFLHor, Lx)
                Lz = If(Lz > RoomSideFLVer, RoomSideFLVer, Lz)
            End If

            If chkRoomVentTop.Checked Then
                Lx = If(Lx > RoomTopFLx, RoomTopFLx, Lx)
                Ly = If(Ly > RoomTopFLy, RoomTopFLy, Ly)
            End If

            ' All three candidates follow the same steps. Veff is the path length times the
            ' cross-section, and Aeff = Veff/Leff gives the cross-section back. Deff is the
            ' equal-area circle diameter sqrt(4A/π), or 4A/perimeter when _NFPA_Type is set.
            FPType = New FlamePathVals
            FPTypeTriangle1 = New FlamePathVals
            FPTypeTriangle2 = New FlamePathVals


            'Compute flame path right-left
            FPType.Leff = Lx

            FPType.Veff = Lx * RoomFront * (RoomHeight + RoomRoof / 2)

            FPType.Aeff = FPType.Veff / FPType.Leff

            FPType.Deff = Math.Sqrt(4 * FPType.Aeff / (Math.PI))

            If _NFPA_Type Then
                ' Worked example with Lx 3, front 4, height 2.5 and roof 1. Veff = 3·4·3 = 36 and
                ' Aeff = 12. The circle Deff is sqrt(48/π) ≈ 3.91, giving L/D ≈ 0.77. The NFPA
                ' perimeter is 8 + 5 + 1 = 14, giving Deff ≈ 3.43.
                FPType.Deff = 4 * FPType.Aeff / ((RoomFront * 2 + RoomHeight * 2 + RoomRoof))
            End If

            FPType.LDeff = FPType.Leff / FPType.Deff

            FPType.DirectionInfo = My.Resources.sFlamePathRightLeft
            FP_List.Add(FPType)

            'Compute flame path front-back

            FPTypeTriangle1.Leff = Ly

            FPTypeTriangle1.Veff = Ly * RoomSide * (RoomHeight + RoomRoof / 2)

            FPTypeTriangle1.Aeff = FPTypeTriangle1.Veff / FPTypeTriangle1.Leff
            'Circle equivalent


            FPTypeTriangle1.Deff = Math.Sqrt(4 * FPTypeTriangle1.Aeff / (Math.PI))


            If _NFPA_Type Then
                FPTypeTriangle1.Deff = 4 * FPTypeTriangle1.Aeff / ((RoomSide * 2 + RoomHeight * 2 + RoomRoof))
            End If

            FPTypeTriangle1.LDeff = FPTypeTriangle1.Leff / FPTypeTriangle1.Deff

            FPTypeTriangle1.DirectionInfo = My.Resources.sFlamePathFrontBack
            FP_List.Add(FPTypeTriangle1)

            'Compute vertical flame path

            FPTypeTriangle2.Leff = Lz

            FPTypeTriangle2.Veff = Lz * RoomSide * RoomFront

            FPTypeTriangle2.Aeff = FPTypeTriangle2.Veff / FPTypeTriangle2.Leff
            'Circle equivalent

            FPTypeTriangle2.Deff = Math.Sqrt(4 * FPTypeTriangle2.Aeff / (Math.PI))

            If _NFPA_Type Then
                ' For the vertical path, the NFPA perimeter is the footprint perimeter and does
                ' not include the roof.
                FPTypeTriangle2.Deff = 4 * FPTypeTriangle2.Aeff / ((RoomFront * 2 + RoomSide * 2))
            End If

            FPTypeTriangle2.LDeff = FPTypeTriangle2.Leff / FPTypeTriangle2.Deff

            FPTypeTriangle2.DirectionInfo = My.Resources.sFlamePathVertical
            FP_List.Add(FPTypeTriangle2)

            ' The single entry returned here supplies every reported value and the direction
            ' label.
            MaxFP = GetMaxFlamePathVal(FP_List)

            lblFlamePathRoom.Text = MaxFP.DirectionInfo

            L_room = MaxFP.Leff
            Veff_room = MaxFP.Veff
            Aeff_room = MaxFP.Aeff
            Deff_room = MaxFP.Deff
            LDeff_room = MaxFP.LDeff

            ' Only the reported L/D is raised to a minimum of 1 (0.77 becomes 1). Leff and Deff
            ' keep their own values, so they may no longer divide to the shown ratio.
            If LDeff_room < 1.0 Then
                LDeff_room = 1.0

            End If

            ptbRoomHzuD.Value = LDeff_room
            ptbRoomLeff.Value = L_room
            ptbRoomVeff.Value = Veff_room
            ptbRoomAeff.Value = Aeff_room
            ptbRoomDeff.Value = Deff_room

            lblFlamePathRoom.Text = MaxFP.DirectionInfo

            ' The same unrounded values are mirrored into the general summary fields; the rounded
            ' copies are set after the Try.
            ptbVeff.Value = Veff_room
            ptbLeff.Value = L_room
            ptbAeff.Value = Aeff_room
            ptbDeff.Value = Deff_room

        Catch ex As Exception
            Exit Sub
        End Try

        'Update room proportion
        RoomL1 = ptbRoomFront.Value
        RoomL2 = ptbRoomSide.Value
        RoomL3 = ptbRoomHeight.Value + ptbRoomRoof.Value / 2

        ' Two compare-and-swap passes sort the three lengths so that RoomL1 ≤ RoomL2 ≤ RoomL3. For
        ' example, 4, 3, 3 becomes 3, 4, 3 and then 3, 3, 4 in the first pass; the second pass
        ' makes no swaps.
        For i As Integer = 0 To 1
            If RoomL1 > RoomL2 Then
                tmp = RoomL1
                RoomL1 = RoomL2
                RoomL2 = tmp
            End If

            If RoomL2 > RoomL3 Then
                tmp = RoomL2
                RoomL2 = RoomL3
                RoomL3 = tmp
            End If
        Next


        ' These lines run only after a successful calculation. ValuesChanged is raised only after
        ' they are set.
        ptbVolume.Value = Math.Round(RoomVolume, 2)
        ' L/D is rounded to one decimal, while volume, length and diameter are rounded to two.
        ptbHzuD.Value = Math.Round(LDeff_room, 1)
        ptbL.Value = Math.Round(L_room, 2)
        ptbDe.Value = Math.Round(Deff_room, 2)


        RaiseEvent ValuesChanged()

    End Sub

#End Region


#Region "Methods"

    ''' <summary>
    ''' Counts bags on a hexagonal lattice with pitch d + 2·RF inside a circle of radius R: one
    ''' centre bag, then rings outward. Returns 0 when RF is not below R.
    ''' </summary>
    Public Function CountMaxFilterBagsZyl(R As Double, RF As Double, d As Double) As Integer

        Dim Full As Boolean = True
        Dim dgross As Double
        Dim i, j As Integer


        dgross = d + 2 * RF
        i = 0
        CountMaxFilterBagsZyl = 0

        If RF < R Then

            CountMaxFilterBagsZyl = 1

            ' Ring i is sampled at j = 0..i−1 with centre distance dgross·sqrt(i² − ij + j²). Each
            ' sample stands for six symmetric positions, so a fit adds 6. Counting stops at the
            ' first ring where nothing fits.
            Do
                i += 1
                Full = True
                For j = 0 To i - 1
                    ' Example: d 0.1, RF 0.02, R 0.2 give dgross 0.14. In ring 1, 0.14 + 0.02 <
                    ' 0.2 adds 6. In ring 2, 0.30 and about 0.26 both fail, so the result is 7.
                    If dgross * Math.Sqrt(i * i - i * j + j * j) + RF < R Then
                        CountMaxFilterBagsZyl = CountMaxFilterBagsZyl + 6
                        Full = False

                    End If

                Next

            Loop Until Full
        End If

    End Function

    ''' <summary>
    ''' Returns the prism H·B1·H1 plus a term chosen by comparing H with the mean (A1 + A2)/2. Above
    ''' the mean it adds frustumVolume minus the part cut off beyond H. Otherwise it adds
    ''' sideWedgeVolume plus a slab of mean width (B1 + B2)/2 over depthPastWedge.
    ''' </summary>
    Private Function CalcPartialFillVolumeVesselQube(ByVal A1 As Double, ByVal B1 As Double, ByVal H1 As Double,
                                            ByVal A2 As Double, ByVal B2 As Double, ByVal H2 As Double,
                                            ByVal H As Double) As Double
        CalcPartialFillVolumeVesselQube = 0
        Dim frustumVolume, volumeBeyondH, sideWedgeVolume As Double
        Dim depthPastWedge As Double

        depthPastWedge = H - (A1 - A2) / 2

        sideWedgeVolume = H2 / 12 * (2 * A1 * B1 + A1 * B2 - 2 * B1 * A2 - A2 * B2)

        Dim widthOffset As Double = (B1 - B2) * (A1 - H) / (A1 - A2)
        Dim innerWidth As Double = B1 - 2 * widthOffset
        Dim cutHeight As Double = 2 * H2 * (A1 - H) / (A1 - A2)
        volumeBeyondH = innerWidth * (A1 - H) * cutHeight / 2 + 2 / 3 * widthOffset * (A1 - H) * cutHeight

        frustumVolume = H2 / 3 * (A1 * B1 + A2 * B2 + A1 * B2 / 2 + A2 * B1 / 2)

        ' Example: A1 4 and A2 2 give a threshold of 3. H 2.5 takes the Else branch with
        ' depthPastWedge = 2.5 − 1 = 1.5.
        If H > (A1 + A2) / 2 Then
            CalcPartialFillVolumeVesselQube = H * B1 * H1 + frustumVolume - volumeBeyondH
        Else
            CalcPartialFillVolumeVesselQube = H * B1 * H1 + sideWedgeVolume + (B1 + B2) / 2 * depthPastWedge
        End If

        Return CalcPartialFillVolumeVesselQube

    End Function

    ''' <summary>
    ''' Integrates circular-segment areas along a cone part of length L whose radius runs linearly
    ''' from R1 to R2. It uses a left Riemann sum over 10000 slices. The slice at x = 0 also adds
    ''' its area times Lz, which covers a cylindrical part of that length.
    ''' </summary>
    Private Function CalcPartialFillVolumeVesselZyl(ByVal R1 As Double, ByVal Lz As Double,
                                            ByVal R2 As Double,
                                            ByVal L As Double,
                                            ByVal H As Double) As Double
        CalcPartialFillVolumeVesselZyl = 0
        Dim dx As Double
        Dim Ri, Hi, alpha, xi, Ai As Double
        Dim radicand As Double
        Dim step_count As Integer = 10000

        dx = L / step_count

        CalcPartialFillVolumeVesselZyl = 0

        For i As Integer = 0 To (step_count - 1)

            xi = i * dx


            ' With L = 0, dx is 0, Ri stays R1 and Hi stays H. Only the Lz cylinder term counts,
            ' and the loop exits after one pass.
            If L = 0 Then
                Ri = R1
            Else
                Ri = (R2 - R1) / L * xi + R1
            End If

            'Calc H_i
            If xi <= (2 * R1 - H) * L / (R1 - R2) Then
                If L = 0 Then
                    Hi = H
                Else
                    Hi = (R2 - R1) / L * xi + (H)
                End If
            Else
                Hi = 2 * Ri
            End If

            ' Clamping keeps Acos and Sqrt defined. A depth above 2Ri gives alpha −1, so Acos is π
            ' and the area is the full circle. A negative depth gives alpha 1 and radicand 0, so
            ' the area is 0.
            alpha = (Ri - Hi) / Ri

            If alpha < -1 Then
                alpha = -1
            End If
            If alpha > 1 Then
                alpha = 1
            End If

            radicand = 2 * Hi * Ri - Hi ^ 2
            If radicand < 0 Then
                radicand = 0
            End If

            ' This equals Ri²·acos(alpha) − (Ri − Hi)·sqrt(2·Hi·Ri − Hi²), the area of a circular
            ' segment of depth Hi.
            Ai = Ri ^ 2 * (Math.Acos(alpha) - alpha / Ri * Math.Sqrt(radicand))

            If i = 0 Then
                CalcPartialFillVolumeVesselZyl += Ai * Lz
            End If

            CalcPartialFillVolumeVesselZyl += Ai * dx
            If L = 0 Then
                Exit For
            End If
        Next


        Return CalcPartialFillVolumeVesselZyl

    End Function


    ''' <summary>
    ''' The result builds up in the function name from 0. Bit 5 adds the top and bit 4 the bottom;
    ''' bits 3 and 2 each add one front face, and bits 1 and 0 each add one back face. The default
    ''' &amp;H3F includes all six, and &amp;H30 gives only the two ends.
    ''' </summary>
    Private Function GetRectFrustumSurface(ByVal a0 As Decimal, ByVal b0 As Decimal, ByVal a1 As Decimal,
                                           ByVal b1 As Decimal,
                                           ByVal h As Decimal, Optional ByVal faceFlag As Byte = &H3F) As Decimal
        Dim A_Top As Decimal
        Dim A_Bottom As Decimal
        Dim A_Front As Decimal
        Dim A_Back As Decimal

        A_Top = a1 * b1
        A_Bottom = a0 * b0

        ' Each side face is a trapezoid: the mean edge times the slant height sqrt(h² +
        ' (offset/2)²). Example: a0 = b0 = 2, a1 = b1 = 1, h 1 gives 0.75·sqrt(5) ≈ 1.68 per face
        ' and ≈ 11.71 in total.
        A_Front = (0.5 * (a0 + a1) * 1 / 2 * Math.Sqrt(4 * (h ^ 2) + (b1 - b0) ^ 2))
        A_Back = (0.5 * (b0 + b1) * 1 / 2 * Math.Sqrt(4 * (h ^ 2) + (a1 - a0) ^ 2))

        If (faceFlag And 2 ^ 5) Then
            GetRectFrustumSurface += A_Top
        End If
        If (faceFlag And 2 ^ 4) Then
            GetRectFrustumSurface += A_Bottom
        End If
        If (faceFlag And 2 ^ 3) Then
            GetRectFrustumSurface += A_Front
        End If
        If (faceFlag And 2 ^ 2) Then
            GetRectFrustumSurface += A_Front
        End If
        If (faceFlag And 2 ^ 1) Then
            GetRectFrustumSurface += A_Back
        End If
        If (faceFlag And 2 ^ 0) Then
            GetRectFrustumSurface += A_Back
        End If


    End Function

    ''' <summary>
    ''' Example: a 2 × 2 base, a 1 × 1 top and h 1 give 1/6·(4 + 1 + 3·3) ≈ 2.33, matching the
    ''' square-frustum value 7/3.
    ''' </summary>
    Private Function GetRectFrustumVolume(ByVal a0 As Decimal, ByVal b0 As Decimal, ByVal a1 As Decimal,
                                          ByVal b1 As Decimal, ByVal h As Decimal) As Decimal
        ' Frustum with the rectangular ends a0 x b0 and a1 x b1, also when they are not similar.
        GetRectFrustumVolume = h / 6 * (a0 * b0 + a1 * b1 + (a0 + a1) * (b0 + b1))
    End Function

    Private Function GetZylFrustumSurface(ByVal D0 As Decimal, ByVal D1 As Decimal,
                                          ByVal h As Decimal,
                                          Optional ByVal faceFlag As Byte = &H7) As Decimal
        'if no faceFlag specified gets entire surface

        Dim A_Top As Decimal
        Dim A_Bottom As Decimal
        Dim A_Mantle As Decimal

        ' Bit 2 adds the top disc, bit 1 the bottom disc and bit 0 the mantle π·(r0 + r1)·slant.
        ' Equal diameters reduce the mantle to π·D·h.
        A_Top = Math.PI * (D1 ^ 2) / 4
        A_Bottom = Math.PI * (D0 ^ 2) / 4
        A_Mantle = (0.25 * Math.PI * (D0 + D1) * Math.Sqrt(4 * (h ^ 2) + (D1 - D0) ^ 2))

        If (faceFlag And 2 ^ 2) Then
            GetZylFrustumSurface += A_Top
        End If
        If (faceFlag And 2 ^ 1) Then
            GetZylFrustumSurface += A_Bottom
        End If
        If (faceFlag And 2 ^ 0) Then
            GetZylFrustumSurface += A_Mantle
        End If
    End Function

    Private Function GetZylFrustumVolume(ByVal D0 As Decimal, ByVal D1 As Decimal, ByVal h As Decimal) As Decimal
        ' Equivalent to π·h/3·(r0² + r1² + r0·r1). Example: D0 = D1 = 2 and h 1 give π·1/12·12 =
        ' π, the volume of a unit-radius cylinder.
        GetZylFrustumVolume = Math.PI * (h) / 12 * ((D0) ^ 2 + (D1) ^ 2 + (D0 * D1))
    End Function

#End Region

End Class
