''' <summary>
''' Draws point curves in a plot area whose rectangle comes from the child control pic. It keeps a
''' world window x0..x1, y0..y1, which BoundChanged turns into scale factors that T and iT use to
''' convert between data values and pixels. Points enter through NewCurve and AddPoint, which widen
''' the bounds and auto-fit the view. Mouse drag pans, the wheel zooms about the cursor, and
''' Shift-drag zooms to a rectangle kept in a back/forward history. Each redraw renders the whole
''' picture into a bitmap through PaintOnBMP, which also serves file, Base64 and clipboard export.
''' </summary>
Public Class melnedorPlotBoxNet

#Region "VARIABLES"
    ''' <summary>
    ''' World window and its pixel mapping: x0..x1 is the visible x range, y1 is the world y at the
    ''' top edge and y0 the one at the bottom. xScale and yScale are pixels per unit; yScale is
    ''' negative when y1 &gt; y0, so y grows upward on screen. px0 and py0 are the pixel position of
    ''' world zero inside the plot area. BoundChanged refreshes all of them together.
    ''' </summary>
    Private x0, x1, y0, y1, px0, py0, xScale, yScale As Double
    Private Curves As New List(Of Curve)
    ''' <summary>
    ''' Mouse position at the previous MouseDown or MouseMove, used to turn each move into a pixel
    ''' delta.
    ''' </summary>
    Private xLast, yLast As Double
    ''' <summary>
    ''' Mode flags set by held keys and mouse buttons; MouseMove and MouseUp read them to decide
    ''' what a left drag does.
    ''' </summary>
    Private bPanView, bPanCurve, bZoomView As Boolean
    Private ZoomBox As New ZoomView
    ''' <summary>
    ''' Zoom history. Entry 0 is the auto-fit home view, which AdjustBound and auto-fit overwrite in
    ''' place; rectangle zooms are appended after it.
    ''' </summary>
    Private ZoomList As New List(Of ZoomView)
    ''' <summary>
    ''' Index of the history entry currently shown; Zoom Back and Zoom Forward step it.
    ''' </summary>
    Private ZoomListIndex As Integer
    ''' <summary>
    ''' Rubber-band rectangle in control coordinates; Width and Height go negative when dragging up
    ''' or left and are normalised before use.
    ''' </summary>
    Private ZoomRect As Rectangle
    ''' <summary>
    ''' Where the drawn axes cross: pxAx and pyAx in plot pixels, xAx and yAx in world units. With
    ''' FixAxesOnScreen the pixel pair is kept and the world pair follows the view; otherwise the
    ''' reverse.
    ''' </summary>
    Private pxAx, pyAx As Integer
    Private xAx, yAx As Double
    ''' <summary>
    ''' True while X or Y is held; they make a left drag move the horizontal or vertical axis and
    ''' restrict wheel zoom to one direction.
    ''' </summary>
    Private bPanpxAxe, bPanpyAxe As Boolean
    ''' <summary>
    ''' One checker per curve, at the same index as in Curves. Paint, auto-fit and resize look
    ''' curves up here by that index, so both collections must grow together.
    ''' </summary>
    Private PlotcheckBoxes() As PlotChecker
#End Region 'VARIABLES

#Region "PROPERTYS"
    ''' <summary>
    ''' Colour given to new curves and to points added by coordinates; AddPoint(PlotPoint)
    ''' overwrites it with each point's colour.
    ''' </summary>
    <System.ComponentModel.Category("Appearance"), System.ComponentModel.Description("Die Farbe mit der die Kurve gezeichnet werden soll")> _
    Public Property DrawColor As Color

    ''' <summary>
    ''' Pen width and circle diameter in pixels; PaintOnBMP copies it onto every point before
    ''' drawing, so it applies to all points at once.
    ''' </summary>
    <System.ComponentModel.Category("PlotEigenschaften")> _
    Public Property DrawSize As Integer

    <System.ComponentModel.Category("PlotEigenschaften")> _
    Public Property XLabel As String

    <System.ComponentModel.Category("PlotEigenschaften")> _
    Public Property YLabel As String

    <System.ComponentModel.Category("PlotEigenschaften")> _
    Public Property XUnit As String

    <System.ComponentModel.Category("PlotEigenschaften")> _
    Public Property YUnit As String

    ''' <summary>
    ''' Power of the x unit, e.g. 2 for a squared unit; BoundChanged raises the prefix factor to it,
    ''' and the axis label takes its root to find the prefix letter.
    ''' </summary>
    <System.ComponentModel.Category("PlotEigenschaften")> _
    Public Property XExponent As Integer

    <System.ComponentModel.Category("PlotEigenschaften")> _
    Public Property YExponent As Integer

    ''' <summary>
    ''' Enlargement applied to the axis label text only, through a graphics scale transform; set
    ''' from the label size menu text box.
    ''' </summary>
    <System.ComponentModel.Category("PlotEigenschaften")> _
    Public Property LabelScale As Double

    ''' <summary>
    ''' Visibility given to each curve checker when NewCurve creates it; existing checkers are not
    ''' updated when it changes.
    ''' </summary>
    <System.ComponentModel.Category("PlotEigenschaften")> _
    Public Property ShowControlBoxes As Boolean

    ''' <summary>
    ''' When false, auto-fit adds a 5 % margin on each side of the data.
    ''' </summary>
    <System.ComponentModel.Category("PlotEigenschaften")> _
    Public Property ZoomFitExact As Boolean

    ''' <summary>
    ''' Stored in the menu item's check state, so the menu and the property always agree; the
    ''' properties below work the same way.
    ''' </summary>
    <System.ComponentModel.Category("PlotEigenschaften")> _
    Public Property ConnectPoints As Boolean
        Get
            Return mnuConnectPoints.Checked
        End Get
        Set(ByVal value As Boolean)
            mnuConnectPoints.Checked = value
        End Set
    End Property

    ''' <summary>
    ''' Fill colour of the plot area. pic itself is hidden while painting, so its BackColor is read
    ''' only as this fill.
    ''' </summary>
    <System.ComponentModel.Category("Appearance")> _
    Public Property PlotBackColor As Color
        Get
            Return pic.BackColor
        End Get
        Set(ByVal value As Color)
            pic.BackColor = value
        End Set
    End Property

    ''' <summary>
    ''' When on, the axes keep their pixel position as the view pans or zooms; when off, they stay
    ''' at a world coordinate and move on screen.
    ''' </summary>
    <System.ComponentModel.Category("PlotEigenschaften")> _
    Public Property FixAxesOnScreen As Boolean
        Get
            Return mnuFixAxesOnScreen.Checked
        End Get
        Set(ByVal value As Boolean)
            mnuFixAxesOnScreen.Checked = value
        End Set
    End Property

    ''' <summary>
    ''' Turns on a text overlay listing the window, the scales and the axis positions.
    ''' </summary>
    <System.ComponentModel.Category("PlotEigenschaften")> _
    Public Property ShowInfo As Boolean
        Get
            Return mnuShowInfo.Checked
        End Get
        Set(ByVal value As Boolean)
            mnuShowInfo.Checked = value
        End Set
    End Property

    ''' <summary>
    ''' When on, inside-mode drawing shows grid lines instead of the axis lines.
    ''' </summary>
    <System.ComponentModel.Category("PlotEigenschaften")> _
    Public Property ShowGrid As Boolean
        Get
            Return mnuShowGridlines.Checked
        End Get
        Set(ByVal value As Boolean)
            mnuShowGridlines.Checked = value
        End Set
    End Property

    ''' <summary>
    ''' Puts ticks and numbers along the bottom and left edge of the plot frame instead of along
    ''' axis lines inside it.
    ''' </summary>
    <System.ComponentModel.Category("PlotEigenschaften")> _
    Public Property AxesOutside As Boolean
        Get
            Return mnuAxesOutside.Checked
        End Get
        Set(ByVal value As Boolean)
            mnuAxesOutside.Checked = value
        End Set
    End Property

    ''' <summary>
    ''' When checked, BoundChanged picks the unit prefix from the data range and updates the prefix
    ''' combos; otherwise the combos decide.
    ''' </summary>
    <System.ComponentModel.Category("PlotEigenschaften")> _
    Public Property AutoPrefix As Boolean
        Get
            Return mnuAutoPrefix.Checked
        End Get
        Set(ByVal value As Boolean)
            mnuAutoPrefix.Checked = value
        End Set
    End Property
    ''' <summary>
    ''' Margins between the control's edges and the plot area; each setter re-runs the resize
    ''' handler so pic moves at once.
    ''' </summary>
    Private mPicTop As Integer
    <System.ComponentModel.Category("PlotEigenschaften")> _
    Public Property PicTop() As Integer
        Get
            Return (mPicTop)
        End Get
        Set(ByVal Value As Integer)
            mPicTop = Value
            melnedorPlotBoxNet_Resize(Me, Nothing)
        End Set
    End Property
    Private mPicLeft As Integer
    <System.ComponentModel.Category("PlotEigenschaften")> _
    Public Property PicLeft() As Integer
        Get
            Return (mPicLeft)
        End Get
        Set(ByVal Value As Integer)
            mPicLeft = Value
            melnedorPlotBoxNet_Resize(Me, Nothing)
        End Set
    End Property
    Private mPicRight As Integer

    <System.ComponentModel.Category("PlotEigenschaften")> _
    Public Property PicRight() As Integer
        Get
            Return (mPicRight)
        End Get
        Set(ByVal Value As Integer)
            mPicRight = Value
            melnedorPlotBoxNet_Resize(Me, Nothing)
        End Set
    End Property
    Private mPicBottom As Integer

    <System.ComponentModel.Category("PlotEigenschaften")> _
    Public Property PicBottom() As Integer
        Get
            Return (mPicBottom)
        End Get
        Set(ByVal Value As Integer)
            mPicBottom = Value
            melnedorPlotBoxNet_Resize(Me, Nothing)
        End Set
    End Property

    ''' <summary>
    ''' Factors by which tick values are multiplied for display, 10 to the minus prefix exponent;
    ''' 1e-3 shows 4500 as 4.5 with a k prefix.
    ''' </summary>
    Private _yPrefix As Double
    Private _xPrefix As Double
    <System.ComponentModel.Category("PlotEigenschaften")> _
    Public Property xPrefix As Double
        Get
            Return _xPrefix
        End Get
        Set(ByVal value As Double)
            _xPrefix = value
        End Set
    End Property

    <System.ComponentModel.Category("PlotEigenschaften")> _
    Public Property yPrefix As Double
        Get
            Return _yPrefix
        End Get
        Set(ByVal value As Double)
            _yPrefix = value
        End Set
    End Property

    Public ReadOnly Property CurveCount As Integer
        Get
            Return Curves.Count
        End Get
    End Property

#End Region 'PROPERTYS

#Region "EVENTS"

    ''' <summary>
    ''' Hides the menu items that are not offered here and selects the German or English help file
    ''' from the culture reported by Language.GetCulture.
    ''' </summary>
    Private Sub melnedorPlotBoxNet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mnuAxesOutside.Visible = False
        mnuFixAxesOnScreen.Visible = False
        mnuShowInfo.Visible = False
        mnuAutoPrefix.Visible = False
        mnuTxtNumberSize.Visible = False
        NumberSizeToolStripMenuItem.Visible = False
        ToolStripMenuItem3.Visible = False
        XPrefixToolStripMenuItem.Visible = False
        YPrefixToolStripMenuItem.Visible = False
        If Language.GetCulture = "de-DE" Then
            Help.HelpNamespace = "Help\de\dortaRa.de.chm"
        Else
            Help.HelpNamespace = "Help\en\dortaRa.en.chm"
        End If
    End Sub

    ''' <summary>
    ''' Keys act as modifiers while held: Shift arms rectangle zoom, X and Y select axis dragging
    ''' and cancel a pan, and C sets bPanCurve. KeyUp clears the same flags.
    ''' </summary>
    Private Sub melnedorPlotBoxNet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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

    Private Sub melnedorPlotBoxNet_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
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
    ''' Repaints after a curve checker is clicked, since PaintOnBMP reads the checked states on
    ''' every draw.
    ''' </summary>
    Private Sub PlotCheckers_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Invalidate()
    End Sub

