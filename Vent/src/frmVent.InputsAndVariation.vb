Imports dortaRa

Partial Public Class frmVent
    Inherits System.Windows.Forms.Form

#Region "Document"
    ''' <summary>
    ''' The reverse of ShowDocument: builds Vessel, which Calculate reads, and Document from the
    ''' inputs. Ef is entered as a percentage and stored as a fraction.
    ''' </summary>
    Private Sub MakeDocument()
        ' A new enclosure is made on each call, so every field not set below keeps the default
        ' that melnedorEnclosure gives it, and the dust the combo box selected earlier is replaced
        ' by one built from the boxes.
        Vessel = New melnedorEnclosure
        With Vessel
            .Name = grpProject.Text
            ' The dust is taken from the input boxes, not from the stored list, so unsaved edits
            ' to its values still reach the calculation.
            .Dust = New melnedorDust With {.Name = cmbDust.Text, .KSt = ptbKSt.Value, .Pmax = ptbPmax.Value, .C = ptbC.Value,
                                          .BurnVelocity = ptbSu.Value, .MinFlamConc = ptbUeg.Value, .DustConc = ptbDustConc.Value,
                                          .RhoU = ptbRhoU.Value, .gammab = ptbGammab.Value, .IsGas = chkGas.Checked}
            ' Only the checked release type is written, so with rbHomogen checked DustCloudType
            ' keeps the new dust's default.
            If rbAxialRelease.Checked Then .Dust.DustCloudType = enDustCloudType.pneumAxial
            If rbTangentialRelease.Checked Then .Dust.DustCloudType = enDustCloudType.pneumTangent
            If rbFreeFalling.Checked Then .Dust.DustCloudType = enDustCloudType.freeFalling
            ' Radandt's HF: the HF method takes the chosen dust's (0 where none was chosen), else 0
            ' keeps the plain formula of a homogeneous cloud.
            If chkHFMethod.Checked Then .Dust.HF = If(Dusts.Find(Function(d) d.Name = cmbDust.Text)?.HF, 0)
            .Volume = ptbV.Value
            .HzuD = ptbHzuD.Value
            .Ai = ptbAs.Value
            .L1 = ptbL1.Value
            .L2 = ptbL2.Value
            .L3 = ptbL3.Value
            .FillFraction = ptbFillFraction.Value
            .Dhe = ptbDhe.Value
            .Aobs = ptbAobs.Value
            .x = ptbDistIgnVent.Value
            .D = ptbVesselDiam.Value
            .Acs = ptbAcs.Value
            .P0 = ptbPinit.Value
            ' Only a room is written, so with rbVessel checked EnclosureType keeps the enclosure's
            ' default.
            If rbRoom.Checked Then .EnclosureType = enEnclosureType.Room
            .ReliefCount = ptbVentCount.Value
            .PipeDiameter = ptbFillPipeDiam.Value
            .AirSpeed = ptbFillPipeSpeed.Value
            .ProductDischarge = ptbProductDischarge.Value
            ' Only along-venting is written; any other choice leaves VentingMethod at its default.
            If rbAlongVenting.Checked Then .VentingMethod = enVentingMethod.AlongVenting
            .Qin = ptbQin.Value
            .Ain = ptbAin.Value
            .Qair = ptbQair.Value
            .Laxial = ptbLaxial.Value
            .RotRev = ptbRotRev.Value
            .RotR = ptbRotR.Value
            .Vtan = ptbVtan.Value
            .Vaxial = ptbVaxial.Value
            ' ReliefCount above gives the count, but the inputs go only into the first relief.
            With .Reliefs(0)
                .Inertia = ptbVentAreaDensity.Value
                .DLF = ptbDLF.Value
                .Cd = ptbCd.Value
                .FSH = ptbFSH.Value
                .Pstat = ptbPstat.Value
                ' With a bursting disk, ReliefType, SideRatio and Ef are not written and keep the
                ' relief's defaults. For a flap, Ef 80 is stored as 0.8.
                If rbFlap.Checked Then
                    .ReliefType = If(rbRoundRelief.Checked, enReliefType.roundDoor, enReliefType.rectDoor)
                    ' Val reads the leading number of the text with '.' as the decimal point,
                    ' whatever the culture, and gives 0 for text that does not start with a
                    ' number.
                    .SideRatio = If(rbRectRelief.Checked, Val(txtReliefSideRatio.Text), 1)
                    .Ef = ptbEf.Value / 100.0
                End If
                If rbVerticalVenting.Checked Then .VentingDirection = enVentingDirection.vertical
                .VentDuct = New melnedorVentDuct With {.Length = ptbVentDuctLen.Value, .Diameter = ptbVentDuctDiam.Value, .K = ptbVentDuctK.Value}
            End With
        End With

        ' Document is the form's field and is not recreated here, so anything not written below
        ' keeps its earlier value.
        With Document
            .Name = grpProject.Text
            .Info = txtProjectInfo.Text
            .PredMax = ptbPredmax.Value
            ' If none of these buttons is checked, CalcMethod keeps whatever it held before.
            If rbEN14491.Checked Then .CalcMethod = enCalcMethod.EN14491
            If rbEN14994.Checked Then .CalcMethod = enCalcMethod.EN14994
            If rbVDI95.Checked Then .CalcMethod = enCalcMethod.VDI3673_1995
            If rbVDI2002.Checked Then .CalcMethod = enCalcMethod.VDI3673_2002
            If rbNFPA.Checked Then .CalcMethod = enCalcMethod.NFPA68_2002
            If rbNFPA07.Checked Then .CalcMethod = enCalcMethod.NFPA68_2007
            If rbNFPA13.Checked Then .CalcMethod = enCalcMethod.NFPA68_2013
            If rbNFPA18.Checked Then .CalcMethod = enCalcMethod.NFPA68_2018
            If rbRadandt.Checked Then .CalcMethod = enCalcMethod.Radandt
            .Vessel = Vessel
            ' Volume segments from the designer are taken only in the full edition.
            If bFull Then .VolumeSegments = VolumeDesigner1.GetVolumeSegments
        End With
    End Sub

    ''' <summary>
    ''' An input has changed: the old results go and the document counts as changed. The demo keeps
    ''' no document (its project group is disabled), so there it stays unchanged and closing offers
    ''' no save.
    ''' </summary>
    Private Sub ClearResults()
        ' Every result label is emptied, so no value from an older calculation stays on screen
        ' next to new inputs.
        For Each lbl As Label In New Label() {lblPredmax, lblAe, lblFR, lblFL, lblFw, lblPextMax, lblRs, lblTd, lblImpulse}
            lbl.Text = ""
        Next
        ' Removing a page that is not in the collection does nothing, so this can run any number
        ' of times.
        tabSteps.TabPages.Remove(tabResult)
        tabSteps.TabPages.Remove(tabReport)
        tabSteps.TabPages.Remove(tabErrList)
        ' In the full edition any input change marks the document as changed, and closing then
        ' asks about saving.
        DocDirty = bFull
    End Sub

    ''' <summary>
    ''' Exchanges the two values through ByRef: a = 1 and b = 2 end as a = 2 and b = 1.
    ''' </summary>
    Private Sub Swap(ByRef a As Double, ByRef b As Double)
        Dim tmp As Double = a
        a = b
        b = tmp
    End Sub
