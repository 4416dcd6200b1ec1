' Labels the dimension diagram of the current volume segment with the values typed into the
' dimension text boxes, then hands the labelled picture out as a file or as a Base64 string. The
' type of the first entry in mVolumeSegments chooses the picture box to draw on (cyclone, filter
' or vessel), the labels to draw and their pixel positions. DrawMeasuresOnPic writes straight into
' the picture box's image, so SaveGFX2File and ImageToBase64 call it first and then assign the
' matching resource picture again, which keeps the on-screen diagram free of labels. The cyclone
' venting radio buttons pick the cyclone picture and the vent fields to show, and the same
' side-venting choice decides whether vent labels are drawn.
Partial Public Class VolumeDesigner
	Inherits UserControl

	''' <summary>
	''' Parameterless signature, so a handler gets no detail about which value changed and has to
	''' read the control's state itself.
	''' </summary>
	Public Delegate Sub ValuesChangedEventHandler()

#Region "Draw on Image"

	''' <summary>
	''' Each label is the text box value plus "m" in an 18 point font of the control's own font
	''' family, centred on a fixed pixel position: half the measured text size is subtracted, so a
	''' 60 by 28 pixel label aimed at 149,45 starts at 119,31. The positions match the layout of
	''' each resource picture, so a changed picture needs new coordinates. Segment types not listed
	''' draw nothing.
	''' </summary>
	Private Sub DrawMeasuresOnPic()

		' Only the first segment's type is read here; later entries in mVolumeSegments do not
		' affect the drawing.
		Select Case mVolumeSegments(0).SegmentType

			Case enVolSegType.Cyclone  ' Cyclone

				' The Graphics works on the picture box image itself, so the labels stay part of
				' that bitmap until the image is replaced.
				Dim g As Graphics = Graphics.FromImage(picCyclone.Image)
				Dim f As New Font(Font.FontFamily, 18)
				Dim height As Double
				Dim width As Double
				Dim txt As String

				txt = ptbCycloneAirOutDiameterTop.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				' New Point takes integers, so the Double results are rounded to whole pixels.
				g.DrawString(txt, f, Brushes.Black, New Point(149 - width / 2, 45 - height / 2))

				txt = ptbCycloneAirOutDiameterBottom.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(127 - width / 2, 305 - height / 2))

				txt = ptbCycloneAirOutHeight.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(688 - width / 2, 146 - height / 2))

				txt = ptbCycloneAirOutTopHeight.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(777 - width / 2, 76 - height / 2))

				txt = ptbCycloneConicDiameter.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(90 - width / 2, 718 - height / 2))

				txt = ptbCycloneConicHeight.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(758 - width / 2, 469 - height / 2))

				txt = ptbCycloneCylinderDiameter.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(97 - width / 2, 378 - height / 2))

				txt = ptbCycloneCylinderHeight.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(769 - width / 2, 220 - height / 2))

				txt = ptbCycloneSettlingDiameterBottom.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(208 - width / 2, 787 - height / 2))

				txt = ptbCycloneSettlingDiameterTop.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(235 - width / 2, 688 - height / 2))

				txt = ptbCycloneSettlingHeight.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(748 - width / 2, 658 - height / 2))

				' Vent labels are drawn only for side venting, the same case in which
				' CycloneVentingChanged shows the two vent text boxes.
				If rbCycloneSideVenting.Checked Then
					txt = ptbCycloneVentToTop.TextValue & "m"
					height = g.MeasureString(txt, f).Height
					width = g.MeasureString(txt, f).Width
					g.DrawString(txt, f, Brushes.Black, New Point(140 - width / 2, 186 - height / 2))

					txt = ptbCycloneVentHeight.TextValue & "m"

					height = g.MeasureString(txt, f).Height
					width = g.MeasureString(txt, f).Width
					g.DrawString(txt, f, Brushes.Black, New Point(145 - width / 2, 245 - height / 2))
				End If
				' Font and Graphics are released once all labels are drawn; the labelled image
				' itself stays with the picture box.
				f.Dispose()
				g.Dispose()

			Case enVolSegType.FilterCube  ' Filter Cube

				' The cube coordinates assume picFilter holds the cube picture, which SaveGFX2File
				' and ImageToBase64 assign again as CubeFilter.
				Dim g As Graphics = Graphics.FromImage(picFilter.Image)
				Dim f As New Font(Font.FontFamily, 18)
				Dim height As Double
				Dim width As Double
				Dim txt As String

				txt = ptbFilterTopA.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(214 - width / 2, 47 - height / 2))

				txt = ptbFilterTopB.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(454 - width / 2, 64 - height / 2))

				txt = ptbFilterBodyHeight.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(673 - width / 2, 409 - height / 2))

				txt = ptbFilterVentHeight.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(95 - width / 2, 356 - height / 2))

				txt = ptbFilterFl.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(116 - width / 2, 489 - height / 2))

				txt = ptbFilterVentToTop.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(86 - width / 2, 246 - height / 2))

				txt = ptbFilterHopperHeight.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(661 - width / 2, 699 - height / 2))

				txt = ptbFilterHopperA.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(500 - width / 2, 842 - height / 2))

				txt = ptbFilterHopperB.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(285 - width / 2, 804 - height / 2))

				txt = ptbFilterCleanHeight.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(680 - width / 2, 217 - height / 2))
				f.Dispose()
				g.Dispose()

			Case enVolSegType.FilterZylinder  ' Filter Zylinder

				' Same picture box as the cube filter, but with its own coordinate set for the
				' cylindrical picture (ZylFilter) and diameters instead of A and B sides.
				Dim g As Graphics = Graphics.FromImage(picFilter.Image)
				Dim f As New Font(Font.FontFamily, 18)
				Dim height As Double
				Dim width As Double
				Dim txt As String

				txt = ptbFilterTopDiam.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(313 - width / 2, 69 - height / 2))

				txt = ptbFilterCleanHeight.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(675 - width / 2, 165 - height / 2))

				txt = ptbFilterBodyHeight.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(670 - width / 2, 343 - height / 2))

				txt = ptbFilterVentHeight.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(623 - width / 2, 403 - height / 2))

				txt = ptbFilterVentToTop.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(625 - width / 2, 279 - height / 2))

				txt = ptbFilterHopperHeight.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(666 - width / 2, 633 - height / 2))

				txt = ptbFilterHopperDiam.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(263 - width / 2, 814 - height / 2))
				f.Dispose()
				g.Dispose()

			' Both cube vessel types share the common labels; the inner checks add ptbVesselTopFl
			' for top venting, or the side vent area, vent height and vent-to-top labels for side
			' venting.
			Case enVolSegType.VesselCubeTopVenting, enVolSegType.VesselCubeSideVenting  ' Cube Vessel

				Dim g As Graphics = Graphics.FromImage(picVessel.Image)
				Dim f As New Font(Font.FontFamily, 18)
				Dim height As Double
				Dim width As Double
				Dim txt As String

				txt = ptbVesselTopA.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(215 - width / 2, 46 - height / 2))

				txt = ptbVesselTopB.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(453 - width / 2, 63 - height / 2))

				If mVolumeSegments(0).SegmentType = enVolSegType.VesselCubeTopVenting Then
					txt = ptbVesselTopFl.TextValue & "m"
					height = g.MeasureString(txt, f).Height
					width = g.MeasureString(txt, f).Width
					g.DrawString(txt, f, Brushes.Black, New Point(165 - width / 2, 153 - height / 2))
				End If
				If mVolumeSegments(0).SegmentType = enVolSegType.VesselCubeSideVenting Then
					txt = ptbVesselSideFl.TextValue & "m"
					height = g.MeasureString(txt, f).Height
					width = g.MeasureString(txt, f).Width
					g.DrawString(txt, f, Brushes.Black, New Point(97 - width / 2, 491 - height / 2))
				End If

				txt = ptbVesselBodyHeight.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(673 - width / 2, 351 - height / 2))

				txt = ptbVesselHopperHeight.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(660 - width / 2, 694 - height / 2))

				txt = ptbVesselHopperA.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(498 - width / 2, 836 - height / 2))

				txt = ptbVesselHopperB.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(285 - width / 2, 798 - height / 2))

				If mVolumeSegments(0).SegmentType = enVolSegType.VesselCubeSideVenting Then
					txt = ptbVesselVentHeight.TextValue & "m"
					height = g.MeasureString(txt, f).Height
					width = g.MeasureString(txt, f).Width
					g.DrawString(txt, f, Brushes.Black, New Point(96 - width / 2, 353 - height / 2))

					txt = ptbVesselVentToTop.TextValue & "m"
					height = g.MeasureString(txt, f).Height
					width = g.MeasureString(txt, f).Width
					g.DrawString(txt, f, Brushes.Black, New Point(84 - width / 2, 203 - height / 2))
				End If
				f.Dispose()
				g.Dispose()

			' Cylindrical vessels follow the same split: top venting adds the top vent label, and
			' side venting adds vent height and vent-to-top, with no side vent area label.
			Case enVolSegType.VesselZylinderTopVenting, enVolSegType.VesseZylinderSideVenting  ' Cylindric Vessel

				Dim g As Graphics = Graphics.FromImage(picVessel.Image)
				Dim f As New Font(Font.FontFamily, 18)
				Dim height As Double
				Dim width As Double
				Dim txt As String

				txt = ptbVesselTopDiam.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(341 - width / 2, 35 - height / 2))

				txt = ptbVesselBodyHeight.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(722 - width / 2, 322 - height / 2))

				txt = ptbVesselHopperDiam.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(345 - width / 2, 854 - height / 2))

				txt = ptbVesselHopperHeight.TextValue & "m"
				height = g.MeasureString(txt, f).Height
				width = g.MeasureString(txt, f).Width
				g.DrawString(txt, f, Brushes.Black, New Point(710 - width / 2, 634 - height / 2))

				If mVolumeSegments(0).SegmentType = enVolSegType.VesselZylinderTopVenting Then
					txt = ptbVesselTopFl.TextValue & "m"
					height = g.MeasureString(txt, f).Height
					width = g.MeasureString(txt, f).Width
					g.DrawString(txt, f, Brushes.Black, New Point(263 - width / 2, 70 - height / 2))
				End If
				If mVolumeSegments(0).SegmentType = enVolSegType.VesseZylinderSideVenting Then
					txt = ptbVesselVentHeight.TextValue & "m"
					height = g.MeasureString(txt, f).Height
					width = g.MeasureString(txt, f).Width
					g.DrawString(txt, f, Brushes.Black, New Point(643 - width / 2, 418 - height / 2))

					txt = ptbVesselVentToTop.TextValue & "m"
					height = g.MeasureString(txt, f).Height
					width = g.MeasureString(txt, f).Width
					g.DrawString(txt, f, Brushes.Black, New Point(646 - width / 2, 257 - height / 2))
				End If
				f.Dispose()
				g.Dispose()

		End Select

	End Sub

#End Region

#Region "Public Functions"

	''' <summary>
	''' Returns the pixel size of the image now in the picture box that belongs to the first
	''' segment's type; a type outside the chain leaves the default Size of 0 by 0.
	''' </summary>
	Public Function GetImageSize() As Size

		Dim size As New Size

		If mVolumeSegments(0).SegmentType = enVolSegType.Cyclone Then
			size = picCyclone.Image.Size
		ElseIf mVolumeSegments(0).SegmentType = enVolSegType.FilterCube Then
			size = picFilter.Image.Size
		ElseIf mVolumeSegments(0).SegmentType = enVolSegType.FilterZylinder Then
			size = picFilter.Image.Size
		ElseIf mVolumeSegments(0).SegmentType = enVolSegType.VesselCubeSideVenting Then
			size = picVessel.Image.Size
		ElseIf mVolumeSegments(0).SegmentType = enVolSegType.VesselCubeTopVenting Then
			size = picVessel.Image.Size
		ElseIf mVolumeSegments(0).SegmentType = enVolSegType.VesselZylinderTopVenting Then
			size = picVessel.Image.Size
		ElseIf mVolumeSegments(0).SegmentType = enVolSegType.VesseZylinderSideVenting Then
			size = picVessel.Image.Size
		End If

		Return size

	End Function

	''' <summary>
	''' Writes the labelled diagram to sFileName, then assigns the resource picture to the picture
	''' box again so labels do not pile up on screen or in the next export.
	''' </summary>
	Public Sub SaveGFX2File(ByVal sFileName As String)

		' Must run before the save, because the save writes whatever the picture box image holds
		' at that moment.
		DrawMeasuresOnPic()

		If mVolumeSegments(0).SegmentType = enVolSegType.Cyclone Then
			picCyclone.Image.Save(sFileName)

			' The cyclone picture to restore depends on the venting radio button; if none is
			' checked, the labelled image stays in the picture box.
			If rbCycloneTubeVenting.Checked Then
				picCyclone.Image = My.Resources.Cyclone
			ElseIf rbCycloneSideVenting.Checked Then
				picCyclone.Image = My.Resources.CycloneSide
			ElseIf rbCycloneTopVenting.Checked Then
				picCyclone.Image = My.Resources.CycloneTop
			End If

		ElseIf mVolumeSegments(0).SegmentType = enVolSegType.FilterCube Then
			picFilter.Image.Save(sFileName)
			picFilter.Image = My.Resources.CubeFilter

		ElseIf mVolumeSegments(0).SegmentType = enVolSegType.FilterZylinder Then
			picFilter.Image.Save(sFileName)
			picFilter.Image = My.Resources.ZylFilter

		ElseIf mVolumeSegments(0).SegmentType = enVolSegType.VesselCubeSideVenting Then
			picVessel.Image.Save(sFileName)
			picVessel.Image = My.Resources.CubeVesselSideVenting

		ElseIf mVolumeSegments(0).SegmentType = enVolSegType.VesselCubeTopVenting Then
			picVessel.Image.Save(sFileName)
			picVessel.Image = My.Resources.CubeVesselTopVenting

		ElseIf mVolumeSegments(0).SegmentType = enVolSegType.VesselZylinderTopVenting Then
			picVessel.Image.Save(sFileName)
			picVessel.Image = My.Resources.CylVesselTopVenting

		ElseIf mVolumeSegments(0).SegmentType = enVolSegType.VesseZylinderSideVenting Then
			picVessel.Image.Save(sFileName)
			picVessel.Image = My.Resources.CylVesselSideVenting

		End If

	End Sub

	''' <summary>
	''' Returns the labelled diagram as Base64 text of the bytes ImageConverter produces, broken
	''' into 76-character lines by InsertLineBreaks, and restores the resource picture afterwards as
	''' SaveGFX2File does.
	''' </summary>
	Public Function ImageToBase64() As String

		DrawMeasuresOnPic()

		' A bitmap of the control's size, made from the control's Graphics, is the fallback; it is
		' what gets encoded when the segment type matches none of the branches below.
		Dim graph As Graphics = Me.CreateGraphics()
		Dim pic As New Bitmap(Me.Width, Me.Height, graph)
		graph.Dispose()
		Dim placeholder As Bitmap = pic

		If mVolumeSegments(0).SegmentType = enVolSegType.Cyclone Then
			' pic keeps the labelled image object while the picture box gets the resource picture,
			' so the drawing survives for the conversion and the screen returns to the unlabelled
			' diagram.
			pic = picCyclone.Image

			If rbCycloneTubeVenting.Checked Then
				picCyclone.Image = My.Resources.Cyclone
			ElseIf rbCycloneSideVenting.Checked Then
				picCyclone.Image = My.Resources.CycloneSide
			ElseIf rbCycloneTopVenting.Checked Then
				picCyclone.Image = My.Resources.CycloneTop
			End If

		ElseIf mVolumeSegments(0).SegmentType = enVolSegType.FilterCube Then
			pic = picFilter.Image
			picFilter.Image = My.Resources.CubeFilter

		ElseIf mVolumeSegments(0).SegmentType = enVolSegType.FilterZylinder Then
			pic = picFilter.Image
			picFilter.Image = My.Resources.ZylFilter

		ElseIf mVolumeSegments(0).SegmentType = enVolSegType.VesselCubeSideVenting Then
			pic = picVessel.Image
			picVessel.Image = My.Resources.CubeVesselSideVenting

		ElseIf mVolumeSegments(0).SegmentType = enVolSegType.VesselCubeTopVenting Then
			pic = picVessel.Image
			picVessel.Image = My.Resources.CubeVesselTopVenting

		ElseIf mVolumeSegments(0).SegmentType = enVolSegType.VesselZylinderTopVenting Then
			pic = picVessel.Image
			picVessel.Image = My.Resources.CylVesselTopVenting

		ElseIf mVolumeSegments(0).SegmentType = enVolSegType.VesseZylinderSideVenting Then
			pic = picVessel.Image
			picVessel.Image = My.Resources.CylVesselSideVenting

		End If
		' When a branch took the picture box image, the fallback bitmap is no longer needed and is
		' disposed at once; otherwise it is disposed after conversion.
		If pic IsNot placeholder Then placeholder.Dispose()

		If pic IsNot Nothing Then
			Dim conv As New ImageConverter
			Dim picBytes() As Byte
			' The bytes must be read here, before the fallback bitmap can be disposed on the next
			' line.
			picBytes = conv.ConvertTo(pic, GetType(Byte()))
			If pic Is placeholder Then placeholder.Dispose()
			Return Convert.ToBase64String(picBytes, Base64FormattingOptions.InsertLineBreaks)
		Else
			' An empty string means there was no image to encode.
			Return ""
		End If

	End Function

