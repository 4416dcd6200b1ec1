' Keeps the enclosure and relief data in Document in step with the input controls, recalculates
' the vent area and the relief's kinematic properties, and decides which tab pages of tabSteps are
' visible. BasicValuesChanged handles the enclosure and dust inputs and the door/lid and
' round/rectangular choice, then always hands over to ReliefValuesChanged. ReliefValuesChanged
' copies the relief geometry and runs Druckverlauf once every input needed for the chosen relief
' type is nonzero. ptxPredmaxAeChanged computes the vent area and feeds it back through
' btnUseVentArea_Click into BasicValuesChanged. AutoArea and AutoCount are shared flags that
' control whether these handlers recompute the area and the device count.
Imports System.Xml.XPath
Imports dortaRa

Partial Public Class frmSellafen
    Inherits System.Windows.Forms.Form

#Region "Private Fields"


#End Region

#Region "Controls"
#End Region

#Region "Event Handlers"
    ''' <summary>
    ''' Runs for every basic input and every relief-type radio button. A radio button change raises
    ''' this handler for both the button that is unchecked and the one that is checked, so the
    ''' type-specific blocks test sender and Checked together.
    ''' </summary>
    Private Sub BasicValuesChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ptxCDust.ValueChanged, ptxPmax.ValueChanged, ptxPstat.ValueChanged, ptxV.ValueChanged, ptxKSt.ValueChanged, ptxAe.ValueChanged, ptxAeCount.ValueChanged, rbDoor.CheckedChanged, rbLid.CheckedChanged, rbRound.CheckedChanged, rbRect.CheckedChanged, ptxHzuD.ValueChanged
        DocDirty = True

        ' When the event comes from inside ptxAe, the area was typed in by hand, so the automatic
        ' area recalculation below is switched off.
        If sender.parent Is ptxAe Then
            AutoArea = False
        End If
        ' A manual count only turns off the automatic count when it is positive. A count of 0
        ' leaves AutoCount as it was, and btnCalcAe_Click switches it back on.
        If sender.parent Is ptxAeCount Then
            If ptxAeCount.Value > 0 Then
                AutoCount = False
            End If
        End If
        ' Choosing a door drops any rope data and the rope tab, and clears the rope breaking force
        ' so that the lid completeness check in ReliefValuesChanged cannot pass on an old value.
        If sender Is rbDoor And rbDoor.Checked Then
            Document.Rope = Nothing
            If tabSteps.TabPages.Contains(tabRope) Then
                tabSteps.TabPages.Remove(tabRope)
                ptbRopeFBreak.Value = 0
            End If
            btnStandardDoor.Text = My.Resources.sStdDoorText

            grpLidsOpt.Visible = False
            btnRopes.Visible = False

        ElseIf sender Is rbLid And rbLid.Checked = True Then
            ' The lid case mirrors the door case: hinge data and the hinge tab go, and the hinge
            ' load is cleared.
            Document.Hinge = Nothing
            If tabSteps.TabPages.Contains(tabHinge) Then
                tabSteps.TabPages.Remove(tabHinge)
                ptxHingeLoad.Value = 0
            End If
            btnStandardDoor.Text = My.Resources.sStdLidText

            grpLidsOpt.Visible = True
            btnRopes.Visible = True
        End If
        '
        Try
            ' All inputs are copied into the enclosure before anything else, so the area
            ' recalculation and ReliefValuesChanged work on current values.
            Document.Enclosure.Volume = ptxV.Value
            Document.Enclosure.Dust.KSt = ptxKSt.Value
            Document.Enclosure.ReliefCount = ptxAeCount.Value
            Document.Enclosure.Ae = ptxAe.Value
            Document.Enclosure.HzuD = ptxHzuD.Value
            Document.Enclosure.Dust.DustConc = ptxCDust.Value
            Document.Enclosure.Dust.Pmax = ptxPmax.Value
            Document.Enclosure.Reliefs(0).Pstat = ptxPstat.Value
            ' The per-device area is the total area split evenly over the devices. For example,
            ' 1.2 m² over 3 devices gives 0.4 m².
            Document.Enclosure.Reliefs(0).Ae = ptxAe.Value / ptxAeCount.Value
            Document.Enclosure.Reliefs(0).Ae = ptxAe.Value / ptxAeCount.Value
            If AutoArea Then
                Dim temp As Boolean = AutoCount
                ' The area is calculated again from the inputs copied above. AutoArea is cleared
                ' during the call because btnCalcAe_Click ends in btnUseVentArea_Click, which calls
                ' this handler again. With the flag off, that inner call does not start another
                ' area calculation. AutoCount is kept as it was across the flag change.
                AutoArea = False
                AutoCount = temp
                ' Called with Nothing as sender, so none of the radio button guards in
                ' ptxPredmaxAeChanged stop the recalculation.
                btnCalcAe_Click(Nothing, Nothing)
                AutoArea = True
            End If

            ' Mirrors the count from the input into the vent-area page, so both show the same
            ' device count.
            lblAeDeviceCount.Text = ptxAeCount.TextValue

            ' The product is zero as soon as any one of the eight inputs is zero. Every result
            ' page and relief page is then hidden until all of them are filled in.
            If ptxAe.Value * ptxAeCount.Value * ptxCDust.Value * _
                ptxHzuD.Value * ptxKSt.Value * ptxPmax.Value * ptxPstat.Value * _
                ptxV.Value = 0 Then

                tabSteps.TabPages.Remove(tabPressure)
                tabSteps.TabPages.Remove(tabGraphs)
                tabSteps.TabPages.Remove(tabProtokoll)
                tabSteps.TabPages.Remove(tabRectFlap)
                tabSteps.TabPages.Remove(tabRoundFlap)
                tabSteps.TabPages.Remove(tabRectLid)
                tabSteps.TabPages.Remove(tabRoundLid)
                tabSteps.TabPages.Remove(tabFly)

                ' Leaving here also skips the final call to ReliefValuesChanged, so no pressure
                ' calculation starts on incomplete basic data.
                Exit Sub

            End If
            '
            Dim currTab As TabPage = Nothing
            '
            If rbDoor.Checked And rbRect.Checked Then
                btnRope1.Visible = False
                If tabSteps.TabPages.Contains(tabRope) Then
                    tabSteps.TabPages.Remove(tabRope)
                End If
                Document.Enclosure.Reliefs(0).ReliefType = enReliefType.rectDoor
                currTab = tabRectFlap
                ' A WinForms control has only one parent, so adding the shared groups and buttons
                ' moves them off whichever relief tab held them before.
                currTab.Controls.Add(grpDoorNec)
                currTab.Controls.Add(grpRoundDoorOpt)
                currTab.Controls.Add(btnHinge)
                currTab.Controls.Add(btnStandardDoor)

                ptxLength.Visible = True
                ptxDiameter.Visible = False

                ptxSideA.Visible = True
                ptxSideB.Visible = True
                ptxOutlet.Visible = True

                rbPosition.Text = My.Resources.sPositionPlotAngle
            ElseIf rbDoor.Checked And rbRound.Checked Then
                btnRope1.Visible = False
                If tabSteps.TabPages.Contains(tabRope) Then
                    tabSteps.TabPages.Remove(tabRope)
                End If
                Document.Enclosure.Reliefs(0).ReliefType = enReliefType.roundDoor
                currTab = tabRoundFlap
                currTab.Controls.Add(grpDoorNec)
                currTab.Controls.Add(grpRoundDoorOpt)
                currTab.Controls.Add(btnHinge)
                currTab.Controls.Add(btnStandardDoor)

                ptxLength.Visible = True
                ptxDiameter.Visible = True

                ptxSideA.Visible = False
                ptxSideB.Visible = False
                ptxOutlet.Visible = False

                rbPosition.Text = My.Resources.sPositionPlotAngle

            ElseIf rbLid.Checked And rbRound.Checked Then
                btnRope1.Visible = True
                ' The rope button takes the place and size of the hinge button, since a lid uses
                ' ropes where a door uses a hinge.
                btnRope1.Location = btnHinge1.Location
                btnRope1.Size = btnHinge1.Size
                If tabSteps.TabPages.Contains(tabHinge) Then
                    tabSteps.TabPages.Remove(tabHinge)
                End If
                Document.Enclosure.Reliefs(0).ReliefType = enReliefType.roundLid
                Document.Hinge = Nothing
                currTab = tabRoundLid
                currTab.Controls.Add(grpDoorNec)
                currTab.Controls.Add(grpLidsOpt)
                currTab.Controls.Add(btnRopes)
                currTab.Controls.Add(btnStandardDoor)

                ' The rope button and the lid options take over the positions of the hinge button
                ' and the door options on this page.
                btnRopes.Location = btnHinge.Location

                ptxLength.Visible = False
                ptxDiameter.Visible = True

                ptxSideA.Visible = False
                ptxSideB.Visible = False
                ptxOutlet.Visible = False

                grpLidsOpt.Location = grpRoundDoorOpt.Location

                rbPosition.Text = My.Resources.sPositionPlotHeight

            ElseIf rbLid.Checked And rbRect.Checked Then
                btnRope1.Visible = True
                btnRope1.Location = btnHinge1.Location
                btnRope1.Size = btnHinge1.Size
                If tabSteps.TabPages.Contains(tabHinge) Then
                    tabSteps.TabPages.Remove(tabHinge)
                End If
                Document.Enclosure.Reliefs(0).ReliefType = enReliefType.rectLid
                Document.Hinge = Nothing
                currTab = tabRectLid
                currTab.Controls.Add(grpDoorNec)
                currTab.Controls.Add(grpLidsOpt)
                currTab.Controls.Add(btnStandardDoor)
                currTab.Controls.Add(btnRopes)


                ptxDiameter.Visible = False

                ptxSideA.Visible = True
                ptxSideB.Visible = True
                ptxOutlet.Visible = True
                ptxOutlet.Visible = True

                btnRopes.Location = btnHinge.Location

                grpLidsOpt.Location = grpRoundDoorOpt.Location

                rbPosition.Text = My.Resources.sPositionPlotHeight
                '

            End If
            ' All result and relief pages are removed. Only the relief page for the current type
            ' is added back, so results stay hidden until the next calculation.
            tabSteps.TabPages.Remove(tabPressure)
            tabSteps.TabPages.Remove(tabGraphs)
            tabSteps.TabPages.Remove(tabProtokoll)
            tabSteps.TabPages.Remove(tabRectFlap)
            tabSteps.TabPages.Remove(tabRoundFlap)
            tabSteps.TabPages.Remove(tabRectLid)
            tabSteps.TabPages.Remove(tabRoundLid)
            tabSteps.TabPages.Remove(tabFly)
            '
            If Not tabSteps.TabPages.Contains(currTab) Then
                ' Adding the page again puts it at the end of the tab list.
                tabSteps.TabPages.Add(currTab)
            End If
            '
        Catch
            ' After any error while copying or laying out, all result and relief pages are hidden,
            ' and control still goes on to ReliefValuesChanged.
            tabSteps.TabPages.Remove(tabPressure)
            tabSteps.TabPages.Remove(tabGraphs)
            tabSteps.TabPages.Remove(tabProtokoll)
            tabSteps.TabPages.Remove(tabRectFlap)
            tabSteps.TabPages.Remove(tabRoundFlap)
            tabSteps.TabPages.Remove(tabRectLid)
            tabSteps.TabPages.Remove(tabRoundLid)
            tabSteps.TabPages.Remove(tabFly)

        End Try
        ' Every path that does not leave early ends here, so a change to a basic input also
        ' refreshes the relief data and may rerun the pressure calculation.
        ReliefValuesChanged(sender, e)
    End Sub
    ''' <summary>
    ''' Checking the box lets the user enter the centre of gravity and inertia by hand. The same
    ''' flag is stored in the document, and ReliefValuesChanged reads the checkbox to choose between
    ''' computing and accepting these values.
    ''' </summary>
    Private Sub chkEditKinematicProps_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEditKinematicProps.CheckedChanged
        ptxCenterOfGravity.Enabled = chkEditKinematicProps.Checked
        ptxInertia.Enabled = chkEditKinematicProps.Checked
        Document.EditKinematicProps = chkEditKinematicProps.Checked
    End Sub
    ''' <summary>
    ''' Copies the relief geometry into Reliefs(0), settles the kinematic properties, and runs
    ''' Druckverlauf once every input required for the current relief type is nonzero.
    ''' </summary>
    Private Sub ReliefValuesChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
