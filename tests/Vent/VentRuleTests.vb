Imports System.Reflection
Imports dortaRa
Imports Vent
Imports Xunit

''' <summary>
''' The rules that Vent's jobs rest on: what an input change does, which inputs a choice shows,
''' how the inputs become the enclosure the methods read, and the Ae plot's pressure range.
''' </summary>
<Collection("Vent")>
Public Class VentRuleTests

    ''' <summary>Types a value into a value box and presses Enter, as a user does.</summary>
    Private Shared Sub Enter(ptb As PhysTextBox, value As Double)
        ' The box's Value is not touched directly; only the text is set, as a user would type it.
        ptb.txtValue.Text = value.ToString()
        ' The KeyDown handler is non-public, so reflection finds it and invokes it with the inner
        ' text box as sender and an Enter key event, running the same path a real key press takes.
        GetType(PhysTextBox).GetMethod("txtValue_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ptb, {ptb.txtValue, New KeyEventArgs(Keys.Enter)})
    End Sub

    ''' <summary>
    ''' Returns the points of the plot's last curve, read from the non-public Curves list; an empty
    ''' list makes the index -1 and throws, so callers use it only after something has been plotted.
    ''' </summary>
    Friend Shared Function Points(plot As melnedorPlotBoxNet) As PlotPoint()
        Dim curves = CType(GetType(melnedorPlotBoxNet).GetField("Curves", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(plot), IList)
        ' The element is cast to Object so that Points is bound late at run time, and the curve's
        ' type never has to be named.
        Return CType(curves(curves.Count - 1), Object).Points
    End Function

    ''' <summary>
    ''' A calculation is done first so that there are results for the input change to clear.
    ''' </summary>
    <Fact>
    Public Sub AnInputChangeClearsTheResultsAndTheDemoOffersNoSaveOnClosing()
        VentJobTests.OnVent(Sub(frm)
                                VentJobTests.Calculate(frm)
                                Enter(frm.ptbPstat, 0.05)
                                ' Only the input tab may remain after the change, so every result
                                ' tab must have been removed.
                                Assert.Equal({frm.tabInput}, frm.tabSteps.TabPages.Cast(Of TabPage))
                                Assert.Equal("", frm.lblAe.Text)
                                Assert.False(CBool(VentJobTests.Member(frm, "DocDirty")))
                                ' Closing is run with Yes ready for any dialog; an empty list
                                ' means closing showed nothing, which fits a document that is not
                                ' dirty.
                                Assert.Empty(ModalAnswer.Answering(Sub() frm.Close(), DialogResult.Yes))
                            End Sub)
    End Sub

    <Fact>
    Public Sub DerivedFieldsFollowTheirInputs()
        VentJobTests.OnVent(Sub(frm)
                                Enter(frm.ptbFillPipeDiam, 0.1)
                                Enter(frm.ptbFillPipeSpeed, 20)
                                ' Pipe diameter 0.1 m gives area π·0.05² = 0.007854 m²; at 20 m/s
                                ' that is 0.15708 m³/s, times 3600 = 565.49 m³/h, shown as 565.
                                Assert.Equal("565 m³/h", frm.lblAirFlow.Text)

                                Enter(frm.ptbQin, 2)
                                Enter(frm.ptbAin, 0.5)
                                ' Inlet flow 2 over inlet area 0.5 gives the tangential speed 4.
                                Assert.Equal(4, frm.ptbVtan.Value)
                                frm.rbRotProcess.Checked = True
                                ' Choosing the rotating process disables the inlet flow, so the
                                ' speed from here on comes from radius and revolutions.
                                Assert.False(frm.ptbQin.Enabled)
                                Enter(frm.ptbRotR, 1)
                                Enter(frm.ptbRotRev, 60)
                                ' Radius 1 m at 60 per minute gives 2π·1·60/60 = 2π ≈ 6.2832 m/s,
                                ' checked to four decimals.
                                Assert.Equal(2 * Math.PI, frm.ptbVtan.Value, 4)

                                Enter(frm.ptbQair, Math.PI)
                                Enter(frm.ptbLaxial, 2)
                                ' π over the area of a circle of diameter 2 (π·2²/4 = π) gives 1,
                                ' checked to six decimals.
                                Assert.Equal(1, frm.ptbVaxial.Value, 6)
                            End Sub)
    End Sub

    <Fact>
    Public Sub TheMethodChoiceChecksItsRadioButtonWarnsOfOlderEditionsAndShowsItsInputs()
        VentJobTests.OnVent(Sub(frm)
                                ' The returned collection holds what was shown on choosing; this
                                ' choice gives exactly one message, which the test's name calls
                                ' the older-edition warning.
                                Assert.Single(VentJobTests.ChooseMethod(frm, 4))
                                Assert.True(frm.rbNFPA.Checked)
                                ' This choice puts the volume designer into its NFPA mode; a later
                                ' choice turns that mode off again.
                                Assert.True(frm.VolumeDesigner1.NFPA_Type)
                                Assert.True(frm.pnlDustC.Visible)
                                Assert.False(frm.grpHomInhom.Visible)

                                ' This choice shows nothing, checks rbNFPA18, shows the process
                                ' speed and initial pressure inputs, and hides the dust
                                ' concentration panel.
                                Assert.Empty(VentJobTests.ChooseMethod(frm, 7))
                                Assert.True(frm.rbNFPA18.Checked)
                                Assert.True(frm.grpProcessSpeed.Visible)
                                Assert.True(frm.ptbPinit.Visible)
                                Assert.False(frm.pnlDustC.Visible)

                                ' This choice shows one message, and the homogeneous/inhomogeneous
                                ' group and the HF method box become visible.
                                Assert.Single(VentJobTests.ChooseMethod(frm, 8))
                                Assert.False(frm.VolumeDesigner1.NFPA_Type)
                                Assert.True(frm.grpHomInhom.Visible)
                                Assert.True(frm.chkHFMethod.Visible)
                                Assert.False(frm.grpProcessSpeed.Visible)

                                ' This choice shows the vessel diameter and the venting way, and
                                ' hides GroupBox5.
                                Assert.Empty(VentJobTests.ChooseMethod(frm, 1))
                                Assert.True(frm.ptbVesselDiam.Visible)
                                Assert.True(frm.grpVentingWay.Visible)
                                Assert.False(frm.GroupBox5.Visible)
                            End Sub)
    End Sub

    <Fact>
    Public Sub EnclosureDeviceCloudAndGasChoicesShowTheInputsTheyNeed()
        VentJobTests.OnVent(Sub(frm)
                                ' EN 14491 reads a vessel's L3 for axial filling, not for tangential
                                Assert.False(frm.ptbL3.Visible)
                                frm.rbAxialRelease.Checked = True
                                Assert.True(frm.ptbL3.Visible)
                                frm.rbTangentialRelease.Checked = True
                                Assert.False(frm.ptbL3.Visible)
                                ' The cloud is set back to homogeneous, so the room's L3 check
                                ' below does not depend on axial filling.
                                frm.rbHomogen.Checked = True

                                frm.rbRoom.Checked = True
                                ' A room shows L3 whatever the filling, and hides HzuD.
                                Assert.True(frm.ptbL3.Visible)
                                Assert.False(frm.ptbHzuD.Visible)
                                Assert.True(frm.VolumeDesigner1.IsRoom)

                                frm.rbBurstDisk.Checked = True
                                ' A bursting disk disables the efficiency input; the enclosure
                                ' test below expects Ef 1 for it.
                                Assert.False(frm.ptbEf.Enabled)

                                ' The fill pipe diameter is enabled only while axial release is
                                ' chosen.
                                Assert.False(frm.ptbFillPipeDiam.Enabled)
                                frm.rbAxialRelease.Checked = True
                                Assert.True(frm.ptbFillPipeDiam.Enabled)
                                ' The product discharge input is enabled only while free falling
                                ' is chosen.
                                Assert.False(frm.ptbProductDischarge.Enabled)
                                frm.rbFreeFalling.Checked = True
                                Assert.True(frm.ptbProductDischarge.Enabled)

                                frm.chkGas.Checked = True
                                ' With gas checked, the list holds only the two gases, and KSt
                                ' takes the value 55.
                                Assert.Equal({"Methane", "Propane"}, frm.cmbDust.Items.Cast(Of String))
                                Assert.Equal(55, frm.ptbKSt.Value)
                            End Sub)
    End Sub

    <Fact>
    Public Sub TheEnclosureIsMadeFromTheInputsAsTheMethodsReadIt()
        VentJobTests.OnVent(Sub(frm)
                                ' The document check below expects this choice to be Radandt.
                                VentJobTests.ChooseMethod(frm, 8)
                                ' Ef is entered in percent and appears in the relief as the
                                ' fraction 0.8.
                                frm.ptbEf.Value = 80
                                frm.ptbPinit.Value = 0.1
                                frm.ptbVentDuctLen.Value = 3
                                frm.rbRectRelief.Checked = True
                                frm.txtReliefSideRatio.Text = "2"
                                frm.rbTangentialRelease.Checked = True
                                frm.chkHFMethod.Checked = True
                                frm.cmbDust.SelectedItem = "Wood dust"
                                ' The non-public MakeDocument is run by name; Vessel and Document
                                ' are then read from the form's non-public members.
                                VentJobTests.Member(frm, "MakeDocument")
                                Dim vessel = CType(VentJobTests.Member(frm, "Vessel"), melnedorEnclosure)
                                Dim doc = CType(VentJobTests.Member(frm, "Document"), VentDocument)
                                ' The document holds the very vessel object the form built, not an
                                ' equal copy.
                                Assert.Same(vessel, doc.Vessel)
                                Assert.Equal(enCalcMethod.Radandt, doc.CalcMethod)
                                ' No dimension is entered in this test, so the volume 123 comes
                                ' from the form's inputs as they stand.
                                Assert.Equal(123, vessel.Volume)
                                Assert.Equal(0.1, vessel.P0)
                                ' Tangential release becomes the pneumTangent cloud type that the
                                ' methods read.
                                Assert.Equal(enDustCloudType.pneumTangent, vessel.Dust.DustCloudType)
                                Assert.Equal(5, vessel.Dust.HF) ' the chosen dust's
                                With vessel.Reliefs(0)
                                    Assert.Equal(0.8, .Ef, 6)
                                    Assert.Equal(enReliefType.rectDoor, .ReliefType)
                                    Assert.Equal(2, .SideRatio)
                                    Assert.Equal(3, .VentDuct.Length)
                                End With

                                ' a bursting disk opens fully; without the HF method HF is 0
                                frm.rbBurstDisk.Checked = True
                                ' The HF method box is cleared together with the switch to a
                                ' bursting disk, so the rebuilt vessel shows both effects at once.
                                frm.chkHFMethod.Checked = False
                                VentJobTests.Member(frm, "MakeDocument")
                                vessel = CType(VentJobTests.Member(frm, "Vessel"), melnedorEnclosure)
                                Assert.Equal(0, vessel.Dust.HF)
                                Assert.Equal(1, vessel.Reliefs(0).Ef)
                                Assert.Equal(enReliefType.burstDisk, vessel.Reliefs(0).ReliefType)
                            End Sub)
    End Sub

    <Fact>
    Public Sub UnorderedRoomLengthsAreWarnedOfAndSorted()
        VentJobTests.OnVent(Sub(frm)
                                frm.rbRoom.Checked = True
                                ' The lengths are entered in falling order (6, 5, 4), so the
                                ' calculation has something to warn of and to sort.
                                frm.ptbL1.Value = 6
                                frm.ptbL2.Value = 5
                                frm.ptbL3.Value = 4
                                Dim seen = VentJobTests.Calculate(frm)
                                ' At least one message was shown, and the lengths were then
                                ' written back in rising order.
                                Assert.NotEmpty(seen)
                                Assert.Equal({4.0, 5.0, 6.0}, {frm.ptbL1.Value, frm.ptbL2.Value, frm.ptbL3.Value})
                            End Sub)
    End Sub

    <Fact>
    Public Sub RoomAePlotStartsAtPstatOnlyInsideTheRoomPressureRange()
        VentJobTests.OnVent(Sub(frm)
                                frm.rbRoom.Checked = True
                                frm.ptbL1.Value = 4
                                frm.ptbL2.Value = 5
                                frm.ptbL3.Value = 6
                                ' pstat 0.1 is the end of the default room range 0.02 .. 0.1
                                VentJobTests.Calculate(frm)
                                ' With pstat at the range's end, the curve spans the whole room
                                ' range from 0.02 to 0.1.
                                Assert.Equal(0.02, Points(frm.AePlot).First().X, 6)
                                Assert.Equal(0.1, Points(frm.AePlot).Last().X, 6)

                                frm.ptbPstat.Value = 0.05
                                VentJobTests.Calculate(frm)
                                ' A pstat of 0.05 lies inside the range, so the curve starts at
                                ' pstat rather than at 0.02.
                                Assert.Equal(0.05, Points(frm.AePlot).First().X, 6)

                                ' an empty range gives its one point
                                frm.ptbPStartRoom.Value = 0.1
                                VentJobTests.Calculate(frm)
                                Assert.Single(Points(frm.AePlot))
                            End Sub)
    End Sub

    <Fact>
    Public Sub VariationAnalysisListsTheFailedStepsAndSetsTheUnits()
        VentJobTests.OnVent(Sub(frm)
                                frm.btnShowVarAnal.PerformClick()
                                ' The third entry of the variation list carries the unit bar·m/s,
                                ' which matches a KSt sweep.
                                frm.cmbVarAnal.SelectedIndex = 2
                                Assert.Equal("bar·m/s", frm.ptbVarAnalTo.TextUnit)
                                frm.cmbResult.SelectedIndex = 1
                                ' The second result entry plots the flame length in metres.
                                Assert.Equal("Flame length", frm.VarAnalPlot.YLabel)
                                Assert.Equal("m", frm.VarAnalPlot.YUnit)
                                ' From 100 to 600 the sweep crosses 300, so some steps must fail
                                ' and others succeed.
                                frm.ptbVarAnalFrom.Value = 100
                                frm.ptbVarAnalTo.Value = 600
                                frm.btnCalcVarAnal.PerformClick()
                                ' EN 14491 holds for KSt up to 300
                                Assert.NotEmpty(frm.lvVarAnalError.Items)
                                ' Each listed item's text is a swept value, and every one of them
                                ' lies above 300.
                                Assert.All(frm.lvVarAnalError.Items.Cast(Of ListViewItem), Sub(i) Assert.True(CDbl(i.Text) > 300))
                                Assert.Equal(View.Details, frm.lvVarAnalError.View) ' the descriptions show
                                ' The plot has one point more than the progress bar's Maximum, as
                                ' with a bar that counts steps from 0 to Maximum.
                                Assert.Equal(Points(frm.VarAnalPlot).Length, frm.progBarVarAnal.Maximum + 1)
                            End Sub)
    End Sub

    <Fact>
    Public Sub NoVentsGiveAnInfiniteFlameWithoutBreakingTheCalculationsAfterIt()
        VentJobTests.OnVent(Sub(frm)
                                ' This method choice leaves the vent count at 0.
                                VentJobTests.ChooseMethod(frm, 5)
                                Assert.Equal(0, frm.ptbVentCount.Value)
                                ' Even with no vents the calculation shows no message and moves to
                                ' the result tab.
                                Assert.Empty(VentJobTests.Calculate(frm))
                                Assert.Same(frm.tabResult, frm.tabSteps.SelectedTab)
                                frm.ptbVentCount.Value = 1
                                ' With one vent again, the next calculation succeeds and draws one
                                ' outside-pressure curve, so the earlier zero-vent case left
                                ' nothing behind.
                                Assert.Empty(VentJobTests.Calculate(frm))
                                Assert.Equal(1, frm.PextRPlot.CurveCount)
                            End Sub)
    End Sub

    <Fact>
    Public Sub SkippedOutsidePressuresLeaveNoPlotsAndNoFieldsInTheReport()
        VentJobTests.OnVent(Sub(frm)
                                VentJobTests.Calculate(frm)
                                Assert.Equal(1, frm.PextRPlot.CurveCount)
                                ' A vent duct (3 m, 0.5 m) is added; as in the method tests'
                                ' RunAsVent, a duct skips the outside-pressure results.
                                frm.rbPextRwPlot.Checked = True
                                frm.ptbVentDuctLen.Value = 3
                                frm.ptbVentDuctDiam.Value = 0.5
                                VentJobTests.Calculate(frm)
                                ' Both outside-pressure plots are left without curves, while the
                                ' Ae plot stays visible.
                                Assert.Equal(0, frm.PextRPlot.CurveCount)
                                Assert.Equal(0, frm.PextRwPlot.CurveCount)
                                Assert.True(frm.AePlot.Visible)
                                ' The report must keep no unfilled %Name% placeholder for the
                                ' skipped fields.
                                Assert.DoesNotMatch("%\w+%", IO.File.ReadAllText(VentJobTests.ReportFile))
                            End Sub)
    End Sub

    ''' <summary>Whether Mono's window of the control lies in the form's (one made while its tab is off the form stays hidden).</summary>
    Private Shared Function InTheForm(c As Control, frm As Form) As Boolean
        ' The internal Hwnd type is looked up in the Windows Forms assembly, since it is not
        ' public.
        Dim hwnd As Type = GetType(Control).Assembly.GetType("System.Windows.Forms.Hwnd")
        ' Reading c.Handle creates the window if it does not exist yet; both handles are mapped to
        ' their Hwnd objects.
        Dim window As Object = hwnd.GetMethod("ObjectFromHandle").Invoke(Nothing, {c.Handle})
        Dim form As Object = hwnd.GetMethod("ObjectFromHandle").Invoke(Nothing, {frm.Handle})
        ' The parent chain is walked upward until it reaches the form's window or runs out.
        Do Until window Is Nothing OrElse window Is form
            window = hwnd.GetField("parent", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(window)
        Loop
        ' Reaching the form ends the loop with a non-null window, giving True; running out gives
        ' Nothing and False.
        Return window IsNot Nothing
    End Function

    <Fact>
    Public Sub TheChosenOutsidePressurePlotShows()
        VentJobTests.OnVent(Sub(frm)
                                VentJobTests.Calculate(frm)
                                frm.rbPextRPlot.Checked = True
                                ' After a calculation, the chosen outside-pressure plot's window
                                ' must lie inside the form's window.
                                Assert.True(InTheForm(frm.PextRPlot, frm))
                                frm.rbPextRwPlot.Checked = True
                                Assert.True(InTheForm(frm.PextRwPlot, frm))
                            End Sub)
    End Sub

    <Fact>
    Public Sub TheErrorListTakesBothStoredColumnWidths()
        Dim settings As Vent.My.MySettings = Vent.My.MySettings.Default
        ' The stored widths are kept so they can be written back after the check.
        Dim kept As Integer() = {settings.ColWidth0, settings.ColWidth1}
        settings.ColWidth0 = 90
        settings.ColWidth1 = 400
        ' The error list's two columns must take exactly the stored widths, in order.
        VentJobTests.OnVent(Sub(frm) Assert.Equal({90, 400}, frm.lvErrorMessages.Columns.Cast(Of ColumnHeader).Select(Function(c) c.Width)))
        settings.ColWidth0 = kept(0)
        settings.ColWidth1 = kept(1)
    End Sub
End Class
