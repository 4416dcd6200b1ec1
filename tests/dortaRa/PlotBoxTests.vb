Imports System.IO
Imports Xunit

<Collection("dortaRa forms and settings")>
Public Class PlotBoxTests

    ''' <summary>
    ''' Builds a 600 by 450 form with a plot and sets its margins, then adds 11 red points with X =
    ''' x * scale and Y = x² / scale for x = 0 to 10. With the default scale 1 the curve runs from
    ''' (0, 0) to (10, 100). With scale 0.003 it ends at X 0.03.
    ''' </summary>
    Private Shared Function PlotWithCurve(Optional scale As Double = 1, Optional autoPrefix As Boolean = False) As dortaRa.melnedorPlotBoxNet
        Dim frm As New Form With {.Width = 600, .Height = 450}
        Dim plot As New dortaRa.melnedorPlotBoxNet With {.XExponent = 1, .YExponent = 1}
        frm.Controls.Add(plot)
        ' the margins as the programs' designers set them
        plot.PicBottom = 50
        plot.PicLeft = 70
        plot.PicRight = 10
        plot.PicTop = 30
        frm.Show()
        plot.DrawColor = Color.Red
        plot.DrawSize = 3
        plot.AutoPrefix = autoPrefix
        plot.NewCurve("Pred")
        For x As Integer = 0 To 10
            plot.AddPoint(New dortaRa.PlotPoint With {.X = x * scale, .Y = x * x / scale, .Color = Color.Red, .DrawSize = 0})
        Next
        ' The auto-prefix test reads the combo selections right after this call, so the prefixes
        ' must already be chosen once the curve is fitted.
        plot.FitCurve2Pic()
        Return plot
    End Function

    <Fact>
    Public Sub SaveGFX2FileWritesAJpegOfThePlot()
        Dim plot As dortaRa.melnedorPlotBoxNet = PlotWithCurve()
        ' A random temp name keeps repeated or parallel runs from writing to the same file.
        Dim file As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".jpg")
        plot.SaveGFX2File(file)
        Using img As Image = Image.FromFile(file)
            Assert.Equal(Imaging.ImageFormat.Jpeg.Guid, img.RawFormat.Guid)
            Assert.Equal(plot.Size, img.Size)
        End Using
        ' The file is deleted only after the Using block, because Image.FromFile keeps the file
        ' open until the image is disposed.
        System.IO.File.Delete(file)
        plot.FindForm().Close()
    End Sub

    <Fact>
    Public Sub ImageToBase64ReturnsTheDrawnPlot()
        Dim plot As dortaRa.melnedorPlotBoxNet = PlotWithCurve()
        Using bmp As New Bitmap(New MemoryStream(Convert.FromBase64String(plot.ImageToBase64())))
            Assert.Equal(plot.Size, bmp.Size)
            Dim red As Integer = 0
            For x As Integer = 0 To bmp.Width - 1
                For y As Integer = 0 To bmp.Height - 1
                    Dim c As Color = bmp.GetPixel(x, y)
                    ' Counts strongly red pixels, since the curve is drawn in Color.Red and
                    ' nothing else on the plot is expected to be that red.
                    If c.R > 200 AndAlso c.G < 60 AndAlso c.B < 60 Then red += 1
                Next
            Next
            ' The bound is set above 11, the number of points added.
            Assert.True(red > 11, "curve points drawn: " & red)
        End Using
        plot.FindForm().Close()
    End Sub

    <Fact>
    Public Sub ChosenPrefixItemsGiveTheirPowersOfTen()
        Dim plot As dortaRa.melnedorPlotBoxNet = PlotWithCurve()
        ' The prefix fields hold the factor that turns data into shown units, not the SI power.
        ' For example, "k" gives 0.001 (5000 shows as 5) and "µ" gives 1e6.
        plot.mnuXPrefixCombo.SelectedItem = "k"
        plot.mnuYPrefixCombo.SelectedItem = "µ"
        ' The plot is fitted again after the selection so that the prefix fields are updated
        ' before they are read.
        plot.FitCurve2Pic()
        ' The two values differ greatly in size, so each is compared with its own number of
        ' decimal places.
        Assert.Equal(0.001, plot.xPrefix, 12)
        Assert.Equal(1000000.0, plot.yPrefix, 3)
        plot.FindForm().Close()
    End Sub

    <Fact>
    Public Sub AutoPrefixSelectsTheItemOfTheDataRange()
        ' x up to 0.03 is shown in milli, y up to 3333 in kilo
        Dim plot As dortaRa.melnedorPlotBoxNet = PlotWithCurve(0.003, True)
        ' With scale 0.003 the largest X is 0.03, which is shown in milli. Its factor is 1000, so
        ' 0.03 shows as 30.
        Assert.Equal("m", plot.mnuXPrefixCombo.SelectedItem)
        Assert.Equal("k", plot.mnuYPrefixCombo.SelectedItem)
        Assert.Equal(1000.0, plot.xPrefix, 6)
        plot.FindForm().Close()
    End Sub

    ''' <summary>
    ''' Calls a private mouse handler by name with a left-button event at (x, y), passing the plot
    ''' itself as the sender.
    ''' </summary>
    Private Shared Sub Mouse(plot As dortaRa.melnedorPlotBoxNet, handler As String, x As Integer, y As Integer)
        plot.GetType().GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(plot, {plot, New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    ''' <summary>
    ''' Sends the plot's Shift key-down handler before the mouse sequence. Shift with a drag is the
    ''' zoom gesture these tests exercise.
    ''' </summary>
    Private Shared Sub ShiftDrag(plot As dortaRa.melnedorPlotBoxNet, x0 As Integer, y0 As Integer, x1 As Integer, y1 As Integer)
        plot.GetType().GetMethod("melnedorPlotBoxNet_KeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(plot, {plot, New KeyEventArgs(Keys.ShiftKey)})
        Mouse(plot, "pic_MouseDown", x0, y0)
        ' The move is skipped when x is unchanged, so a click on one spot sends only mouse down
        ' and mouse up. Only x is compared.
        If x1 <> x0 Then Mouse(plot, "pic_MouseMove", x1, y1)
        Mouse(plot, "pic_MouseUp", x1, y1)
    End Sub

    <Fact>
    Public Sub ShiftClickWithoutDraggingKeepsTheView()
        Dim plot As dortaRa.melnedorPlotBoxNet = PlotWithCurve()
        ' Zooms to the rectangle from (75, 150) to (300, 295). The image of this zoomed view is
        ' then the reference.
        ShiftDrag(plot, 75, 150, 300, 295)
        Dim zoomed As String = plot.ImageToBase64()
        ' A Shift click on a single spot must leave the image pixel for pixel as it was.
        ShiftDrag(plot, 100, 100, 100, 100)
        Assert.Equal(zoomed, plot.ImageToBase64())
        plot.FindForm().Close()
    End Sub

    <Fact>
    Public Sub ZoomForwardAfterAddingAPointGoesBackToTheZoomedView()
        Dim plot As dortaRa.melnedorPlotBoxNet = PlotWithCurve()
        ShiftDrag(plot, 75, 150, 300, 295)
        ' Reads the private view fields x0, x1, y0 and y1 by reflection and joins them into one
        ' string, so renaming any of these fields breaks the test.
        Dim view = Function() String.Join(" ", {"x0", "x1", "y0", "y1"}.Select(Function(f) plot.GetType().GetField(f, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(plot)))
        Dim zoomed As String = view()
        ' The assertion that follows shows that adding the point (11, 121) changes the view range.
        ' Zoom forward must then bring back the range saved from the drag.
        plot.AddPoint(11, 121)
        Assert.NotEqual(zoomed, view())
        plot.GetType().GetMethod("mnuZoomForward_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(plot, {plot, EventArgs.Empty})
        Assert.Equal(zoomed, view())
        plot.FindForm().Close()
    End Sub
End Class