ptxSideA.ValueChanged, ptxSideB.ValueChanged, ptxOutlet.ValueChanged, _
ptxLip.ValueChanged, ptxLength.ValueChanged, ptxMass.ValueChanged, _
ptxCenterOfGravity.ValueChanged, ptxInertia.ValueChanged, _
ptbRopeFBreak.ValueChanged, _
ptbEMod.ValueChanged, ptxDiameter.ValueChanged

        If Not sender.parent Is Me Then 'funktioniert wenn recalc in tab CalcAe

            ' The old results no longer match the changed relief, so the result pages are removed
            ' first. DoEvents lets the UI show the removal before the calculation may take time.
            tabSteps.TabPages.Remove(tabPressure)
            tabSteps.TabPages.Remove(tabGraphs)
            tabSteps.TabPages.Remove(tabProtokoll)
            tabSteps.TabPages.Remove(tabFly)

            My.Application.DoEvents()

            DocDirty = True

            ' The geometry is written before CalcKinematicProps so that the kinematic properties
            ' are derived from current values.
            Document.Enclosure.Reliefs(0).Mass = ptxMass.Value
            Document.Enclosure.Reliefs(0).Length = ptxLength.Value
            Document.Enclosure.Reliefs(0).SideA = ptxSideA.Value
            Document.Enclosure.Reliefs(0).SideB = ptxSideB.Value
            Document.Enclosure.Reliefs(0).Opening = ptxOutlet.Value
            Document.Enclosure.Reliefs(0).Diameter = ptxDiameter.Value
            Document.Enclosure.Reliefs(0).Lip = ptxLip.Value
            Document.Enclosure.Reliefs(0).StandardThickness = ptxStandardThickness.Value
            '
            Dim Schwerpunkt, Traegheit, qValue As Double
            ' In automatic mode the relief computes its centre of gravity, inertia and QValue. In
            ' manual mode the user's values go in, and the computation is asked only to derive
            ' QValue from them.
            If Not chkEditKinematicProps.Checked Then
                Document.Enclosure.Reliefs(0).CalcKinematicProps(False)
                Schwerpunkt = Document.Enclosure.Reliefs(0).CenterOfGravity
                Traegheit = Document.Enclosure.Reliefs(0).Inertia
                qValue = Document.Enclosure.Reliefs(0).QValue
                ptxCenterOfGravity.Value = Math.Round(Schwerpunkt, 2)
                ' The decimals grow as the inertia shrinks, so small values keep about three
                ' significant digits. For example, 0.00456789 falls in the below 0.01 band and
                ' becomes 0.00457, 2.3456 becomes 2.35, and anything below 0.0001 is not rounded
                ' at all.
                If Traegheit >= 1 Then
                    ptxInertia.Value = Math.Round(Traegheit, 2)
                ElseIf Traegheit < 0.0001 Then
                    ptxInertia.Value = Traegheit
                ElseIf Traegheit < 0.001 Then
                    ptxInertia.Value = Math.Round(Traegheit, 6)
                ElseIf Traegheit < 0.01 Then
                    ptxInertia.Value = Math.Round(Traegheit, 5)
                ElseIf Traegheit < 0.1 Then
                    ptxInertia.Value = Math.Round(Traegheit, 4)
                ElseIf Traegheit < 1 Then
                    ptxInertia.Value = Math.Round(Traegheit, 3)
                End If
            Else

                Document.Enclosure.Reliefs(0).CenterOfGravity = ptxCenterOfGravity.Value
                Document.Enclosure.Reliefs(0).Inertia = ptxInertia.Value
                Document.Enclosure.Reliefs(0).CalcKinematicProps(True)
                qValue = Document.Enclosure.Reliefs(0).QValue
                '
            End If
            '
            Document.Enclosure.Reliefs(0).CenterOfGravity = ptxCenterOfGravity.Value
            Document.Enclosure.Reliefs(0).Inertia = ptxInertia.Value
            Document.Enclosure.Reliefs(0).QValue = qValue

            ' A rope exists only for lids; for doors Document.Rope was set to Nothing in
            ' BasicValuesChanged.
            If Not Document.Rope Is Nothing Then
                Document.Rope.EModule = ptbEMod.Value

            End If

            ' Each relief type has its own list of required inputs. The product is nonzero only
            ' when none of them is zero, so Druckverlauf runs only on complete data.
            If Document.Enclosure.Reliefs(0).ReliefType = enReliefType.roundDoor Then
                If ptxMass.Value * ptxLength.Value * ptxDiameter.Value * ptxCenterOfGravity.Value * ptxInertia.Value <> 0 Then
                    Druckverlauf(Document.Enclosure)

                End If

            ElseIf Document.Enclosure.Reliefs(0).ReliefType = enReliefType.rectDoor Then
                If ptxMass.Value * ptxLength.Value * ptxSideA.Value * ptxSideB.Value * ptxOutlet.Value * ptxCenterOfGravity.Value * ptxInertia.Value <> 0 Then
                    Druckverlauf(Document.Enclosure)

                End If

            ElseIf Document.Enclosure.Reliefs(0).ReliefType = enReliefType.roundLid Then
                ' Lids are checked against the rope inputs instead of the centre of gravity and
                ' inertia.
                If ptxMass.Value * _
                    ptxDiameter.Value * _
                    ptbRopeCount.Value * _
                    ptbRopeDiameter.Value * _
                    ptbRopeFBreak.Value * _
                    ptbRopeLenght.Value * _
                    ptbRopeMassPerRope.Value * _
                    ptbRopeMassPerLength.Value <> 0 Then
                    Druckverlauf(Document.Enclosure)

                End If

            ElseIf Document.Enclosure.Reliefs(0).ReliefType = enReliefType.rectLid Then
                If ptxMass.Value * _
                    ptxSideA.Value * ptxSideB.Value * ptxOutlet.Value * _
                    ptbRopeCount.Value * _
                    ptbRopeDiameter.Value * _
                    ptbRopeFBreak.Value * _
                    ptbRopeLenght.Value * _
                    ptbRopeMassPerRope.Value * _
                    ptbRopeMassPerLength.Value <> 0 Then
                    Druckverlauf(Document.Enclosure)

                End If

            End If

        End If

    End Sub
    ''' <summary>
    ''' Redraws plotResult for the selected quantity (force, pressure or position) against time.
    ''' Samples 0 to 299 of the time, Kraft, Press and w arrays are used.
    ''' </summary>
    Private Sub ResultGraphicsSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