#End Region

#Region "Inputs"
    ''' <summary>
    ''' Values that the handlers below write from code, such as ptbVaxial and ptbVtan, also raise
    ''' ValueChanged. Those writes come through here and clear the results as well. Several of these
    ''' events also have a second handler below.
    ''' </summary>
    Private Sub InputChanged(sender As Object, e As EventArgs) Handles ptbAcs.ValueChanged, ptbAin.ValueChanged, ptbAobs.ValueChanged,
        ptbAs.ValueChanged, ptbDLF.ValueChanged, ptbDhe.ValueChanged, ptbDistIgnVent.ValueChanged, ptbEf.ValueChanged,
        ptbFillPipeDiam.ValueChanged, ptbFillPipeSpeed.ValueChanged, ptbHzuD.ValueChanged, ptbL1.ValueChanged, ptbL2.ValueChanged,
        ptbL3.ValueChanged, ptbLaxial.ValueChanged, ptbPinit.ValueChanged, ptbPredmax.ValueChanged, ptbProductDischarge.ValueChanged,
        ptbPstat.ValueChanged, ptbQair.ValueChanged, ptbQin.ValueChanged, ptbRotR.ValueChanged, ptbRotRev.ValueChanged, ptbV.ValueChanged,
        ptbVaxial.ValueChanged, ptbVentAreaDensity.ValueChanged, ptbVentCount.ValueChanged, ptbVentDuctDiam.ValueChanged,
        ptbVentDuctLen.ValueChanged, ptbVesselDiam.ValueChanged, ptbVtan.ValueChanged, txtProjectInfo.TextChanged, chkHFMethod.CheckedChanged
        Call ClearResults()
    End Sub

    ''' <summary>
    ''' Together with InputChanged, this runs for both fill-pipe boxes, so the label follows each
    ''' edit.
    ''' </summary>
    Private Sub AirFlowChanged(sender As Object, e As EventArgs) Handles ptbFillPipeDiam.ValueChanged, ptbFillPipeSpeed.ValueChanged
        ' Air flow of the fill pipe in m³/h, as EN14491 computes it: 0.1 m at 20 m/s gives 565.
        lblAirFlow.Text = Math.Round(Math.PI * ptbFillPipeDiam.Value ^ 2 / 4 * ptbFillPipeSpeed.Value * 3600) & " m³/h"
    End Sub

    ''' <summary>
    ''' For example, Qair 1 through Laxial 0.5 gives an area of π·0.25/4 ≈ 0.196 and a Vaxial of
    ''' about 5.09. With Laxial 0 the old Vaxial stays and no division by zero occurs.
    ''' </summary>
    Private Sub AxialSpeedChanged(sender As Object, e As EventArgs) Handles ptbQair.ValueChanged, ptbLaxial.ValueChanged
        ' Axial velocity of the air flow Qair through a cross-section of diameter Laxial.
        If ptbLaxial.Value > 0 Then ptbVaxial.Value = ptbQair.Value / (Math.PI * ptbLaxial.Value ^ 2 / 4)
    End Sub

    ''' <summary>
    ''' The tangential velocity comes from the inflow Qin through Ain, or from a rotation of radius R
    ''' at n revolutions per minute.
    ''' </summary>
    Private Sub ProcessSpeedChanged(sender As Object, e As EventArgs) Handles rbInflowProcess.CheckedChanged, rbRotProcess.CheckedChanged,
        ptbQin.ValueChanged, ptbAin.ValueChanged, ptbRotR.ValueChanged, ptbRotRev.ValueChanged
        ' Only the inputs of the chosen way are enabled. The handler runs for both radio buttons
        ' when the choice changes.
        ptbQin.Enabled = rbInflowProcess.Checked
        ptbAin.Enabled = rbInflowProcess.Checked
        ptbRotR.Enabled = rbRotProcess.Checked
        ptbRotRev.Enabled = rbRotProcess.Checked
        ' For rotation, R 0.5 at 60 revolutions per minute gives 2π·0.5·60/60 ≈ 3.14. For inflow,
        ' an Ain of 0 leaves Vtan unchanged and avoids dividing by zero. With neither button
        ' checked, the inflow branch is taken.
        If rbRotProcess.Checked Then
            ptbVtan.Value = 2 * Math.PI * ptbRotR.Value * ptbRotRev.Value / 60
        ElseIf ptbAin.Value > 0 Then
            ptbVtan.Value = ptbQin.Value / ptbAin.Value
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the button that loses its check and for the one that gains it,
    ''' so this runs twice per switch. Because every line reads the current state, the last run
    ''' leaves the right controls visible.
    ''' </summary>
    Private Sub CalcMethodChanged(sender As Object, e As EventArgs) Handles rbEN14491.CheckedChanged, rbEN14994.CheckedChanged,
        rbNFPA.CheckedChanged, rbNFPA07.CheckedChanged, rbNFPA13.CheckedChanged, rbNFPA18.CheckedChanged, rbRadandt.CheckedChanged,
        rbVDI2002.CheckedChanged, rbVDI95.CheckedChanged
        Dim NFPA As Boolean = rbNFPA.Checked Or rbNFPA07.Checked Or rbNFPA13.Checked Or rbNFPA18.Checked
        Dim NFPA07to18 As Boolean = rbNFPA07.Checked Or rbNFPA13.Checked Or rbNFPA18.Checked
        ' The volume designer is told whether an NFPA edition is active.
        VolumeDesigner1.NFPA_Type = NFPA
        ' Only the inputs that the chosen method reads are shown.
        grpHomInhom.Visible = rbEN14491.Checked Or rbVDI95.Checked Or rbVDI2002.Checked Or rbRadandt.Checked
        chkHFMethod.Visible = rbRadandt.Checked
        grpProcessSpeed.Visible = NFPA07to18
        grpReliefForm.Visible = rbEN14491.Checked
        grpVentingWay.Visible = rbEN14994.Checked
        GroupBox5.Visible = rbEN14491.Checked Or rbVDI2002.Checked Or NFPA
        ptbAs.Visible = rbEN14491.Checked Or NFPA
        ptbSu.Visible = rbEN14994.Checked Or NFPA
        pnlDustC.Visible = rbNFPA.Checked Or rbNFPA07.Checked
        ptbFillFraction.Visible = rbEN14994.Checked Or NFPA07to18
        ptbVentAreaDensity.Visible = rbEN14994.Checked Or NFPA07to18
        ptbVentCount.Visible = NFPA07to18
        ptbDLF.Visible = NFPA07to18
        ptbVentDuctK.Visible = NFPA07to18
        For Each c As Control In New Control() {ptbDhe, ptbAobs, ptbPinit, ptbCd, ptbFSH, pnlGammab, ptbRhoU, lblRhoU}
            c.Visible = rbNFPA13.Checked Or rbNFPA18.Checked
        Next
        For Each c As Control In New Control() {ptbDistIgnVent, ptbVesselDiam, ptbAcs}
            c.Visible = rbEN14994.Checked
        Next
        ' A change of method makes the shown results stale.
        Call ClearResults()
    End Sub

    ''' <summary>
    ''' Click fires only on a user click or through InvokeOnClick, not when Checked is set in code.
    ''' EN 14491, EN 14994 and NFPA 68 (2018) are not handled here and give no warning.
    ''' </summary>
    Private Sub OldMethodClick(sender As Object, e As EventArgs) Handles rbNFPA.Click, rbNFPA07.Click, rbNFPA13.Click, rbRadandt.Click,
        rbVDI2002.Click, rbVDI95.Click
        MsgBox(My.Resources.sWarnOldMethod, MsgBoxStyle.Exclamation)
    End Sub

    Private Sub cbCalcMethod_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbCalcMethod.SelectedIndexChanged
        ' A click on the radio button checks it and gives the warning of an older edition.
        For Each rb As RadioButton In grpCalcMethods.Controls
            ' Buttons are matched by their exact text, so cbCalcMethod's items must equal the
            ' radio buttons' texts.
            If rb.Text = cbCalcMethod.Text Then InvokeOnClick(rb, EventArgs.Empty)
        Next
    End Sub

    ''' <summary>
    ''' DustCloudTypeChanged also handles rbRoom, because L3's visibility depends on the enclosure
    ''' type as well.
    ''' </summary>
    Private Sub EnclosureTypeChanged(sender As Object, e As EventArgs) Handles rbRoom.CheckedChanged, rbVessel.CheckedChanged
        ' A room is given by its lengths, a vessel by H/D.
        ptbL1.Visible = rbRoom.Checked
        ptbL2.Visible = rbRoom.Checked
        ptbHzuD.Visible = rbVessel.Checked
        VolumeDesigner1.IsRoom = rbRoom.Checked
        Call ClearResults()
    End Sub

    ''' <summary>
    ''' MakeDocument likewise copies Ef only when rbFlap is checked.
    ''' </summary>
    Private Sub VentDeviceChanged(sender As Object, e As EventArgs) Handles rbFlap.CheckedChanged, rbBurstDisk.CheckedChanged
        ' A bursting disk opens fully (Ef 1), only a flap has an efficiency.
        ptbEf.Enabled = rbFlap.Checked
        Call ClearResults()
    End Sub

    ''' <summary>
    ''' The method buttons are handled here too, because L3's visibility depends on the chosen
    ''' method and not only on the cloud type.
    ''' </summary>
    Private Sub DustCloudTypeChanged(sender As Object, e As EventArgs) Handles rbHomogen.CheckedChanged, rbAxialRelease.CheckedChanged,
        rbTangentialRelease.CheckedChanged, rbFreeFalling.CheckedChanged, rbRoom.CheckedChanged, rbEN14491.CheckedChanged,
        rbVDI2002.CheckedChanged, rbVDI95.CheckedChanged
        ' L3 is a room's length; EN 14491 and VDI 3673 (2002) read it as the vessel's length with axial or
        ' free-falling filling, VDI 3673 (1995) with any inhomogeneous cloud.
        ptbL3.Visible = rbRoom.Checked Or ((rbEN14491.Checked Or rbVDI2002.Checked) And (rbAxialRelease.Checked Or rbFreeFalling.Checked)) Or
            (rbVDI95.Checked And Not rbHomogen.Checked)
        ' Filling through a pipe needs its diameter and air speed, free falling also the discharge.
        ptbFillPipeDiam.Enabled = Not rbHomogen.Checked
        ptbFillPipeSpeed.Enabled = Not rbHomogen.Checked
        ptbProductDischarge.Enabled = rbFreeFalling.Checked
        Call ClearResults()
    End Sub

    ''' <summary>
    ''' ShowDusts lists only the entries of the new kind and selects the first, whose values then
    ''' fill the property boxes.
    ''' </summary>
    Private Sub chkGas_CheckedChanged(sender As Object, e As EventArgs) Handles chkGas.CheckedChanged
        ShowDusts()
        Call ClearResults()
    End Sub
#End Region

#Region "Variation analysis"
    ''' <summary>
    ''' The labels show the current inputs as text, so the analysis page shows which values stay
    ''' fixed while one is varied.
    ''' </summary>
    Private Sub btnShowVarAnal_Click(sender As Object, e As EventArgs) Handles btnShowVarAnal.Click
        lblVaPred.Text = ptbPredmax.TextValue
        lblVaV.Text = ptbV.TextValue
        lblVaHzuD.Text = ptbHzuD.TextValue
        lblVaKSt.Text = ptbKSt.TextValue
        lblVaPmax.Text = ptbPmax.TextValue
        lblVaL.Text = ptbVentDuctLen.TextValue
        lblVaD.Text = ptbVentDuctDiam.TextValue
        lblVaEf.Text = ptbEf.TextValue
        lblVaAs.Text = ptbAs.TextValue
        lblVaPstat.Text = ptbPstat.TextValue
        ' cmbMethod holds the radio texts added at load, so this finds the current method when the
        ' texts agree. Without a match, FindStringExact returns -1 and the selection is cleared.
        cmbMethod.SelectedIndex = cmbMethod.FindStringExact(cbCalcMethod.Text)
        ' The page is added only once; later clicks just switch to it.
        If tabSteps.TabPages.Contains(tabVarAnal) = False Then tabSteps.TabPages.Add(tabVarAnal)
        tabSteps.SelectedTab = tabVarAnal
    End Sub

    ''' <summary>
    ''' Varies the chosen input from ptbVarAnalFrom to ptbVarAnalTo in PlotPointCount steps and
    ''' plots the chosen result of the chosen method; a failed step is drawn red and listed.
    ''' </summary>
    Private Sub btnCalcVarAnal_Click(sender As Object, e As EventArgs) Handles btnCalcVarAnal.Click
        ' The array order must match the order in which cmbMethod's items are added at load,
        ' because the selected index picks the calculator.
        Dim Calculator As ICalcMethod = {New EN14491(), New EN14994(), New VDI3673_Nov2002(), New VDI3673_Juli1995(), New NFPA68(),
                                         New NFPA68_07(), New NFPA68_13(), New NFPA68_18(), New Radandt()}(cmbMethod.SelectedIndex)
        Dim Steps As Integer = ptbPlotPointCount.Value
        Dim X, Y As Double
        ' Vessel is rebuilt from the boxes, so each run starts from the inputs and the loop then
        ' overwrites only the varied field. That field keeps the last X until the next
        ' MakeDocument.
        MakeDocument()
        ' The report and the error list are turned off, so the many runs in the loop do not fill
        ' them.
        Calculator.RepMan.Enabled = False
        Calculator.ErrMan.EnableList = False
        ' Without this option, each run adds a curve on top of the earlier ones.
        If chkOneCurveOnly.Checked Then VarAnalPlot.Clear()
        VarAnalPlot.DrawColor = Color.Black
        VarAnalPlot.NewCurve(cmbMethod.Text)
        lvVarAnalError.Items.Clear()
        progBarVarAnal.Maximum = Steps
        ' The flag is reset first, so a stop from an earlier run does not end this one at once.
        bExitVarAnalLoop = False
        ' The loop runs Steps + 1 times, so both ends are computed. From 1 to 5 with 4 steps gives
        ' X = 1, 2, 3, 4 and 5.
        For i As Integer = 0 To Steps
            X = ptbVarAnalFrom.Value + i * (ptbVarAnalTo.Value - ptbVarAnalFrom.Value) / Steps
            ' The cases follow the order of cmbVarAnal's items and of the units in
            ' cmbVarAnal_SelectedIndexChanged.
            Select Case cmbVarAnal.SelectedIndex
                Case 0 : Vessel.Volume = X
                Case 1 : Vessel.HzuD = X
                Case 2 : Vessel.Dust.KSt = X
                Case 3 : Vessel.Dust.Pmax = X
                Case 4 : Vessel.Reliefs(0).VentDuct.Length = X
                Case 5 : Vessel.Reliefs(0).VentDuct.Diameter = X
                Case 6 : Vessel.Reliefs(0).Pstat = X
                ' Ef is varied in percent and stored as a fraction, as in MakeDocument: 80 becomes
                ' 0.8.
                Case 7 : Vessel.Reliefs(0).Ef = X / 100.0
                Case 8 : Vessel.Ai = X
            End Select
            ' The calculator state is reset before each point. LastCalkOk is set to True so that
            ' only a failure in this step turns it False.
            Calculator.DelPPbar()
            Calculator.ErrMan.LastCalkOk = True
            Select Case cmbResult.SelectedIndex
                Case 0 : Y = Calculator.CalcVentArea(ptbPredmax.Value, Vessel)
                Case 1 : Y = Calculator.CalcFlameLength(ptbPredmax.Value, Vessel)
                Case 2 : Y = Calculator.CalcFlameWidth(ptbPredmax.Value, Vessel)
                Case 3 : Y = Calculator.CalcPextMax(ptbPredmax.Value, Vessel)
                Case 4 : Y = Calculator.CalcPextMaxDistance(ptbPredmax.Value, Vessel)
                Case 5 : Y = Calculator.CalcRecoilImpulse(ptbPredmax.Value, Vessel)
                Case 6 : Y = Calculator.CalcRecoilDuration(ptbPredmax.Value, Vessel)
            End Select
            ' A failed step is listed with the X at which it failed.
            If Not Calculator.ErrMan.LastCalkOk Then
                lvVarAnalError.Items.Add(New ListViewItem(New String() {X.ToString, Calculator.ErrMan.LastError.Description}))
            End If
            ' Failed points still go into the curve, drawn red instead of black.
            VarAnalPlot.AddPoint(New PlotPoint() With {.X = X, .Y = Y, .DrawSize = 0,
                                                      .Color = If(Calculator.ErrMan.LastCalkOk, Color.Black, Color.Red)})
            progBarVarAnal.Value = i
            ' Lets the stop button be clicked during the loop.
            Application.DoEvents()
            If bExitVarAnalLoop Then Exit For
        Next
        ' The axes are fitted after the loop, including after an early stop, so the plot covers
        ' the points computed so far.
        VarAnalPlot.FitCurve2Pic()
    End Sub

    Private Sub cmbVarAnal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbVarAnal.SelectedIndexChanged
        ' The units follow the item order of cmbVarAnal. Ef is in percent here, matching the
        ' conversion in the loop.
        Dim sUnit As String = {"m³", "", "bar·m/s", "bar", "m", "m", "bar", "%", "m²"}(cmbVarAnal.SelectedIndex)
        ptbVarAnalFrom.TextUnit = sUnit
        ptbVarAnalTo.TextUnit = sUnit
        VarAnalPlot.XLabel = cmbVarAnal.Text
        VarAnalPlot.XUnit = sUnit
        ' A new variable changes the X axis, so earlier curves and errors are cleared rather than
        ' mixed with it.
        Call btnClearVarAnalPlot_Click(sender, e)
    End Sub

    Private Sub cmbResult_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbResult.SelectedIndexChanged
        ' The result's name without the unit that its label holds: the plot adds the unit.
        VarAnalPlot.YLabel = cmbResult.Text.Split("["c)(0).TrimEnd()
        ' The units follow the item order of cmbResult, which is filled from the result labels at
        ' load.
        VarAnalPlot.YUnit = {"m²", "m", "m", "bar", "m", "kN·s", "s"}(cmbResult.SelectedIndex)
        Call btnClearVarAnalPlot_Click(sender, e)
    End Sub

    Private Sub btnClearVarAnalPlot_Click(sender As Object, e As EventArgs) Handles btnClearVarAnalPlot.Click
        VarAnalPlot.Clear()
        lvVarAnalError.Items.Clear()
    End Sub

    Private Sub btnCloseVarAnal_Click(sender As Object, e As EventArgs) Handles btnCloseVarAnal.Click
        tabSteps.SelectedTab = tabInput ' under Mono, removing the selected last page throws
        ' Removing a page that is not present does nothing.
        tabSteps.TabPages.Remove(tabVarAnal)
    End Sub

    Private Sub chkVarAnalShowErrors_CheckedChanged(sender As Object, e As EventArgs) Handles chkVarAnalShowErrors.CheckedChanged
        ' The list and the plot share the same bounds, so exactly one of them is visible at a
        ' time.
        lvVarAnalError.Visible = chkVarAnalShowErrors.Checked
        VarAnalPlot.Visible = Not chkVarAnalShowErrors.Checked
    End Sub
#End Region

End Class
