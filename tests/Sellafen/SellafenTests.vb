Imports System.IO
Imports System.Reflection
Imports Xunit
Imports SELLAFEN

''' <summary>
''' SELLAFEN as a user drives it: each test starts frmSellafen (the licence check answers "demo"
''' here), types into its boxes and clicks its buttons. The bolt materials are read from the user
''' copy under Documents\SelraDor\Data, which the launcher's folder and the shipped file stand for
''' here; whatever was there before is put back after each test.
''' </summary>
<Collection("Sellafen")>
Public Class SellafenTests
    Implements IDisposable

    ''' <summary>
    ''' The user copy that the form reads bolt materials from and writes them to; the constructor
    ''' overwrites it and Dispose puts back what was there before.
    ''' </summary>
    Private Shared ReadOnly DataFile As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\SelraDor\Data\SELLAFEN_Data.xml"
    ''' <summary>
    ''' Stays Nothing when no user copy existed before the test, which tells Dispose to delete the
    ''' file instead of restoring it.
    ''' </summary>
    Private ReadOnly oldData As String
    ''' <summary>
    ''' Paths handed out by TempFile; Dispose deletes each one, including any that no step ever
    ''' wrote.
    ''' </summary>
    Private ReadOnly made As New List(Of String)

    Public Sub New()
        ' The folder is created before the copy, because File.Copy does not create missing
        ' folders.
        Directory.CreateDirectory(Path.GetDirectoryName(DataFile))
        If File.Exists(DataFile) Then oldData = File.ReadAllText(DataFile)
        ' Overwrites the user copy with the SELLAFEN_Data.xml that lies beside frmSellafen's
        ' assembly (CodeBase turned into a local path). Every test therefore starts from the same
        ' materials, such as the 5 that StartRunsAsDemo counts.
        File.Copy(Path.Combine(Path.GetDirectoryName(New Uri(GetType(frmSellafen).Assembly.CodeBase).LocalPath), "SELLAFEN_Data.xml"), DataFile, True)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' File.Delete does not throw for a missing path, so a temp path whose file was never
        ' written is no problem here.
        If oldData Is Nothing Then File.Delete(DataFile) Else File.WriteAllText(DataFile, oldData)
        made.ForEach(AddressOf File.Delete)
    End Sub

    Private Shared Function StartedForm() As frmSellafen
        Dim frm As New frmSellafen()
        ' Show raises the form's Load, and DoEvents then runs the queued messages before a test
        ' reads or sets any control.
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>A panel sized for pred,max 0.5 bar at H/D 1, as the first two tabs do it.</summary>
    Private Shared Function WithVentArea(lid As Boolean, rect As Boolean) As frmSellafen
        ' Neither lid nor rect is checked by default, so WithVentArea(False, False) gives the
        ' round door that the report test finds as "Round door".
        Dim frm As frmSellafen = StartedForm()
        If lid Then frm.rbLid.Checked = True
        If rect Then frm.rbRect.Checked = True
        Enter(frm.ptxHzuD, 1)
        ' The vent-area tab is opened before pred,max is entered. The tests using this helper find
        ' lblAe and ptxAe already filled when it returns, so entering 0.5 last is what leads to
        ' the area.
        Click(frm.btnCalcAe)
        Enter(frm.ptxPredmaxAe, 0.5)
        Return frm
    End Function

    ''' <summary>A rectangular lid with four 10 mm ropes of 0.5 m, its rope load calculated.</summary>
    Private Shared Function LidWithRopes() As frmSellafen
        Dim frm As frmSellafen = WithVentArea(True, True)
        ' The lid's tab is selected before its rope button is clicked; RopeLoadIsCalculatedForALid
        ' then expects the rope tab to be the selected one.
        frm.tabSteps.SelectedTab = frm.tabRectLid
        Click(frm.btnRopes)
        Enter(frm.ptbRopeCount, 4)
        Enter(frm.ptbRopeLenght, 0.5)
        Enter(frm.ptbRopeDiameter, 10)
        ' With a 10 mm diameter the expected breaking load per rope is (0.0032478 + 9.2419)²,
        ' which rounds to 85.47. That value comes back as the 85 typed into the loaded lid
        ' project.
        Click(frm.btnCalcRopeLoad)
        Return frm
    End Function

    ''' <summary>Clicks the button as the mouse does: it takes the focus first.</summary>
    Private Shared Sub Click(button As Button)
        ' Taking the focus first lets the previously focused control see it leave before the click
        ' handler runs, as with a real mouse click.
        button.Focus()
        button.PerformClick()
    End Sub

    ''' <summary>Types a value into the box and leaves it, which raises its ValueChanged.</summary>
    Private Shared Sub Enter(box As dortaRa.PhysTextBox, value As Double)
        box.Value = value
        ' Calls the box's non-public txtValue_Validated handler, with its inner "txtValue" child
        ' as sender. This acts as if the user had left the box, without needing real focus changes
        ' on a window that may not be active.
        GetType(dortaRa.PhysTextBox).GetMethod("txtValue_Validated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {box.Controls("txtValue"), EventArgs.Empty})
    End Sub

    Private Shared Function CallPrivate(frm As frmSellafen, name As String, ParamArray args() As Object) As Object
        ' The method is found by name alone among non-public instance methods: an overloaded name
        ' makes GetMethod throw AmbiguousMatchException, and a wrong name leaves Nothing, so
        ' Invoke fails.
        Return GetType(frmSellafen).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, args)
    End Function

    Private Shared Function DocumentOf(frm As frmSellafen) As SellafenDocument
        ' Reads the form's non-public Document field, so tests can check what actually reached the
        ' model behind the boxes.
        Return CType(GetType(frmSellafen).GetField("Document", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm), SellafenDocument)
    End Function

    Private Function TempFile(extension As String) As String
        ' The path is registered in made before it is used, so Dispose deletes it even when the
        ' test fails. GetRandomFileName already has an extension, so ".html" gives a name like
        ' "abcd1234.xyz.html".
        made.Add(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & extension))
        Return made.Last()
    End Function

    ''' <summary>
    ''' The tests read this file right after selecting tabProtokoll, so selecting that tab is what
    ''' they expect to write the report here.
    ''' </summary>
    Private Shared ReadOnly TempReport As String = Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, "SELLAFENReportTMP.html")

    ' ---- the jobs ----

    <Fact>
    Public Sub StartRunsAsDemo()
        Using frm As frmSellafen = StartedForm()
            Assert.Equal("Demo version", frm.lblVersion.Text)
            ' Both V = 123 and KSt = 120 are fixed and disabled in the demo; the EN 14491 test
            ' below relies on these two numbers.
            Assert.Equal(123.0, frm.ptxV.Value)
            Assert.False(frm.ptxV.Enabled)
            Assert.Equal(120.0, frm.ptxKSt.Value)
            Assert.False(frm.ptxKSt.Enabled)
            Assert.False(frm.grpProject.Enabled)
            ' Assert.Equal compares the sequences, so only the basic input page may be present.
            Assert.Equal({frm.tabBasicInput}, frm.tabSteps.TabPages.Cast(Of TabPage)())
            Assert.True(frm.tabBasicInput.Visible)
            Assert.Equal(5, frm.cmbBoltMaterial.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub BasicInputsShowTheTabOfTheChosenPanel()
        Using frm As frmSellafen = StartedForm()
            Enter(frm.ptxHzuD, 1)
            Enter(frm.ptxAe, 2)
            Enter(frm.ptxAeCount, 2)
            ' Panel shape (round or rect) and kind (lid or door) are two independent radio groups,
            ' and each pair shows its own tab. Checking lid therefore swaps the rect flap tab for
            ' the rect lid tab.
            frm.rbRect.Checked = True
            Assert.Contains(frm.tabRectFlap, frm.tabSteps.TabPages.Cast(Of TabPage))
            Assert.False(frm.ptxDiameter.Visible)
            frm.rbLid.Checked = True
            Assert.Contains(frm.tabRectLid, frm.tabSteps.TabPages.Cast(Of TabPage))
            Assert.DoesNotContain(frm.tabRectFlap, frm.tabSteps.TabPages.Cast(Of TabPage))
            frm.rbRound.Checked = True
            Assert.Contains(frm.tabRoundLid, frm.tabSteps.TabPages.Cast(Of TabPage))
            frm.rbDoor.Checked = True
            Assert.Contains(frm.tabRoundFlap, frm.tabSteps.TabPages.Cast(Of TabPage))
            ' An area of 2 over 2 devices is stored per device: 2 / 2 = 1.0.
            Assert.Equal(1.0, DocumentOf(frm).Enclosure.Reliefs(0).Ae)
        End Using
    End Sub

    <Fact>
    Public Sub VentAreaIsCalculatedAndUsed()
        Using frm As frmSellafen = WithVentArea(False, False)
            Assert.Equal(frm.lblAe.Text, frm.ptxAe.TextValue)
            Assert.Equal(frm.lblAeDeviceCount.Text, frm.ptxAeCount.TextValue)
            ' The EN 14491 area must lie between 0.5 and the area the search found, which is also
            ' the value copied into ptxAe.
            Assert.InRange(CDbl(frm.lblAeEN.Text), 0.5, CDbl(frm.lblAe.Text))
            ' the pressure course of the area found reaches the pred,max asked for
            Assert.Equal(0.5.ToString() & " bar", frm.lblPred.Text)
        End Using
    End Sub

    <Fact>
    Public Sub VentAreaIsCalculatedAgainForAnotherPredmax()
        Using frm As frmSellafen = WithVentArea(False, False)
            Dim first As Double = frm.ptxAe.Value
            ' typed into the box and left with Tab
            frm.ptxPredmaxAe.Controls("txtValue").Focus()
            frm.ptxPredmaxAe.Value = 0.4
            frm.rbSellafenMethod.Focus()
            Application.DoEvents()
            Assert.Same(frm.tabCalcAe, frm.tabSteps.SelectedTab)
            Assert.Equal(frm.lblAe.Text, frm.ptxAe.TextValue)
            ' A lower pred,max of 0.4 instead of 0.5 needs a larger vent area.
            Assert.True(frm.ptxAe.Value > first)
        End Using
    End Sub

    <Fact>
    Public Sub VentAreaIsRecalculatedForANewPmax()
        Using frm As frmSellafen = WithVentArea(False, False)
            frm.tabSteps.SelectedTab = frm.tabBasicInput
            ' With pmax 8, KSt 120, pred,max 0.5 and V 123, the expected area works out to about
            ' 0.031334 × 1.4835 × 37.47 ≈ 1.74, compared to 3 decimals.
            Enter(frm.ptxPmax, 8)
            ' EN 14491 by hand: 3.264E-5 pmax KSt pred,max^-0.569 V^0.753
            Assert.Equal(3.264E-5 * 8 * 120 * 0.5 ^ -0.569 * 123 ^ 0.753, CDbl(frm.lblAeEN.Text), 3)
        End Using
    End Sub

    <Fact>
    Public Sub StandardDoorIsSizedFromTheVentArea()
        Using frm As frmSellafen = WithVentArea(False, False)
            ' A mass of 1 is entered first, so the assertion below shows that the standard door
            ' overwrites it.
            Enter(frm.ptxMass, 1)
            frm.tabSteps.SelectedTab = frm.tabRoundFlap
            Click(frm.btnStandardDoor)
            Dim a As Double = frm.ptxAe.Value / frm.ptxAeCount.Value
            ' Per device area a, taken as a circle: for a = 1, d = 2√(1/π) ≈ 1.128, so the
            ' diameter is 1.13 and the length 1.28.
            Dim d As Double = 2 * Math.Sqrt(a / Math.PI)
            Assert.Equal(Math.Round(d, 2), frm.ptxDiameter.Value)
            Assert.Equal(Math.Round(d + 0.15, 2), frm.ptxLength.Value)
            ' For a = 1 the expected mass is (0.5 + 0.169 + 0.636) × 5/1000 × 7800 ≈ 50.9, checked
            ' to one decimal.
            Assert.Equal((a / 2 + 0.15 * d + d ^ 2 / 2) * 5 / 1000 * 7800, frm.ptxMass.Value, 1)
        End Using
    End Sub

    <Fact>
    Public Sub PanelGeometryGivesItsKinematics()
        Using frm As frmSellafen = WithVentArea(False, True)
            Enter(frm.ptxSideA, 1)
            Enter(frm.ptxSideB, 1)
            Enter(frm.ptxLength, 1.15)
            Enter(frm.ptxMass, 30)
            ' 0.65 is the 1.15 length minus half of side 1.
            Assert.Equal(0.65, frm.ptxCenterOfGravity.Value)
            ' 30/12 + 30 × 0.65² = 2.5 + 12.675 = 15.175, so the box should show about 15.2.
            Assert.Equal(30 / 12 + 30 * 0.65 ^ 2, frm.ptxInertia.Value, 1)
            frm.chkEditKinematicProps.Checked = True
            Assert.True(frm.ptxInertia.Enabled)
            ' Only after chkEditKinematicProps is checked is the inertia box editable, and then a
            ' typed value goes into the document's relief.
            Enter(frm.ptxInertia, 20)
            Assert.Equal(20.0, DocumentOf(frm).Enclosure.Reliefs(0).Inertia)
        End Using
    End Sub

    <Fact>
    Public Sub DoorSimulationGivesPressureCourseAndGraphs()
        Using frm As frmSellafen = WithVentArea(False, False)
            Dim pages = frm.tabSteps.TabPages.Cast(Of TabPage)()
            Assert.Contains(frm.tabPressure, pages)
            Assert.Contains(frm.tabGraphs, pages)
            Assert.StartsWith("93", frm.lblEf.Text)
            Assert.True(frm.ptxHingeLoad.Value > 1)
            ' The hinge info label must begin with the same number the hinge-load box shows,
            ' followed by " kN".
            Assert.StartsWith(frm.ptxHingeLoad.Value.ToString() & " kN", frm.lblHingeInfo.Text)
            frm.tabSteps.SelectedTab = frm.tabGraphs
            frm.rbPosition.Checked = True
            ' For a door the position graph is labelled by angle; the lid test expects "Lift
            ' height" instead.
            Assert.Equal("Opening angle", frm.rbPosition.Text)
        End Using
    End Sub

    <Fact>
    Public Sub HingeCheckWithStandardSizesAndFit()
        Using frm As frmSellafen = WithVentArea(False, False)
            frm.tabSteps.SelectedTab = frm.tabRoundFlap
            Click(frm.btnHinge)
            Assert.Same(frm.tabHinge, frm.tabSteps.SelectedTab)
            Assert.Equal(360.0, frm.ptxRm.Value)
            Click(frm.btnStandardHingeBolt)
            Assert.True(frm.ptxBoltDiameter.Value > 0)
            ' Standard hinge sizes follow the bolt diameter: B is 1.6 times it (rounded to 2
            ' decimals) and D is 3 times it.
            Assert.Equal(Math.Round(1.6 * frm.ptxBoltDiameter.Value, 2), frm.ptxHingeB.Value, 2)
            Assert.Equal(3 * frm.ptxBoltDiameter.Value, frm.ptxHingeD.Value, 2)
            Dim loose As Double = frm.ptxLoadCapacity.Value
            Assert.True(loose > 0)
            frm.rbBoltFixInRod.Checked = True
            ' 1.2 is the entry for a rod fit with sliding fit in the table that
            ' FitTypeSetsTheChuckFactor checks.
            Assert.Equal(1.2, frm.ptxChuckFactor.Value)
            Assert.NotEqual(loose, frm.ptxLoadCapacity.Value)
        End Using
    End Sub

    <Fact>
    Public Sub BoltMaterialsAreSelectedSavedAndDeleted()
        Using frm As frmSellafen = WithVentArea(False, False)
            frm.tabSteps.SelectedTab = frm.tabRoundFlap
            Click(frm.btnHinge)
            frm.cmbBoltMaterial.SelectedItem = "10.9"
            ' Selecting the shipped material "10.9" loads its Rm of 1000.
            Assert.Equal(1000.0, frm.ptxRm.Value)
            frm.cmbBoltMaterial.Text = "S355"
            frm.ptxRm.Value = 510
            Click(frm.btnSaveHingeMaterial)
            Assert.Contains("<Name>S355</Name>", File.ReadAllText(DataFile))
            frm.cmbBoltMaterial.SelectedItem = "S355"
            ' The delete asks once and is answered Yes. Single() fails if no box or more than one
            ' box opened, and the box's text must name the material.
            Dim boxes = ModalAnswer.Answering(Sub() Click(frm.btnDelHingeMaterial), DialogResult.Yes)
            Assert.Contains("S355", boxes.Single())
            Assert.DoesNotContain("S355", File.ReadAllText(DataFile))
            Assert.DoesNotContain("S355", frm.cmbBoltMaterial.Items.Cast(Of String))
            ' a first run has no data folder yet: saving makes it
            frm.cmbBoltMaterial.Text = "S235"
            Assert.Equal({"SELLAFEN_Data.xml"}, WrittenWithoutDataFolder(Sub() Click(frm.btnSaveHingeMaterial)))
        End Using
    End Sub

    <Fact>
    Public Sub RopeLoadIsCalculatedForALid()
        Using frm As frmSellafen = LidWithRopes()
            ' Clicking the rope-load calculation leaves the rope tab selected, with the default
            ' rope type chosen.
            Assert.Same(frm.tabRope, frm.tabSteps.SelectedTab)
            Assert.Equal("Spiral strand 1x7", frm.cmbRopes.Text)
            Assert.Equal(Math.Round((3.2478 / 1000 + 0.92419 * 10) ^ 2, 2), frm.ptbRopeRmPerRope.Value)
            ' With no other input, the breaking load taken is the per-rope value from the rope
            ' formula.
            Assert.Equal(frm.ptbRopeRmPerRope.Value, frm.ptbRopeFBreak.Value)
            Assert.InRange(frm.ptbRopeLoad.Value, 1, frm.ptbRopeRmPerRope.Value)
            ' The yellow back colour of ptbRopesRm is part of the expected result for four 10 mm
            ' ropes.
            Assert.Equal(Color.Yellow, frm.ptbRopesRm.BackColor)
            Assert.Equal("Lift height", frm.rbPosition.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FlyOffTrajectoryIsCalculated()
        Using frm As frmSellafen = WithVentArea(False, False)
            frm.tabSteps.SelectedTab = frm.tabGraphs
            Click(frm.btnTrajectory)
            Dim low As Double = frm.ptbFlyDistance.Value
            Assert.True(low > 0)
            ' both are rounded from the furthest point of the plotted trajectory
            Dim furthest As Double = VentRuleTests.Points(frm.plotTrajectory).Max(Function(p) p.X)
            Assert.Equal(Math.Round(furthest, 2), low, 2)
            ' The safe distance is twice the furthest point, rounded on its own, not twice the
            ' rounded distance.
            Assert.Equal(Math.Round(2 * furthest, 2), frm.ptbFlySaveDistance.Value, 2)
            frm.tabSteps.SelectedTab = frm.tabFly
            ' A start height of 10 on the fly-off tab recomputes the distance, which must then
            ' exceed the one from the default start.
            Enter(frm.ptbFlyStartHeight, 10)
            Assert.True(frm.ptbFlyDistance.Value > low)
        End Using
    End Sub

    <Fact>
    Public Sub VolumeDesignerTabOpensAndTheDemoKeepsV()
        Using frm As frmSellafen = StartedForm()
            Click(frm.btnVolumeDesigner)
            Assert.Same(frm.tabVolDesigner, frm.tabSteps.SelectedTab)
            For Each boxAndValue In {("ptbVesselTopDiam", 2.0), ("ptbVesselBodyHeight", 4.0)}
                Enter(CType(frm.VolumeDesigner1.Controls.Find(boxAndValue.Item1, True).Single(), dortaRa.PhysTextBox), boxAndValue.Item2)
            Next
            ' A top diameter of 2 and a body height of 4 give π × 1² × 4 = 4π ≈ 12.57.
            Assert.Equal(4 * Math.PI, frm.VolumeDesigner1.Volume, 2)
            ' the demo keeps V and H/D as they were
            Assert.Equal(123.0, frm.ptxV.Value)
            ' StartedForm never enters H/D, so it stays 0 while the designer's volume is not taken
            ' over.
            Assert.Equal(0.0, frm.ptxHzuD.Value)
            Click(frm.btnCloseVolumeDesigner)
            Assert.DoesNotContain(frm.tabVolDesigner, frm.tabSteps.TabPages.Cast(Of TabPage))
        End Using
    End Sub

    <Fact>
    Public Sub ReportIsWrittenAndSaved()
        Using frm As frmSellafen = WithVentArea(False, False)
            frm.txtUserAddress.Text = "Dust Ltd" & vbLf & "Mill Road" ' a multi-line box gives LF under Mono
            ' Selecting the report tab writes TempReport, which is read straight afterwards.
            frm.tabSteps.SelectedTab = frm.tabProtokoll
            Dim report As String = File.ReadAllText(TempReport)
            Assert.Contains("Round door", report)
            ' The LF between the two address lines must become an HTML <br>.
            Assert.Contains("Dust Ltd<br>Mill Road", report)
            Assert.Contains("data:image/bmp;base64,", report)
            Assert.DoesNotContain("<RopeRegion>", report)
            ' No %Name% placeholder of the template, such as %HingeInfo%, may be left unreplaced.
            Assert.DoesNotMatch("%\w+%", report)
            Dim saved As String = TempFile(".SellafenReport.html")
            ' The save dialog gets the temp path typed in and is accepted; the saved file must
            ' match the temp report byte for byte as text.
            ModalAnswer.Answering(Sub() Click(frm.btnSaveReport), DialogResult.OK, saved)
            Assert.Equal(report, File.ReadAllText(saved))
        End Using
    End Sub

    <Fact>
    Public Sub OptionsAreSavedOrCancelled()
        ' The setting is a Decimal, so the box's Double is compared against CDbl(old) and the
        ' saved value against 1.2D.
        Dim old As Decimal = SELLAFEN.My.MySettings.Default.AirDensity
        Using frm As frmSellafen = StartedForm()
            Try
                Click(frm.btnSettings)
                Assert.Same(frm.tabOptions, frm.tabSteps.SelectedTab)
                Enter(frm.ptbAirDensity, 1.2)
                Assert.True(frm.btnSaveSettings.Enabled)
                Click(frm.btnCancelSettings)
                ' Cancel puts the stored setting back into the box, so the 1.2 entered before it
                ' is gone.
                Assert.Equal(CDbl(old), frm.ptbAirDensity.Value)
                Click(frm.btnSettings)
                Enter(frm.ptbAirDensity, 1.2)
                Click(frm.btnSaveSettings)
                Assert.Equal(1.2D, SELLAFEN.My.MySettings.Default.AirDensity)
                Assert.DoesNotContain(frm.tabOptions, frm.tabSteps.TabPages.Cast(Of TabPage))
            Finally
                ' Restores the in-memory setting in Finally, so a failing assertion does not leave
                ' 1.2 for the tests that follow.
                SELLAFEN.My.MySettings.Default.AirDensity = old
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ReportTemplateIsExportedAndChosen()
        Using frm As frmSellafen = StartedForm()
            Click(frm.btnSettings)
            frm.tabSettingsCategories.SelectedTab = frm.tabSettingsProtocol
            Dim exported As String = TempFile(".html")
            ' The export dialog is answered with the typed path, and the form must then show that
            ' same path as the chosen template.
            ModalAnswer.Answering(Sub() Click(frm.btnReportTemplateExport), DialogResult.OK, exported)
            Assert.Contains("%HingeInfo%", File.ReadAllText(exported))
            Assert.Equal(exported, frm.txtTemplateReportFile.Text)
            frm.txtTemplateReportFile.Text = ""
            ' The exported file now exists; FileChoice is used so that a box opened by accepting
            ' the dialog can still be answered.
            FileChoice.Choosing(exported, Sub() Click(frm.btnTemplateReportFileSearch))
            Assert.Equal(exported, frm.txtTemplateReportFile.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ProjectIsSavedLoadedAndRenewed()
        Dim file As String = TempFile(".melnedorSELLAFEN")
        Using frm As frmSellafen = WithVentArea(False, True)
            Enter(frm.ptxPstat, 0.2)
            frm.txtProjectInfo.Text = "test project"
            ' SaveDocument is an event handler, so it is invoked with the form as sender; the
            ' dialog gets the temp path typed in.
            ModalAnswer.Answering(Sub() CallPrivate(frm, "SaveDocument", frm, EventArgs.Empty), DialogResult.OK, file)
            Assert.Equal(Path.GetFileNameWithoutExtension(file), frm.grpProject.Text)
            ' The box that the new project opens is answered No; after that the title is reset and
            ' the area cleared.
            ModalAnswer.Answering(Sub() CallPrivate(frm, "btnNewDocument_Click", frm, EventArgs.Empty), DialogResult.No)
            Assert.Equal("New project", frm.grpProject.Text)
            Assert.Equal(0.0, frm.ptxAe.Value)
        End Using
        Using frm As frmSellafen = StartedForm()
            ' A fresh form loads the file that the first form wrote; the file stays in made and is
            ' deleted in Dispose.
            CallPrivate(frm, "LoadDocument", file)
            Assert.Equal("test project", frm.txtProjectInfo.Text)
            Assert.True(frm.rbRect.Checked)
            Assert.Equal(0.2, frm.ptxPstat.Value)
            ' Only the geometry and pressures were saved by hand, yet the area must come back
            ' above 1.
            Assert.True(frm.ptxAe.Value > 1)
            Assert.Contains(frm.tabRectFlap, frm.tabSteps.TabPages.Cast(Of TabPage))
        End Using
    End Sub

    ' ---- the rules the jobs rest on ----

    <Fact>
    Public Sub LoadedLidProjectKeepsItsRopes()
        Dim file As String = TempFile(".melnedorSELLAFEN")
        Using frm As frmSellafen = LidWithRopes()
            ModalAnswer.Answering(Sub() CallPrivate(frm, "SaveDocument", frm, EventArgs.Empty), DialogResult.OK, file)
        End Using
        Using frm As frmSellafen = StartedForm()
            CallPrivate(frm, "LoadDocument", file)
            ' the lid's tab shows no breaking load after the load: typing it starts the calculation
            frm.tabSteps.SelectedTab = frm.tabRectLid
            ' 85 is close to the 85.47 breaking load per rope that LidWithRopes computed.
            Enter(frm.ptbRopeFBreak, 85)
            Assert.True(frm.ptbRopeLoad.Value > 1)
        End Using
    End Sub

    <Fact>
    Public Sub FlyOffWithARopeLongerThanTheLiftIsCalculated()
        Using frm As frmSellafen = LidWithRopes()
            frm.tabSteps.SelectedTab = frm.tabRope
            ' the lid is still rising when the simulation ends, and says so
            ModalAnswer.Answering(Sub()
                                      Enter(frm.ptbRopeLenght, 50)
                                      Click(frm.btnCalcRopeLoad)
                                  End Sub, DialogResult.OK)
            frm.tabSteps.SelectedTab = frm.tabGraphs
            Click(frm.btnTrajectory)
            Assert.True(frm.ptbFlyDistance.Value > 0)
        End Using
    End Sub

    <Fact>
    Public Sub LidTurnedIntoADoorDropsItsRopes()
        Using frm As frmSellafen = LidWithRopes()
            ' Switching the lid to a door must drop the rope part of the report as well.
            frm.rbDoor.Checked = True
            frm.tabSteps.SelectedTab = frm.tabProtokoll
            Assert.DoesNotContain("<RopeRegion>", File.ReadAllText(TempReport))
        End Using
    End Sub

    <Fact>
    Public Sub FitTypeSetsTheChuckFactor()
        Using frm As frmSellafen = WithVentArea(False, False)
            frm.tabSteps.SelectedTab = frm.tabRoundFlap
            Click(frm.btnHinge)
            Dim factors As New List(Of Double)
            ' Each of the 3 fits is read without and then with sliding fit, giving 6 factors in
            ' the order loose, yoke, rod.
            For Each fit In {frm.rbBoltLoose, frm.rbBoltFixInYoke, frm.rbBoltFixInRod}
                fit.Checked = True
                For Each sliding In {False, True}
                    frm.chkSlidingFit.Checked = sliding
                    factors.Add(frm.ptxChuckFactor.Value)
                Next
            Next
            ' Loose 1.6 and 1.9, fixed in yoke 1.1 and 1.4, fixed in rod 1.1 and 1.2; sliding fit
            ' raises each value.
            Assert.Equal({1.6, 1.9, 1.1, 1.4, 1.1, 1.2}, factors)
        End Using
    End Sub

    <Fact>
    Public Sub LidReportKeepsTheRopesAndDropsTheDoorParts()
        Using frm As frmSellafen = LidWithRopes()
            frm.tabSteps.SelectedTab = frm.tabProtokoll
            Dim report As String = File.ReadAllText(TempReport)
            Assert.Contains("Rectangular lid", report)
            Assert.Contains("Spiral strand 1x7", report)
            ' Report sections are marked by tags such as <RectRelief>; only those for the lid's
            ' shape and parts may remain.
            Assert.Contains("<RectRelief>", report)
            Assert.DoesNotContain("<RoundRelief>", report)
            Assert.DoesNotContain("<DoorRegion>", report)
            Assert.DoesNotContain("<HingeRegion>", report)
        End Using
    End Sub

    <Fact>
    Public Sub DoorReportHoldsTheHingesOnceChecked()
        Using frm As frmSellafen = WithVentArea(False, False)
            frm.tabSteps.SelectedTab = frm.tabProtokoll
            ' A door's report holds no hinge section until the hinge check has been opened once
            ' with btnHinge.
            Assert.DoesNotContain("<HingeRegion>", File.ReadAllText(TempReport))
            frm.tabSteps.SelectedTab = frm.tabRoundFlap
            Click(frm.btnHinge)
            frm.tabSteps.SelectedTab = frm.tabProtokoll
            Assert.Contains("<HingeRegion>", File.ReadAllText(TempReport))
        End Using
    End Sub

    <Fact>
    Public Sub ProjectWithoutVolumeSegmentsLoads()
        Using frm As frmSellafen = StartedForm()
            ' An empty segment list must not make ShowDocument open the volume designer tab.
            Dim doc As New SellafenDocument With {.VolumeSegments = New List(Of dortaRa.VolumeSegment)}
            CallPrivate(frm, "ShowDocument", doc)
            Assert.DoesNotContain(frm.tabVolDesigner, frm.tabSteps.TabPages.Cast(Of TabPage))
        End Using
    End Sub

    <Fact>
    Public Sub LoadedPstatReachesTheCalculation()
        Using frm As frmSellafen = StartedForm()
            Dim doc As New SellafenDocument()
            doc.Enclosure.Reliefs(0).Pstat = 0.3
            CallPrivate(frm, "ShowDocument", doc)
            Assert.Equal(0.3, frm.ptxPstat.Value)
            ' Checked both in the box and in the form's Document, since ShowDocument must carry
            ' the value through to the model used by the calculation.
            Assert.Equal(0.3, DocumentOf(frm).Enclosure.Reliefs(0).Pstat)
        End Using
    End Sub

    <Fact>
    Public Sub SmallVesselGetsItsVentArea()
        ' 10 m³ at L/D 1: the search starts from the EN 14491 area, as the vent-area tab starts it,
        ' and ends below it
        Dim vessel As New dortaRa.melnedorEnclosure With {.Volume = 10, .HzuD = 1, .ReliefCount = 1, .Ae = 0.37}
        Dim area As Double
        ' OK is given only so that a box would not hang the test; Assert.Empty requires that no
        ' box opened at all.
        Assert.Empty(ModalAnswer.Answering(Sub() area = New cmSELLAFEN().CalcVentArea(0.5, vessel), DialogResult.OK))
        Assert.InRange(area, 0.3, 0.37)
    End Sub

    <Fact>
    Public Sub NewProjectClearsTheHingeSizes()
        Using frm As frmSellafen = StartedForm()
            frm.ptxHingeA.Value = 10
            frm.ptxHingeB.Value = 20
            frm.ptxHingeD.Value = 30
            ' No box answerer wraps this call, so the test relies on a fresh form opening no
            ' question before clearing the sizes.
            CallPrivate(frm, "btnNewDocument_Click", frm, EventArgs.Empty)
            Assert.Equal({0.0, 0.0, 0.0}, {frm.ptxHingeA.Value, frm.ptxHingeB.Value, frm.ptxHingeD.Value})
        End Using
    End Sub
End Class