rbPosition.CheckedChanged, rbForce.CheckedChanged, _
rbPressure.CheckedChanged

        Try
            With plotResult
                ' The plot is cleared and set up again on every call, so changing the selection
                ' never adds curves on top of old ones.
                .Clear()

                .NewCurve("")
                .XExponent = 1
                .YExponent = 1
                .AxesOutside = True
                .XUnit = "s"
                .XLabel = "t"
                .ShowGrid = True
                .ConnectPoints = True
                .AutoPrefix = True
                .DrawColor = Color.Black

                If rbForce.Checked Then
                    plotResult.YLabel = "F"
                    plotResult.YUnit = "N"
                    For x As Integer = 0 To 299
                        plotResult.AddPoint(time(x), Kraft(x))
                    Next
                    Dim ModulationLimit As Single
                    If rbLid.Checked Then
                        ' The limit line uses the rope breaking force for lids and the hinge load
                        ' capacity for doors, each multiplied by 1000. The tooltip on lblHingeInfo
                        ' is switched to match.
                        ModulationLimit = CSng(ptbRopeFBreak.Value * 1000)
                        Me.ToolTip1.SetToolTip(lblHingeInfo, My.Resources.sHingeInfoTT_Rope)
                    Else
                        ModulationLimit = CSng(ptxLoadCapacity.Value * 1000)
                        Me.ToolTip1.SetToolTip(lblHingeInfo, My.Resources.sHingeInfoTT_Hinge)
                    End If
                    'LoadCapacity eintragen
                    .NewCurve("")
                    ' The limit is drawn as a second, horizontal curve from the first to the last
                    ' time sample. It uses the back colour of lblHingeInfo, so that label works as
                    ' its legend.
                    Dim ModulationStart As New PlotPoint
                    Dim ModulationStop As New PlotPoint
                    ModulationStart.X = time(0)
                    ModulationStart.Y = ModulationLimit
                    ModulationStart.Color = lblHingeInfo.BackColor
                    ModulationStop.X = time(299)
                    ModulationStop.Y = ModulationLimit
                    ModulationStop.Color = lblHingeInfo.BackColor
                    plotResult.AddPoint(ModulationStart)
                    plotResult.AddPoint(ModulationStop)

                    Dim Modulationtext As New TextAnnotation
                    Modulationtext.Text = My.Resources.sLoadCapacity
                    Modulationtext.xLocation = CSng(time(0))
                    Modulationtext.yLocation = ModulationLimit
                    Modulationtext.Color = Color.Black
                    plotResult.AddText(Modulationtext)



                ElseIf rbPressure.Checked Then
                    plotResult.YLabel = "P"
                    plotResult.YUnit = "bar"
                    For x As Integer = 0 To 299
                        plotResult.AddPoint(time(x), Press(x))
                    Next

                ElseIf rbPosition.Checked Then
                    ' For doors the position is an opening angle in degrees. For lids it is a lift
                    ' height in metres.
                    If rbDoor.Checked Then
                        plotResult.YLabel = "w"
                        plotResult.YUnit = "°"
                    Else
                        plotResult.YLabel = "h"
                        plotResult.YUnit = "m"
                    End If
                    For x As Integer = 0 To 299
                        plotResult.AddPoint(time(x), w(x))
                    Next


                End If
            End With
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Opens the vent-area page and runs the area calculation at once, for the current sender or
    ''' for Nothing when called from BasicValuesChanged.
    ''' </summary>
    Private Sub btnCalcAe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcAe.Click
        If Not tabSteps.TabPages.Contains(tabCalcAe) Then
            tabSteps.TabPages.Add(tabCalcAe)
        End If

        tabSteps.SelectedTab = tabCalcAe

        ' A manual count of zero cannot divide the area, so the calculation falls back to an
        ' automatic count.
        If Not AutoCount And ptxAeCount.Value = 0 Then
            AutoCount = True

        End If

        ptxPredmaxAeChanged(sender, Nothing)

    End Sub
    Private Sub btnCancelVentArea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelVentArea.Click
        tabSteps.Focus() ' under Mono, removing the page that holds the focus throws
        tabSteps.TabPages.Remove(tabCalcAe)
    End Sub
    ''' <summary>
    ''' Takes the computed count and area from the labels into the basic inputs, then reruns
    ''' BasicValuesChanged so the document and the tabs follow the new values.
    ''' </summary>
    Private Sub btnUseVentArea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUseVentArea.Click
        ptxAeCount.TextValue = lblAeDeviceCount.Text
        ptxAe.TextValue = lblAe.Text
        BasicValuesChanged(sender, Nothing)
    End Sub
    ''' <summary>
    ''' As soon as the reduced-pressure text is edited, all results are reset to "-", so no figures
    ''' from the previous value remain on screen.
    ''' </summary>
    Private Sub rbVDIMethod_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ptxPredmaxAe.TextChanged
        lblAe.Text = "-"
        lblAeDevice.Text = "-"
        lblAeDeviceCount.Text = "-"
        lblAeEN.Text = "-"

    End Sub
    ''' <summary>
    ''' Computes the vent area for the reduced pressure in ptxPredmaxAe with the SELLAFEN method and
    ''' with EN 14491, shows both, and applies the result to the document.
    ''' </summary>
    Private Sub ptxPredmaxAeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    ptxPredmaxAe.ValueChanged, rbVDIMethod.CheckedChanged, rbSellafenMethod.CheckedChanged, _
    rbENMethod.CheckedChanged

        ' Each radio button change also raises this handler for the button that is unchecked.
        ' Those calls are ignored, so one switch of method calculates only once.
        If sender Is rbENMethod And rbENMethod.Checked = False Then
            Exit Sub
        ElseIf sender Is rbSellafenMethod And rbSellafenMethod.Checked = False Then
            Exit Sub
        ElseIf sender Is rbVDIMethod And rbVDIMethod.Checked = False Then
            Exit Sub
        End If

        ' Both calculation objects are created fresh on each run, so no settings carry over from
        ' an earlier run.
        Dim SellafenMethod As dortaRa.ICalcMethod = New cmSELLAFEN()
        Dim ENMethod As dortaRa.ICalcMethod = New dortaRa.EN14491()
        ' The relief type is set from the radio buttons here, so the calculation uses the current
        ' choice even before BasicValuesChanged has run.
        If rbDoor.Checked And rbRound.Checked Then
            Document.Enclosure.Reliefs(0).ReliefType = dortaRa.enReliefType.roundDoor
        End If
        If rbDoor.Checked And rbRect.Checked Then
            Document.Enclosure.Reliefs(0).ReliefType = dortaRa.enReliefType.rectDoor
        End If
        If rbLid.Checked And rbRound.Checked Then
            Document.Enclosure.Reliefs(0).ReliefType = dortaRa.enReliefType.roundLid
        End If
        If rbLid.Checked And rbRect.Checked Then
            Document.Enclosure.Reliefs(0).ReliefType = dortaRa.enReliefType.rectLid
        End If

        lblAe.Text = "-"
        lblAeDevice.Text = "-"
        lblAeDeviceCount.Text = "-"
        lblAeEN.Text = "-"
        ' The numeric value is converted to Boolean: any nonzero reduced pressure starts the
        ' calculation, and 0 leaves only the "-" labels.
        If ptxPredmaxAe.Value Then
            ' Off (its field alone, the page stays) so that btnUseVentArea_Click starts no second run.
            bAutoArea = False
            Try
                Dim pstat As Double
                With Document.Enclosure
                    .Reliefs(0).StandardThickness = ptxStandardThickness.Value
                    .Reliefs(0).StandardDensity = ptxStandardDensity.Value
                    ' The vent duct is reset to zero length and diameter before every calculation.
                    .Reliefs(0).VentDuct = New dortaRa.melnedorVentDuct With {.Length = 0, .Diameter = 0}
                    ' A count of 0 stands for an automatic count. The non-SELLAFEN branch below then
                    ' derives the count from the maximum area per vent.
                    If AutoCount Then
                        .ReliefCount = 0
                    Else
                        .ReliefCount = ptxAeCount.Value

                    End If
                    ' The maximum area per vent is handed to the SELLAFEN method and is also used
                    ' below to derive an automatic count.
                    SellafenMethod.MaxArea = ptxMaxAreaPerVent.Value
                    pstat = ptxPredmaxAe.Value
                    ' The EN 14491 area is only shown for comparison in lblAeEN. The enclosure
                    ' keeps the SELLAFEN result, which overwrites it on the next line.
                    Dim areatemp As Double = ENMethod.CalcVentArea(pstat, Document.Enclosure)
                    .Ae = areatemp
                    Document.Enclosure.Ae = SellafenMethod.CalcVentArea(pstat, Document.Enclosure)
                    ' lblAe shows the SELLAFEN area whichever method is selected. The method choice
                    ' changes only the device count and the area per device.
                    lblAe.Text = Math.Round(.Ae, 3).ToString
                    ' The per-device area comes from Reliefs(0), which holds what the SELLAFEN
                    ' calculation left there. The other methods replace it with their own split
                    ' below.
                    lblAeDevice.Text = Math.Round(.Reliefs(0).Ae, 3).ToString
                    lblAeEN.Text = Math.Round(areatemp, 3).ToString
                    If rbSellafenMethod.Checked Then
                        lblAeDeviceCount.Text = Math.Round(CDec(.ReliefCount), 3).ToString

                    Else
                        If .ReliefCount = 0 Then
                            ' The count is the whole number of maximum-size vents that fit, plus
                            ' one. For example, 2.5 m² with a 1.0 m² limit gives 2 + 1 = 3 devices
                            ' of about 0.833 m² each.
                            lblAeDeviceCount.Text = Math.Round(CInt(Math.Floor(.Ae / ptxMaxAreaPerVent.Value) + 1), 3).ToString

                            lblAeDevice.Text = Math.Round(.Ae / CInt(lblAeDeviceCount.Text), 3).ToString
                        Else
                            lblAeDeviceCount.Text = CStr(.ReliefCount)
                            lblAeDevice.Text = Math.Round((.Ae / .ReliefCount), 3).ToString

                        End If

                    End If
                    ' The geometry that the calculation leaves in Reliefs(0) is written back into
                    ' the inputs, rounded to two decimals.
                    ptxLength.Value = Math.Round(.Reliefs(0).Length, 2)
                    ptxDiameter.Value = Math.Round(.Reliefs(0).Diameter, 2)
                    ptxLip.Value = Math.Round(.Reliefs(0).Lip, 2)
                    ptxSideA.Value = Math.Round(.Reliefs(0).SideA, 2)
                    ptxSideB.Value = Math.Round(.Reliefs(0).SideB, 2)
                    ptxOutlet.Value = Math.Round(.Reliefs(0).SideA, 2)
                    ptxMass.Value = Math.Round(.Reliefs(0).Mass, 2)
                    ' The area is applied first and the relief data refreshed afterwards, so
                    ' ReliefValuesChanged sees the new area and count.
                    btnUseVentArea_Click(sender, Nothing)
                    ReliefValuesChanged(sender, Nothing)


                End With
            Catch

            End Try
            ' Automatic area recalculation is switched on again after every run, including one
            ' that failed inside the Try block.
            AutoArea = True


        End If
    End Sub
