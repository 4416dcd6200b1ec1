' Part of a UserControl that prints the dimension values typed into its text boxes as labels on
' the diagram picture for the first volume segment's type, reports that picture's size, and
' exports a labelled copy to a file. mVolumeSegments(0).SegmentType is the shared state that picks
' the PictureBox (picCyclone, picFilter, picVessel or picRoom) and the label set.
' DrawMeasuresOnPic draws, and SaveGFX2File calls it, writes the result to disk and then puts an
' unlabelled picture back. Drawing changes the displayed image itself, so every draw must be
' followed by such a reset, or the next draw stacks labels over old ones.
Partial Public Class VolumeDesigner
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Writes each dimension as its text-box value plus "m", in an 18-point font of the control's
    ''' own family, centred on a fixed pixel position in the diagram. Only SaveGFX2File calls it
    ''' here, and that method resets the picture afterwards. For the cyclone, filter and vessel
    ''' pictures the labels go straight into the PictureBox's current image. For the room picture
    ''' they go into a copy that replaces it.
    ''' </summary>
    Private Sub DrawMeasuresOnPic()

        ' Only the first segment decides which diagram is labelled, so mVolumeSegments must hold
        ' at least one element. A type not listed in any Case draws nothing.
        Select Case mVolumeSegments(0).SegmentType

            Case enVolSegType.Cyclone
                Dim sString As String
                Dim Iheight As Double
                Dim Iwidth As Double
                ' The Graphics wraps the PictureBox's own image, so the labels change that bitmap
                ' in place until the image is replaced.
                Dim gr As Graphics = Graphics.FromImage(picCyclone.Image)
                ' draw Width, Length and Height on Image    

                Dim fontDraw As New Font(Me.Font.FontFamily, 18)
                '
                ' Up-left corner.
                '
                sString = ptbCycloneAirOutDiameterTop.TextValue & "m"
                ' MeasureString gives the rendered size of the label in this font. Height and
                ' width are used to centre the text on the anchor point, not to place its top-left
                ' corner there.
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                ' Centring example: a label measuring 80 by 28 pixels at anchor (149, 45) starts
                ' at (109, 31). CInt rounds halves to even, so 149 - 40.5 = 108.5 becomes 108.
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(149 - Iwidth / 2), CInt(45 - Iheight / 2)))

                ' Each following block repeats the same measure-and-centre pattern. Only the text
                ' box and the anchor point, tied to this diagram's layout, change.
                sString = ptbCycloneAirOutDiameterBottom.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(127 - Iwidth / 2), CInt(305 - Iheight / 2)))

                sString = ptbCycloneAirOutHeight.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(688 - Iwidth / 2), CInt(146 - Iheight / 2)))

                sString = ptbCycloneAirOutTopHeight.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(777 - Iwidth / 2), CInt(76 - Iheight / 2)))

                sString = ptbCycloneConicDiameter.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(90 - Iwidth / 2), CInt(718 - Iheight / 2)))

                sString = ptbCycloneConicHeight.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(758 - Iwidth / 2), CInt(469 - Iheight / 2)))

                sString = ptbCycloneCylinderDiameter.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(97 - Iwidth / 2), CInt(378 - Iheight / 2)))

                sString = ptbCycloneCylinderHeight.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(769 - Iwidth / 2), CInt(220 - Iheight / 2)))

                sString = ptbCycloneSettlingDiameterBottom.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(208 - Iwidth / 2), CInt(787 - Iheight / 2)))

                sString = ptbCycloneSettlingDiameterTop.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(235 - Iwidth / 2), CInt(688 - Iheight / 2)))

                sString = ptbCycloneSettlingHeight.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(748 - Iwidth / 2), CInt(658 - Iheight / 2)))

                ' The two vent dimensions are drawn only when side venting is selected, which
                ' matches the side-venting cyclone picture that SaveGFX2File restores.
                If rbCycloneSideVenting.Checked Then

                    sString = ptbCycloneVentToTop.TextValue & "m"
                    Iheight = gr.MeasureString(sString, fontDraw).Height
                    Iwidth = gr.MeasureString(sString, fontDraw).Width
                    gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(140 - Iwidth / 2), CInt(186 - Iheight / 2)))

                    sString = ptbCycloneVentHeight.TextValue & "m"
                    Iheight = gr.MeasureString(sString, fontDraw).Height
                    Iwidth = gr.MeasureString(sString, fontDraw).Width
                    gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(145 - Iwidth / 2), CInt(245 - Iheight / 2)))

                End If
                ' Only the Graphics and the Font created in this case are disposed. Brushes.Black
                ' is a shared system brush and stays alive.
                gr.Dispose()
                fontDraw.Dispose()


            ' The cube filter and the cylindrical filter both draw into picFilter. They use
            ' separate anchor sets because each has its own diagram.
            Case enVolSegType.FilterCube

                Dim sString As String
                Dim Iheight As Double
                Dim Iwidth As Double
                Dim gr As Graphics = Graphics.FromImage(picFilter.Image)
                Dim fontDraw As New Font(Me.Font.FontFamily, 18)

                ' The cube filter labels its top and hopper with two side lengths (A and B). The
                ' cylindrical filter below uses single diameters instead.
                sString = ptbFilterTopA.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(214 - Iwidth / 2), CInt(47 - Iheight / 2)))

                sString = ptbFilterTopB.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(454 - Iwidth / 2), CInt(64 - Iheight / 2)))

                sString = ptbFilterBodyHeight.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(673 - Iwidth / 2), CInt(409 - Iheight / 2)))

                sString = ptbFilterVentHeight.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(95 - Iwidth / 2), CInt(356 - Iheight / 2)))

                sString = ptbFilterFl.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(116 - Iwidth / 2), CInt(489 - Iheight / 2)))

                sString = ptbFilterVentToTop.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(86 - Iwidth / 2), CInt(246 - Iheight / 2)))

                sString = ptbFilterHopperHeight.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(661 - Iwidth / 2), CInt(699 - Iheight / 2)))

                sString = ptbFilterHopperA.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(500 - Iwidth / 2), CInt(842 - Iheight / 2)))

                sString = ptbFilterHopperB.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(285 - Iwidth / 2), CInt(804 - Iheight / 2)))

                sString = ptbFilterCleanHeight.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(680 - Iwidth / 2), CInt(217 - Iheight / 2)))
                gr.Dispose()
                fontDraw.Dispose()

            ' Several text boxes here (clean height, body height, vent height, vent-to-top, hopper
            ' height) are also used by the cube filter. They land at different coordinates because
            ' the cylinder picture is laid out differently.
            Case enVolSegType.FilterZylinder


                Dim sString As String
                Dim Iheight As Double
                Dim Iwidth As Double
                ' As in the other non-room cases, the labels go directly into the image the
                ' PictureBox is showing.
                Dim gr As Graphics = Graphics.FromImage(picFilter.Image)
                Dim fontDraw As New Font(Me.Font.FontFamily, 18)

                sString = ptbFilterTopDiam.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(313 - Iwidth / 2), CInt(69 - Iheight / 2)))

                sString = ptbFilterCleanHeight.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(675 - Iwidth / 2), CInt(165 - Iheight / 2)))

                sString = ptbFilterBodyHeight.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(670 - Iwidth / 2), CInt(343 - Iheight / 2)))

                sString = ptbFilterVentHeight.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(623 - Iwidth / 2), CInt(403 - Iheight / 2)))

                sString = ptbFilterVentToTop.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(625 - Iwidth / 2), CInt(279 - Iheight / 2)))

                sString = ptbFilterHopperHeight.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(666 - Iwidth / 2), CInt(633 - Iheight / 2)))

                sString = ptbFilterHopperDiam.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(263 - Iwidth / 2), CInt(814 - Iheight / 2)))
                gr.Dispose()
                fontDraw.Dispose()

            ' Both cube vessel venting types share one Case and the same common labels. The If
            ' blocks below add the labels that belong to only one of them.
            Case enVolSegType.VesselCubeSideVenting, enVolSegType.VesselCubeTopVenting

                Dim sString As String
                Dim Iheight As Double
                Dim Iwidth As Double
                Dim gr As Graphics = Graphics.FromImage(picVessel.Image)
                Dim fontDraw As New Font(Me.Font.FontFamily, 18)

                sString = ptbVesselTopA.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(215 - Iwidth / 2), CInt(46 - Iheight / 2)))

                sString = ptbVesselTopB.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(453 - Iwidth / 2), CInt(63 - Iheight / 2)))

                ' The top-venting label is drawn only for the top-venting cube vessel. Example:
                ' for VesselCubeSideVenting this block is skipped, and the two side-venting blocks
                ' below run instead.
                If mVolumeSegments(0).SegmentType = enVolSegType.VesselCubeTopVenting Then

                    sString = ptbVesselTopFl.TextValue & "m"
                    Iheight = gr.MeasureString(sString, fontDraw).Height
                    Iwidth = gr.MeasureString(sString, fontDraw).Width
                    gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(165 - Iwidth / 2), CInt(153 - Iheight / 2)))

                End If


                ' The side-venting label sits at the lower left of the cube picture. The matching
                ' vent height and vent-to-top labels are added further down, under the same
                ' condition.
                If mVolumeSegments(0).SegmentType = enVolSegType.VesselCubeSideVenting Then

                    sString = ptbVesselSideFl.TextValue & "m"
                    Iheight = gr.MeasureString(sString, fontDraw).Height
                    Iwidth = gr.MeasureString(sString, fontDraw).Width
                    gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(97 - Iwidth / 2), CInt(491 - Iheight / 2)))

                End If

                sString = ptbVesselBodyHeight.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(673 - Iwidth / 2), CInt(351 - Iheight / 2)))

                sString = ptbVesselHopperHeight.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(660 - Iwidth / 2), CInt(694 - Iheight / 2)))

                sString = ptbVesselHopperA.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(498 - Iwidth / 2), CInt(836 - Iheight / 2)))

                sString = ptbVesselHopperB.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(285 - Iwidth / 2), CInt(798 - Iheight / 2)))


                ' Second side-venting block. It is kept separate so the vent labels are drawn
                ' after the body and hopper labels. The condition is the same as the block above.
                If mVolumeSegments(0).SegmentType = enVolSegType.VesselCubeSideVenting Then

                    sString = ptbVesselVentHeight.TextValue & "m"
                    Iheight = gr.MeasureString(sString, fontDraw).Height
                    Iwidth = gr.MeasureString(sString, fontDraw).Width
                    gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(96 - Iwidth / 2), CInt(353 - Iheight / 2)))

                    sString = ptbVesselVentToTop.TextValue & "m"
                    Iheight = gr.MeasureString(sString, fontDraw).Height
                    Iwidth = gr.MeasureString(sString, fontDraw).Width
                    gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(84 - Iwidth / 2), CInt(203 - Iheight / 2)))

                End If
                gr.Dispose()
                fontDraw.Dispose()


            ' The cylindrical vessel uses one diameter each for top and hopper in place of the
            ' cube's A and B lengths. Its body and hopper height anchors sit further right than in
            ' the cube picture.
            Case enVolSegType.VesselZylinderTopVenting, enVolSegType.VesseZylinderSideVenting

                Dim sString As String
                Dim Iheight As Double
                Dim Iwidth As Double
                Dim gr As Graphics = Graphics.FromImage(picVessel.Image)
                Dim fontDraw As New Font(Me.Font.FontFamily, 18)

                sString = ptbVesselTopDiam.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(341 - Iwidth / 2), CInt(35 - Iheight / 2)))

                sString = ptbVesselBodyHeight.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(722 - Iwidth / 2), CInt(322 - Iheight / 2)))

                sString = ptbVesselHopperDiam.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(345 - Iwidth / 2), CInt(854 - Iheight / 2)))

                sString = ptbVesselHopperHeight.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(710 - Iwidth / 2), CInt(634 - Iheight / 2)))


                ' Only the top-venting cylinder shows the top venting label.
                If mVolumeSegments(0).SegmentType = enVolSegType.VesselZylinderTopVenting Then

                    sString = ptbVesselTopFl.TextValue & "m"
                    Iheight = gr.MeasureString(sString, fontDraw).Height
                    Iwidth = gr.MeasureString(sString, fontDraw).Width
                    gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(263 - Iwidth / 2), CInt(70 - Iheight / 2)))

                End If


                ' Only the side-venting cylinder shows the vent height and vent-to-top labels.
                ' Their anchors are near the right-hand dimension column, unlike the cube vessel's
                ' left-side placement.
                If mVolumeSegments(0).SegmentType = enVolSegType.VesseZylinderSideVenting Then

                    sString = ptbVesselVentHeight.TextValue & "m"
                    Iheight = gr.MeasureString(sString, fontDraw).Height
                    Iwidth = gr.MeasureString(sString, fontDraw).Width
                    gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(643 - Iwidth / 2), CInt(418 - Iheight / 2)))

                    sString = ptbVesselVentToTop.TextValue & "m"
                    Iheight = gr.MeasureString(sString, fontDraw).Height
                    Iwidth = gr.MeasureString(sString, fontDraw).Width
                    gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(646 - Iwidth / 2), CInt(257 - Iheight / 2)))

                End If
                gr.Dispose()
                fontDraw.Dispose()

            ' Unlike the other cases, the room picture is never redrawn in place. The labels go
            ' onto a copy, which then replaces the displayed image.
            Case enVolSegType.Room
                ' The Bitmap constructor copies the current room picture into a new bitmap that
                ' this method owns and can draw on freely.
                Dim bmp = New Bitmap(picRoom.Image)
                Dim sString As String
                Dim Iheight As Double
                Dim Iwidth As Double
                ' This Graphics draws into the copy, so picRoom keeps showing the unlabelled image
                ' until the swap at the end of the case.
                Dim gr As Graphics = Graphics.FromImage(bmp)
                Dim fontDraw As New Font(Me.Font.FontFamily, 18)

                sString = ptbRoomFront.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(122 - Iwidth / 2), CInt(587 - Iheight / 2)))

                sString = ptbRoomSide.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(717 - Iwidth / 2), CInt(594 - Iheight / 2)))

                sString = ptbRoomHeight.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(992 - Iwidth / 2), CInt(338 - Iheight / 2)))

                sString = ptbRoomRoof.TextValue & "m"
                Iheight = gr.MeasureString(sString, fontDraw).Height
                Iwidth = gr.MeasureString(sString, fontDraw).Width
                gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(1012 - Iwidth / 2), CInt(112 - Iheight / 2)))

                ' The three Select Case blocks are deliberately separate so that one venting type
                ' can match several of them. Example: RoomVentTFS is listed in all three, so it
                ' gets front, side and top labels. RoomVentS matches only the second block.
                Select Case mVolumeSegments(0).RoomVentingType

                    ' Front horizontal and vertical venting dimensions are drawn for the venting
                    ' types listed on these two lines.
                    Case enRoomVentingType.RoomVentF, enRoomVentingType.RoomVentF2, enRoomVentingType.RoomVentTF2, enRoomVentingType.RoomVentFS, enRoomVentingType.RoomVentF2S,
              enRoomVentingType.RoomVentFS2, enRoomVentingType.RoomVentF2S2, enRoomVentingType.RoomVentTFS, enRoomVentingType.RoomVentTF2S, enRoomVentingType.RoomVentTFS2, enRoomVentingType.RoomVentTF2S2


                        sString = ptbRoomFrontFLHor.TextValue & "m"
                        Iheight = gr.MeasureString(sString, fontDraw).Height
                        Iwidth = gr.MeasureString(sString, fontDraw).Width
                        gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(185 - Iwidth / 2), CInt(266 - Iheight / 2)))

                        sString = ptbRoomFrontFLVer.TextValue & "m"
                        Iheight = gr.MeasureString(sString, fontDraw).Height
                        Iwidth = gr.MeasureString(sString, fontDraw).Width
                        gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(30 - Iwidth / 2), CInt(323 - Iheight / 2)))

                End Select

                ' Side venting dimensions are drawn for the types listed here. Several of them are
                ' also in the front list above, and each match adds its own pair of labels.
                Select Case mVolumeSegments(0).RoomVentingType

                    Case enRoomVentingType.RoomVentS, enRoomVentingType.RoomVentS2, enRoomVentingType.RoomVentTS, enRoomVentingType.RoomVentTS2,
       enRoomVentingType.RoomVentFS, enRoomVentingType.RoomVentF2S,
       enRoomVentingType.RoomVentFS2, enRoomVentingType.RoomVentF2S2, enRoomVentingType.RoomVentTFS, enRoomVentingType.RoomVentTF2S,
       enRoomVentingType.RoomVentTFS2, enRoomVentingType.RoomVentTF2S2

                        sString = ptbRoomSideFLHor.TextValue & "m"
                        Iheight = gr.MeasureString(sString, fontDraw).Height
                        Iwidth = gr.MeasureString(sString, fontDraw).Width
                        gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(669 - Iwidth / 2), CInt(253 - Iheight / 2)))

                        sString = ptbRoomSideFLVer.TextValue & "m"
                        Iheight = gr.MeasureString(sString, fontDraw).Height
                        Iwidth = gr.MeasureString(sString, fontDraw).Width
                        gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(305 - Iwidth / 2), CInt(432 - Iheight / 2)))

                End Select


                ' Top venting dimensions are drawn for the types listed here. The second of these
                ' labels has its anchor only 17 pixels from the top edge.
                Select Case mVolumeSegments(0).RoomVentingType

                    Case enRoomVentingType.RoomVentT, enRoomVentingType.RoomVentTF, enRoomVentingType.RoomVentTF2, enRoomVentingType.RoomVentTS,
               enRoomVentingType.RoomVentTS2, enRoomVentingType.RoomVentTFS, enRoomVentingType.RoomVentTF2S, enRoomVentingType.RoomVentTFS2,
               enRoomVentingType.RoomVentTF2S2

                        sString = ptbRoomTopFLx.TextValue & "m"
                        Iheight = gr.MeasureString(sString, fontDraw).Height
                        Iwidth = gr.MeasureString(sString, fontDraw).Width
                        gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(428 - Iwidth / 2), CInt(64 - Iheight / 2)))

                        sString = ptbRoomTopFLy.TextValue & "m"
                        Iheight = gr.MeasureString(sString, fontDraw).Height
                        Iwidth = gr.MeasureString(sString, fontDraw).Width
                        gr.DrawString(sString, fontDraw, Brushes.Black, New Point(CInt(642 - Iwidth / 2), CInt(17 - Iheight / 2)))

                End Select
                ' The Graphics and Font are released before the swap, so the copy is no longer
                ' being drawn on when it becomes the displayed image.
                gr.Dispose()
                fontDraw.Dispose()
                ' Hold the current image so it can be disposed after the PictureBox points at the
                ' new bitmap. Disposing it first would leave the control referencing a disposed
                ' image.
                Dim oldImage = picRoom.Image
                picRoom.Image = bmp
                ' Releases the unlabelled image that was showing. SaveGFX2File keeps its own
                ' separate copy, so it can still restore the unlabelled picture.
                oldImage.Dispose()
        End Select

    End Sub

    ''' <summary>
    ''' Returns the pixel size of the picture matching the first segment's type. It reads the same
    ''' PictureBox that DrawMeasuresOnPic draws on.
    ''' </summary>
    Public Function GetImageSize() As Size

        ' Starts from an empty Size of 0 by 0, which is what the function returns when the segment
        ' type matches none of the branches below.
        GetImageSize = New Size

        ' The filter types both map to picFilter, the four vessel types to picVessel, and the
        ' cyclone and room each to their own PictureBox. The branches mirror the Cases in
        ' DrawMeasuresOnPic.
        If mVolumeSegments(0).SegmentType = enVolSegType.Cyclone Then
            GetImageSize = picCyclone.Image.Size
        ElseIf mVolumeSegments(0).SegmentType = enVolSegType.FilterCube Then
            GetImageSize = picFilter.Image.Size
        ElseIf mVolumeSegments(0).SegmentType = enVolSegType.FilterZylinder Then
            GetImageSize = picFilter.Image.Size
        ElseIf mVolumeSegments(0).SegmentType = enVolSegType.VesselCubeSideVenting Then
            GetImageSize = picVessel.Image.Size
        ElseIf mVolumeSegments(0).SegmentType = enVolSegType.VesselCubeTopVenting Then
            GetImageSize = picVessel.Image.Size
        ElseIf mVolumeSegments(0).SegmentType = enVolSegType.VesselZylinderTopVenting Then
            GetImageSize = picVessel.Image.Size
        ElseIf mVolumeSegments(0).SegmentType = enVolSegType.VesseZylinderSideVenting Then
            GetImageSize = picVessel.Image.Size
        ElseIf mVolumeSegments(0).SegmentType = enVolSegType.Room Then
            GetImageSize = picRoom.Image.Size
        End If

    End Function

    ''' <summary>
    ''' Exports the current diagram with dimension labels to sFileName, then restores an unlabelled
    ''' picture on screen. Order matters: snapshot (room only), draw, save, restore. Saving before
    ''' drawing would write an unlabelled file, and skipping the restore would leave labels that the
    ''' next export draws over again.
    ''' </summary>
    Public Sub SaveGFX2File(sFileName As String)

        ' The room picture is not reloaded from resources afterwards, so an unlabelled copy is
        ' taken here, before DrawMeasuresOnPic replaces it with a labelled one. For other types
        ' roomImage stays Nothing and is never used.
        Dim roomImage As Image = Nothing
        If mVolumeSegments(0).SegmentType = enVolSegType.Room Then
            roomImage = New Bitmap(picRoom.Image)
        End If

        ' After this call the active PictureBox holds the labelled image. Non-room images were
        ' drawn in place, and the room image was swapped for a labelled copy.
        DrawMeasuresOnPic()

        ' Each branch saves the labelled image, then replaces it. Without the replacement,
        ' repeated exports would print new labels over the old ones.
        If mVolumeSegments(0).SegmentType = enVolSegType.Cyclone Then

            ' Image.Save with only a file name chooses the output format from the image itself,
            ' not from the extension in sFileName.
            picCyclone.Image.Save(sFileName)
            ' Replace Image with resource one
            If rbCycloneTubeVenting.Checked = True Then
                ' The unlabelled picture is chosen by the checked venting option. If none of the
                ' three radio buttons is checked, the labelled image stays on display.
                picCyclone.Image = My.Resources.Cyclone
            ElseIf rbCycloneSideVenting.Checked = True Then
                picCyclone.Image = My.Resources.CycloneSide
            ElseIf rbCycloneTopVenting.Checked = True Then
                picCyclone.Image = My.Resources.CycloneTop
            End If
        ElseIf mVolumeSegments(0).SegmentType = enVolSegType.FilterCube Then
            ' The cube and cylindrical filter branches both save picFilter but restore different
            ' resource pictures, matching the diagram each one was labelled on.
            picFilter.Image.Save(sFileName)
            ' Replace Image with resource one
            picFilter.Image = My.Resources.CubeFilter
        ElseIf mVolumeSegments(0).SegmentType = enVolSegType.FilterZylinder Then
            picFilter.Image.Save(sFileName)
            ' Replace Image with resource one
            picFilter.Image = My.Resources.ZylFilter
        ElseIf mVolumeSegments(0).SegmentType = enVolSegType.VesselCubeSideVenting Then
            picVessel.Image.Save(sFileName)
            ' Side-venting cube vessel: restore its own resource picture, as the other vessel
            ' branches do with theirs.
            picVessel.Image = My.Resources.CubeVesselSideVenting
        ElseIf mVolumeSegments(0).SegmentType = enVolSegType.VesselCubeTopVenting Then
            picVessel.Image.Save(sFileName)
            ' Replace Image with resource one
            picVessel.Image = My.Resources.CubeVesselTopVenting
        ElseIf mVolumeSegments(0).SegmentType = enVolSegType.VesselZylinderTopVenting Then
            picVessel.Image.Save(sFileName)
            ' Replace Image with resource one
            picVessel.Image = My.Resources.CylVesselTopVenting
        ElseIf mVolumeSegments(0).SegmentType = enVolSegType.VesseZylinderSideVenting Then
            picVessel.Image.Save(sFileName)
            ' Replace Image with resource one
            picVessel.Image = My.Resources.CylVesselSideVenting
        ElseIf mVolumeSegments(0).SegmentType = enVolSegType.Room Then
            ' Saves the labelled copy that DrawMeasuresOnPic placed in picRoom.
            picRoom.Image.Save(sFileName)
            ' Keep a reference to the labelled bitmap so it can be released once the PictureBox no
            ' longer shows it.
            Dim labelledImage = picRoom.Image
            ' Puts back the unlabelled snapshot taken at the start. From here on the PictureBox
            ' owns that snapshot in place of the labelled copy.
            picRoom.Image = roomImage
            ' Disposed only after the swap, so picRoom never points at a disposed image.
            labelledImage.Dispose()
        End If

    End Sub

End Class
