' Runs one vent calculation when the Calculate button is pressed and shows the results in three
' places: labels, plot controls and an HTML report. The handler picks an ICalcMethod from the
' checked method radio button and takes that calculator's report manager and error manager. Every
' calculation then gets the same Predmax and Vessel. After each single-value calculation, the
' error manager's LastCalkOk flag decides whether the label turns red and which validity text goes
' into the report. The plot sweeps run with the report switched off, so the many sweep points
' never reach it. At the end the report template is filled with enclosure, dust and picture data,
' saved as a temporary HTML file and shown in the browser control, and the result, error and
' report tabs are added back in that order.
Imports System.Drawing.Imaging
Imports System.Convert
Imports dortaRa
Partial Public Class frmVent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Work happens in three stages: single results and plot sweeps inside the Try, then report
    ''' filling and tab restoration after it. An exception inside the Try ends the handler before
    ''' the second stage, so a failed run never writes or shows a report.
    ''' </summary>
    Private Sub btnCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculate.Click
        Static Plot As Boolean = False
        Dim Predmax As Double            ' calc item
        Dim PlotColor As Color = Color.Black   ' color of plot curve
        Dim ListName As String = ""            ' name of plot curve
        Dim Calculator As ICalcMethod = Nothing   ' calculation method
        Dim P_Start As Double   ' Start pressure for Ae plot
        Dim P_End As Double     ' Stop pressure for Ae plot
        Dim L1x As Double       ' length L1
        Dim L2x As Double       ' length L2
        Dim L3x As Double       ' length L3

        ' This is the user's design pressure. The same variable is reused as the loop counter in
        ' the duct and Ae sweeps further down, so anything that needs the user's value must read
        ' it before those loops.
        Predmax = ptbPredmax.Value

        ' Removing the output tabs first means a run that stops early leaves no stale results on
        ' screen. Only the result, error and report tabs are added back at the end; the options
        ' and variation tabs stay removed after a calculation.
        tabSteps.TabPages.Remove(tabErrList)
        tabSteps.TabPages.Remove(tabReport)
        tabSteps.TabPages.Remove(tabResult)
        tabSteps.TabPages.Remove(tabOptions)
        tabSteps.TabPages.Remove(tabVarAnal)

        ' Each test is independent and overwrites Calculator. If several buttons were checked at
        ' once, the last matching test would decide the method.
        If rbRadandt.Checked Then
            Calculator = New Radandt()
        End If

        If rbVDI2002.Checked Then
            Calculator = New VDI3673_Nov2002()
        End If

        If rbVDI95.Checked Then
            Calculator = New VDI3673_Juli1995()
        End If
        If rbEN14491.Checked Then
            Calculator = New EN14491()
        End If
        If rbEN14994.Checked Then
            Calculator = New EN14994()
        End If
        If rbNFPA.Checked Then
            Calculator = New NFPA68
        End If

        If rbNFPA07.Checked Then
            Calculator = New NFPA68_07
        End If

        If rbNFPA13.Checked Then
            Calculator = New NFPA68_13()
        End If

        If rbNFPA18.Checked Then
            Calculator = New NFPA68_18

        End If

        ' The three lengths must be in ascending order (L1 <= L2 <= L3) before the calculation
        ' uses them.
        L1x = ptbL1.Value
        L2x = ptbL2.Value
        L3x = ptbL3.Value

        ' The loop swaps out-of-order neighbours until the order holds. Example: 5, 3, 1 becomes
        ' 3, 1, 5 on the first pass and 1, 3, 5 on the second, which ends the loop.
        If Not (L1x <= L2x And L2x <= L3x) Then
            MsgBox(My.Resources.sWarnL123)
            Do
                If L1x > L2x Then
                    Swap(L1x, L2x)
                End If
                If L2x > L3x Then
                    Swap(L2x, L3x)
                End If
            Loop Until L1x <= L2x And L2x <= L3x
            ' The sorted values are written back to the input controls, so the form shows the
            ' order that is actually used. This happens before MakeDocument is called.
            ptbL1.Value = L1x
            ptbL2.Value = L2x
            ptbL3.Value = L3x
        End If

        ' Report belongs to the chosen calculator, so each run fills the report manager of the
        ' method picked for this run.
        Report = Calculator.RepMan

        ' A template file from the settings is used when one is set. If the report's
        ' TemplateFileName is still empty after assignment, or no file is configured, the built-in
        ' VentReport text is used as the template.
        If My.Settings.ReportTemplateFile <> "" Then
            txtTemplateReportFile.Text = My.Settings.ReportTemplateFile
            Report.TemplateFileName = txtTemplateReportFile.Text
            If Report.TemplateFileName = "" Then
                Report.TmpText = My.Resources.VentReport

            End If
        Else
            Report.TmpText = My.Resources.VentReport
        End If

        ' The report is enabled for the single-value results. The plot sweeps switch it off again.
        Report.Enabled = True

        Dim ErrMan As melnedorErrorManager ' need for the ErrorMessage

        ' ErrMan is also the calculator's own. Clearing it limits the error list to this run, and
        ' EnableList makes errors be recorded for the error tab built after the Try.
        ErrMan = Calculator.ErrMan
        ErrMan.Clear()
        ErrMan.EnableList = True

        lblPredmax.Text = Predmax.ToString
        Dim AVent As Double   ' calculated area
        ' MakeDocument runs before the first Calc call, and every Calc call below reads Vessel.
        MakeDocument()
        Try
            ' Each piece of report text ends with %ReportText% again, so the next write lands
            ' after it and the text grows in calculation order. The empty write near the end of
            ' the handler removes the marker.
            Report.WriteValue("ReportText", My.Resources.sReportCalcAe & "<br>%ReportText%")
            Report.WriteValue("ReportText", "p<sub>red,max</sub> = " & ptbPredmax.TextValue & " bar " & "<br>%ReportText%")
            ' The vent area is always calculated. Whether it is valid is read from
            ' ErrMan.LastCalkOk right after the call.
            AVent = Calculator.CalcVentArea(Predmax, Vessel)
            lblAe.Text = Math.Round(AVent, 2).ToString
            ' A valid result shows in black with a validity line in the report. An invalid one is
            ' still displayed, but in red, with the error description and a not-valid line in the
            ' report.
            If ErrMan.LastCalkOk Then
                lblAe.ForeColor = Color.Black
                Report.WriteValue("ReportText", My.Resources.sReportAeValid & "<br>%ReportText%")
            Else
                lblAe.ForeColor = Color.Red
                ' The check box suppresses only the message box. The error text still goes into
                ' the report.
                If Not cbNoErrMessageBox.Checked Then MsgBox(ErrMan.LastError.Description, MsgBoxStyle.Critical, ErrMan.LastError.Method)
                Report.WriteValue("ReportText", ErrMan.LastError.Description & "<br>%ReportText%")
                Report.WriteValue("ReportText", (My.Resources.sReportAeNotValid & "<br>%ReportText%"))

            End If
            Dim FR As Double, Lf As Double
            Dim Wf As Double, Pextmax As Double
            Dim Rs As Double, Td As Double
            ' Recoil force, flame size, external pressure and the Pext plots are calculated only
            ' when the vent area is valid, the enclosure is a vessel and the first relief has no
            ' vent duct. Otherwise the else branch fills their labels with "-".
            If ErrMan.LastCalkOk And Vessel.EnclosureType = enEnclosureType.Vessel And Vessel.Reliefs(0).VentDuct.Length = 0 Then

                ' The opening and closing tags around each result's text mark a report region.
                ' DeleteRegion can then remove that block as a whole when the value is negative.
                Report.WriteValue("ReportText", "<RecoilForce>" & My.Resources.sReportCalcFr & "<br>%ReportText%")
                ' calculate recoil force
                ErrMan.LastCalkOk = True
                ' LastCalkOk is set to True just before each call, so the flag reflects only that
                ' call. Without the reset, an earlier failure would colour this result red as
                ' well.
                FR = Calculator.CalcRecoilForce(Predmax, Vessel)
                lblFR.Text = Math.Round(FR, 2).ToString
                If ErrMan.LastCalkOk Then
                    lblFR.ForeColor = Color.Black
                    Report.WriteValue("ReportText", My.Resources.sReportFRValid & "<br>%ReportText%")
                Else
                    lblFR.ForeColor = Color.Red
                    If Not cbNoErrMessageBox.Checked Then MsgBox(ErrMan.LastError.Description, MsgBoxStyle.Critical, ErrMan.LastError.Method)
                    Report.WriteValue("ReportText", ErrMan.Description & "<br>%ReportText%")
                    Report.WriteValue("ReportText", (My.Resources.sReportFRNotValid & "<br>%ReportText%"))

                End If
                Report.WriteValue("ReportText", "</RecoilForce>%ReportText%")

                ' A negative result is treated as "no value": the label shows "-" and the whole
                ' tagged block is removed. Example: FR = -1 removes everything between RecoilForce
                ' and /RecoilForce, including any error text written for it.
                If FR < 0 Then
                    lblFR.Text = "-"
                    Report.DeleteRegion("RecoilForce")
                End If


                ' Flame length, flame width, Pext max, its distance, recoil duration and recoil
                ' impulse all follow the recoil-force pattern: tag, reset, calculate, colour the
                ' label, write validity, close the tag, then drop the block if the value is
                ' negative.
                Report.WriteValue("ReportText", "<FlameLength>" & My.Resources.sReportCalcLf & "<br>%ReportText%")
                ' flame length
                ErrMan.LastCalkOk = True
                Lf = Calculator.CalcFlameLength(Predmax, Vessel)
                lblFL.Text = Math.Round(Lf, 2).ToString
                If ErrMan.LastCalkOk Then
                    lblFL.ForeColor = Color.Black
                    Report.WriteValue("ReportText", My.Resources.sReportFLValid & "<br>%ReportText%")
                Else
                    lblFL.ForeColor = Color.Red
                    If Not cbNoErrMessageBox.Checked Then MsgBox(ErrMan.LastError.Description, MsgBoxStyle.Critical, ErrMan.LastError.Method)
                    Report.WriteValue("ReportText", ErrMan.Description & "<br>%ReportText%")
                    Report.WriteValue("ReportText", (My.Resources.sReportFLNotValid & "<br>%ReportText%"))
                End If
                Report.WriteValue("ReportText", "</FlameLength>%ReportText%")
                If Lf < 0 Then
                    lblFL.Text = "-"
                    Report.DeleteRegion("FlameLength")
                End If


                Report.WriteValue("ReportText", "<FlameWidth>" & My.Resources.sReportCalcFw & "<br>%ReportText%")
                ' flame width
                ErrMan.LastCalkOk = True
                Wf = Calculator.CalcFlameWidth(Predmax, Vessel)
                lblFw.Text = Math.Round(Wf, 2).ToString
                If ErrMan.LastCalkOk Then
                    lblFw.ForeColor = Color.Black
                    Report.WriteValue("ReportText", My.Resources.sReportFwValid & "<br>%ReportText%")
                Else
                    lblFw.ForeColor = Color.Red
                    If Not cbNoErrMessageBox.Checked Then MsgBox(ErrMan.LastError.Description, MsgBoxStyle.Critical, ErrMan.LastError.Method)
                    Report.WriteValue("ReportText", ErrMan.Description & "<br>%ReportText%")
                    Report.WriteValue("ReportText", (My.Resources.sReportFwNotValid & "<br>%ReportText%"))
                End If
                Report.WriteValue("ReportText", "</FlameWidth>%ReportText%")
                If Wf < 0 Then
                    lblFw.Text = "-"
                    Report.DeleteRegion("FlameWidth")
                End If


                ' The maximum external pressure uses the same tag names as the DeleteRegion call
                ' below, so the names must stay equal in both places.
                Report.WriteValue("ReportText", "<PextMax>" & My.Resources.sReportCalcPextMax & "<br>%ReportText%")
                ' calculate Pextmax
                ErrMan.LastCalkOk = True
                Pextmax = Calculator.CalcPextMax(Predmax, Vessel)
                lblPextMax.Text = Math.Round(Pextmax, 2).ToString
                If ErrMan.LastCalkOk Then
                    lblPextMax.ForeColor = Color.Black
                    Report.WriteValue("ReportText", My.Resources.sReportPextMaxValid & "<br>%ReportText%")
                Else
                    lblPextMax.ForeColor = Color.Red
                    If Not cbNoErrMessageBox.Checked Then MsgBox(ErrMan.LastError.Description, MsgBoxStyle.Critical, ErrMan.LastError.Method)
                    Report.WriteValue("ReportText", ErrMan.Description & "<br>%ReportText%")
                    Report.WriteValue("ReportText", (My.Resources.sReportPextMaxNotValid & "<br>%ReportText%"))
                End If
                Report.WriteValue("ReportText", "</PextMax>%ReportText%")

                If Pextmax < 0 Then
                    lblPextMax.Text = "-"
                    Report.DeleteRegion("PextMax")
                End If

                Report.WriteValue("ReportText", "<PextMaxDist>" & My.Resources.sReportCalcRs & "<br>%ReportText%")
                ' calculate Rs
                ErrMan.LastCalkOk = True
                Rs = Calculator.CalcPextMaxDistance(Predmax, Vessel)
                lblRs.Text = Math.Round(Rs, 2).ToString
                If ErrMan.LastCalkOk Then
                    lblRs.ForeColor = Color.Black
                    Report.WriteValue("ReportText", My.Resources.sReportRsValid & "<br>%ReportText%")
                Else
                    lblRs.ForeColor = Color.Red
                    If Not cbNoErrMessageBox.Checked Then MsgBox(ErrMan.LastError.Description, MsgBoxStyle.Critical, ErrMan.LastError.Method)
                    Report.WriteValue("ReportText", ErrMan.Description & "<br>%ReportText%")
                    Report.WriteValue("ReportText", (My.Resources.sReportRsNotValid & "<br>%ReportText%"))
                End If
                Report.WriteValue("ReportText", "</PextMaxDist>%ReportText%")
                If Rs < 0 Then
                    lblRs.Text = "-"
                    Report.DeleteRegion("PextMaxDist")
                End If


                ' Recoil duration uses RecoilDuration as both its tag name and its region name.
                Report.WriteValue("ReportText", "<RecoilDuration>" & My.Resources.sReportCalcTd & "<br>%ReportText%")
                ErrMan.LastCalkOk = True
                Td = Calculator.CalcRecoilDuration(Predmax, Vessel)
                lblTd.Text = Math.Round(Td, 2).ToString
                If ErrMan.LastCalkOk Then
                    lblTd.ForeColor = Color.Black
                    Report.WriteValue("ReportText", My.Resources.sReportTdValid & "<br>%ReportText%")
                Else
                    lblTd.ForeColor = Color.Red
                    If Not cbNoErrMessageBox.Checked Then MsgBox(ErrMan.LastError.Description, MsgBoxStyle.Critical, ErrMan.LastError.Method)
                    Report.WriteValue("ReportText", ErrMan.Description & "<br>%ReportText%")
                    Report.WriteValue("ReportText", (My.Resources.sReportTdNotValid & "<br>%ReportText%"))
                End If
                Report.WriteValue("ReportText", "</RecoilDuration>%ReportText%")
                If Td < 0 Then
                    lblTd.Text = "-"
                    Report.DeleteRegion("RecoilDuration")
                End If


                ' RecoilImpulse is declared here because it is used only inside this branch.
                Report.WriteValue("ReportText", "<RecoilImpulse>" & My.Resources.sReportCalcImp & "<br>%ReportText%")
                ErrMan.LastCalkOk = True
                Dim RecoilImpulse As Double
                RecoilImpulse = Calculator.CalcRecoilImpulse(Predmax, Vessel)
                lblImpulse.Text = Math.Round(RecoilImpulse, 2).ToString
                If ErrMan.LastCalkOk Then
                    lblImpulse.ForeColor = Color.Black
                    Report.WriteValue("ReportText", My.Resources.sReportIValid & "<br>%ReportText%")
                Else
                    lblImpulse.ForeColor = Color.Red
                    If Not cbNoErrMessageBox.Checked Then MsgBox(ErrMan.LastError.Description, MsgBoxStyle.Critical, ErrMan.LastError.Method)
                    Report.WriteValue("ReportText", ErrMan.Description & "<br>%ReportText%")
                    Report.WriteValue("ReportText", (My.Resources.sReportINotValid & "<br>%ReportText%"))
                End If
                Report.WriteValue("ReportText", "</RecoilImpulse>%ReportText%")
                If RecoilImpulse < 0 Then
                    lblImpulse.Text = "-"
                    Report.DeleteRegion("RecoilImpulse")
                End If


                ' R and Pext start with one element and are handed to the Pext calculations.
                ' Afterwards they are read in pairs by index, R(i) with Pext(i).
                Dim R(0) As Double      ' array with r-values
                Dim Pext(0) As Double   ' array with Pext(r)
                Dim i As Integer        ' loop counter
                ' Errors from the curve calculations are kept out of the error list, and their
                ' values are kept out of the report.
                ErrMan.EnableList = False
                Report.Enabled = False
                PextRPlot.Clear()

                ' A return value of 1 means the calculator produced a Pext(r) curve. Any other
                ' value disables the Pext(r) choice.
                If (Calculator.CalcPextR(Predmax, Vessel, R, Pext) = 1) Then ' plot Pext as function of r
                    rbPextRPlot.Enabled = True
                    ' The report is switched on only long enough to write the validity line for
                    ' the plot, then switched off again before the points are added.
                    Report.Enabled = True
                    Dim PlotColor_PextR As Color
                    If ErrMan.LastCalkOk Then
                        PlotColor_PextR = System.Drawing.Color.Black
                        Report.WriteValue("PextRPlotValid", My.Resources.sPextRPlotValid)
                    Else
                        PlotColor_PextR = System.Drawing.Color.Red
                        Report.WriteValue("PextRPlotValid", My.Resources.sPextRPlotNotValid & "<br>" & ErrMan.LastError.Description)
                    End If
                    Report.Enabled = False

                    PextRPlot.DrawColor = System.Drawing.Color.Black
                    PextRPlot.NewCurve(My.Resources.sPrPlotName)
                    PextRPlot.XLabel = "r"
                    PextRPlot.XUnit = "m"
                    PextRPlot.XExponent = 1
                    PextRPlot.YExponent = 1
                    PextRPlot.YLabel = "Pext(r)"
                    PextRPlot.YUnit = "bar"
                    PextRPlot.ShowGrid = True
                    PextRPlot.AxesOutside = True
                    PextRPlot.ConnectPoints = True
                    ' The whole curve gets one colour: black if the calculation was valid, red
                    ' otherwise.
                    For i = 0 To R.Length - 2
                        PextRPlot.AddPoint(New PlotPoint() With {.X = R(i), .Y = Pext(i), .DrawSize = 0, _
                                                                   .Color = PlotColor_PextR})
                    Next i
                Else
                    ' If the Pext(r) view was selected, the selection falls back to the Ae plot so
                    ' no empty plot stays selected.
                    rbPextRPlot.Enabled = False
                    If rbPextRPlot.Checked Then rbAePlot.Checked = True
                    PextRPlot.Clear()
                End If

                ' if calulation result has no error then plot the curves Pextr as function of
                'r with angle w as parameter
                PextRwPlot.Clear()
                ' This first call at angle 0 only decides whether the family of Pext(r,w) curves
                ' is drawn at all. The loop below recalculates angle 0 for its first curve.
                If (Calculator.CalcPextRW(Predmax, Vessel, 0, R, Pext) = 1) Then

                    rbPextRPlot.Enabled = True
                    Report.Enabled = True
                    If ErrMan.LastCalkOk Then
                        Report.WriteValue("PextRWPlotValid", My.Resources.sPextRPlotValid)
                    Else
                        Report.WriteValue("PextRWPlotValid", My.Resources.sPextRPlotNotValid & "<br>" & ErrMan.LastError.Description)
                    End If
                    Report.Enabled = False

                    PextRPlot.DrawColor = System.Drawing.Color.Black
                    PextRwPlot.XLabel = "r"
                    PextRwPlot.XUnit = "m"
                    PextRwPlot.XExponent = 1
                    PextRwPlot.YExponent = 1
                    PextRwPlot.YLabel = "Pext(r,w)"
                    PextRwPlot.YUnit = "bar"
                    PextRwPlot.ShowGrid = True
                    PextRwPlot.AxesOutside = True
                    PextRwPlot.ConnectPoints = True
                    ' The arrays are shrunk back to one element before the angle loop reuses them.
                    ReDim R(0)
                    ReDim Pext(0)
                    Dim j As Integer = 0
                    Dim Color_R As Integer
                    Dim Color_G As Integer
                    Dim Color_B As Integer
                    Dim PextR_Color As Color
                    Dim wgrad As Double = 0

                    ' One curve is drawn per angle, from 0° to 90° in steps of 10°. The loop stops
                    ' once wgrad reaches 100, which gives ten curves.
                    Do
                        ' QBColor returns a value laid out as 0x00BBGGRR, so the lowest byte, kept
                        ' in Color_B, is the red part, and it goes into the red (first) argument
                        ' of FromArgb. Example: QBColor(4) is &H80, which gives FromArgb(128, 0,
                        ' 0).
                        Dim QB As Integer = QBColor(j)
                        Color_B = QB Mod 256
                        QB \= 256
                        Color_G = QB Mod 256
                        Color_R = (QB \ 256) Mod 256
                        PextR_Color = Color.FromArgb(Color_B, Color_G, Color_R)
                        j += 1
                        ' Taking j Mod 15 keeps the index inside QBColor's range of 0 to 15. With
                        ' ten angles, j only runs from 0 to 9.
                        j = j Mod 15
                        PextRwPlot.DrawColor = PextR_Color
                        PextRwPlot.NewCurve("w:" & wgrad.ToString & "°")

                        ' Points are added only for angles the calculator accepts.
                        If (Calculator.CalcPextRW(Predmax, Vessel, wgrad, R, Pext) = 1) Then
                            rbPextRwPlot.Enabled = True
                            For k As Integer = 0 To R.Length - 1
                                PextRwPlot.AddPoint(New PlotPoint() With {.X = R(k), .Y = Pext(k), .DrawSize = 0, _
                                                                            .Color = PextR_Color})
                            Next
                        Else
                            ' One failing angle clears every curve drawn so far. Later angles
                            ' still add their own curves to the emptied plot.
                            rbPextRwPlot.Enabled = False
                            If rbPextRwPlot.Checked Then rbAePlot.Checked = True
                            PextRwPlot.Clear()
                        End If
                        wgrad += 10
                    Loop Until wgrad > 90
                End If
            Else
                ' In this branch no further results were calculated. The report explains why: a
                ' vent duct or a room.
                If Vessel.Reliefs(0).VentDuct.Length > 0 Then
                    Report.WriteValue("ReportText", My.Resources.sMoreCalcNoVentDuct & "<br>%ReportText%")
                End If
                If rbRoom.Checked Then
                    Report.WriteValue("ReportText", My.Resources.sMoreCalcNoRoom & "<br>%ReportText%")
                End If

                PextRPlot.Clear()
                PextRwPlot.Clear()
                ' The selection leaves a cleared Pext view and returns to the Ae plot.
                If rbPextRPlot.Checked Or rbPextRwPlot.Checked Then rbAePlot.Checked = True
                lblFR.Text = "-"
                lblFL.Text = "-"
                lblPextMax.Text = "-"
                lblRs.Text = "-"
                lblFw.Text = "-"
                lblTd.Text = "-"
                lblImpulse.Text = "-"

            End If

            ' In one-plot mode, earlier Ae and duct curves are removed, the curve is black and it
            ' is named after the method. Otherwise new curves are added to the existing ones.
            If chkOnePlotOnly.Checked Then
                AePlot.Clear()
                PPPlot.Clear()
                Plot = False
                PlotColor = Color.Black
                ListName = ErrMan.Method
            Else
                ' The method name is offered as the default curve name. If the colour dialog is
                ' cancelled, the curve stays black.
                ListName = InputBox(My.Resources.sEnterCurveName, My.Resources.sEnterCurveNameTitle, ErrMan.Method)
                If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then PlotColor = ColorDialog1.Color

            End If


            Plot = True
            ' The report and the error list are off for the duct-pressure sweep.
            ErrMan.EnableList = False

            Report.Enabled = False

            ' The duct-pressure plot exists only when the first relief has a vent duct.
            If Vessel.Reliefs(0).VentDuct.Length > 0 Then

                rbPPPlot.Enabled = True
                PPPlot.DrawColor = PlotColor
                PPPlot.NewCurve(ListName)
                ' Predmax is now a sweep variable: 0.1 to 2 bar in steps of 0.001, which is about
                ' 1900 points on one curve.
                For Predmax = 0.1 To 2 Step 0.001
                    Dim VentDuctPbar As Double = Calculator.CalcVentDuctPbar(Predmax, Vessel)
                    Dim Color As Color = PlotColor
                    PPPlot.AddPoint(New PlotPoint() With {.X = Predmax, _
                                                      .Y = VentDuctPbar, .Color = Color, _
                                                      .DrawSize = 0})
                Next
                PPPlot.FitCurve2Pic()

            Else
                ' Without a vent duct, the duct plot is hidden and emptied, and its view can no
                ' longer be selected.
                rbPPPlot.Enabled = False
                PPPlot.Visible = False
                PPPlot.Clear()
                If rbPPPlot.Checked Then rbAePlot.Checked = True
            End If

            Report.Enabled = False
            ' The error list is enabled again, so errors from the Ae sweep below do appear in the
            ' error tab.
            ErrMan.EnableList = True

            AePlot.DrawColor = PlotColor
            AePlot.NewCurve(ListName)
            ' With a vent duct, the x-axis label marks the pressure as P'redmax.
            If Vessel.Reliefs(0).VentDuct.Length = 0 Then
                AePlot.XLabel = "Predmax"
            Else
                AePlot.XLabel = "P'redmax"
            End If
            AePlot.XUnit = "bar"
            AePlot.YExponent = 2
            AePlot.YLabel = "Ae"
            AePlot.YUnit = "m²"
            AePlot.ShowGrid = True
            AePlot.AxesOutside = True
            AePlot.ConnectPoints = True


            ' The sweep range comes from the room or vessel inputs. Vessel inputs are given
            ' relative to P0, so P0 is added to them.
            If rbRoom.Checked Then
                P_Start = ptbPStartRoom.Value
                P_End = ptbPEndRoom.Value

            ElseIf rbVessel.Checked Then
                P_Start = ptbPStartVessel.Value + Vessel.P0
                P_End = ptbPEndVessel.Value + Vessel.P0

            End If
            ' The start is raised to pstat when pstat lies strictly inside the range. Example: a
            ' range of 0.05 to 1.0 with pstat = 0.1 is plotted from 0.1 to 1.0.
            If P_Start < Vessel.Reliefs(0).Pstat And Vessel.Reliefs(0).Pstat < P_End Then P_Start = Vessel.Reliefs(0).Pstat  ' plot Ae from pstat to pmax

            Dim dP As Double
            ' Example: P_Start = 0.1, P_End = 2.1 and 100 plot points give dP = 0.02. If P_End is
            ' below P_Start, dP is negative and the loop counts down.
            dP = (P_End - P_Start) / ptbPlotPointCount.Value
            If dP = 0 Then dP = 1 ' an empty range gives its one point; a step of 0 never ends the loop
            For Predmax = P_Start To P_End Step dP
                Dim VentArea As Double
                VentArea = Calculator.CalcVentArea(Predmax, Vessel)
                Dim Color As Color
                ' Each point carries its own colour, so invalid parts of the curve show in red
                ' inside a curve of another colour.
                If ErrMan.LastCalkOk Then
                    Color = PlotColor
                Else
                    Color = Color.Red
                End If
                AePlot.AddPoint(New PlotPoint() With {.DrawSize = 0, _
                                                      .Color = Color, _
                                                      .X = Predmax, _
                                                      .Y = VentArea})
            Next
            ' The view is fitted to the curves only after all points are added.
            AePlot.FitCurve2Pic()
        Catch ex As Exception
            ' Any exception inside the Try ends here: no error list, no report and no result tab
            ' for this run.
            MsgBox(ex.Message)
            Return
        End Try

        ' The list view is rebuilt from scratch on every run.
        lvErrorMessages.Items.Clear()
        lvErrorMessages.View = Windows.Forms.View.Details
        lvErrorMessages.LabelEdit = False
        lvErrorMessages.AllowColumnReorder = True
        lvErrorMessages.CheckBoxes = False
        lvErrorMessages.FullRowSelect = True
        lvErrorMessages.GridLines = True
        ' There is one row per recorded error, showing the pressure where it happened and its
        ' description. Errors from the Ae sweep usually make up most of the rows.
        For Each Item As dortaRa.melnedorError In ErrMan.Errors
            Dim Str As String
            Str = Item.Predmax.ToString
            Dim LvItem As New ListViewItem(Str)
            LvItem.SubItems.Add(Item.Description)
            lvErrorMessages.Items.Add(LvItem)
        Next

        ' The report was switched off by the sweeps, so it must be switched on again before the
        ' template values are written.
        Report.Enabled = True
        ' The report goes to the temp folder. Picture files are written next to it, under names
        ' made by replacing VentReportTMP.html in this path.
        Report.FileName = My.Computer.FileSystem.SpecialDirectories.Temp & "\VentReportTMP.html"
        Report.WriteValue("AppName", "Vent")
        Report.WriteValue("AppVersion", My.Application.Info.Version.ToString)
        ' Dropping CR and turning LF into <br> gives one line break per line. Example: "Street" CR
        ' LF "Town" becomes "Street<br>Town".
        Report.WriteValue("Address", txtUserAddress.Text.Replace(vbCr, "").Replace(vbLf, "<br>"))
        Report.WriteValue("Date", Now.ToString)
        Report.WriteValue("CalcMethod", ErrMan.Method)
        ' fill vessel data
        Report.WriteValue("EnclosureName", Vessel.Name)
        If Vessel.EnclosureType = enEnclosureType.Vessel Then
            Report.WriteValue("EnclosureType", My.Resources.sVessel)
        ElseIf Vessel.EnclosureType = enEnclosureType.Room Then
            Report.WriteValue("EnclosureType", My.Resources.sRoom)
        End If
        Report.WriteValue("Volume", Vessel.Volume, 2)
        Report.WriteValue("HzuD", Vessel.HzuD, 2)
        ' The volume picture and its data are reported only for a single segment that is not a
        ' plain cube or cylinder, and only when the check box asks for it. In every other case the
        ' VolDesPic region is deleted.
        If VolumeDesigner1.GetVolumeSegments.Count = 1 Then
            If VolumeDesigner1.GetVolumeSegments(0).SegmentType <> enVolSegType.Cube And _
                VolumeDesigner1.GetVolumeSegments(0).SegmentType <> enVolSegType.Zylinder Then

                If chkShowVolDesInProtocol.Checked Then
                    ' The picture is either saved as a file the report links to, or embedded by
                    ' replacing the file name in the report text with a base64 data URI.
                    If Not chkImageAsBase64.Checked Then
                        VolumeDesigner1.SaveGFX2File(Report.FileName.Replace("VentReportTMP.html", "VolDes.jpg"))
                    Else
                        Report.Text = Report.Text.Replace("VolDes.jpg", "data:image/bmp;base64," _
                                                          & VolumeDesigner1.ImageToBase64)
                    End If
                    Dim PicWidth, PicHeight As Integer
                    ' The picture size is scaled by the percentage in nudVolDesSize. Example: a
                    ' 400 × 300 image at 50 becomes 200 × 150.
                    PicWidth = CInt(VolumeDesigner1.GetImageSize.Width * nudVolDesSize.Value / 100)
                    PicHeight = CInt(VolumeDesigner1.GetImageSize.Height * nudVolDesSize.Value / 100)
                    Report.WriteValue("VolDesPicHeight", PicHeight.ToString)
                    Report.WriteValue("VolDesPicWidth", PicWidth.ToString)
                    Report.WriteValue("VolType", VolumeDesigner1.GetVolumeSegments(0).VolTypeName)
                    Report.WriteValue("Veff", VolumeDesigner1.Veff, 2)
                    Report.WriteValue("Aeff", VolumeDesigner1.Aeff, 2)
                    Report.WriteValue("Deff", VolumeDesigner1.Deff, 2)
                    Report.WriteValue("Leff", VolumeDesigner1.Leff, 2)
                    ' Conveyors have no flame-path direction, so that block is removed.
                    If VolumeDesigner1.GetVolumeSegments(0).SegmentType = enVolSegType.Conveyor Then
                        Report.DeleteRegion("FlamePath")
                    Else
                        Select Case VolumeDesigner1.GetVolumeSegments(0).FlamePathDirection
                            Case enFlamePathDirection.vertical
                                Report.WriteValue("FlamePathDir", My.Resources.sReportFlamePathVertical)
                            Case enFlamePathDirection.Horizontal
                                Report.WriteValue("FlamePathDir", My.Resources.sReportFlamePathHorizontal)
                            Case enFlamePathDirection.bottomup
                                Report.WriteValue("FlamePathDir", My.Resources.sReportFlamePathBottomUp)
                            Case enFlamePathDirection.topdown
                                Report.WriteValue("FlamePathDir", My.Resources.sReportFlamePathTopDown)
                            Case enFlamePathDirection.rightleft
                                Report.WriteValue("FlamePathDir", My.Resources.sReportFlamePathRightLeft)
                            Case enFlamePathDirection.frontback
                                Report.WriteValue("FlamePathDir", My.Resources.sReportFlamePathFrontBack)
                        End Select

                    End If
                    ' Filter volumes exist only for the two filter segment types. For every other
                    ' listed type the FilterData region is removed.
                    Select Case VolumeDesigner1.GetVolumeSegments(0).SegmentType

                        Case enVolSegType.FilterCube, enVolSegType.FilterZylinder
                            Report.WriteValue("CrudeAirVol", VolumeDesigner1.FilterCrudeGasVol, 2)
                            Report.WriteValue("CleanAirVol", VolumeDesigner1.FilterCleanAirVol, 2)
                            Report.WriteValue("FilterVol", VolumeDesigner1.FilterVolume, 2)
                            Report.WriteValue("EnvVol", VolumeDesigner1.EnvelopVolume, 2)

                        Case enVolSegType.Conveyor
                            Report.DeleteRegion("FilterData")
                        Case enVolSegType.Cyclone, enVolSegType.VesselCubeTopVenting, enVolSegType.VesselCubeSideVenting, enVolSegType.VesselZylinderTopVenting, enVolSegType.VesseZylinderSideVenting, enVolSegType.Room
                            Report.DeleteRegion("FilterData")
                        Case enVolSegType.TubeBundelFilter
                            Report.DeleteRegion("FilterData")
                    End Select
                    If VolumeDesigner1.GetVolumeSegments(0).FilterDecreaseAllVolume Then
                        Report.WriteValue("FilterDecVol", My.Resources.sReportFilterDecreaseAllVolume)
                    Else
                        Report.WriteValue("FilterDecVol", "")
                    End If
                Else
                    Report.DeleteRegion("VolDesPic")
                End If

            Else
                Report.DeleteRegion("VolDesPic")
            End If

        Else
            Report.DeleteRegion("VolDesPic")
        End If

        ' Optional values are left out of the report when they hold their default: zero for Aobs,
        ' P0, the lengths and Ai, and 1 for the fill fraction.
        If Vessel.Aobs <> 0 Then
            Report.WriteValue("Aobs", Vessel.Aobs, 2)
        Else
            Report.DeleteRegion("Aobs")
        End If

        If Vessel.FillFraction <> 1 Then
            Report.WriteValue("FillFraction", Vessel.FillFraction, 2)
        Else
            Report.DeleteRegion("FillFraction")
        End If

        If Vessel.P0 <> 0 Then
            Report.WriteValue("P0", Vessel.P0, 2)
        Else
            Report.DeleteRegion("P0")
        End If

        If Vessel.L1 <> 0 Then
            Report.WriteValue("L1", Vessel.L1, 2)
        Else
            Report.DeleteRegion("L1Region")
        End If
        If Vessel.L2 <> 0 Then
            Report.WriteValue("L2", Vessel.L2, 2)
        Else
            Report.DeleteRegion("L2Region")
        End If
        If Vessel.L3 <> 0 Then
            Report.WriteValue("L3", Vessel.L3, 2)
        Else
            Report.DeleteRegion("L3Region")
        End If
        If Vessel.Ai <> 0 Then
            Report.WriteValue("Ai", Vessel.Ai, 2)
        Else
            Report.DeleteRegion("AiRegion")
        End If
        ' Values of the first relief are reported, and ReliefCount tells how many reliefs there
        ' are.
        Report.WriteValue("pstat", Vessel.Reliefs(0).Pstat, 2)
        Report.WriteValue("Ef", Vessel.Reliefs(0).Ef * 100, 2)
        Report.WriteValue("PipeDiameter", Vessel.PipeDiameter, 2)
        Report.WriteValue("Airspeed", Vessel.AirSpeed, 2)
        Report.WriteValue("ProductDischarge", Vessel.ProductDischarge, 2)
        Report.WriteValue("ReliefCount", Vessel.Reliefs.Count, 2)

        Report.WriteValue("DustName", Vessel.Dust.Name)
        Report.WriteValue("KSt", Vessel.Dust.KSt, 2)
        Report.WriteValue("Pmax", Vessel.Dust.Pmax, 2)
        Report.WriteValue("Cw", Vessel.Dust.DustConc, 2)
        Report.WriteValue("UEG", Vessel.Dust.MinFlamConc, 2)
        Report.WriteValue("Su", Vessel.Dust.BurnVelocity, 2)
        Report.WriteValue("C", Vessel.Dust.C, 2)
        ' The template holds both a dust block and a gas block, and the one that does not apply is
        ' deleted.
        If chkGas.Checked Then
            Report.DeleteRegion("Dust")
        Else
            Report.DeleteRegion("Gas")
        End If

        ' Vent-duct data is reported only when the first relief has a duct.
        If Vessel.Reliefs(0).VentDuct.Length > 0 Then
            Report.WriteValue("VentDuctLenght", Vessel.Reliefs(0).VentDuct.Length, 2)
            Report.WriteValue("VentDuctDiameter", Vessel.Reliefs(0).VentDuct.Diameter, 2)
        Else
            Report.DeleteRegion("VentDuctRegion")
        End If

        ' Inhomogeneous filling details are reported as the text typed in the controls, rather
        ' than as rounded numbers.
        If rbHomogen.Checked Then
            Report.DeleteRegion("InhomRegion")
        Else
            If rbAxialRelease.Checked Then Report.WriteValue("InhomType", rbAxialRelease.Text)
            If rbFreeFalling.Checked Then Report.WriteValue("InhomType", rbFreeFalling.Text)
            If rbTangentialRelease.Checked Then Report.WriteValue("InhomType", rbTangentialRelease.Text)

            Report.WriteValue("ProductDischarge", ptbProductDischarge.TextValue)
            Report.WriteValue("FillPipeDiameter", ptbFillPipeDiam.TextValue)
            Report.WriteValue("AirSpeed", ptbFillPipeSpeed.TextValue)
            Report.WriteValue("AirFlow", lblAirFlow.Text)
        End If


        ' The result tab is shown before the plots are drawn for the report: under Mono a plot
        ' drawn while its tab is off the form never shows on it.
        tabResult.Text = My.Resources.sCalculatedWith & ErrMan.Method
        tabSteps.TabPages.Add(tabResult)
        tabSteps.SelectedTab = tabResult
        ' A plot picture goes into the report only when its check box is on and the plot holds at
        ' least one curve. Otherwise its region is removed.
        If chkShowAePlotInReport.Checked And AePlot.CurveCount > 0 Then
            If Not chkImageAsBase64.Checked Then
                AePlot.SaveGFX2File(Report.FileName.Replace("VentReportTMP.html", "AePlot.jpg"))
            Else
                Report.Text = Report.Text.Replace("AePlot.jpg", "data:image/bmp;base64," _
                                                          & AePlot.ImageToBase64)
            End If
        Else
            Report.DeleteRegion("AePlot")
        End If

        ' The duct-plot view is enabled exactly when its picture is kept in the report.
        If chkShowPPPlotInReport.Checked And PPPlot.CurveCount > 0 Then
            If Not chkImageAsBase64.Checked Then
                PPPlot.SaveGFX2File(Report.FileName.Replace("VentReportTMP.html", "PpPlot.jpg"))
            Else
                Report.Text = Report.Text.Replace("PpPlot.jpg", "data:image/bmp;base64," _
                                                    & PPPlot.ImageToBase64)
            End If
            rbPPPlot.Enabled = True
        Else
            rbPPPlot.Enabled = False
            Report.DeleteRegion("PPPlot")
        End If

        ' The enabled state of the Pext(r) view is set from the check box and the curve count,
        ' replacing the state set during the calculation.
        If chkShowPextPlotInReport.Checked And PextRPlot.CurveCount > 0 Then
            If Not chkImageAsBase64.Checked Then
                PextRPlot.SaveGFX2File(Report.FileName.Replace("VentReportTMP.html", "PexPlot.jpg"))
            Else
                Report.Text = Report.Text.Replace("PexPlot.jpg", "data:image/bmp;base64," _
                                                  & PextRPlot.ImageToBase64)
            End If
            rbPextRPlot.Enabled = True
        Else
            rbPextRPlot.Enabled = False
            Report.DeleteRegion("PexPlot")
        End If

        ' The Pext(r,w) pictures follow the same rule, using the PexwPlot file name and region.
        If chkShowPextWPlotInReport.Checked And PextRwPlot.CurveCount > 0 Then
            If Not chkImageAsBase64.Checked Then
                PextRwPlot.SaveGFX2File(Report.FileName.Replace("VentReportTMP.html", "PexwPlot.jpg"))
            Else
                Report.Text = Report.Text.Replace("PexwPlot.jpg", "data:image/bmp;base64," _
                                                    & PextRwPlot.ImageToBase64)
            End If
            rbPextRwPlot.Enabled = True
        Else
            rbPextRwPlot.Enabled = False
            Report.DeleteRegion("PexwPlot")
        End If

        ' Writing an empty value removes the last %ReportText% marker, so no marker is left in the
        ' saved file.
        Report.WriteValue("ReportText", "")
        ' The file is saved before the browser navigates to it, so the browser shows this run's
        ' report.
        Report.SaveFile()
        ReportBrowser.Navigate(Report.FileName)

        ' The error tab is added only when errors were recorded. It comes after the result tab and
        ' before the report tab.
        If ErrMan.Errors.Count > 0 Then
            tabSteps.TabPages.Add(tabErrList)
        End If

        tabSteps.TabPages.Add(tabReport)
    End Sub

End Class