#End Region

    ''' <summary>
    ''' Fills the relief inputs with a standard door or lid derived from the standard thickness and
    ''' density, then recalculates the relief.
    ''' </summary>
    Private Sub btnStandardDoor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStandardDoor.Click
        ' The mass input is cleared before the standard relief is computed.
        ptxMass.Value = 0
        With Document.Enclosure.Reliefs(0)
            .StandardThickness = ptxStandardThickness.Value
            .StandardDensity = ptxStandardDensity.Value
            ' CalcStandardRelief sets the geometry and mass on Reliefs(0). The values are read
            ' back and rounded to two decimals for the inputs.
            .CalcStandardRelief()
            Dim Mass As Double = .Mass
            Dim Length As Double = .Length
            Dim Diameter As Double = .Diameter
            Dim Lip As Double = .Lip
            Dim SideA As Double = .SideA
            Dim SideB As Double = .SideB
            ptxLength.Value = Math.Round(Length, 2)
            ptxDiameter.Value = Math.Round(Diameter, 2)
            ptxLip.Value = Math.Round(Lip, 2)
            ptxSideA.Value = Math.Round(SideA, 2)
            ptxSideB.Value = Math.Round(SideB, 2)
            ptxOutlet.Value = Math.Round(SideA, 2)
            ptxMass.Value = Math.Round(Mass, 2)
            ' Called explicitly so the relief data and pressure calculation are refreshed with the
            ' new standard values.
            ReliefValuesChanged(sender, Nothing)


        End With
    End Sub

End Class