#End Region 'EVENTS

#Region "SUB NEW"


    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Margins are taken from the designer layout of pic. PicBottom goes through its property,
        ' so the resize handler runs once all four margins are set.
        mPicTop = pic.Location.Y
        mPicLeft = pic.Location.X
        mPicRight = Me.Width - pic.Left - pic.Width
        PicBottom = Me.Height - pic.Top - pic.Height
        ' Add any initialization after the InitializeComponent() call.
        x0 = 0
        ' The home view starts with zero width and height, so BoundChanged leaves the scales
        ' unchanged until points arrive and auto-fit replaces ZoomList(0).
        x1 = 0
        y0 = 1
        y1 = 1

        ZoomBox = New ZoomView
        ZoomBox.X0 = x0
        ZoomBox.Y0 = y0
        ZoomBox.X1 = x1
        ZoomBox.Y1 = y1
        ' Entry 0 of the history is reserved for the home view; AdjustBound and auto-fit overwrite
        ' it rather than appending.
        ZoomList.Add(ZoomBox)
        ZoomListIndex = ZoomList.IndexOf(ZoomBox)

        px0 = 0
        py0 = 0

        xAx = 0
        yAx = 0
        xScale = 1
        yScale = 1
        DrawSize = 1
        DrawColor = Color.Black
        LabelScale = 1.5
        xPrefix = 1
        yPrefix = 1

        ' Seeds the menu text boxes; their TextChanged handlers parse the text back into DrawSize
        ' and LabelScale.
        mnuTxtDrawSize.Text = DrawSize.ToString
        mnutxtLabelSize.Text = LabelScale.ToString
    End Sub

#End Region 'Sub New

