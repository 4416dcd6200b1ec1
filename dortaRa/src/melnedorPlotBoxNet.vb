' A WinForms user control that plots named point curves inside a rectangle laid out by the child
' control pic, and lets the user pan, zoom and export the view. Callers create a curve with
' NewCurve or AddCurve and then feed points with AddPoint, which appends to the most recently
' added curve and refits the view. The visible data range lives in x0, x1, y0 and y1. BoundChanged
' turns that range into the scales and offsets that T and iT use to map data to pixels and back,
' so every change of the range must be followed by BoundChanged before painting. Mouse and wheel
' handlers, steered by flags that key presses set, edit that range and keep a zoom history.
' Everything is drawn by PaintOnBMP, which also renders the bitmaps used for file, Base64 and
' clipboard export.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO

''' <summary>
''' Curves and PlotcheckBoxes are parallel: the checkbox at a curve's index decides whether that
''' curve is drawn and fitted. Every drawing coordinate is relative to pic's bounds, which the
''' Resize handler derives from the four margin fields.
''' </summary>
Public Class melnedorPlotBoxNet
    ''' <summary>
    ''' die Farbe mit der die nächste Kurve gezeichnet wird
    ''' </summary>
    ''' <returns></returns>
    <Category("Appearance"),
    Description("Die Farbe mit der die Kurve gezeichnet werden soll")>
    Property DrawColor As System.Drawing.Color
    ''' <summary>
    ''' Die Strichdicke mit der gezeichnet werden soll.
    ''' </summary>
    <Category("PlotEigenschaften")>
    Property DrawSize As Integer
    <Category("PlotEigenschaften")>
    Property XLabel As String
    <Category("PlotEigenschaften")>
    Property YLabel As String
    <Category("PlotEigenschaften")>
    Property XUnit As String
    <Category("PlotEigenschaften")>
    Property YUnit As String
    ''' <summary>
    ''' Power of the x unit in the prefix math: prefixes step by 3 * XExponent powers of ten, so
    ''' with XExponent 2 the prefix k corresponds to a factor of 10^-6.
    ''' </summary>
    <Category("PlotEigenschaften")>
    Property XExponent As Integer
    <Category("PlotEigenschaften")>
    Property YExponent As Integer
    <Category("PlotEigenschaften")>
    Property LabelScale As Double
    <Category("PlotEigenschaften")>
    Property ShowControlBoxes As Boolean
    ''' <summary>
    ''' verwende exakt: Daten_max = View_max und Data_min = View_min
    ''' </summary>
    ''' <returns></returns>
    <Category("PlotEigenschaften")>
    Property ZoomFitExact As Boolean
    ''' <summary>
    ''' gibt an, ob die Datenpunkte mit Linien verbunden werden sollen,
    ''' oder ob nur einzelne Punkte gezeichnet werden sollen
    ''' </summary>
    ''' <returns></returns>
    <Category("PlotEigenschaften")>
    Property ConnectPoints As Boolean
        Set(value As Boolean)
            ' The menu item's Checked flag is the only storage for this setting, so the property
            ' and the context menu cannot disagree; FixAxesOnScreen, ShowInfo, ShowGrid,
            ' AxesOutside and AutoPrefix below follow the same pattern.
            Me.mnuConnectPoints.Checked = value
        End Set
        Get
            ConnectPoints = Me.mnuConnectPoints.Checked
        End Get
    End Property
    <Category("Appearance")>
    Property PlotBackColor As System.Drawing.Color
        Set(value As Drawing.Color)
            ' Stored on pic, whose BackColor PaintOnBMP uses to fill the plot rectangle unless bSW
            ' is set.
            Me.pic.BackColor = value
        End Set
        Get
            PlotBackColor = Me.pic.BackColor
        End Get
    End Property

    <Category("PlotEigenschaften")>
    Property FixAxesOnScreen As Boolean
        Set(value As Boolean)
            Me.mnuFixAxesOnScreen.Checked = value
        End Set
        Get
            FixAxesOnScreen = Me.mnuFixAxesOnScreen.Checked
        End Get
    End Property
    <Category("PlotEigenschaften")>
    Property ShowInfo As Boolean
        Set(value As Boolean)
            Me.mnuShowInfo.Checked = value
        End Set
        Get
            ShowInfo = Me.mnuShowInfo.Checked
        End Get
    End Property
    <Category("PlotEigenschaften")>
    Property ShowGrid As Boolean
        Set(value As Boolean)
            Me.mnuShowGridlines.Checked = value
        End Set
        Get
            ShowGrid = Me.mnuShowGridlines.Checked
        End Get
    End Property
    <Category("PlotEigenschaften")>
    Property AxesOutside As Boolean
        Set(value As Boolean)
            Me.mnuAxesOutside.Checked = value
        End Set
        Get
            AxesOutside = Me.mnuAxesOutside.Checked
        End Get
    End Property
    <Category("PlotEigenschaften")>
    Property AutoPrefix As Boolean
        Set(value As Boolean)
            Me.mnuAutoPrefix.Checked = value
        End Set
        Get
            AutoPrefix = Me.mnuAutoPrefix.Checked
        End Get
    End Property

    ''' <summary>
    ''' Abstand des Plotfensters vom oberen Formularrand
    ''' </summary>
    ''' <returns></returns>
    <Category("PlotEigenschaften")>
    Property PicTop As Integer
        Set(Value As Integer)
            ' Setting a margin relays the control out at once: the Resize handler recomputes pic's
            ' bounds, the checkbox positions and the scales, then repaints.
            mPicTop = value
            melnedorPlotBoxNet_Resize(Me, Nothing)
        End Set
        Get
            Return mPicTop
        End Get
    End Property

    ''' <summary>
    ''' Abstand des Plotfensters vom linken Formularrand
    ''' </summary>
    ''' <returns></returns>
    <Category("PlotEigenschaften")>
    Property PicLeft As Integer
        Set(Value As Integer)
            mPicLeft = value
            melnedorPlotBoxNet_Resize(Me, Nothing)
        End Set
        Get
            Return mPicLeft
        End Get
    End Property

    ''' <summary>
    ''' Abstand des Plotfensters vom rechten Formularrand
    ''' </summary>
    ''' <returns></returns>
    <Category("PlotEigenschaften")>
    Property PicRight As Integer
        Set(Value As Integer)
            mPicRight = value
            melnedorPlotBoxNet_Resize(Me, Nothing)
        End Set
        Get
            Return mPicRight
        End Get
    End Property

    ''' <summary>
    ''' Abstand des Plotfensters vom unteren Formularrand
    ''' </summary>
    ''' <returns></returns>
    <Category("PlotEigenschaften")>
    Property PicBottom As Integer
        Set(Value As Integer)
            mPicBottom = value
            melnedorPlotBoxNet_Resize(Me, Nothing)
        End Set
        Get
            Return mPicBottom
        End Get
    End Property

    ''' <summary>
    ''' Multiplier applied to every tick label value (label = i * dx * xPrefix). BoundChanged
    ''' overwrites it on each range change, either from the prefix menu or, with AutoPrefix, from
    ''' the data range, so a value set here holds only until the next BoundChanged.
    ''' </summary>
    <Category("PlotEigenschaften")>
    Property xPrefix As Double
    <Category("PlotEigenschaften")>
    Property yPrefix As Double
    ReadOnly Property CurveCount As Integer
        Get
            Return Curves.Count
        End Get
    End Property
    ''' <summary>
    ''' Hides these context-menu entries on load; settings behind them, such as AxesOutside or
    ''' AutoPrefix, can still be changed through their properties.
    ''' </summary>
    Private Sub melnedorPlotBoxNet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Nur verwirrender Müll im ContextMenu.
        mnuAxesOutside.Visible = False
        mnuFixAxesOnScreen.Visible = False
        mnuShowInfo.Visible = False
        mnuAutoPrefix.Visible = False
        mnuTxtNumberSize.Visible = False
        NumberSizeToolStripMenuItem.Visible = False
        ToolStripMenuItem3.Visible = False
        XPrefixToolStripMenuItem.Visible = False
        YPrefixToolStripMenuItem.Visible = False

        'Hilfedatei anpassen
        If Language.GetCulture = "de-DE" Then
            ' A culture of "de-DE" picks the German help file; every other culture gets the
            ' English one.
            Help.HelpNamespace = "Help\de\dortaRa.de.chm"
        Else
            Help.HelpNamespace = "Help\en\dortaRa.en.chm"
        End If
    End Sub
    ''' <summary>
    ''' Keys act as modifiers for the mouse handlers while held. Shift turns a left drag into a
    ''' rubber-band zoom. X makes a left drag move the horizontal axis and limits wheel zoom to x. Y
    ''' makes a drag move the vertical axis and limits wheel zoom to y. X and Y also cancel a pan
    ''' already in progress.
    ''' </summary>
    Private Sub melnedorPlotBoxNet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.ShiftKey
                bZoomView = True
            Case Keys.C
                bPanCurve = True
            Case Keys.X
                bPanpxAxe = True
                bPanView = False
            Case Keys.Y
                bPanpyAxe = True
                bPanView = False
        End Select


    End Sub
    ''' <summary>
    ''' Releasing a key clears only its own flag; bPanView, cleared by an X or Y press, is set again
    ''' only by the next left mouse press.
    ''' </summary>
    Private Sub melnedorPlotBoxNet_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Select Case e.KeyCode
            Case Keys.ShiftKey
                bZoomView = False
            Case Keys.C
                bPanCurve = False
            Case Keys.X
                bPanpxAxe = False
            Case Keys.Y
                bPanpyAxe = False
        End Select
    End Sub

    ''' <summary>
    ''' Clicking a curve's checkbox only repaints. Drawing and auto fit read the Checked state
    ''' directly, so hiding a curve does not refit the view until mnuZoomAuto_Click runs again.
    ''' </summary>
    Private Sub PlotCheckers_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Visible data range: x0 to x1 runs left to right. y1 is drawn at the top edge of pic and y0
    ''' at the bottom. BoundChanged must run after any change so that the scales match.
    ''' </summary>
    Private x0 As Double
    Private x1 As Double
    Private y0 As Double
    Private y1 As Double
    ''' <summary>
    ''' Pixel position, relative to pic, where data value 0 would be drawn: px0 = -xScale * x0 and
    ''' py0 = -yScale * y1. The tick loops use these values.
    ''' </summary>
    Private px0, py0 As Double
    ''' <summary>
    ''' Pixels per data unit. yScale = height / (y0 - y1) is negative for a normal range, which
    ''' flips y so that larger values go up; for example, height 200 with y0 = 0 and y1 = 5 gives
    ''' -40.
    ''' </summary>
    Private xScale, yScale As Double
    Private Curves As New List(Of Curve)
    Private TextAnnotations As New List(Of TextAnnotation)

    ''' <summary>
    ''' Last mouse position in control coordinates; MouseMove turns the difference into pan or axis
    ''' offsets and then stores the new position.
    ''' </summary>
    Private xLast, yLast As Double
    Private bPanView, bPanCurve As Boolean
    Private bZoomView As Boolean
    ''' <summary>
    ''' ZoomList is the zoom history walked by the Back and Forward menu items. Entry 0 is the
    ''' auto-fit view, replaced by AdjustBound and mnuZoomAuto_Click, while rubber-band zooms append
    ''' new entries at the end.
    ''' </summary>
    Private ZoomBox As New ZoomView
    Private ZoomList As New List(Of ZoomView)
    Private ZoomListIndex As Integer
    ''' <summary>
    ''' Rubber-band rectangle in control client coordinates, from the press point to the current
    ''' mouse position. Width and height go negative when dragging up or left, and both places that
    ''' use it normalize it first.
    ''' </summary>
    Private ZoomRect As Rectangle
    ''' <summary>
    ''' Where the drawn axes cross: pxAx and pyAx in pixels relative to pic, xAx and yAx in data
    ''' units. With FixAxesOnScreen the pixel pair is kept and the data pair follows each view
    ''' change; otherwise the data pair is kept and the pixel pair is recomputed with T.
    ''' </summary>
    Private pxAx, pyAx As Integer
    Private xAx, yAx As Double
    Private bPanpxAxe, bPanpyAxe As Boolean
    ''' <summary>
    ''' One entry per curve, at the same index as in Curves; drawing and auto fit index it directly,
    ''' so it must hold at least Curves.Count entries.
    ''' </summary>
    Private PlotcheckBoxes As PlotChecker()
    Private mPicTop As Integer
    Private mPicLeft As Integer
    Private mPicRight As Integer
    Private mPicBottom As Integer
    Public Sub New()
        InitializeComponent()
        ' The margins come from pic's designer layout. They are all read before the last setter
        ' runs the resize handler.
        mPicTop = pic.Location.Y
        mPicLeft = pic.Location.X
        mPicRight = Me.Width - pic.Left - pic.Width
        PicBottom = Me.Height - pic.Top - pic.Height
        ' The start range has zero width and height, so BoundChanged returns early and the unit
        ' scales set below stay in effect until the first points arrive.
        x0 = 0
        x1 = 0
        y0 = 1
        y1 = 1
        ZoomBox = New ZoomView()
        ZoomBox.X0 = x0
        ZoomBox.Y0 = y0
        ZoomBox.X1 = x1
        ZoomBox.Y1 = y1
        ' This first entry is the auto-fit slot at index 0 of the zoom history.
        ZoomList.Add(ZoomBox)
        ZoomListIndex = ZoomList.IndexOf(ZoomBox)
        px0 = 0
        py0 = 0
        xAx = 0
        yAx = 0
        xScale = 1
        yScale = 1

        ' Defaults for new points and curves: AddPoint(x, y) and NewCurve take their size and
        ' color from these.
        DrawSize = 1
        DrawColor = System.Drawing.Color.Black
        LabelScale = 1.5
        xPrefix = 1
        yPrefix = 1

        ' Makes the context-menu text boxes show the current values; their TextChanged handlers
        ' write back into DrawSize and LabelScale.
        mnuTxtDrawSize.Text = DrawSize.ToString
        mnutxtLabelSize.Text = LabelScale.ToString
    End Sub

    ''' <summary>
    ''' Lays pic out from the margins, spreads the curve checkboxes across the width, recomputes the
    ''' scales for the new plot size and repaints.
    ''' </summary>
    Private Sub melnedorPlotBoxNet_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        pic.Location = New System.Drawing.Point(PicLeft, PicTop)
        pic.Size = New System.Drawing.Size(Me.Width - PicLeft - PicRight, Me.Height - PicTop - PicBottom)
        If Curves.Count > 0 Then
            Dim i As Integer
            For Each ch As PlotChecker In PlotcheckBoxes
                i += 1
                ' Checkbox i of n is placed at i * Width / (n + 1), so none sits at an edge; for
                ' example, Width 600 with 2 curves gives 200 and 400.
                ch.Left = i * Me.Width / (Curves.Count + 1)
            Next
        End If
        BoundChanged()
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Taking focus on mouse enter lets KeyDown and KeyUp see Shift, X and Y without a click first.
    ''' </summary>
    Private Sub pic_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Zooms about the data point under the cursor. Each bound moves toward that anchor by the
    ''' factor, so the anchor stays on the same pixel. For example, x0 = 0 and x1 = 10 with anchor 5
    ''' and a forward wheel step (factor 0.9) give x0 = 0.5 and x1 = 9.5.
    ''' </summary>
    Private Sub pic_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseWheel
        Dim ZoomFac As Double = 1

        If e.Delta < 0 Then ZoomFac = 1.1
        If e.Delta > 0 Then ZoomFac = 0.9

        If ZoomFac <> 1 Then
            If Not bPanpyAxe Then
                ' x1 is updated before x0 because the anchor is computed from the current x0;
                ' updating x0 first would shift the anchor for x1. Subtracting pic.Left turns the
                ' mouse column into a column inside the plot.
                x1 = ZoomFac * x1 + (1 - ZoomFac) * ((e.X - pic.Left) / xScale + x0)
                x0 = ZoomFac * x0 + (1 - ZoomFac) * ((e.X - pic.Left) / xScale + x0)
            End If
            If Not bPanpxAxe Then
                ' The y anchor is based on y1, as in iT, so y0 must change before y1 for the same
                ' reason.
                y0 = ZoomFac * y0 + (1 - ZoomFac) * ((e.Y - pic.Top) / yScale + y1)
                y1 = ZoomFac * y1 + (1 - ZoomFac) * ((e.Y - pic.Top) / yScale + y1)
            End If
        End If

        ' The scales must be recomputed before the axis bookkeeping below, which maps through T
        ' and iT.
        BoundChanged()

        ' Keeps whichever axis representation is fixed and derives the other one from the new
        ' mapping.
        If FixAxesOnScreen Then
            xAx = iT(pxAx, pyAx).X
            yAx = iT(pxAx, pyAx).Y
        End If

        If Not FixAxesOnScreen Then
            pxAx = T(xAx, yAx).X
            pyAx = T(xAx, yAx).Y
        End If

        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' The right button opens the context menu at the cursor. The left button ends a pan and,
    ''' during a rubber-band zoom, applies the rectangle as a new view.
    ''' </summary>
    Private Sub pic_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        If e.Button = MouseButtons.Right Then
            mnuPic.Show(Me, e.X, e.Y)
        End If
        If e.Button = MouseButtons.Left Then
            bPanView = False
        End If
        If e.Button = MouseButtons.Left And bZoomView Then
            If bZoomView Then
                bZoomView = False
            End If
            Dim x0, x1, y0, y1 As Double
            Dim px0, py0, pWidth, pHeight As Integer
            px0 = ZoomRect.X
            pWidth = ZoomRect.Width
            py0 = ZoomRect.Y
            pHeight = ZoomRect.Height
            ' Normalizes a rectangle dragged up or left, so that X, Y is its top-left corner and
            ' the size is positive.
            If pWidth < 0 Then
                px0 = ZoomRect.X + ZoomRect.Width
                pWidth = 0 - pWidth
            End If
            If pHeight < 0 Then
                py0 = ZoomRect.Y + ZoomRect.Height
                pHeight = 0 - pHeight
            End If
            ' A click without a drag, or a pure line, would give a zero span; the zoom is dropped
            ' and the repaint only erases the rubber band.
            If pWidth = 0 OrElse pHeight = 0 Then
                Me.Invalidate()
                Exit Sub
            End If
            ZoomRect.X = px0
            ZoomRect.Y = py0
            ZoomRect.Width = pWidth
            ZoomRect.Height = pHeight

            ' iT takes pixels relative to pic, so pic's offset is removed first; the second
            ' coordinate of each call does not affect the component that is read.
            x0 = iT(ZoomRect.X - pic.Left, ZoomRect.Y).X
            x1 = iT(ZoomRect.X - pic.Left + ZoomRect.Width, 0).X
            y0 = iT(0, ZoomRect.Y - pic.Top).Y
            y1 = iT(0, ZoomRect.Y + ZoomRect.Height - pic.Top).Y
            Me.x0 = x0
            Me.x1 = x1
            ' The top edge maps to the larger y value because yScale is negative, so the two
            ' results are swapped to keep y0 as the lower bound. For example, yScale -40 and y1 =
            ' 5 with a rectangle from row 40 to row 120 give 4 and 2, stored as y0 = 2 and y1 = 4.
            Me.y0 = y1
            Me.y1 = y0

            ZoomBox = New ZoomView()
            With ZoomBox
                .X0 = Me.x0
                .X1 = Me.x1
                .Y0 = Me.y0
                .Y1 = Me.y1
            End With
            ' The new view is appended after all existing entries, including any beyond the
            ' current index, and becomes the current one.
            ZoomList.Add(ZoomBox)
            ZoomListIndex = ZoomList.IndexOf(ZoomBox)
            BoundChanged()
            Me.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Records the press point both as the reference for drag deltas and as the rubber band's
    ''' corner. A left press starts panning unless Shift is held, in which case it starts a zoom
    ''' rectangle.
    ''' </summary>
    Private Sub pic_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        xLast = e.X
        yLast = e.Y
        ZoomRect.X = xLast
        ZoomRect.Y = yLast
        ZoomRect.Width = 0
        ZoomRect.Height = 0
        If e.Button = MouseButtons.Left Then
            bPanView = True
            If bZoomView Then
                bPanView = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each left-button drag step is applied according to the active flags: moving an axis,
    ''' stretching the rubber band or panning the whole view.
    ''' </summary>
    Private Sub pic_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        Dim xMove, yMove As Double
        xMove = e.X - xLast
        yMove = e.Y - yLast

        If e.Button = MouseButtons.Left And bPanpxAxe Then
            ' Dragging with X held moves the horizontal axis up or down. Dividing by yScale
            ' converts the pixel step to data units, so with yScale -40 a 20-pixel drag down
            ' lowers yAx by 0.5.
            pyAx += yMove
            yAx += (yMove / yScale)
            Me.Invalidate()
        End If

        If e.Button = MouseButtons.Left And bPanpyAxe Then
            ' Dragging with Y held moves the vertical axis sideways; xAx moves by the pixel step
            ' divided by xScale.
            pxAx += xMove
            xAx += (xMove / xScale)
            Me.Invalidate()
        End If

        If e.Button = MouseButtons.Left And bZoomView Then
            ' Width and height are measured from the press point and may become negative; MouseUp
            ' and PaintOnBMP normalize them.
            ZoomRect.Width = e.X - ZoomRect.X
            ZoomRect.Height = e.Y - ZoomRect.Y
            Me.Invalidate()
            ' Back is enabled as soon as a rectangle is dragged, before the view is committed on
            ' release.
            mnuZoomBack.Enabled = True
        End If

        If e.Button = MouseButtons.Left And bPanView Then
            ' Panning shifts both bounds by the drag converted to data units, keeping the span.
            ' Because yScale is negative, dragging down raises y0 and y1, so the content follows
            ' the mouse.
            x0 -= xMove / xScale
            x1 -= xMove / xScale
            y0 -= yMove / yScale
            y1 -= yMove / yScale

            If FixAxesOnScreen Then
                xAx = iT(pxAx, pyAx).X
                yAx = iT(pxAx, pyAx).Y
            End If

            If Not FixAxesOnScreen Then
                pxAx = T(xAx, yAx).X
                pyAx = T(xAx, yAx).Y
            End If

            BoundChanged()
            Me.Invalidate()
            Invalidate()
        End If
        ' Stored even when nothing moved, so the next delta is measured from this event.
        xLast = e.X
        yLast = e.Y

    End Sub

    ''' <summary>
    ''' Renders the whole control into an off-screen bitmap of its size and copies it in one call.
    ''' pic is hidden because its bounds serve only as the plot rectangle, and everything, including
    ''' its background, is drawn here.
    ''' </summary>
    Private Sub melnedorPlotBoxNet_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim bmp As New System.Drawing.Bitmap(Me.Width, Me.Height)
        pic.Visible = False
        PaintOnBMP(bmp, False)
        e.Graphics.DrawImage(bmp, 0, 0)
        bmp.Dispose()
    End Sub

    ''' <summary>
    ''' Draws in this order: background, plot rectangle, legend, points, annotations, info text,
    ''' ticks and axes, axis labels, then the zoom rectangle. bSW set to True replaces the back
    ''' colors with white. Any exception is caught and ignored, and g is disposed in every case.
    ''' </summary>
    Private Sub PaintOnBMP(ByVal bmp As Bitmap, Optional ByVal bSW As Boolean = False)

        Dim px, py As Integer
        Dim sXLabel, sYLabel As String

        Dim g As Graphics = Graphics.FromImage(bmp)
        Try
            ' Keeps pic's font at size 13 in this control's font family; the drawing below uses
            ' Me.Font.
            If pic.Font.Size <> 13 OrElse pic.Font.Name <> Font.Name Then
                Dim f As New Font(Font.FontFamily, 13)
                pic.Font = f
            End If
            If Not bSW Then
                g.Clear(Me.BackColor)
            Else
                g.Clear(Color.White)
            End If
            g.ResetTransform()

            'das PlotRechteck zeichnen
            If Not bSW Then
                g.FillRectangle(New System.Drawing.SolidBrush(pic.BackColor), New Rectangle(pic.Left, pic.Top, pic.Width, pic.Height))
            Else
                g.FillRectangle(New System.Drawing.SolidBrush(Color.White), New Rectangle(pic.Left, pic.Top, pic.Width, pic.Height))
            End If
            g.DrawRectangle(System.Drawing.Pens.Black, New Rectangle(pic.Left, pic.Top, pic.Width, pic.Height))

            Dim count As Integer = 0
            Dim pH As Double = 0
            ' Legend: the names of visible curves, each in its curve's color, run left to right
            ' just above the plot; each name shifts the next one by its measured width plus 10
            ' pixels.
            For Each c As Curve In Curves
                If PlotcheckBoxes(Curves.IndexOf(c)).Checked Then
                    g.DrawString(c.Name, Me.Font, New System.Drawing.SolidBrush(c.Color), pic.Left + 10 + pH, pic.Top - g.MeasureString(c.Name, Font).Height - 5)
                    pH += g.MeasureString(c.Name, Font).Width + 10
                End If
            Next

            ' From here on, drawing is clipped to the plot rectangle, so points and annotations
            ' outside the view are cut off.
            g.Clip = New System.Drawing.Region(New System.Drawing.Rectangle(pic.Left, pic.Top, pic.Width, pic.Height))
            'die Punkte in den Plots zeichnen
            If Curves.Count > 0 Then
                For Each c As Curve In Curves
                    If PlotcheckBoxes(Curves.IndexOf(c)).Checked Then
                        ' count restarts for each curve, so the connecting line never joins the
                        ' last point of one curve to the first point of the next.
                        count = 0
                        g.DrawString(c.Name, Me.Font, New System.Drawing.SolidBrush(c.Color), pic.Left + 10, pic.Top - g.MeasureString(c.Name, Font).Height - 5)
                        For Each p As PlotPoint In c.Points
                            count += 1
                            Dim tp As System.Drawing.Point
                            ' T gives coordinates relative to pic; adding pic's offset turns them
                            ' into bitmap coordinates.
                            tp = T(p.X, p.Y)
                            tp.X = tp.X + pic.Left
                            tp.Y = tp.Y + pic.Top
                            ' Every point is drawn with the current DrawSize, which overwrites the
                            ' size stored in the point itself.
                            p.DrawSize = DrawSize
                            Using pen As New Pen(p.Color, p.DrawSize)
                                ' The circle is centered on the point by starting its box half the
                                ' size up and to the left; for DrawSize 4 at (100, 50) the box is
                                ' (98, 48, 4, 4).
                                g.DrawEllipse(pen, tp.X - CInt(p.DrawSize / 2), tp.Y - CInt(p.DrawSize / 2), p.DrawSize, p.DrawSize)
                                If ConnectPoints Then
                                    If count > 1 Then
                                        g.DrawLine(pen, tp.X, tp.Y, px, py)
                                    End If
                                    px = tp.X
                                    py = tp.Y
                                End If
                            End Using
                        Next
                    End If
                Next
            Else
                ' With no curves, only this message is drawn. Exit Sub skips annotations, ticks
                ' and labels, and the Finally block still disposes g.
                g.DrawString("melnedorPlotBoxNet: keine Daten", Me.Font, System.Drawing.Brushes.Black, CSng(pic.Left + 10), CSng(pic.Top + 10))
                Exit Sub
            End If

            ' Annotations are placed in data coordinates, with the text's top-left corner at the
            ' mapped point.
            For Each ta As TextAnnotation In TextAnnotations
                Dim p As New System.Drawing.Point
                p = T(ta.xLocation, ta.yLocation)
                p.X = p.X + pic.Left
                p.Y = p.Y + pic.Top
                g.DrawString(ta.Text, Me.Font, New System.Drawing.SolidBrush(ta.Color), CSng(p.X), CSng(p.Y))
            Next

            Dim s As String
            ' Writes the current range, scales, settings and axis state as text in the area above
            ' the plot.
            If ShowInfo Then
                s = ""
                s += "Koordinates:" & vbCrLf
                s += "   (x0,x1)=" & " " & x0.ToString & ", " & x1.ToString & vbCrLf
                s += "   (y0,y1)=" & " " & y0.ToString & ", " & y1.ToString & vbCrLf
                s += "   Scale(x,y)= " & xScale.ToString & ", " & yScale.ToString & vbCrLf
                s += "Settings:" & vbCrLf
                s += "   ShowInfo        = " & ShowInfo.ToString & vbCrLf
                s += "   FixAxesOnScreen = " & FixAxesOnScreen & vbCrLf
                s += "   DrawSize  = " & DrawSize.ToString & vbCrLf
                s += "   DrawColor(r,g,b) = (" & DrawColor.R.ToString & ", " & DrawColor.G.ToString & ", " & DrawColor.B.ToString & ")" & vbCrLf
                s += "   (xAx,yAx) = " & xAx.ToString & ", " & yAx.ToString & vbCrLf
                s += "   (pxAx,pyAx)= " & pxAx.ToString & ", " & pyAx.ToString & vbCrLf

                g.DrawString(s, Me.Font, System.Drawing.Brushes.Black, CSng(pic.Left + 10), CSng(10))
            End If

            ' AxesOutside puts ticks and labels along the bottom and left edges of the plot
            ' instead of on the axis lines. The clip is lifted so that the labels can sit in the
            ' margins.
            If AxesOutside Then
                g.Clip = New System.Drawing.Region(Me.ClientRectangle)
                g.ResetTransform()
                Dim D As Double
                Dim dx, Exp As Double
                Dim i0, i1, dxExp As Integer

                ' Tick spacing: the span is scaled into about 32 to 316, snapped to a nearby value
                ' of 1, 2, 2.5 or 5 times a power of ten, and scaled back. For example, span 10
                ' gives Exp 1; 100 snaps to 100, and dx = 100 * 10^-2 = 1, so there are about ten
                ' ticks.
                D = x1 - x0
                Exp = CInt(Math.Log10(D))
                dx = getNearestDx(Int(D * 10 ^ (2 - Exp)), dx, dxExp) * 10 ^ (Exp - 3)
                ' Tick indices run from the multiple of dx at or below x0 to the one at or below
                ' x1. Tick i sits at data value i * dx, and its pixel equals T because px0 =
                ' -xScale * x0.
                i0 = CInt(Int(x0 / dx))
                i1 = CInt(Int(x1 / dx))

                For i As Integer = i0 To i1
                    px = CInt(xScale * i * dx + px0)
                    ' Ticks left of the plot are skipped; since Int rounds down, the first index
                    ' can lie one step before x0.
                    If px >= 0 Then
                        g.DrawLine(New Pen(System.Drawing.Brushes.Black, 1), pic.Left + px, pic.Top + pic.Height + 5, pic.Left + px, pic.Top + pic.Height)
                        g.DrawString(CStr(i * dx * xPrefix), Me.Font, System.Drawing.Brushes.Black, CSng(pic.Left + px), CSng(pic.Top + pic.Height + 5))
                        If ShowGrid Then
                            g.DrawLine(New Pen(System.Drawing.Brushes.Gray, 1), px + pic.Left, CInt(pic.Top), CInt(px + pic.Left), CInt(pic.Height + pic.Top))
                        End If
                    End If
                Next

                D = y1 - y0
                Exp = CInt(Math.Log10(D))
                dx = getNearestDx(Int(D * 10 ^ (2 - Exp)), dx, dxExp) * 10 ^ (Exp - 3)
                i0 = CInt(Int(y0 / dx))
                i1 = CInt(Int(y1 / dx))

                For i As Integer = i0 To i1
                    py = CInt(yScale * i * dx + py0)
                    ' Rows below the plot are skipped; yScale is negative, so larger i moves
                    ' upward.
                    If py <= pic.Height Then
                        g.DrawLine(New Pen(System.Drawing.Brushes.Black, 1), pic.Left - 5, pic.Top + py, CInt(pic.Left), CInt(pic.Top + py))
                        ' Labels are right-aligned 5 pixels left of the plot edge and centered
                        ' vertically on the tick.
                        g.DrawString(CStr(i * dx * yPrefix), Me.Font, System.Drawing.Brushes.Black, CSng(pic.Left - 5 - g.MeasureString(CStr(i * dx * yPrefix), Me.Font).Width), CSng(pic.Top + py - g.MeasureString(CStr(i * dx * yPrefix), Me.Font).Height / 2))
                        If ShowGrid Then
                            g.DrawLine(New Pen(System.Drawing.Brushes.Gray, 1), CInt(pic.Left), CInt(py + pic.Top), CInt(pic.Width + pic.Left), CInt(py + pic.Top))
                        End If
                    End If
                Next

            Else
                ' Axis lines are drawn only when the grid is off. With FixAxesOnScreen they pass
                ' through the stored pixel position; otherwise they pass through T(xAx, yAx), so
                ' they move with the data when panning.
                If Not ShowGrid Then
                    Dim px0, px1, py0, py1 As Integer
                    If FixAxesOnScreen Then
                        px0 = 0
                        px1 = pic.ClientRectangle.Width
                        g.DrawLine(New Pen(System.Drawing.Brushes.Black, 1), px0 + pic.Left, CInt(pic.Top + pyAx), CInt(pic.Left + px1), CInt(pic.Top + pyAx))
                        py0 = 0
                        py1 = pic.ClientRectangle.Height
                        g.DrawLine(New Pen(System.Drawing.Brushes.Black, 1), CInt(pxAx + pic.Left), CInt(pic.Top + py0), CInt(pxAx + pic.Left), CInt(pic.Top + py1))
                    Else
                        px0 = 0
                        px1 = pic.ClientRectangle.Width
                        g.DrawLine(New Pen(Brushes.Black, 1), px0 + pic.Left, CInt(pic.Top + T(xAx, yAx).Y), CInt(px1 + pic.Left), CInt(pic.Top + T(xAx, yAx).Y))
                        py0 = 0
                        py1 = pic.ClientRectangle.Height
                        g.DrawLine(New Pen(Brushes.Black, 1), CInt(pic.Left + T(xAx, yAx).X), CInt(pic.Top + py0), CInt(pic.Left + T(xAx, yAx).X), CInt(pic.Top + py1))
                    End If
                End If

                Dim D As Double
                Dim dx, Exp As Double
                Dim i0, i1, dxExp As Integer

                ' Same spacing rule as above. Here ticks are short marks reaching 5 pixels to each
                ' side of the horizontal axis line, with the value written below it.
                D = x1 - x0
                Exp = CInt(Math.Log10(D))
                dx = getNearestDx(Int(D * 10 ^ (2 - Exp)), dx, dxExp) * 10 ^ (Exp - 3)
                i0 = CInt(Int(x0 / dx))
                i1 = CInt(Int(x1 / dx))

                For i As Integer = i0 To i1
                    If FixAxesOnScreen Then
                        px = CInt(xScale * i * dx + px0)
                        If ShowGrid Then
                            g.DrawLine(New Pen(System.Drawing.Brushes.Gray, 1), px + pic.Left, CInt(pic.Top), CInt(px + pic.Left), CInt(pic.Top + pic.Height))
                        End If
                        g.DrawLine(New Pen(System.Drawing.Brushes.Black, 1), px + pic.Left, CInt(pic.Top + pyAx - 5), CInt(px + pic.Left), CInt(pic.Top + pyAx + 5))
                        g.DrawString(CStr(i * dx * xPrefix), Me.Font, System.Drawing.Brushes.Black, CSng(px + pic.Left), CSng(pic.Top + pyAx + 5))
                    Else
                        px = CInt(xScale * i * dx + px0)
                        If ShowGrid Then
                            g.DrawLine(New Pen(System.Drawing.Brushes.Black, 1), px + pic.Left, CInt(pic.Top), CInt(px + pic.Left), CInt(pic.Top + pic.Height))
                        End If
                        g.DrawLine(New Pen(Brushes.Black, 1), CInt(px + pic.Left), CInt(pic.Top + T(xAx, yAx).Y - 5), CInt(px + pic.Left), CInt(pic.Top + T(xAx, yAx).Y + 5))
                        g.DrawString(CStr(i * dx * xPrefix), Me.Font, Brushes.Black, CInt(px + pic.Left), CInt(pic.Top + T(xAx, yAx).Y + 5))
                    End If
                Next

                ' For y, the ticks cross the vertical axis line, and the labels are right-aligned
                ' just left of it.
                D = y1 - y0
                Exp = CInt(Math.Log10(D))
                dx = getNearestDx(Int(D * 10 ^ (2 - Exp)), dx, dxExp) * 10 ^ (Exp - 3)
                i0 = CInt(Int(y0 / dx))
                i1 = CInt(Int(y1 / dx))

                For i As Integer = i0 To i1
                    If FixAxesOnScreen Then
                        py = CInt(yScale * i * dx + py0)
                        If ShowGrid Then
                            g.DrawLine(New Pen(System.Drawing.Brushes.Black, 1), CInt(pic.Left), CInt(py + pic.Top), CInt(pic.Width + pic.Left), CInt(py + pic.Top))
                        End If
                        g.DrawLine(New Pen(System.Drawing.Brushes.Black, 1), CInt(pxAx - 5 + pic.Left), CInt(py + pic.Top), CInt(pxAx + 5 + pic.Left), CInt(py + pic.Top))
                        g.DrawString(CStr(i * dx * yPrefix), Me.Font, System.Drawing.Brushes.Black, CSng(pxAx + pic.Left - 5 - g.MeasureString(CStr(i * dx * yPrefix), Me.Font).Width), CSng(pic.Top + py - g.MeasureString(CStr(i * dx * yPrefix), Me.Font).Height / 2))
                    Else
                        py = CInt(yScale * i * dx + py0)
                        If ShowGrid Then
                            g.DrawLine(New Pen(System.Drawing.Brushes.Black, 1), CInt(pic.Left), CInt(py + pic.Top), CInt(pic.Width + pic.Left), CInt(py + pic.Top))
                        End If
                        g.DrawLine(New Pen(System.Drawing.Brushes.Black, 1), CInt(T(xAx, yAx).X - 5 + pic.Left), CInt(pic.Top + py), CInt(T(xAx, yAx).X + 5 + pic.Left), CInt(pic.Top + py))
                        g.DrawString(CStr(i * dx * yPrefix), Me.Font, System.Drawing.Brushes.Black, CSng(T(xAx, yAx).X - 5 + pic.Left - g.MeasureString(CStr(i * dx * yPrefix), Me.Font).Width), CSng(pic.Top + py - g.MeasureString(CStr(i * dx * yPrefix), Me.Font).Height / 2))
                    End If
                Next
            End If
            'Ende die Teilstriche zeichnen-----------------------
            'die PlotInfo zeichnen
            g.Clip = New System.Drawing.Region(Me.ClientRectangle)
            ' log10 of 1 / xPrefix^(1 / XExponent) recovers the per-unit power of ten for the
            ' prefix letter. For example, xPrefix 1e-3 with XExponent 1 gives 3 and "k"; XExponent
            ' 2 with xPrefix 1e-6 also gives 3.
            sXLabel = XLabel & " [" & UnitPrefix(Math.Log10(1 / (xPrefix ^ (1 / XExponent)))) & XUnit & "]"
            sYLabel = YLabel & " [" & UnitPrefix(Math.Log10(1 / (yPrefix ^ (1 / YExponent)))) & YUnit & "]"

            ' Label text is drawn under a scale of LabelScale, so every position is divided by
            ' LabelScale to land on the intended screen point; the x label is centered under the
            ' plot.
            g.ScaleTransform(LabelScale, LabelScale)
            g.DrawString(sXLabel, Me.Font, New System.Drawing.SolidBrush(Me.ForeColor), ((pic.Left / LabelScale) + pic.Width / 2 / LabelScale - g.MeasureString(sXLabel, Me.Font).Width / 2), ((pic.Height + pic.Top) / LabelScale + g.MeasureString(sXLabel, Me.Font).Height / LabelScale))
            ' die yAchse drehen
            g.TranslateTransform(CSng(0), (pic.Top / LabelScale) + pic.Height / LabelScale / 2 + g.MeasureString(sYLabel, Me.Font).Width / 2)
            ' Translating to the vertical middle of the plot plus half the label width, then
            ' rotating by -90 degrees, makes the y label read bottom to top at the control's left
            ' edge, centered along the plot.
            g.RotateTransform(CSng(-90))
            g.DrawString(sYLabel, Me.Font, New System.Drawing.SolidBrush(Me.ForeColor), CSng(0), CSng(0))
            ' Reset so that the zoom rectangle below is drawn in unscaled control coordinates,
            ' matching ZoomRect.
            g.ResetTransform()

            ' den zoomrahmen noch einzeichnen
            If bZoomView Then
                ' Same normalization as in MouseUp, so the rectangle shows while dragging in any
                ' direction.
                Dim px0, py0, pWidth, pHeight As Integer
                px0 = ZoomRect.X
                pWidth = ZoomRect.Width
                py0 = ZoomRect.Y
                pHeight = ZoomRect.Height
                If pWidth < 0 Then
                    px0 = ZoomRect.X + ZoomRect.Width
                    pWidth = 0 - pWidth
                End If
                If pHeight < 0 Then
                    py0 = ZoomRect.Y + ZoomRect.Height
                    pHeight = 0 - pHeight
                End If
                g.DrawRectangle(System.Drawing.Pens.Black, px0, py0, pWidth, pHeight)
            End If
        Catch ex As Exception
        Finally
            g.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Walks the ascending table while the distance to D keeps shrinking and returns the last entry
    ''' before the distance grows. For example, 300 passes 250 (distance 50) and stops at 500
    ''' (distance 200), returning 250. Values beyond 500 run through the whole loop, end with i = 12
    ''' and return 500. Exp receives the matching table exponent.
    ''' </summary>
    Private Function getNearestDx(ByVal D As Double, ByVal dx As Double, ByRef Exp As Integer) As Double
        Const n As Integer = 11
        Dim mDX(n) As Double
        Dim mExp(n) As Integer
        Dim ddx As Double, i As Integer
        mDX(0) = 1
        mExp(0) = 1
        mDX(1) = 2
        mExp(1) = 1
        mDX(2) = 2.5
        mExp(2) = 1
        mDX(3) = 5
        mExp(3) = 1
        mDX(4) = 10
        mExp(4) = 2
        mDX(5) = 20
        mExp(5) = 2
        mDX(6) = 25
        mExp(6) = 2
        mDX(7) = 50
        mExp(7) = 2
        mDX(8) = 100
        mExp(8) = 3
        mDX(9) = 200
        mExp(9) = 3
        mDX(10) = 250
        mExp(10) = 3
        mDX(11) = 500
        mExp(11) = 3
        ' The starting distance D - 1 is the distance to mDX(0) = 1 for D of at least 1; on a tie,
        ' the loop moves on to the larger entry.
        ddx = D - 1
        For i = 1 To n
            If ddx < Math.Abs(D - mDX(i)) Then Exit For
            ddx = Math.Abs(D - mDX(i))
        Next
        getNearestDx = mDX(i - 1)
        Exp = mExp(i - 1)
    End Function
    ''' <summary>
    ''' Annotations are drawn on every paint at their data coordinates and are kept until Clear.
    ''' </summary>
    Public Sub AddText(ByVal ta As TextAnnotation)
        TextAnnotations.Add(ta)
    End Sub
    ''' <summary>
    ''' Empties curves and annotations and disposes the checkboxes. PlotcheckBoxes is left with one
    ''' empty slot, which the next NewCurve or AddCurve overwrites. Controls.Clear removes every
    ''' child control, not only the checkboxes. The view range and the zoom history are left as they
    ''' are.
    ''' </summary>
    Public Sub Clear()
        TextAnnotations.Clear()
        Curves.Clear()
        If PlotcheckBoxes IsNot Nothing Then
            For Each cb As PlotChecker In PlotcheckBoxes
                If cb IsNot Nothing Then cb.Dispose()
            Next
        End If
        ReDim PlotcheckBoxes(0)
        Me.Controls.Clear()
    End Sub
    Friend Sub AddCurve(ByVal c As Curve)
        ' Drawing and auto fit look up PlotcheckBoxes at each curve's index, so this method adds
        ' a checked entry there.
        Curves.Add(c)
        ' The entry is not added to Controls, so it stays invisible and the curve is always drawn.
        ReDim Preserve PlotcheckBoxes(Curves.Count - 1)
        PlotcheckBoxes(Curves.Count - 1) = New PlotChecker With {.Checked = True}
    End Sub
    ''' <summary>
    ''' Creates an empty curve in the current DrawColor and a matching checkbox for its visibility;
    ''' later AddPoint calls fill this curve, since AddPoint targets the last curve.
    ''' </summary>
    Public Sub NewCurve(ByVal Name As String)
        Dim c As New Curve()
        Dim ch As PlotChecker
        c.Name = Name
        c.Color = DrawColor
        Curves.Add(c)
        ReDim Preserve PlotcheckBoxes(Curves.Count - 1)
        ch = New PlotChecker
        ch.Text = c.Name
        ch.TextAlign = ContentAlignment.MiddleCenter
        ch.ForeColor = DrawColor
        ' Centers the checkbox vertically in the top margin above the plot.
        ch.Top = CInt((mPicTop - ch.Height) / 2)
        ch.Checked = True
        ch.AutoSize = True
        ch.Visible = ShowControlBoxes
        PlotcheckBoxes(Curves.Count - 1) = ch
        ' The checkbox gets the control's key handlers, so the Shift, X and Y modifiers keep
        ' working while it has focus.
        AddHandler ch.KeyDown, AddressOf melnedorPlotBoxNet_KeyDown
        AddHandler ch.KeyUp, AddressOf melnedorPlotBoxNet_KeyUp
        AddHandler ch.Click, AddressOf PlotCheckers_Click
        Me.Controls.Add(ch)
        ' The relayout places the new checkbox and its siblings across the width.
        melnedorPlotBoxNet_Resize(Nothing, Nothing)
        Me.Focus()
    End Sub
    ''' <summary>
    ''' Auto fit: the view becomes the bounding box of all visible curves, with a 5% margin unless
    ''' ZoomFitExact is set.
    ''' </summary>
    Public Sub FitCurve2Pic()
        mnuZoomAuto_Click(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Appends to the last curve, so a curve must exist first; with none, Curves(-1) throws. The
    ''' point's color becomes DrawColor for later points and curves. A nonzero point size becomes
    ''' the new DrawSize, while size 0 takes the current one.
    ''' </summary>
    Public Sub AddPoint(ByVal p As PlotPoint)
        DrawColor = p.Color
        If p.DrawSize <> 0 Then
            DrawSize = p.DrawSize
        Else
            p.DrawSize = DrawSize
        End If
        Dim i As Integer = Curves.Count - 1
        Curves(i).AddPoint(p)
        ' Refits the view after every point, which rescans all visible points each time.
        AdjustBound(p.X, p.Y)
    End Sub
    ''' <summary>
    ''' Builds a point from the current DrawColor and DrawSize.
    ''' </summary>
    Public Sub AddPoint(ByVal x As Double, ByVal y As Double)
        Dim p As New PlotPoint
        p.X = x
        p.Y = y
        p.Color = DrawColor
        p.DrawSize = DrawSize
        AddPoint(p)
    End Sub
    ''' <summary>
    ''' Only the first curve's point count decides the reset. When that curve holds exactly one
    ''' point, the range collapses to this point; otherwise the range widens to include it and the
    ''' auto-fit slot of the history is updated. The mnuZoomAuto_Click call then recomputes that
    ''' slot from all visible points.
    ''' </summary>
    Private Sub AdjustBound(ByVal x As Double, ByVal y As Double, Optional ByVal ResetBound As Boolean = False)
        If Curves(0).Points.Length = 1 Then
            x0 = x
            x1 = x
            y0 = y
            y1 = y
        Else
            If x > x1 Then x1 = x
            If x < x0 Then x0 = x
            If y > y1 Then y1 = y
            If y < y0 Then y0 = y
            ZoomBox = New ZoomView
            ZoomBox.X0 = x0
            ZoomBox.Y0 = y0
            ZoomBox.X1 = x1
            ZoomBox.Y1 = y1
            ZoomList(0) = ZoomBox
        End If
        mnuZoomAuto_Click(Nothing, Nothing)
        BoundChanged()
    End Sub
    ''' <summary>
    ''' Derives the scales and origin pixels from the current range, then chooses the label
    ''' prefixes: with AutoPrefix from the bound magnitudes, otherwise from the prefix menus. Either
    ''' way xPrefix ends up as 10^(-k * XExponent), where k is the chosen power of ten per unit.
    ''' </summary>
    Private Sub BoundChanged()
        Dim nX, nY As Double
        ' The product is zero when either span is zero, and not finite when a bound is not (an
        ' infinite result). The method then returns before dividing, and the previous scales and
        ' offsets stay in effect.
        Dim Span As Double = (x1 - x0) * (y0 - y1)
        If Span = 0 Or Double.IsNaN(Span) Or Double.IsInfinity(Span) Then Exit Sub
        ' For example, width 400 with x0 = 0 and x1 = 10 gives xScale 40; py0 puts y1 at row 0.
        xScale = pic.ClientRectangle.Width / (x1 - x0)
        yScale = pic.ClientRectangle.Height / (y0 - y1)
        px0 = -xScale * x0
        py0 = -yScale * y1
        If mnuAutoPrefix.Checked Then
            ' nX takes log10 |x0|, or stays 0 when x0 is zero, and is raised to log10 |x1| when
            ' that is larger.
            If x0 <> 0 Then nX = Math.Log10(Math.Abs(x0))
            If x1 <> 0 Then If (Math.Log10(Math.Abs(x1))) > nX Then nX = Math.Log10(Math.Abs(x1))
            If y0 <> 0 Then nY = Math.Log10(Math.Abs(y0))
            If y1 <> 0 Then If (Math.Log10(Math.Abs(y1))) > nY Then nY = Math.Log10(Math.Abs(y1))
            ' Rounded down to a multiple of 3 * XExponent. For example, x0 = 0 and x1 = 4500 with
            ' XExponent 1: log10 gives 3.65, Int(1.22) = 1, nX = 3 and xPrefix = 0.001, so labels
            ' show 4.5 with prefix k. Bounds 0.001 and 0.005 give -3, because Int rounds toward
            ' minus infinity.
            nX = Int(nX / 3 / XExponent) * 3 * XExponent
            xPrefix = 10 ^ (-CInt(nX))
            nY = Int(nY / 3 / YExponent) * 3 * YExponent
            yPrefix = 10 ^ (-CInt(nY))

            ' The menu index follows the per-unit exponent: 12 maps to index 0, and each step of 3
            ' downward adds 1, down to -15 at index 9. Any other value selects index 4, exponent
            ' 0.
            Select Case nX / XExponent
                Case 12
                    mnuXPrefixCombo.SelectedIndex = 0
                Case 9
                    mnuXPrefixCombo.SelectedIndex = 1
                Case 6
                    mnuXPrefixCombo.SelectedIndex = 2
                Case 3
                    mnuXPrefixCombo.SelectedIndex = 3
                Case 0
                    mnuXPrefixCombo.SelectedIndex = 4
                Case -3
                    mnuXPrefixCombo.SelectedIndex = 5
                Case -6
                    mnuXPrefixCombo.SelectedIndex = 6
                Case -9
                    mnuXPrefixCombo.SelectedIndex = 7
                Case -12
                    mnuXPrefixCombo.SelectedIndex = 8
                Case -15
                    mnuXPrefixCombo.SelectedIndex = 9
                Case Else : mnuXPrefixCombo.SelectedIndex = 4
            End Select

            Select Case nY / YExponent
                Case 12
                    mnuYPrefixCombo.SelectedIndex = 0
                Case 9
                    mnuYPrefixCombo.SelectedIndex = 1
                Case 6
                    mnuYPrefixCombo.SelectedIndex = 2
                Case 3
                    mnuYPrefixCombo.SelectedIndex = 3
                Case 0
                    mnuYPrefixCombo.SelectedIndex = 4
                Case -3
                    mnuYPrefixCombo.SelectedIndex = 5
                Case -6
                    mnuYPrefixCombo.SelectedIndex = 6
                Case -9
                    mnuYPrefixCombo.SelectedIndex = 7
                Case -12
                    mnuYPrefixCombo.SelectedIndex = 8
                Case -15
                    mnuYPrefixCombo.SelectedIndex = 9
                Case Else : mnuYPrefixCombo.SelectedIndex = 4
            End Select
        Else
            ' Manual choice: the menu index maps back to the per-unit exponent with the same
            ' table, and the prefix is raised to the unit's power. For example, index 3 (exponent
            ' 3) with XExponent 2 gives 1e-6.
            Select Case mnuXPrefixCombo.SelectedIndex
                Case 0
                    nX = 12
                Case 1
                    nX = 9
                Case 2
                    nX = 6
                Case 3
                    nX = 3
                Case 4
                    nX = 0
                Case 5
                    nX = -3
                Case 6
                    nX = -6
                Case 7
                    nX = -9
                Case 8
                    nX = -12
                Case 9
                    nX = -15
                Case Else : nX = 0
            End Select
            Select Case mnuYPrefixCombo.SelectedIndex
                Case 0
                    nY = 12
                Case 1
                    nY = 9
                Case 2
                    nY = 6
                Case 3
                    nY = 3
                Case 4
                    nY = 0
                Case 5
                    nY = -3
                Case 6
                    nY = -6
                Case 7
                    nY = -9
                Case 8
                    nY = -12
                Case 9
                    nY = -15
                Case Else : nY = 0
            End Select
            xPrefix = (10 ^ (-CInt(nX))) ^ XExponent
            yPrefix = (10 ^ (-CInt(nY))) ^ (YExponent)
        End If
    End Sub
    ''' <summary>
    ''' Maps a power of ten that is a multiple of 3 between -15 and 12 to its SI prefix letter; any
    ''' other power is written as *10^ followed by the number. The Double argument from the callers
    ''' is converted to Integer on the way in.
    ''' </summary>
    Private Function UnitPrefix(ByVal pf As Integer) As String
        Select Case pf
            Case -15
                UnitPrefix = "f"
            Case -12
                UnitPrefix = "p"
            Case -9
                UnitPrefix = "n"
            Case -6
                UnitPrefix = "µ"
            Case -3
                UnitPrefix = "m"
            Case 0
                UnitPrefix = ""
            Case 3
                UnitPrefix = "k"
            Case 6
                UnitPrefix = "M"
            Case 9
                UnitPrefix = "G"
            Case 12
                UnitPrefix = "T"
            Case Else
                UnitPrefix = "*10^" & pf
        End Select
    End Function
    ''' <summary>
    ''' Maps data to pixels relative to pic's top-left corner: x0 goes to column 0 and y1 to row 0.
    ''' For example, with xScale 40, yScale -40, x0 = 0 and y1 = 5, the point (5, 2.5) maps to (200,
    ''' 100).
    ''' </summary>
    Private Function T(ByVal x As Double, ByVal y As Double) As System.Drawing.Point
        T.X = CInt(xScale * (x - x0))
        T.Y = CInt(yScale * (y - y1))
    End Function
    ''' <summary>
    ''' Inverse of T, up to rounding; the PlotPoint serves only as a coordinate pair, with size 0
    ''' and black color.
    ''' </summary>
    Private Function iT(ByVal px As Integer, ByVal py As Integer) As PlotPoint
        Dim p As New PlotPoint
        p.X = 1 / xScale * px + x0
        p.Y = 1 / yScale * py + y1
        p.DrawSize = 0
        p.Color = Color.Black
        iT = p
    End Function
    ''' <summary>
    ''' At the last entry, the index is stepped back by one, so this step reloads that same last
    ''' entry instead of running past the end; Forward is disabled once the end is reached.
    ''' </summary>
    Private Sub mnuZoomForward_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuZoomForward.Click
        If ZoomListIndex = ZoomList.Count - 1 Then
            ZoomListIndex = ZoomList.Count - 2
        End If
        x0 = ZoomList(ZoomListIndex + 1).X0
        y0 = ZoomList(ZoomListIndex + 1).Y0
        x1 = ZoomList(ZoomListIndex + 1).X1
        y1 = ZoomList(ZoomListIndex + 1).Y1
        ZoomListIndex += 1
        BoundChanged()
        Me.Invalidate()
        If ZoomListIndex = ZoomList.Count - 1 Then
            mnuZoomForward.Enabled = False
        Else
            mnuZoomForward.Enabled = True
        End If
        mnuZoomBack.Enabled = True
    End Sub

    ''' <summary>
    ''' At index 0, the index is treated as 1, so Back reloads the auto-fit entry instead of reading
    ''' index -1.
    ''' </summary>
    Private Sub mnuZoomBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuZoomBack.Click
        If ZoomListIndex = 0 Then
            ZoomListIndex = 1
        End If
        x0 = ZoomList(ZoomListIndex - 1).X0
        y0 = ZoomList(ZoomListIndex - 1).Y0
        x1 = ZoomList(ZoomListIndex - 1).X1
        y1 = ZoomList(ZoomListIndex - 1).Y1
        ZoomListIndex -= 1
        BoundChanged()
        Me.Invalidate()
        If ZoomListIndex = 0 Then
            mnuZoomBack.Enabled = False
        Else
            mnuZoomBack.Enabled = True
        End If
        mnuZoomForward.Enabled = True
    End Sub

    ''' <summary>
    ''' Fits the view to the bounding box of every point in the visible curves. Unless ZoomFitExact
    ''' is set, 5% of each span is added on both sides, so x from 0 to 10 becomes -0.5 to 10.5. The
    ''' result replaces history entry 0 and becomes current; with no visible points, entry 0 is
    ''' reused as it is.
    ''' </summary>
    Private Sub mnuZoomAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoomAuto.Click
        Dim ZoomMax As ZoomView = Nothing
        For Each c As Curve In Curves
            If PlotcheckBoxes(Curves.IndexOf(c)).Checked Then
                For Each p As PlotPoint In c.Points
                    If ZoomMax Is Nothing Then
                        ZoomMax = New ZoomView
                        ZoomMax.X0 = p.X
                        ZoomMax.X1 = p.X
                        ZoomMax.Y0 = p.Y
                        ZoomMax.Y1 = p.Y
                    End If
                    If p.X < ZoomMax.X0 Then ZoomMax.X0 = p.X
                    If p.X > ZoomMax.X1 Then ZoomMax.X1 = p.X
                    If p.Y < ZoomMax.Y0 Then ZoomMax.Y0 = p.Y
                    If p.Y > ZoomMax.Y1 Then ZoomMax.Y1 = p.Y
                Next
            End If
        Next
        Dim xSpan, ySpan, xDif, yDif As Double
        If Not ZoomFitExact AndAlso ZoomMax IsNot Nothing Then
            xSpan = ZoomMax.X1 - ZoomMax.X0
            ySpan = ZoomMax.Y1 - ZoomMax.Y0
            xDif = xSpan * 0.05
            yDif = ySpan * 0.05
            ZoomMax.X0 -= xDif
            ZoomMax.Y0 -= yDif
            ZoomMax.X1 += xDif
            ZoomMax.Y1 += yDif
        End If


        If Not ZoomMax Is Nothing Then ZoomList(0) = ZoomMax
        ' A flat y range would give a zero span and make BoundChanged return early; widening it by
        ' 1 in each direction keeps the data visible.
        If ZoomList(0).Y0 = ZoomList(0).Y1 Then
            ZoomList(0).Y0 -= 1
            ZoomList(0).Y1 += 1
        End If
        Me.x0 = ZoomList(0).X0
        Me.y0 = ZoomList(0).Y0
        Me.x1 = ZoomList(0).X1
        Me.y1 = ZoomList(0).Y1
        ZoomListIndex = 0

        BoundChanged()
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' The property reads this same Checked flag, so the assignment keeps the current state; the
    ''' repaint draws the axes in that mode.
    ''' </summary>
    Private Sub mnuFixAxesOnScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFixAxesOnScreen.Click
        FixAxesOnScreen = mnuFixAxesOnScreen.Checked
        Me.Invalidate()
    End Sub

    Private Sub mnuShowInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShowInfo.Click
        ShowInfo = mnuShowInfo.Checked
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Toggles the setting through the property, which writes the menu item's Checked flag; the
    ''' next line writes the same value again.
    ''' </summary>
    Private Sub mnuConnectPoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConnectPoints.Click
        ConnectPoints = Not ConnectPoints
        mnuConnectPoints.Checked = ConnectPoints
        Me.Invalidate()
    End Sub

    Private Sub mnuShowGridlines_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowGridlines.Click
        ShowGrid = Not ShowGrid
        mnuShowGridlines.Checked = ShowGrid
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Only positive numeric text is taken. Other text leaves LabelScale unchanged, and non-numeric
    ''' text does not even trigger a repaint.
    ''' </summary>
    Private Sub mnutxtLabelSizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnutxtLabelSize.TextChanged
        If IsNumeric(mnutxtLabelSize.Text) Then
            If CSng(mnutxtLabelSize.Text) > 0 Then
                LabelScale = CSng(mnutxtLabelSize.Text)
            End If
            Me.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' The value is converted to the Integer DrawSize, so 2.6 becomes 3; a value below 0.5 passes
    ''' the &gt; 0 test but rounds to 0.
    ''' </summary>
    Private Sub mnuDrawSizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTxtDrawSize.TextChanged
        If IsNumeric(mnuTxtDrawSize.Text) Then
            If CSng(mnuTxtDrawSize.Text) > 0 Then
                DrawSize = CSng(mnuTxtDrawSize.Text)
            End If
            Me.Invalidate()
        End If
    End Sub

    Private Sub mnuAxesOutside_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAxesOutside.Click
        AxesOutside = Not (AxesOutside)
        mnuAxesOutside.Checked = AxesOutside
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Flips auto prefix and recomputes the prefixes at once; while it is on, BoundChanged also
    ''' moves the prefix menus to the computed entry.
    ''' </summary>
    Private Sub mnuAutoPrefix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAutoPrefix.Click
        mnuAutoPrefix.Checked = Not (mnuAutoPrefix.Checked)
        BoundChanged()
    End Sub

    ''' <summary>
    ''' Both prefix menus share this handler; BoundChanged reads their indexes when auto prefix is
    ''' off.
    ''' </summary>
    Private Sub mnuPrefixCombo_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuXPrefixCombo.TextChanged, mnuYPrefixCombo.TextChanged
        BoundChanged()
        Me.Invalidate()

    End Sub

    ''' <summary>
    ''' Renders the full control into a bitmap created from the screen's Graphics and saves it as
    ''' JPEG under the given name.
    ''' </summary>
    Public Sub SaveGFX2File(ByVal sFileName As String)
        Dim g As Graphics = Me.CreateGraphics
        Dim bmp As New System.Drawing.Bitmap(Me.Width, Me.Height, g)
        g.Dispose()
        Me.PaintOnBMP(bmp)
        bmp.Save(sFileName, System.Drawing.Imaging.ImageFormat.Jpeg)
        bmp.Dispose()
    End Sub
    ''' <summary>
    ''' Same as SaveGFX2File, but rendered with white backgrounds (bSW set to True).
    ''' </summary>
    Public Sub SaveGFX2FileSW(ByVal sFileName As String)
        Dim g As Graphics = Me.CreateGraphics
        Dim bmp As New System.Drawing.Bitmap(Me.Width, Me.Height, g)
        g.Dispose()
        Me.PaintOnBMP(bmp, True)
        bmp.Save(sFileName, System.Drawing.Imaging.ImageFormat.Jpeg)
        bmp.Dispose()
    End Sub
    ''' <summary>
    ''' Returns the rendered control as Base64 text, with a line break every 76 characters as
    ''' InsertLineBreaks produces; ImageConverter supplies the bytes.
    ''' </summary>
    Public Function ImageToBase64() As String
        Dim g As Graphics = Me.CreateGraphics
        Dim bmp As New System.Drawing.Bitmap(Me.Width, Me.Height, g)
        g.Dispose()
        Me.PaintOnBMP(bmp, False)
        If Not (bmp Is Nothing) Then
            Dim ImgC As New ImageConverter
            Dim s As String = System.Convert.ToBase64String(ImgC.ConvertTo(bmp, GetType(Byte())), Base64FormattingOptions.InsertLineBreaks)
            bmp.Dispose()
            Return s
        Else
            Return String.Empty
        End If
    End Function
    ''' <summary>
    ''' Base64 export with white backgrounds, as in SaveGFX2FileSW.
    ''' </summary>
    Public Function ImageToBase64SW() As String
        Dim g As Graphics = Me.CreateGraphics
        Dim bmp As New System.Drawing.Bitmap(Me.Width, Me.Height, g)
        g.Dispose()
        Me.PaintOnBMP(bmp, True)
        If Not (bmp Is Nothing) Then
            Dim ImgC As New ImageConverter
            Dim s As String = System.Convert.ToBase64String(ImgC.ConvertTo(bmp, GetType(Byte())), Base64FormattingOptions.InsertLineBreaks)
            bmp.Dispose()
            Return s
        Else
            Return String.Empty
        End If
    End Function
    ''' <summary>
    ''' Puts the rendered control on the clipboard twice, as a Bitmap object and as a DIB stream. A
    ''' BMP file is a 14-byte file header followed by DIB data, so skipping those 14 bytes yields
    ''' the DIB. GetBuffer may be longer than the data, which is why the count comes from
    ''' msTemp.Length.
    ''' </summary>
    Private Sub mnuCopyGFX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopyGFX.Click
        'ByteArray mit Bitmap nur erst "Memory" und dann Stream
        Dim g As Graphics = Me.CreateGraphics
        Dim bmp As New System.Drawing.Bitmap(Me.Width, Me.Height, g)
        g.Dispose()
        Me.PaintOnBMP(bmp)
        Dim msTemp As New System.IO.MemoryStream
        Dim ms As New System.IO.MemoryStream
        Dim msData() As Byte
        bmp.Save(msTemp, System.Drawing.Imaging.ImageFormat.Bmp)
        msData = msTemp.GetBuffer()
        ms.Write(msData, 14, msTemp.Length - 14)
        msTemp.Position = 0
        Dim dataObject As DataObject = New DataObject()
        dataObject.SetData(DataFormats.Bitmap, bmp)
        dataObject.SetData(DataFormats.Dib, ms)
        ' The False argument means the data is not kept on the clipboard after the application
        ' exits.
        Clipboard.SetDataObject(dataObject, False)
    End Sub
    ''' <summary>
    ''' Clipboard copy with white backgrounds; otherwise the same as mnuCopyGFX_Click.
    ''' </summary>
    Private Sub mnuCopyGFXsw_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCopyGFXsw.Click
        'ByteArray mit Bitmap nur erst "Memory" und dann Stream
        Dim g As Graphics = Me.CreateGraphics
        Dim bmp As New System.Drawing.Bitmap(Me.Width, Me.Height, g)
        g.Dispose()
        Me.PaintOnBMP(bmp, True)
        Dim msTemp As New System.IO.MemoryStream
        Dim ms As New System.IO.MemoryStream
        Dim msData() As Byte
        bmp.Save(msTemp, System.Drawing.Imaging.ImageFormat.Bmp)
        msData = msTemp.GetBuffer()
        ms.Write(msData, 14, msTemp.Length - 14)
        msTemp.Position = 0
        Dim dataObject As DataObject = New DataObject()
        dataObject.SetData(DataFormats.Bitmap, bmp)
        dataObject.SetData(DataFormats.Dib, ms)
        Clipboard.SetDataObject(dataObject, False)
    End Sub

    ''' <summary>
    ''' Copies every curve, visible or not, as tab-separated text. A header of label/unit pairs
    ''' comes first, then each curve's name on its own line followed by one x&lt;TAB&gt;y line per
    ''' point, in the current culture's number format. Nothing is copied when there are no curves.
    ''' </summary>
    Private Sub mnuCopyData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCopyData.Click
        Dim sData As String
        sData = XLabel & "/" & XUnit & vbTab & YLabel & "/" & YUnit & vbCrLf
        If Curves.Count > 0 Then
            For Each c As Curve In Curves
                sData += c.Name + vbCrLf
                For Each p As PlotPoint In c.Points
                    sData += p.X.ToString + vbTab + p.Y.ToString + vbCrLf
                Next
            Next
            System.Windows.Forms.Clipboard.SetText(sData)
        End If
    End Sub

    Private Sub mnuPic_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mnuPic.Opening
    End Sub
End Class
