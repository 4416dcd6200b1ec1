Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports dortaRa
Imports Xunit

''' <summary>
''' The volume designer as Vent and SELLAFEN host it: made with the properties their designers set,
''' placed on a shown form and emptied by SetVolumeSegments as the programs do at start. A value is
''' entered as a user does it: the box gets the text and is left (its Validated handler runs).
''' </summary>
Public Class VolumeDesignerTests
    Implements IDisposable

    ''' <summary>
    ''' Every form opened by Hosted is collected here and disposed in Dispose. Since xUnit makes a
    ''' new instance for each test, no test leaves windows behind.
    ''' </summary>
    Private ReadOnly forms As New List(Of Form)

    ''' <summary>
    ''' Hosts the designer with ConicalThird on and NFPA_Type off. The cylindrical-vessel
    ''' expectations depend on these defaults: the cone is counted as one third, and NFPA starts
    ''' off.
    ''' </summary>
    Private Function Hosted(Optional isRoom As Boolean = False) As VolumeDesigner
        Dim vd As New VolumeDesigner With {.ConicalThird = True, .IsRoom = isRoom, .NFPA_Type = False}
        Dim frm As New Form With {.Width = 1010, .Height = 780}
        frm.Controls.Add(vd)
        frm.Show()
        forms.Add(frm)
        ' Emptying the designer after showing it means GetVolumeSegments later holds only what the
        ' test builds, so calls like Single() can be used on it.
        vd.SetVolumeSegments(New List(Of VolumeSegment))
        Return vd
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        forms.ForEach(Sub(f) f.Dispose())
    End Sub

    ''' <summary>
    ''' Searches all nested controls by name. Single throws when the name is missing or occurs
    ''' twice, so a renamed control fails the test right at the lookup.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(vd As VolumeDesigner, name As String) As T
        Return CType(vd.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>
    ''' Takes pairs of box name and value; an odd count would index past the end. Each value is set
    ''' and then the private Validated handler runs with the inner box as sender, which stands in
    ''' for the user leaving the box. CDbl lets integers like 2 be passed.
    ''' </summary>
    Private Shared Sub Enter(vd As VolumeDesigner, ParamArray boxesAndValues() As Object)
        For i As Integer = 0 To boxesAndValues.Length - 1 Step 2
            Dim box As PhysTextBox = Find(Of PhysTextBox)(vd, CStr(boxesAndValues(i)))
            box.Value = CDbl(boxesAndValues(i + 1))
            GetType(PhysTextBox).GetMethod("txtValue_Validated", BindingFlags.NonPublic Or BindingFlags.Instance) _
                .Invoke(box, {box.Controls("txtValue"), EventArgs.Empty})
        Next
    End Sub

    ''' <summary>
    ''' Selects the page in its parent. The parent must be a TabControl, or the CType throws.
    ''' </summary>
    Private Shared Sub SelectTab(vd As VolumeDesigner, page As String)
        Dim p As TabPage = Find(Of TabPage)(vd, page)
        CType(p.Parent, TabControl).SelectedTab = p
    End Sub

    ''' <summary>
    ''' Puts the segment name into cmbSegment and clicks the named button. The tests use
    ''' btnAddSegment to add a segment and btnSubSegment to subtract one.
    ''' </summary>
    Private Shared Sub AddSegment(vd As VolumeDesigner, name As String, button As String)
        Find(Of ComboBox)(vd, "cmbSegment").Text = name
        Find(Of Button)(vd, button).PerformClick()
    End Sub

    ' Cylinder D 2, body 4, cone of height 3 below it: 5 pi. The cone counts one third in the flame
    ' path: Leff 4 + 1 = 5, Veff 13/3 pi, De 1.862, L/D 2.7.
    Private Shared Sub EnterCylindricalVessel(vd As VolumeDesigner)
        Enter(vd, "ptbVesselTopDiam", 2, "ptbVesselBodyHeight", 4, "ptbVesselHopperHeight", 3)
    End Sub

    <Fact>
    Public Sub VesselDimensionsReachTheHostAsVolumeAndHzuD()
        Dim vd As VolumeDesigner = Hosted()
        Dim seen As New List(Of Double())
        ' ValuesChanged can fire on each entered box, so only the last pair reported is checked.
        AddHandler vd.ValuesChanged, Sub() seen.Add({vd.Volume, vd.HzuD})
        EnterCylindricalVessel(vd)
        ' 5π = 15.708 rounds to 15.71, and Leff 5 / De 1.862 = 2.69 rounds to 2.7.
        Assert.Equal({15.71, 2.7}, seen.Last())
        ' No radio button was changed, so the defaults give a cylindrical vessel with top venting.
        Assert.Equal(enVolSegType.VesselZylinderTopVenting, vd.GetVolumeSegments().Single().SegmentType)
    End Sub

    <Fact>
    Public Sub CustomCylinderAndCubeSegmentsAddUp()
        Dim vd As VolumeDesigner = Hosted()
        ' tabCustom is selected first, then the inner page. The page that is selected when the
        ' button is clicked decides the segment type, as the asserted Zylinder and Cube show.
        SelectTab(vd, "tabCustom")
        ' Equal end diameters of 2 and a height of 1 give a plain cylinder of radius 1, volume π.
        Enter(vd, "ptbZylD0", 2, "ptbZylD1", 2, "ptbZylH", 1)
        AddSegment(vd, "cylinder", "btnAddSegment")
        SelectTab(vd, "tabCube")
        Enter(vd, "ptbCubeA0", 2, "ptbCubeB0", 2, "ptbCubeA1", 1, "ptbCubeB1", 1, "ptbCubeH", 3)
        AddSegment(vd, "box", "btnAddSegment")
        ' Segments come back in the order they were added.
        Assert.Equal({enVolSegType.Zylinder, enVolSegType.Cube}, vd.GetVolumeSegments().Select(Function(s) s.SegmentType).ToArray())
        ' pi for the cylinder, 3/3 * (4 + 1 + 2) = 7 for the frustum
        Assert.Equal(Math.Round(Math.PI + 7, 2), vd.Volume)
    End Sub

    <Fact>
    Public Sub ReportPictureIsWrittenAndEncoded()
        Dim vd As VolumeDesigner = Hosted()
        EnterCylindricalVessel(vd)
        Dim jpg As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".jpg")
        vd.SaveGFX2File(jpg)
        Using img As Image = Image.FromFile(jpg)
            Assert.Equal(vd.GetImageSize(), img.Size)
        End Using
        File.Delete(jpg)
        ' The Base64 text decodes to a picture of the same size as the saved file.
        Using img As Image = Image.FromStream(New MemoryStream(Convert.FromBase64String(vd.ImageToBase64())))
            Assert.Equal(vd.GetImageSize(), img.Size)
        End Using
    End Sub

    <Fact>
    Public Sub FilterVolumeLeavesOutTheBags()
        Dim vd As VolumeDesigner = Hosted()
        SelectTab(vd, "tabFilter")
        Enter(vd, "ptbFilterTopDiam", 2, "ptbFilterBodyHeight", 3, "ptbFilterHopperDiam", 0.5, "ptbFilterHopperHeight", 1,
              "ptbFilterVentHeight", 0.5, "ptbFilterVentToTop", 0.2, "ptbFilterRadius", 0.1, "ptbFilterLength", 2,
              "ptbFilterCount", 10, "ptbFilterDistance", 0.3)
        ' housing 3 pi + hopper 5.25/12 pi, less 10 bags of pi * 0.1² * 2
        Assert.Equal(0.63, vd.FilterVolume)
        ' The housing and hopper come to 3π + 5.25/12 π = 10.80. Less the bags' 0.63, that gives
        ' 10.17.
        Assert.Equal(10.17, vd.Volume)
        Assert.Equal(enVolSegType.FilterZylinder, vd.GetVolumeSegments().Single().SegmentType)
    End Sub

    <Fact>
    Public Sub NfpaTypeTakesARoundFilter()
        Dim vd As VolumeDesigner = Hosted()
        ' NFPA_Type is switched on before any entry, so every value is computed under it.
        vd.NFPA_Type = True
        SelectTab(vd, "tabFilter")
        Enter(vd, "ptbFilterTopDiam", 2, "ptbFilterBodyHeight", 3, "ptbFilterHopperDiam", 0.5, "ptbFilterHopperHeight", 1,
              "ptbFilterVentHeight", 0.5, "ptbFilterVentToTop", 0.2, "ptbFilterRadius", 0.1, "ptbFilterLength", 2,
              "ptbFilterCount", 10, "ptbFilterDistance", 0.3)
        ' a round housing has no side A, so its paths take the circle equivalent
        Assert.Equal(2.1, vd.HzuD)
    End Sub

    <Fact>
    Public Sub FirstBagCountSetsTheSecondRowToo()
        Dim vd As VolumeDesigner = Hosted()
        SelectTab(vd, "tabFilter")
        ' The box-shaped filter housing lays its bags out in rows.
        Find(Of RadioButton)(vd, "rbFilterCube").Checked = True
        Enter(vd, "ptbFilterRadius", 0.1, "ptbFilterDistance", 0.3)
        ' Row length 3 × 0.2 + 2 × 0.3 = 1.2. The other side holds a single bag, 0.2.
        Find(Of NumericUpDown)(vd, "nudFC1").Value = 3
        ' three round bags of 0.2 with gaps of 0.3 by one bag
        Assert.Equal({1.2, 0.2}, {Find(Of PhysTextBox)(vd, "ptbL1").Value, Find(Of PhysTextBox)(vd, "ptbL2").Value})
    End Sub

    <Fact>
    Public Sub BoxSegmentWithDissimilarEndsHasTheFrustumVolume()
        ' 2 x 1 below, 1 x 2 on top, H 3: 3/6 * (2 + 2 + 3 * 3)
        Dim seg As New VolumeSegment With {.SegmentType = enVolSegType.Cube, .A0 = 2, .B0 = 1, .A1 = 1, .B1 = 2, .H = 3}
        ' The expected value agrees with H/6 (A0·B0 + A1·B1 + (A0+A1)(B0+B1)). The same formula
        ' gives 3/6 (4 + 1 + 9) = 7 for the 2×2 over 1×1 box used in the other tests.
        Assert.Equal(6.5, seg.Volume, 10)
    End Sub

    <Fact>
    Public Sub CycloneVentedThroughItsOutletTubeGivesTheDuct()
        Dim vd As VolumeDesigner = Hosted()
        SelectTab(vd, "tabCyclone")
        Enter(vd, "ptbCycloneCylinderDiameter", 1, "ptbCycloneCylinderHeight", 2, "ptbCycloneConicDiameter", 0.2,
              "ptbCycloneConicHeight", 1, "ptbCycloneAirOutDiameterTop", 0.4, "ptbCycloneAirOutDiameterBottom", 0.3,
              "ptbCycloneAirOutHeight", 0.8)
        ' cylinder pi/2 + cone 1.24/12 pi
        Assert.Equal(1.9, vd.Volume)
        ' π × 0.3² / 4 = 0.0707 rounds to 0.071, so the duct takes the outlet's bottom diameter;
        ' its length is the outlet height 0.8. The volume π/2 + 0.325 = 1.895 rounds to 1.9.
        Assert.Equal(0.071, vd.VentDuctAe)
        Assert.Equal(0.8, vd.VentDuctLength)
    End Sub

    <Fact>
    Public Sub RoomGivesVolumeSurfaceAndSortedSides()
        Dim vd As VolumeDesigner = Hosted(isRoom:=True)
        Enter(vd, "ptbRoomFront", 4, "ptbRoomSide", 5, "ptbRoomHeight", 3, "ptbRoomRoof", 2)
        ' 4 x 5 x 3 plus a roof of 4 x 5 x 2 / 2
        Assert.Equal(80.0, vd.Volume)
        ' 80 / (4 × 5) gives an equivalent height of 4, and 2 × (20 + 16 + 20) = 112. The sorted
        ' sides are then 4, 4 and 5.
        Assert.Equal(112.0, vd.Ai)
        Assert.Equal({4.0, 4.0, 5.0}, {vd.RoomL1, vd.RoomL2, vd.RoomL3})
    End Sub

    <Fact>
    Public Sub RoomPictureIsWritten()
        Dim vd As VolumeDesigner = Hosted(isRoom:=True)
        Enter(vd, "ptbRoomFront", 4, "ptbRoomSide", 5, "ptbRoomHeight", 3)
        ' The room picture is drawn with top venting switched off.
        Find(Of CheckBox)(vd, "chkRoomVentTop").Checked = False
        Dim jpg As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".jpg")
        vd.SaveGFX2File(jpg)
        Using img As Image = Image.FromFile(jpg)
            Assert.Equal(vd.GetImageSize(), img.Size)
        End Using
        File.Delete(jpg)
    End Sub

    <Fact>
    Public Sub SavedVesselIsShownAgain()
        Dim vd As VolumeDesigner = Hosted()
        Find(Of RadioButton)(vd, "rbVesselCube").Checked = True
        Find(Of RadioButton)(vd, "rbVesselSideVenting").Checked = True
        Enter(vd, "ptbVesselTopA", 2, "ptbVesselTopB", 3, "ptbVesselBodyHeight", 4, "ptbVesselHopperA", 1,
              "ptbVesselHopperB", 1, "ptbVesselHopperHeight", 1, "ptbVesselVentToTop", 0.5, "ptbVesselVentHeight", 1,
              "ptbVesselSideFl", 1.5)
        Dim opened As VolumeDesigner = Hosted()
        ' A new list is handed over, so opened does not hold vd's own list object; the segment
        ' objects themselves are shared.
        opened.SetVolumeSegments(New List(Of VolumeSegment)(vd.GetVolumeSegments()))
        Assert.True(Find(Of RadioButton)(opened, "rbVesselSideVenting").Checked)
        Assert.Equal(enVolSegType.VesselCubeSideVenting, opened.GetVolumeSegments().Single().SegmentType)
        ' All four derived values must come out the same when recomputed from the saved segments.
        Assert.Equal({vd.Volume, vd.HzuD, vd.Leff, vd.Veff}, {opened.Volume, opened.HzuD, opened.Leff, opened.Veff})
        ' P12 carries the side flame path entered in ptbVesselSideFl.
        Assert.Equal(1.5, opened.GetVolumeSegments().Single().P12)
        ' body 2 x 3 x 4 plus the hopper frustum 1/6 * (1 + 6 + 3 * 4)
        Assert.Equal(27.17, opened.Volume)
    End Sub

    <Fact>
    Public Sub NfpaTypeCountsTheHopperInFull()
        Dim vd As VolumeDesigner = Hosted()
        EnterCylindricalVessel(vd)
        ' NFPA_Type is switched on after entry. The asserts show it clears ConicalThird and
        ' recomputes HzuD while the volume stays 5π.
        vd.NFPA_Type = True
        ' Leff 7 over De 1.690
        Assert.False(vd.ConicalThird)
        ' 7 / 1.690 = 4.14 rounds to 4.1.
        Assert.Equal(4.1, vd.HzuD)
        Assert.Equal(15.71, vd.Volume)
    End Sub

    <Fact>
    Public Sub SubtractedSegmentLowersOnlyTheVolumeAndDeleteTakesItOut()
        Dim vd As VolumeDesigner = Hosted()
        SelectTab(vd, "tabCustom")
        SelectTab(vd, "tabCube")
        Enter(vd, "ptbCubeA0", 2, "ptbCubeB0", 2, "ptbCubeA1", 1, "ptbCubeB1", 1, "ptbCubeH", 3)
        AddSegment(vd, "box", "btnAddSegment")
        SelectTab(vd, "tabZylinder")
        Enter(vd, "ptbZylD0", 2, "ptbZylD1", 2, "ptbZylH", 1)
        ' Subtracting the cylinder leaves 7 − π = 3.86. Leff stays 3, the height of the box.
        AddSegment(vd, "hole", "btnSubSegment")
        Assert.Equal(Math.Round(7 - Math.PI, 2), vd.Volume)
        Assert.Equal(3.0, vd.Leff)
        Find(Of ComboBox)(vd, "cmbSegment").SelectedItem = "hole"
        Find(Of Button)(vd, "btnDelSegment").PerformClick()
        Assert.Equal("box", vd.GetVolumeSegments().Single().Name)
        Assert.Equal(7.0, vd.Volume)
    End Sub

    <Fact>
    Public Sub OutOfRangeInputWarnsOnceAndIsListed()
        Dim vd As VolumeDesigner = Hosted()
        Find(Of RadioButton)(vd, "rbVesselCube").Checked = True
        ' the flame path from the top vent is longer than side B
        Enter(vd, "ptbVesselTopA", 2, "ptbVesselTopB", 3, "ptbVesselBodyHeight", 4, "ptbVesselHopperA", 1,
              "ptbVesselHopperB", 1, "ptbVesselHopperHeight", 1, "ptbVesselTopFl", 5)
        ' The private Validating handler is invoked twice in a row. A single message box means the
        ' warning is raised once, while the grid keeps one row.
        Dim validating As MethodInfo = GetType(VolumeDesigner).GetMethod("VolumeDesigner_Validating", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim boxes As List(Of String) = ModalAnswer.Answering(
            Sub()
                validating.Invoke(vd, {vd, New CancelEventArgs})
                validating.Invoke(vd, {vd, New CancelEventArgs})
            End Sub, DialogResult.OK)
        Assert.Single(boxes)
        Assert.Equal(1, Find(Of DataGridView)(vd, "dgWarnings").Rows.Count)
        Assert.True(Find(Of GroupBox)(vd, "gbWarnings").Visible)
    End Sub

    <Fact>
    Public Sub FilterBagsFitOnHexagonalRings()
        ' The designer is created without a host form, since this method is called directly.
        Dim vd As New VolumeDesigner
        ' bag radius 0.1 and gap 0.3 put ring 1 at 0.5 from the centre
        Assert.Equal(0, vd.CountMaxFilterBagsZyl(0.05, 0.1, 0.3))
        Assert.Equal(1, vd.CountMaxFilterBagsZyl(0.5, 0.1, 0.3))
        Assert.Equal(19, vd.CountMaxFilterBagsZyl(1.2, 0.1, 0.3))
    End Sub
End Class