#Region "PicBox_Veränderungen"

    ''' <summary>
    ''' Lays pic out from the four margins and spreads the curve checkers evenly across the width.
    ''' For example, 3 curves on a 400 px control sit at 100, 200 and 300. It then recomputes the
    ''' scales, because the plot size changed.
    ''' </summary>
    Private Sub melnedorPlotBoxNet_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        pic.Location = New Point(PicLeft, PicTop)
        pic.Size = New Size(Me.Width - PicLeft - PicRight, Me.Height - PicTop - PicBottom)
        Dim i As Integer
        ' Guarded because PlotcheckBoxes stays Nothing until the first curve exists.
        If Curves.Count > 0 Then
            For Each CheckBox As CheckBox In PlotcheckBoxes
                i += 1
                CheckBox.Left = i * Me.Width / (Curves.Count + 1)
            Next
        End If
        BoundChanged()
        Me.Invalidate()
    End Sub

    Private Sub pic_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        ' Takes focus when the mouse enters, so key presses and wheel events reach this control.
        Me.Focus()
    End Sub

    Private Sub pic_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        ' Wheel down (negative delta) widens the window by 10 %, and wheel up narrows it to 90 %.
        Dim zf As Double = 1
        If e.Delta < 0 Then zf = 1.1
        If e.Delta > 0 Then zf = 0.9
        If zf <> 1 Then
            ' Holding Y freezes the x range and holding X freezes the y range, so the wheel then
            ' zooms in one direction only.
            If Not bPanpyAxe Then
                ' Scales the x range about the world x under the cursor. With x0=0, x1=10,
                ' xScale=50 and the cursor 250 px into the plot, the pivot is 5, and zf=0.9 gives
                ' 0.5..9.5. x1 is updated first because both lines must use the old x0 for the
                ' pivot.
                x1 = zf * x1 + (1 - zf) * ((e.X - pic.Left) / xScale + x0)
                x0 = zf * x0 + (1 - zf) * ((e.X - pic.Left) / xScale + x0)
            End If
            If Not bPanpxAxe Then
                ' Same for y, pivoting on the world y under the cursor as iT computes it; y0 is
                ' updated first because both lines must use the old y1.
                y0 = zf * y0 + (1 - zf) * ((e.Y - pic.Top) / yScale + y1)
                y1 = zf * y1 + (1 - zf) * ((e.Y - pic.Top) / yScale + y1)
            End If
        End If
        BoundChanged()
        ' Keeps the axes consistent with the new window: fixed axes keep their pixel place and
        ' take new world values, while the others keep their world place and get new pixels.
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

    Private Sub pic_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ' A right click opens the context menu at the cursor.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            mnuPic.Show(Me, e.X, e.Y)
        End If
        If e.Button = Windows.Forms.MouseButtons.Left Then
            bPanView = False
        End If

        ' Ends a Shift-drag. The rectangle is normalised to positive size, a release without any
        ' drag only repaints, and the corners become the new window. The top edge maps to the
        ' larger world y because yScale is negative, so that value goes to y1 and the bottom
        ' edge's value goes to y0.
        If e.Button = Windows.Forms.MouseButtons.Left And bZoomView Then
            If bZoomView Then
                bZoomView = False
            End If
            Dim X, Y, W, H As Integer
            Dim xmin, xmax, ymin, ymax As Double
            X = ZoomRect.X
            W = ZoomRect.Width
            Y = ZoomRect.Y
            H = ZoomRect.Height
            If W < 0 Then
                X = ZoomRect.X + ZoomRect.Width
                W = -W
            End If
            If H < 0 Then
                Y = ZoomRect.Y + ZoomRect.Height
                H = -H
            End If
            ' A zero width or height would give equal bounds and make BoundChanged skip the scale
            ' update, so such a release is treated as a click.
            If W = 0 OrElse H = 0 Then
                Me.Invalidate()
                Exit Sub
            End If
            ZoomRect.X = X
            ZoomRect.Y = Y
            ZoomRect.Width = W
            ZoomRect.Height = H
            xmin = iT(ZoomRect.X - pic.Left, ZoomRect.Y).X
            xmax = iT(ZoomRect.X - pic.Left + ZoomRect.Width, 0).X
            ymin = iT(0, ZoomRect.Y - pic.Top).Y
            ymax = iT(0, ZoomRect.Y + ZoomRect.Height - pic.Top).Y
            x0 = xmin
            x1 = xmax
            y0 = ymax
            y1 = ymin

            ' The new view is appended to the end of the history and becomes current, so Zoom Back
            ' returns to the entry before it in the list.
            ZoomBox = New ZoomView
            With ZoomBox
                .X0 = x0
                .X1 = x1
                .Y0 = y0
                .Y1 = y1
            End With
            ZoomList.Add(ZoomBox)
            ZoomListIndex = ZoomList.IndexOf(ZoomBox)
            BoundChanged()
            Me.Invalidate()
        End If
    End Sub

    Private Sub pic_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Starts every drag at the press position with an empty rubber band. A left press pans,
        ' unless Shift is held, in which case it draws a zoom rectangle instead.
        xLast = e.X
        yLast = e.Y
        ZoomRect.X = xLast
        ZoomRect.Y = yLast
        ZoomRect.Width = 0
        ZoomRect.Height = 0
        If e.Button = Windows.Forms.MouseButtons.Left Then
            bPanView = True
            If bZoomView Then
                bPanView = False
            End If
        End If
    End Sub

    Private Sub pic_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

        ' Deltas are pixels since the last mouse event; xLast and yLast are updated at the end, so
        ' each move applies only its own step.
        Dim dx As Double = e.X - xLast
        Dim dy As Double = e.Y - yLast
        ' With X held, the horizontal axis follows the drag vertically; its world y moves by
        ' dy/yScale, so the pixel and world positions stay paired.
        If e.Button = Windows.Forms.MouseButtons.Left And bPanpxAxe Then
            pyAx = pyAx + dy
            yAx = yAx + dy / yScale
            Me.Invalidate()
        End If
        ' With Y held, the vertical axis follows the drag horizontally, and its world x is shifted
        ' by the same amount in units.
        If e.Button = Windows.Forms.MouseButtons.Left And bPanpyAxe Then
            pxAx = pxAx + dx
            xAx = xAx + dx / xScale
            Me.Invalidate()
        End If
        ' Shift-drag stretches the rubber band from its anchor, and Zoom Back is enabled already
        ' at this point. The size may turn negative and is normalised at paint and on release.
        If e.Button = Windows.Forms.MouseButtons.Left And bZoomView Then
            ZoomRect.Width = e.X - ZoomRect.X
            ZoomRect.Height = e.Y - ZoomRect.Y
            Me.Invalidate()
            mnuZoomBack.Enabled = True
        End If
        ' Panning shifts the window against the drag. Dragging 50 px right with xScale 50 lowers
        ' x0 and x1 by 1, so the data follows the cursor. For y, the negative yScale makes the
        ' sign work out the same way.
        If e.Button = Windows.Forms.MouseButtons.Left And bPanView Then
            x0 -= (dx / xScale)
            x1 -= (dx / xScale)
            y0 -= (dy / yScale)
            y1 -= (dy / yScale)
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
            Me.Invalidate()
        End If
        xLast = e.X
        yLast = e.Y
    End Sub

#End Region 'PicBox_Veränderungen

#Region "CURVES"

    ''' <summary>
    ''' Renders into an off-screen bitmap the size of the control and copies it in one step. pic is
    ''' hidden because its rectangle only marks the plot area, which the control paints itself.
    ''' </summary>
    Private Sub melnedorPlotBoxNet_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Create an Image object.
        Using imgGraphic As New Bitmap(Me.Width, Me.Height)
            pic.Visible = False
            PaintOnBMP(imgGraphic)
            e.Graphics.DrawImage(imgGraphic, 0, 0)
        End Using
    End Sub

    ''' <summary>
    ''' Draws the whole plot onto bmp in this order: background, legend, points, axes with ticks,
    ''' unit labels and the zoom rectangle. bSW selects white backgrounds for black-and-white
    ''' export. Exceptions are caught and dropped, so a failed step leaves the image as drawn up to
    ''' that point. The Graphics is disposed in every case, including the early exit.
    ''' </summary>
    Private Sub PaintOnBMP(ByVal bmp As System.Drawing.Bitmap, Optional ByVal bSW As Boolean = False)
        Dim i, x, y, i0, j0 As Integer
        Dim grafx As Graphics = Graphics.FromImage(bmp)

        Try
            ' Clear the drawing surface.
            If pic.Font.Size <> 13 OrElse pic.Font.Name <> Me.Font.Name Then
                Dim fnt As Font = New Font(Me.Font.FontFamily, 13)
                pic.Font = fnt
            End If
            If bSW Then
                grafx.Clear(Color.White)
            Else
                grafx.Clear(Me.BackColor)
            End If


            ' Draw to the drawing surface.
            grafx.ResetTransform()
            If bSW Then
                grafx.FillRectangle(New SolidBrush(Color.White), New Rectangle(pic.Left, pic.Top, pic.Width, pic.Height))
            Else
                grafx.FillRectangle(New SolidBrush(pic.BackColor), New Rectangle(pic.Left, pic.Top, pic.Width, pic.Height))
            End If
            grafx.DrawRectangle(Pens.Black, New Rectangle(pic.Left, pic.Top, pic.Width, pic.Height))

            Dim pPoint As Point
            Dim i1 As Integer
            Dim xText As Double
            i1 = 0
            xText = 0
            ' Legend across the top of the plot: each visible curve's name in its colour, placed
            ' 10 px after the previous one.
            For Each c As Curve In Curves
                If PlotcheckBoxes(Curves.IndexOf(c)).Checked Then
                    grafx.DrawString(c.Name, Me.Font, New SolidBrush(c.Color), pic.Left + 10 + xText, pic.Top - grafx.MeasureString(c.Name, Me.Font).Height - 5)
                    xText += grafx.MeasureString(c.Name, Me.Font).Width + 10
                End If
            Next

            ' From here drawing is clipped to the plot area, so points outside the window are cut
            ' off.
            grafx.Clip = New Region(New Rectangle(pic.Left, pic.Top, pic.Width, pic.Height))

            If Curves.Count > 0 Then
                For Each c As Curve In Curves
                    If PlotcheckBoxes(Curves.IndexOf(c)).Checked Then
                        ' i1 counts points within the current curve, so the first point of each
                        ' curve draws no connecting line and separate curves are never joined.
                        i1 = 0
                        grafx.DrawString(c.Name, Me.Font, New SolidBrush(c.Color), pic.Left + 10, pic.Top - grafx.MeasureString(c.Name, Me.Font).Height - 5)
                        For Each p In c.Points
                            i1 += 1
                            ' T gives plot-relative pixels; adding pic's offset converts them to
                            ' control coordinates.
                            pPoint = T(p.X, p.Y)
                            pPoint.X += pic.Left
                            pPoint.Y += pic.Top
                            ' The control-wide DrawSize replaces each point's own size and is
                            ' written back into the point.
                            p.DrawSize = DrawSize
                            Using pen As New Pen(p.Color, p.DrawSize)
                                ' The circle is centred by shifting it half its size. With
                                ' DrawSize 1, CInt(0.5) gives 0 under banker's rounding.
                                grafx.DrawEllipse(pen, pPoint.X - CInt(p.DrawSize / 2), pPoint.Y - CInt(p.DrawSize / 2), p.DrawSize, p.DrawSize)
                                If ConnectPoints Then
                                    If i1 > 1 Then
                                        ' Joins to the previous point's pixel position, which is
                                        ' recorded only while ConnectPoints is on.
                                        grafx.DrawLine(pen, pPoint.X, pPoint.Y, i0, j0)
                                    End If
                                    i0 = pPoint.X
                                    j0 = pPoint.Y
                                End If
                            End Using
                        Next
                    End If
                Next
            Else
                ' With no curves only a notice is drawn. Exit Sub still runs the Finally block,
                ' and the axes and labels are skipped.
                grafx.DrawString("melnedorPlotBoxNet: keine Daten", Me.Font, Brushes.Black, pic.Left + 10, pic.Top + 10)
                Exit Sub
            End If

            #Region "Infotext"
            ' Text overlay of the window, scales, settings and axis positions, drawn near the top
            ' left of the control.
            If ShowInfo Then
                Dim sInfo As String
                sInfo = ""
                sInfo += "Koordinates:" & vbNewLine
                sInfo = sInfo & "   (x0,x1)= " & x0.ToString & ", " & x1.ToString & vbNewLine
                sInfo = sInfo & "   (y0,y1)= " & y0.ToString & ", " & y1.ToString & vbNewLine

                sInfo = sInfo & "   Scale(x,y)= " & xScale.ToString & ", " & yScale.ToString & vbNewLine
                sInfo += "Settings:" & vbNewLine
                sInfo = sInfo & "   ShowInfo        = " & ShowInfo.ToString & vbNewLine
                sInfo = sInfo & "   FixAxesOnScreen = " & FixAxesOnScreen & vbNewLine
                sInfo = sInfo & "   DrawSize  = " & DrawSize.ToString & vbNewLine
                sInfo = sInfo & "   DrawColor(r,g,b) = (" & DrawColor.R.ToString & ", " & DrawColor.G.ToString & ", " & DrawColor.B.ToString & ")" & vbNewLine
                sInfo = sInfo & "   (xAx,yAx) = " & xAx.ToString & ", " & yAx.ToString & vbNewLine
                sInfo = sInfo & "   (pxAx,pyAx)= " & pxAx.ToString & ", " & pyAx.ToString & vbNewLine
                grafx.DrawString(sInfo, Me.Font, Brushes.Black, pic.Left + 10, 10)
            End If
            #End Region 'Infotext

            #Region "GRID und  ACHSEN"
            If AxesOutside Then

                ' Outside mode lifts the clip to the whole control, so ticks and numbers can sit
                ' below and to the left of the plot frame.
                grafx.Clip = New Region(Me.ClientRectangle)

                ' ------------------------ X-Achse -----------------------
                grafx.ResetTransform()
                Dim DiffX, DevDiffX, XStartValue, XEndValue, LogDiffX, XpRed As Double
                Dim Exp As Integer
                ' Tick spacing aims at about ten ticks. LogDiffX is the rounded decade of the
                ' range, so DiffX*10^(2-LogDiffX) lands roughly between 32 and 316. getNearestDx
                ' snaps that to a 1-2-2.5-5 step, and 10^(LogDiffX-3) scales it back. For a range
                ' of 10: LogDiffX=1, D=100, snapped to 100, spacing 100*0.01=1.
                DiffX = x1 - x0
                LogDiffX = CInt(Math.Log10(DiffX))
                XpRed = getNearestDx(Int(DiffX * Math.Pow(10, 2 - LogDiffX)), DevDiffX, Exp)
                DevDiffX = XpRed * Math.Pow(10, LogDiffX - 3)
                ' Start and end are floored multiples of the spacing, so the first tick may lie
                ' just left of x0; in outside mode only ticks with x >= 0 are drawn.
                XStartValue = Int(x0 / DevDiffX)
                XEndValue = Int(x1 / DevDiffX)

                For i = XStartValue To XEndValue
                    ' x is the tick's pixel, equal to T(i*spacing).X because px0 is the pixel of
                    ' world zero.
                    x = xScale * i * DevDiffX + px0
                    If x >= 0 Then

                        grafx.DrawLine(New Pen(Brushes.Black, 1), pic.Left + x, pic.Top + pic.Height + 5, pic.Left + x, pic.Top + pic.Height)
                        ' Tick numbers are the world value times xPrefix, e.g. 4000 with xPrefix
                        ' 1e-3 shows as 4.
                        grafx.DrawString(CStr(i * DevDiffX * xPrefix), Me.Font, Brushes.Black, pic.Left + x, pic.Top + pic.Height + 5)
                        If ShowGrid Then grafx.DrawLine(New Pen(Brushes.Gray, 1), x + pic.Left, pic.Top, x + pic.Left, pic.Height + pic.Top)
                    End If
                Next

                ' ------------------------ Y-Achse ------------------------------
                DiffX = y1 - y0
                LogDiffX = CInt(Math.Log10(DiffX))
                XpRed = getNearestDx(Int(DiffX * Math.Pow(10, 2 - LogDiffX)), DevDiffX, Exp)
                DevDiffX = XpRed * Math.Pow(10, LogDiffX - 3)
                XStartValue = Int(y0 / DevDiffX)
                XEndValue = Int(y1 / DevDiffX)

                For i = XStartValue To XEndValue
                    y = yScale * i * DevDiffX + py0
                    ' Ticks below the plot bottom are skipped; the number is right-aligned 5 px
                    ' left of the frame and centred vertically on its tick.
                    If y <= pic.Height Then

                        grafx.DrawLine(New Pen(Brushes.Black, 1), pic.Left - 5, pic.Top + y, pic.Left, pic.Top + y)
                        grafx.DrawString(CStr(i * DevDiffX * yPrefix), Me.Font, Brushes.Black, pic.Left - 5 - grafx.MeasureString(CStr(i * DevDiffX * yPrefix), Me.Font).Width, pic.Top + y - grafx.MeasureString(CStr(i * DevDiffX * yPrefix), Me.Font).Height / 2)
                        If ShowGrid Then grafx.DrawLine(New Pen(Brushes.Gray, 1), pic.Left, y + pic.Top, pic.Width + pic.Left, y + pic.Top)
                    End If
                Next
            Else
                ' Inside mode draws plain axis lines only when the grid is off, since the grid
                ' lines stand in for them otherwise. Fixed axes use the stored pixel position, and
                ' moving axes use the world crossing point through T.
                If Not ShowGrid Then
                    If FixAxesOnScreen Then

                        x = 0
                        y = pic.ClientRectangle.Width
                        grafx.DrawLine(New Pen(Brushes.Black, 1), x + pic.Left, pic.Top + pyAx, pic.Left + y, pic.Top + pyAx)
                        x = 0
                        y = pic.ClientRectangle.Height
                        grafx.DrawLine(New Pen(Brushes.Black, 1), pxAx + pic.Left, pic.Top + x, pxAx + pic.Left, pic.Top + y)
                    Else

                        x = 0
                        y = pic.ClientRectangle.Width
                        grafx.DrawLine(New Pen(Brushes.Black, 1), x + pic.Left, pic.Top + T(xAx, yAx).Y, y + pic.Left, pic.Top + T(xAx, yAx).Y)
                        x = 0
                        y = pic.ClientRectangle.Height
                        grafx.DrawLine(New Pen(Brushes.Black, 1), pic.Left + T(xAx, yAx).X, pic.Top + x, pic.Left + T(xAx, yAx).X, pic.Top + y)

                    End If
                End If
                ' ------------------------ X-Achse -----------------------

                Dim DiffX, DevDiffX, XStartValue, XEndValue, LogDiffX, XpRed As Double
                Dim Exp As Integer
                ' Same spacing computation as in outside mode; here the ticks are drawn across the
                ' axis line instead of the frame.
                DiffX = x1 - x0
                LogDiffX = CInt(Math.Log10(DiffX))
                XpRed = getNearestDx(Int(DiffX * Math.Pow(10, 2 - LogDiffX)), DevDiffX, Exp)
                DevDiffX = XpRed * Math.Pow(10, LogDiffX - 3)
                XStartValue = Int(x0 / DevDiffX)
                XEndValue = Int(x1 / DevDiffX)

                For i = XStartValue To XEndValue
                    ' Fixed axes: tick marks straddle the horizontal axis at pyAx by 5 px, and the
                    ' numbers sit just below it.
                    If FixAxesOnScreen Then


                        x = xScale * i * DevDiffX + px0
                        If ShowGrid Then grafx.DrawLine(New Pen(Brushes.Gray, 1), x + pic.Left, pic.Top, x + pic.Left, pic.Top + pic.Height)
                        grafx.DrawLine(New Pen(Brushes.Black, 1), x + pic.Left, pic.Top + pyAx - 5, x + pic.Left, pic.Top + pyAx + 5)
                        grafx.DrawString(CStr(i * DevDiffX * xPrefix), Me.Font, Brushes.Black, x + pic.Left, pic.Top + pyAx + 5)
                    Else


                        ' Moving axes: the axis row comes from T(xAx, yAx), so the ticks follow
                        ' the world crossing point.
                        x = xScale * i * DevDiffX + px0
                        If ShowGrid Then grafx.DrawLine(New Pen(Brushes.Black, 1), x + pic.Left, pic.Top, x + pic.Left, pic.Top + pic.Height)
                        grafx.DrawLine(New Pen(Brushes.Black, 1), x + pic.Left, pic.Top + T(xAx, yAx).Y - 5, x + pic.Left, pic.Top + T(xAx, yAx).Y + 5)
                        grafx.DrawString(CStr(i * DevDiffX * xPrefix), Me.Font, Brushes.Black, x + pic.Left, pic.Top + T(xAx, yAx).Y + 5)

                    End If
                Next
                ' ------------------------ Y-Achse ------------------------------
                DiffX = y1 - y0
                LogDiffX = CInt(Math.Log10(DiffX))
                XpRed = getNearestDx(Int(DiffX * Math.Pow(10, 2 - LogDiffX)), DevDiffX, Exp)
                DevDiffX = XpRed * Math.Pow(10, LogDiffX - 3)
                XStartValue = Int(y0 / DevDiffX)
                XEndValue = Int(y1 / DevDiffX)

                For i = XStartValue To XEndValue

                    ' Y ticks straddle the vertical axis; the numbers are right-aligned 5 px left
                    ' of it and centred vertically on their tick.
                    If FixAxesOnScreen Then
                        y = yScale * i * DevDiffX + py0
                        If ShowGrid Then grafx.DrawLine(New Pen(Brushes.Black, 1), pic.Left, y + pic.Top, pic.Width + pic.Left, y + pic.Top)
                        grafx.DrawLine(New Pen(Brushes.Black, 1), pxAx - 5 + pic.Left, pic.Top + y, pxAx + 5 + pic.Left, pic.Top + y)
                        grafx.DrawString(CStr(i * DevDiffX * yPrefix), Me.Font, Brushes.Black, pxAx + pic.Left - 5 - grafx.MeasureString(CStr(i * DevDiffX * yPrefix), Me.Font).Width, pic.Top + y - grafx.MeasureString(CStr(i * DevDiffX * yPrefix), Me.Font).Height / 2)
                    Else
                        y = yScale * i * DevDiffX + py0
                        If ShowGrid Then grafx.DrawLine(New Pen(Brushes.Black, 1), pic.Left, y + pic.Top, pic.Width + pic.Left, y + pic.Top)
                        grafx.DrawLine(New Pen(Brushes.Black, 1), T(xAx, yAx).X - 5 + pic.Left, pic.Top + y, T(xAx, yAx).X + 5 + pic.Left, pic.Top + y)
                        grafx.DrawString(CStr(i * DevDiffX * yPrefix), Me.Font, Brushes.Black, T(xAx, yAx).X - 5 + pic.Left - grafx.MeasureString(CStr(i * DevDiffX * yPrefix), Me.Font).Width, pic.Top + y - grafx.MeasureString(CStr(i * DevDiffX * yPrefix), Me.Font).Height / 2)


                    End If

                Next
            End If
            #End Region 'GRID und  ACHSEN

            ' The labels lie outside the plot, so the clip is reset to the whole control.
            grafx.Clip = New Region(Me.ClientRectangle)
            Dim LabelX, LabelY As String
            ' The XExponent-th root of xPrefix gives 10^-e, and log10 of its inverse gives e for
            ' UnitPrefix. For example, xPrefix 1e-6 with XExponent 2 yields 1e-3, so e=3 and the
            ' prefix is k.
            LabelX = XLabel & " (" & UnitPrefix(CInt(Math.Log10(1 / (xPrefix ^ (1 / XExponent))))) & XUnit & ")"

            LabelY = YLabel & " (" & UnitPrefix(CInt(Math.Log10(1 / (yPrefix ^ (1 / YExponent))))) & YUnit & ")"
            ' From here text is enlarged by LabelScale; positions are divided by LabelScale so
            ' they still land at the intended pixels after scaling.
            grafx.ScaleTransform(LabelScale, LabelScale)
            ' The X label is centred under the plot, about one text height below its bottom edge.
            grafx.DrawString(LabelX, Me.Font, New SolidBrush(Me.ForeColor), pic.Left / LabelScale + pic.Width / 2 / LabelScale - grafx.MeasureString(LabelX, Me.Font).Width / 2, (pic.Height + pic.Top) / LabelScale + grafx.MeasureString(LabelX, Me.Font).Height / LabelScale)

            ' Moves the origin to the left edge at the plot's vertical centre plus half the text
            ' length, then rotates, so the Y label runs upward centred on the plot.
            grafx.TranslateTransform(0, pic.Top / LabelScale + pic.Height / LabelScale / 2 + grafx.MeasureString(LabelY, Me.Font).Width / 2)
            grafx.RotateTransform(-90)
            grafx.DrawString(LabelY, Me.Font, New SolidBrush(Me.ForeColor), 0, 0)

            grafx.ResetTransform()
            ' Rubber band shown during Shift-drag, normalised to positive size the same way as in
            ' MouseUp.
            If bZoomView Then
                Dim W, H As Integer
                X = ZoomRect.X
                W = ZoomRect.Width
                Y = ZoomRect.Y
                H = ZoomRect.Height
                If W < 0 Then
                    X = ZoomRect.X + ZoomRect.Width
                    W = -W
                End If
                If H < 0 Then
                    Y = ZoomRect.Y + ZoomRect.Height
                    H = -H
                End If

                grafx.DrawRectangle(Pens.Black, X, Y, W, H)
            End If

        Catch ex As Exception
        Finally
            grafx.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Walks the ascending table from 1 while the distance to D keeps shrinking, and returns the
    ''' last entry before the distance grows; Exp receives the matching group value. D=70 stops at
    ''' 50, because 20 is less than 30 to 100. A tie such as D=75 moves on to 100. If the loop runs
    ''' to its end, ip is 12 and 500 is returned.
    ''' </summary>
    Private Function getNearestDx(ByVal D As Double, ByVal dx As Double, ByRef Exp As Integer) As Double
        Dim dxdev() As Double = New Double() {1, 2, 2.5, 5, 10, 20, 25, 50, 100, 200, 250, 500}
        Dim ExpDev() As Integer = New Integer() {1, 1, 1, 1, 2, 2, 2, 2, 3, 3, 3, 3}
        Dim ip As Integer
        Dim delta As Double
        delta = D - 1
        For ip = 1 To 11
            If delta < Math.Abs(D - dxdev(ip)) Then
                Exit For
            End If
            delta = Math.Abs(D - dxdev(ip))
        Next
        getNearestDx = dxdev(ip - 1)
        Exp = ExpDev(ip - 1)
    End Function


    ''' <summary>
    ''' Removes all curves, disposes their checkers and leaves a one-slot checker array for the next
    ''' NewCurve to ReDim Preserve. Every child control is also removed, while the view window and
    ''' zoom history stay as they are.
    ''' </summary>
    Public Sub Clear()
        Curves.Clear()
        If PlotcheckBoxes IsNot Nothing Then
            For Each cb As PlotChecker In PlotcheckBoxes
                If cb IsNot Nothing Then cb.Dispose()
            Next
        End If
        ReDim PlotcheckBoxes(0)
        Me.Controls.Clear()
    End Sub

    ''' <summary>
    ''' Adds a ready-made curve with a checked checker so the index pairing holds; unlike NewCurve,
    ''' this checker is not placed on the control.
    ''' </summary>
    Friend Sub AddCurve(ByVal c As Curve)
        Curves.Add(c)
        ReDim Preserve PlotcheckBoxes(Curves.Count - 1)
        PlotcheckBoxes(Curves.Count - 1) = New PlotChecker With {.Checked = True}
    End Sub

    ''' <summary>
    ''' Starts a new empty curve in DrawColor, and later AddPoint calls go to it because AddPoint
    ''' targets the last curve. Its checker is centred vertically in the top margin, forwards key
    ''' events so the modifiers work while it has focus, and repaints on click. The resize call then
    ''' lays out all checkers again.
    ''' </summary>
    Public Sub NewCurve(ByVal Name As String)
        Dim crv As New Curve
        crv.Name = Name
        crv.Color = DrawColor
        Curves.Add(crv)
        ReDim Preserve PlotcheckBoxes(Curves.Count - 1)
        Dim c As New PlotChecker
        c.Text = crv.Name
        c.TextAlign = ContentAlignment.MiddleCenter
        c.ForeColor = DrawColor
        c.Top = (PicTop - c.Height) / 2
        c.Checked = True
        c.AutoSize = True
        c.Visible = ShowControlBoxes
        PlotcheckBoxes(Curves.Count - 1) = c
        AddHandler c.KeyDown, AddressOf melnedorPlotBoxNet_KeyDown
        AddHandler c.KeyUp, AddressOf melnedorPlotBoxNet_KeyUp
        AddHandler c.Click, AddressOf PlotCheckers_Click
        Me.Controls.Add(c)
        melnedorPlotBoxNet_Resize(Nothing, Nothing)
        Me.Focus()
    End Sub

    Public Sub FitCurve2Pic()
        mnuZoomAuto_Click(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Adds to the last curve, so NewCurve must have been called first. The point's colour becomes
    ''' DrawColor. A nonzero DrawSize becomes the default, while 0, the value of Nothing for an
    ''' Integer, is replaced by the default.
    ''' </summary>
    Public Sub AddPoint(ByVal p As PlotPoint)
        DrawColor = p.Color
        If p.DrawSize <> Nothing Then
            DrawSize = p.DrawSize

        Else
            p.DrawSize = DrawSize
        End If
        Dim i As Integer = Curves.Count - 1
        Curves(i).AddPoint(p)
        ' Every point re-runs the bounds and auto-fit, which resets the view to the home entry.
        AdjustBound(p.X, p.Y, False)
    End Sub

    ''' <summary>
    ''' Builds a point in the current DrawColor and DrawSize and adds it through the overload above.
    ''' </summary>
    Public Sub AddPoint(ByVal x As Double, ByVal y As Double)
        Dim p As New PlotPoint With {.X = x, .Y = y}
        p.Color = DrawColor
        p.DrawSize = DrawSize
        AddPoint(p)
    End Sub

    ''' <summary>
    ''' Grows the home view to include (x, y). While the first curve holds exactly one point, the
    ''' bounds collapse onto it; otherwise they only widen. mnuZoomAuto_Click then refits over all
    ''' checked curves and replaces ZoomList(0) again.
    ''' </summary>
    Private Sub AdjustBound(ByVal x As Double, ByVal y As Double, Optional ByVal ResetBound As Boolean = False)
        If Curves(0).Points.Length = 1 Then
            x0 = x
            x1 = x
            y0 = y
            y1 = y
        Else
            If x > x1 Then
                x1 = x
            End If
            If x < x0 Then
                x0 = x
            End If
            If y > y1 Then
                y1 = y
            End If
            If y < y0 Then
                y0 = y
            End If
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
    ''' Recomputes the pixel mapping from the window, then the display prefixes. A window of zero
    ''' width or height leaves everything unchanged, which avoids division by zero. Example: a
    ''' 500x250 px plot with x 0..10 and y 0..5 gives xScale 50, yScale -50, px0 0 and py0 250.
    ''' </summary>
    Private Sub BoundChanged()
        Dim xExp, yExp As Double
        If (x1 - x0) * (y0 - y1) = 0 Then

        Else
            xScale = pic.ClientRectangle.Width / (x1 - x0)
            yScale = pic.ClientRectangle.Height / (y0 - y1)
            px0 = -xScale * x0
            py0 = -yScale * y1
            ' Auto prefix: takes the larger decade of |x0| and |x1|, starting from 0 when x0 is 0,
            ' and floors it to a multiple of 3*XExponent. A range of 0..4500 with XExponent 1
            ' gives log10 4500 = 3.65 and Int(1.22)*3 = 3, so xPrefix is 1e-3. Int floors, so
            ' 0.005 gives -3.
            If mnuAutoPrefix.Checked Then
                If x0 <> 0 Then xExp = Math.Log10(Math.Abs(x0))
                If x1 <> 0 Then
                    If Math.Log10(Math.Abs(x1)) > xExp Then
                        xExp = Math.Log10(Math.Abs(x1))
                    End If
                End If
                If y0 <> 0 Then yExp = Math.Log10(Math.Abs(y0))
                If y1 <> 0 Then
                    If Math.Log10(Math.Abs(y1)) > yExp Then
                        yExp = Math.Log10(Math.Abs(y1))
                    End If
                End If
                xExp = Int(xExp / 3 / XExponent) * 3 * XExponent
                xPrefix = 10 ^ (-CInt(xExp))
                yExp = Int(yExp / 3 / YExponent) * 3 * YExponent
                yPrefix = 10 ^ (-CInt(yExp))
                ' Syncs the combo with the chosen exponent: index 0 stands for 12, down to index 9
                ' for -15 in steps of 3, and any other value falls back to index 4 (no prefix).
                Select Case xExp / XExponent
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
                    Case Else
                        mnuXPrefixCombo.SelectedIndex = 4
                End Select
                Select Case yExp / YExponent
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
                    Case Else
                        mnuYPrefixCombo.SelectedIndex = 4
                End Select
            Else
                ' Manual prefix: the combo index maps back to a decade exponent, which is then
                ' raised to the unit power, so index 3 with YExponent 2 gives yPrefix 1e-6.
                Select Case mnuXPrefixCombo.SelectedIndex
                    Case 0
                        xExp = 12
                    Case 1
                        xExp = 9
                    Case 2
                        xExp = 6
                    Case 3
                        xExp = 3
                    Case 4
                        xExp = 0
                    Case 5
                        xExp = -3
                    Case 6
                        xExp = -6
                    Case 7
                        xExp = -9
                    Case 8
                        xExp = -12
                    Case 9
                        xExp = -15
                    Case Else
                        xExp = 0
                End Select
                Select Case mnuYPrefixCombo.SelectedIndex
                    Case 0
                        yExp = 12
                    Case 1
                        yExp = 9
                    Case 2
                        yExp = 6
                    Case 3
                        yExp = 3
                    Case 4
                        yExp = 0
                    Case 5
                        yExp = -3
                    Case 6
                        yExp = -6
                    Case 7
                        yExp = -9
                    Case 8
                        yExp = -12
                    Case 9
                        yExp = -15
                    Case Else
                        yExp = 0
                End Select
                xPrefix = (10 ^ (-CInt(xExp))) ^ XExponent
                yPrefix = (10 ^ (-CInt(yExp))) ^ YExponent
            End If
        End If
    End Sub

#End Region 'CURVES

#Region "AXIS & GRID"

    ''' <summary>
    ''' SI letter for a decade exponent from -15 to 12 in steps of 3; any other exponent is written
    ''' as *10^n.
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
                UnitPrefix = "*10^" & CStr(pf)
        End Select
    End Function

    ''' <summary>
    ''' Converts world coordinates to plot-relative pixels, with y measured from y1, the top edge.
    ''' Assigning to the Integer fields rounds to the nearest pixel.
    ''' </summary>
    Private Function T(ByVal x As Double, ByVal y As Double) As Point
        Dim p As Point
        p.X = xScale * (x - x0)
        p.Y = yScale * (y - y1)
        Return p
    End Function

    ''' <summary>
    ''' Inverse of T, from plot pixels to world coordinates. Size and colour are set to fixed
    ''' values, and callers here read only X and Y.
    ''' </summary>
    Private Function iT(ByVal px As Integer, ByVal py As Integer) As PlotPoint
        Dim p As New PlotPoint
        p.X = 1 / xScale * px + x0
        p.Y = 1 / yScale * py + y1
        p.DrawSize = 0
        p.Color = Color.Black
        Return p
    End Function

#End Region 'AXIS & GRID

#Region "EVENT HANDLERS FOR MENU ITEMS"

    Private Sub mnuZoomForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoomForward.Click
        ' At the last entry the index is first pulled back one step, so the last view is reloaded
        ' instead of running past the end.
        If ZoomListIndex = ZoomList.Count - 1 Then ZoomListIndex = ZoomList.Count - 2
        x0 = ZoomList(ZoomListIndex + 1).X0
        y0 = ZoomList(ZoomListIndex + 1).Y0
        x1 = ZoomList(ZoomListIndex + 1).X1
        y1 = ZoomList(ZoomListIndex + 1).Y1
        ZoomListIndex += 1
        BoundChanged()
        Me.Invalidate()
        ' Forward stays enabled only while a later entry exists, and Back is always enabled after
        ' a forward step.
        If ZoomListIndex = ZoomList.Count - 1 Then
            mnuZoomForward.Enabled = False
        Else
            mnuZoomForward.Enabled = True
        End If
        mnuZoomBack.Enabled = True
    End Sub

    Private Sub mnuZoomBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoomBack.Click
        ' Mirror of Zoom Forward: at entry 0 the index is set to 1 so entry 0 is reloaded, and
        ' Back is disabled once the index reaches 0.
        If ZoomListIndex = 0 Then ZoomListIndex = 1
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
    ''' Fits the window to the points of checked curves only and makes it the home view at history
    ''' index 0. Later entries remain, so Zoom Forward can still reach them.
    ''' </summary>
    Private Sub mnuZoomAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoomAuto.Click
        Dim Fit As ZoomView = Nothing

        For Each c As Curve In Curves
            If PlotcheckBoxes(Curves.IndexOf(c)).Checked Then
                For Each p As PlotPoint In c.Points
                    If Fit Is Nothing Then
                        Fit = New ZoomView
                        Fit.X0 = p.X
                        Fit.X1 = p.X
                        Fit.Y0 = p.Y
                        Fit.Y1 = p.Y
                    End If
                    If p.X < Fit.X0 Then
                        Fit.X0 = p.X
                    End If
                    If p.X > Fit.X1 Then
                        Fit.X1 = p.X
                    End If
                    If p.Y < Fit.Y0 Then
                        Fit.Y0 = p.Y
                    End If
                    If p.Y > Fit.Y1 Then
                        Fit.Y1 = p.Y
                    End If
                Next
            End If
        Next
        Dim dx, dy, a, b As Double
        ' Adds a margin of 5 % of the span on each side, so x 0..10 becomes -0.5..10.5.
        If Not ZoomFitExact AndAlso Fit IsNot Nothing Then
            dx = Fit.X1 - Fit.X0
            dy = Fit.Y1 - Fit.Y0
            a = dx * 0.05
            b = dy * 0.05
            With Fit
                .X0 -= a
                .Y0 -= b
                .X1 += a
                .Y1 += b
            End With
        End If
        ' With no visible points, the previous home view stays.
        If Fit IsNot Nothing Then
            ZoomList(0) = Fit
        End If
        ' When all y values are equal the height would be zero and the scales would stay
        ' unchanged, so the y range is widened by 1 on each side.
        If ZoomList(0).Y0 = ZoomList(0).Y1 Then
            With ZoomList(0)
                .Y0 -= 1
                .Y1 += 1
            End With
        End If
        x0 = ZoomList(0).X0
        y0 = ZoomList(0).Y0
        x1 = ZoomList(0).X1
        y1 = ZoomList(0).Y1
        ZoomListIndex = 0
        BoundChanged()
        Me.Invalidate()
    End Sub

    Private Sub mnuFixAxesOnScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFixAxesOnScreen.Click
        ' The property is this item's check state, so the assignment keeps the value and the
        ' repaint applies it.
        FixAxesOnScreen = mnuFixAxesOnScreen.Checked
        Me.Invalidate()
    End Sub

    Private Sub mnuShowInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowInfo.Click
        ShowInfo = mnuShowInfo.Checked
        Me.Invalidate()
    End Sub

    Private Sub mnuConnectPoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConnectPoints.Click
        ' Flips the check state that backs ConnectPoints, then repaints.
        ConnectPoints = Not ConnectPoints
        mnuConnectPoints.Checked = ConnectPoints
        Me.Invalidate()
    End Sub

    Private Sub mnuShowGridlines_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowGridlines.Click
        ShowGrid = Not ShowGrid
        mnuShowGridlines.Checked = ShowGrid
        Me.Invalidate()
    End Sub

    Private Sub mnutxtLabelSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnutxtLabelSize.TextChanged
        ' Accepts only positive numbers; other text is ignored and the old scale is kept.
        If IsNumeric(mnutxtLabelSize.Text) Then
            If CSng(mnutxtLabelSize.Text) > 0 Then LabelScale = CSng(mnutxtLabelSize.Text)
            Me.Invalidate()
        End If
    End Sub

    Private Sub mnuDrawSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTxtDrawSize.TextChanged
        If IsNumeric(mnuTxtDrawSize.Text) Then
            ' The Single is stored into the Integer DrawSize with banker's rounding, so 2.5
            ' becomes 2 and 3.5 becomes 4.
            If CSng(mnuTxtDrawSize.Text) > 0 Then DrawSize = CSng(mnuTxtDrawSize.Text)
            Me.Invalidate()
        End If

    End Sub

    Private Sub mnuAxesOutside_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAxesOutside.Click
        AxesOutside = Not AxesOutside
        mnuAxesOutside.Checked = AxesOutside
        Me.Invalidate()
    End Sub

    Private Sub mnuAutoPrefix_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAutoPrefix.Click
        ' Recomputes the prefixes in the new mode; they appear at the next repaint.
        mnuAutoPrefix.Checked = Not mnuAutoPrefix.Checked
        BoundChanged()
    End Sub

    ''' <summary>
    ''' Both prefix combos share this handler; changing either one recomputes the prefixes and
    ''' repaints.
    ''' </summary>
    Private Sub mnuPrefixCombo_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuXPrefixCombo.TextChanged, mnuYPrefixCombo.TextChanged
        BoundChanged()
        Me.Invalidate()
    End Sub

#End Region

#Region "PolotBoxMisc"

    ''' <summary>
    ''' Renders the plot at the control's size into a bitmap created from the screen Graphics and
    ''' writes it as JPEG.
    ''' </summary>
    Public Sub SaveGFX2File(ByVal sFileName As String)
        Dim grafx As Graphics = Me.CreateGraphics
        Dim bmp As New Bitmap(Me.Width, Me.Height, grafx)
        grafx.Dispose()
        PaintOnBMP(bmp)
        bmp.Save(sFileName, Imaging.ImageFormat.Jpeg)
        bmp.Dispose()
    End Sub

    ''' <summary>
    ''' Same as SaveGFX2File but with white backgrounds.
    ''' </summary>
    Public Sub SaveGFX2FileSW(ByVal sFileName As String)
        Dim tempImage As Image = Nothing
        Dim grafx As Graphics = Me.CreateGraphics
        Dim bmp As New Bitmap(Me.Width, Me.Height, grafx)
        grafx.Dispose()
        PaintOnBMP(bmp, True)
        bmp.Save(sFileName, Imaging.ImageFormat.Jpeg)
        bmp.Dispose()
    End Sub

    ''' <summary>
    ''' Returns the rendered plot as the bytes ImageConverter produces, encoded as Base64 with line
    ''' breaks every 76 characters.
    ''' </summary>
    Public Function ImageToBase64() As String
        Dim grafx As Graphics = Me.CreateGraphics
        Dim bmp As Bitmap = New Bitmap(Me.Width, Me.Height, grafx)
        grafx.Dispose()
        PaintOnBMP(bmp)
        If bmp Is Nothing = False Then
            Dim converter As New ImageConverter()
            Dim array As Byte() = CType(converter.ConvertTo(bmp, GetType(Byte())), Byte())
            bmp.Dispose()
            Dim base64String As String = Convert.ToBase64String(array, Base64FormattingOptions.InsertLineBreaks)
            Return base64String
        End If
        Return ""
    End Function

    ''' <summary>
    ''' White-background variant of ImageToBase64.
    ''' </summary>
    Public Function ImageToBase64SW() As String
        Dim grafx As Graphics = Me.CreateGraphics
        Dim bmp As Bitmap = New Bitmap(Me.Width, Me.Height, grafx)
        grafx.Dispose()
        PaintOnBMP(bmp, True)
        If bmp Is Nothing = False Then
            Dim converter As New ImageConverter()
            Dim array As Byte() = CType(converter.ConvertTo(bmp, GetType(Byte())), Byte())
            bmp.Dispose()
            Dim base64String As String = Convert.ToBase64String(array, Base64FormattingOptions.InsertLineBreaks)
            Return base64String
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Puts the plot on the clipboard in two formats, the Bitmap object and a DIB stream. A BMP
    ''' file starts with a 14-byte file header, so skipping it leaves the DIB. ms1.Length bounds the
    ''' copy because GetBuffer may return a larger array. With False, the clipboard data is not kept
    ''' after the application exits.
    ''' </summary>
    Private Sub mnuCopyGFX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopyGFX.Click
        Dim tempImage As Image = Nothing
        Dim grafx As Graphics = Me.CreateGraphics
        Dim bmp As New Bitmap(Me.Width, Me.Height, grafx)
        grafx.Dispose()
        PaintOnBMP(bmp)
        Dim ms1 As New IO.MemoryStream
        Dim ms2 As New IO.MemoryStream
        Dim data() As Byte

        bmp.Save(ms1, Imaging.ImageFormat.Bmp)
        data = ms1.GetBuffer()

        ms2.Write(data, 14, ms1.Length - 14)
        ms1.Position = 0
        Dim d2 As New DataObject()

        d2.SetData(DataFormats.Bitmap, bmp)
        d2.SetData(DataFormats.Dib, ms2)
        ' Place the DataObject on the clipboard.
        Clipboard.SetDataObject(d2, False)

    End Sub

    ''' <summary>
    ''' White-background variant of the clipboard image copy.
    ''' </summary>
    Private Sub mnuCopyGFXsw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopyGFXsw.Click
        Dim tempImage As Image = Nothing
        Dim grafx As Graphics = Me.CreateGraphics
        Dim bmp As New Bitmap(Me.Width, Me.Height, grafx)
        grafx.Dispose()
        PaintOnBMP(bmp, True)
        Dim ms1 As New IO.MemoryStream
        Dim ms2 As New IO.MemoryStream
        Dim data() As Byte

        bmp.Save(ms1, Imaging.ImageFormat.Bmp)
        data = ms1.GetBuffer()

        ms2.Write(data, 14, ms1.Length - 14)
        ms1.Position = 0
        Dim d2 As New DataObject()

        d2.SetData(DataFormats.Bitmap, bmp)
        d2.SetData(DataFormats.Dib, ms2)
        ' Place the DataObject on the clipboard.
        Clipboard.SetDataObject(d2, False)

    End Sub

    ''' <summary>
    ''' Copies all curves as tab-separated text, unchecked ones included: a header of label/unit
    ''' pairs, then each curve's name followed by its x and y rows in the current culture's number
    ''' format. Nothing is copied when there are no curves.
    ''' </summary>
    Private Sub mnuCopyData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopyData.Click
        Dim sCopy As String
        sCopy = XLabel & "/" & XUnit + vbTab + YLabel & "/" & YUnit & vbCrLf
        If Curves.Count > 0 Then
            For Each c As Curve In Curves
                sCopy = sCopy & c.Name & vbCrLf
                For Each p As PlotPoint In c.Points
                    sCopy = sCopy + p.X.ToString + vbTab + p.Y.ToString + vbCrLf
                Next
            Next
            Clipboard.SetText(sCopy)
        End If

    End Sub

    Private Sub mnuPic_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mnuPic.Opening
    End Sub

#End Region 'PolotBoxMisc

 End Class
