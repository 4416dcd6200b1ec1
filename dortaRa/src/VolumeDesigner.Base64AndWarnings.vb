' Exports the designer's current segment picture as a Base64 string, and hides the warnings group
' when the user accepts the warnings. ImageToBase64 first calls DrawMeasuresOnPic. It then picks
' the picture box that matches the type of the first entry in mVolumeSegments, keeps that box's
' current image for export, and puts a plain resource picture back into the box. The kept image
' goes through ImageConverter to bytes, then to Base64 with line breaks. VDMessage pairs message
' text with a MsgBoxStyle.
#Region "Imports"

Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D

#End Region ' Imports

Partial Public Class VolumeDesigner

    Inherits System.Windows.Forms.UserControl

#Region "Events"

    Public Delegate Sub ValuesChangedEventHandler()

#End Region ' Events

#Region "Attributes"

#End Region ' Attributes

#Region "Functions"

    ''' <summary>
    ''' mVolumeSegments must hold at least one entry, because element 0 is read. Cube, Zylinder,
    ''' Conveyor and TubeBundelFilter match no branch, so the blank control-sized bitmap is encoded
    ''' instead.
    ''' </summary>
    Public Function ImageToBase64() As String
        DrawMeasuresOnPic()
        Dim graphic As Graphics = Me.CreateGraphics
        Dim blank As New Bitmap(Me.Width, Me.Height, graphic)
        graphic.Dispose()
        Dim image As Bitmap = blank

        If mVolumeSegments(0).SegmentType = enVolSegType.Cyclone Then
            image = picCyclone.Image
            ' If no radio button is checked, picCyclone keeps its current image.
            If rbCycloneTubeVenting.Checked Then
                picCyclone.Image = My.Resources.Cyclone
            ElseIf rbCycloneSideVenting.Checked Then
                picCyclone.Image = My.Resources.CycloneSide
            ElseIf rbCycloneTopVenting.Checked Then
                picCyclone.Image = My.Resources.CycloneTop
            End If
        ElseIf mVolumeSegments(0).SegmentType = enVolSegType.FilterCube Then
            image = picFilter.Image
            picFilter.Image = My.Resources.CubeFilter
        ElseIf mVolumeSegments(0).SegmentType = enVolSegType.FilterZylinder Then
            image = picFilter.Image
            picFilter.Image = My.Resources.ZylFilter
        ElseIf mVolumeSegments(0).SegmentType = enVolSegType.VesselCubeSideVenting Then
            image = picVessel.Image
            picVessel.Image = My.Resources.CubeVesselSideVenting
        ElseIf mVolumeSegments(0).SegmentType = enVolSegType.VesselCubeTopVenting Then
            image = picVessel.Image
            picVessel.Image = My.Resources.CubeVesselTopVenting
        ElseIf mVolumeSegments(0).SegmentType = enVolSegType.VesselZylinderTopVenting Then
            image = picVessel.Image
            picVessel.Image = My.Resources.CylVesselTopVenting
        ElseIf mVolumeSegments(0).SegmentType = enVolSegType.VesseZylinderSideVenting Then
            image = picVessel.Image
            picVessel.Image = My.Resources.CylVesselSideVenting
        ElseIf mVolumeSegments(0).SegmentType = enVolSegType.Room Then
            image = picRoom.Image

            picRoom.Image = My.Resources.roomF2S2T
        End If

        ' image is Nothing only when the chosen picture box held no image. The blank bitmap is
        ' disposed on both paths, after encoding when it was the one used.
        If Not image Is Nothing Then
            Dim converter As ImageConverter = New ImageConverter()
            Dim result As String = System.Convert.ToBase64String(converter.ConvertTo(image, GetType(Byte())), Base64FormattingOptions.InsertLineBreaks)
            blank.Dispose()
            Return result
        Else
            blank.Dispose()
            Return ""
        End If
    End Function

    Private Sub btnAcceptWarnings_Click(sender As Object, e As EventArgs) Handles btnAcceptWarnings.Click
        gbWarnings.Visible = False
    End Sub

#End Region ' Functions

End Class

#Region "Messages"

Public Class VDMessage
    Public Property Message As String
    Public Property MessageType As MsgBoxStyle
End Class

#End Region ' Messages