#End Region

#Region "TestEvent"

	''' <summary>
	''' Handles all three venting buttons. CheckedChanged also fires for the button being turned
	''' off, so the current Checked states decide, not the sender. Assigning a new picture also
	''' drops any labels drawn on the previous one.
	''' </summary>
	Private Sub CycloneVentingChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCycloneSideVenting.CheckedChanged, rbCycloneTubeVenting.CheckedChanged, rbCycloneTopVenting.CheckedChanged

		If rbCycloneSideVenting.Checked Then
			picCyclone.Image = My.Resources.CycloneSide
			' The vent height and vent-to-top inputs apply only to side venting, matching the
			' labels DrawMeasuresOnPic draws.
			ptbCycloneVentHeight.Visible = True
			ptbCycloneVentToTop.Visible = True
		ElseIf rbCycloneTubeVenting.Checked Then
			picCyclone.Image = My.Resources.Cyclone
			ptbCycloneVentHeight.Visible = False
			ptbCycloneVentToTop.Visible = False
		ElseIf rbCycloneTopVenting.Checked Then
			picCyclone.Image = My.Resources.CycloneTop
			ptbCycloneVentHeight.Visible = False
			ptbCycloneVentToTop.Visible = False
		End If

	End Sub

	''' <summary>
	''' Only hides the warnings box; the warnings themselves are not cleared here.
	''' </summary>
	Private Sub btnAcceptWarnings_Click(sender As Object, e As EventArgs) Handles btnAcceptWarnings.Click
		gbWarnings.Visible = False
	End Sub

#End Region

End Class

''' <summary>
''' Pairs a message text with a MsgBoxStyle, which sets the button set and icon when the message is
''' shown in a message box.
''' </summary>
Public Class VDMessage

	Public Property Message As String

	Public Property MessageType As MsgBoxStyle

End Class
