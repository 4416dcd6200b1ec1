' Simulates and plots the flight of a relief panel after it leaves the enclosure, builds the HTML
' report for the report tab, and handles the volume designer tab and report saving. CalcTrajectory
' steps the panel's motion with a fixed time step, fills plotTrajectory and writes the flight and
' safety distances into their inputs, which the report later reads. Selecting a page in tabSteps
' drives most of the rest: it moves the shared error label, sets help topics, refreshes relief
' values and, on the report page, fills the template and writes a temporary HTML file plus plot
' images. btnSaveReport_Click relies on the report text and temporary images left by the last
' visit to the report page.
Imports System.Runtime.InteropServices
Imports System.ComponentModel

Partial Public Class frmSellafen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' sw is the start angle in degrees, sv the start speed, and so a rotation rate in radians per
    ''' second that is added to the panel angle as simulated time passes. Motion is integrated with
    ''' a Runge-Kutta-Nyström scheme under gravity and quadratic air drag relative to a horizontal
    ''' wind, and stops when the height drops to zero or below.
    ''' </summary>
    Private Sub CalcTrajectory(ByVal sw As Double, ByVal sv As Double, ByVal so As Double)
        ''Trajektorie PlugKlapje
        ''V RoÄnih podatkih vnesemo ob katerem kotu se vrata odprejo (0st=vertikalno) in s katero hitrostjo zapustijo ECM
        '' Nato vidimo kam odletijo..
        ''Zelo poenostavljeno tudi vpliv vetra

        Dim eg As Double = 0 'najvecja razdalja
        ' Smallest horizontal position reached.
        Dim hg As Double
        ' Largest height reached.
        Dim xg As Double = 0
        hg = 0
        Dim ht As Double = ptbFlyStartHeight.Value 'zacetna visina
        Dim ws As Double = ptbWindSpeed.Value 'smer vetra
        ' Reads the first relief, so Reliefs must hold at least one entry; its CW becomes the drag
        ' weight A2 for the Aej area.
        Dim de As Double = Document.Enclosure.Reliefs(0).CW 'koeficient trenja
        ' Wind only enters as the relative horizontal speed vx0 - ws, so with vx0 = 7 a parallel
        ' wind of 3 leaves 4 while an anti-parallel one gives 10.
        If rbWindAntiParalell.Checked = True Then ws = 0 - ws
        'Do the math...
        'vek = 0.5*ro.Air*ro.Hiske*A*Cw*Vab^2

        Dim Fe As dortaRa.melnedorRelief = Document.Enclosure.Reliefs(0) 'ploscine
        Dim mp As Double = Fe.Mass 'masa plug,klapje..
        Dim Ae1 As Double
        ' Lids start the drag projection at angle 0, doors at the start angle sw; the launch
        ' velocity direction below always uses sw.
        If Fe.ReliefType = dortaRa.enReliefType.rectLid Or
             Fe.ReliefType = dortaRa.enReliefType.roundLid Then
            Ae1 = 0
        Else : Ae1 = sw
        End If
        Dim x0 As Double = 0
        Dim xt As Double = 0
        Dim xht0 As Double = ht
        ' 0.01745 is roughly pi/180, converting degrees to radians; for sw = 45 and sv = 10 both
        ' components come out near 7.07.
        Dim vx0 As Double = sv * Math.Cos(sw * 0.01745)
        Dim vht0 As Double = sv * Math.Sin(sw * 0.01745)
        Dim i As Long = 0
        Dim A1 As Double = 1 'lamelna vrata..
        Dim A2 As Double = de
        Dim Ae As Double 'ploscina plug,klapje..
        ' A nonzero Diameter selects the round formula (Lip plus thickness/1000, times Diameter);
        ' otherwise thickness/1000 times SideA is used.
        If Fe.Diameter <> 0 Then
            Ae = (Fe.Lip + Fe.StandardThickness / 1000) * Fe.Diameter
        Else
            Ae = Fe.StandardThickness / 1000 * Fe.SideA
        End If

        Dim Aej As Double = Fe.Ae 'odprtina pri plug, klapje tudi koeficient pri lamelnih
        ' With a 1 ms step, the 32000-step limit below caps the simulated flight at about 32
        ' seconds.
        Dim dt As Double = 0.001 'step us
        Dim ro As Double = ptbAirDensity.Value
        ' Upper bound of the result arrays, so they start with 31 elements and grow in blocks of
        ' 100.
        Dim max As Long = 30
        Dim yrt0(max) As Double 'Volumen yrez
        Dim xrt0(max) As Double 'Volumen xrez
        Dim ax1, ay1, ax2, ay2, a5x, a5y, a6x, a6y, kx, ky, lx, ly As Double
        Dim dtg As Double = 9.81
        ' One pass per time step; DoEvents keeps the form responsive, which also lets other event
        ' handlers run while the loop is in progress.
        Do
            My.Application.DoEvents()
            x0 = i * dt
            ' Drag factor per unit mass at the current panel angle Ae1 + so*t: at angle 0
            ' horizontal drag uses A1*Ae and vertical uses A2*Aej, and at 90 degrees the two areas
            ' swap.
            ax1 = 0.5 * ro * (A1 * Ae * Math.Pow(Math.Cos(Ae1 * 0.01745 + so * x0), 2) + A2 * Aej * Math.Pow(Math.Sin(Ae1 * 0.01745 + so * x0), 2)) / mp
            ay1 = 0.5 * ro * (A1 * Ae * Math.Pow(Math.Sin(Ae1 * 0.01745 + so * x0), 2) + A2 * Aej * Math.Pow(Math.Cos(Ae1 * 0.01745 + so * x0), 2)) / mp
            ' First stage: acceleration times dt²/2 at the start-of-step velocity; drag is
            ' -factor*|v_rel|*v_rel per axis, and the vertical stage also subtracts gravity.
            kx = -ax1 * Math.Sqrt(Math.Pow(vx0 - ws, 2) + Math.Pow(vht0, 2)) * (vx0 - ws) * (Math.Pow(dt, 2) / 2)
            ky = (-ay1 * Math.Sqrt(Math.Pow(vx0 - ws, 2) + Math.Pow(vht0, 2)) * vht0 - dtg) * (Math.Pow(dt, 2) / 2)
            ' Dividing a stage by dt gives acceleration*dt/2, so the second and third stages use
            ' the velocity half a step ahead.
            a5x = -ax1 * Math.Sqrt(Math.Pow(vx0 - ws + kx / dt, 2) + Math.Pow(vht0 + ky / dt, 2)) * (vx0 - ws + kx / dt) * (Math.Pow(dt, 2) / 2)
            a5y = (-ay1 * Math.Sqrt(Math.Pow(vx0 - ws + kx / dt, 2) + Math.Pow(vht0 + ky / dt, 2)) * (vht0 + ky / dt) - dtg) * (Math.Pow(dt, 2) / 2)
            a6x = -ax1 * Math.Sqrt(Math.Pow(vx0 - ws + a5x / dt, 2) + Math.Pow(vht0 + a5y / dt, 2)) * (vx0 - ws + a5x / dt) * (Math.Pow(dt, 2) / 2)
            a6y = (-ay1 * Math.Sqrt(Math.Pow(vx0 - ws + a5x / dt, 2) + Math.Pow(vht0 + a5y / dt, 2)) * (vht0 + a5y / dt) - dtg) * (Math.Pow(dt, 2) / 2)
            ' Fourth stage uses 2*a6/dt, the velocity a full step ahead.
            ax2 = -ax1 * Math.Sqrt(Math.Pow(vx0 - ws + 2 * a6x / dt, 2) + Math.Pow(vht0 + 2 * a6y / dt, 2)) * (vx0 - ws + 2 * a6x / dt) * (Math.Pow(dt, 2) / 2)
            ay2 = (-ay1 * Math.Sqrt(Math.Pow(vx0 - ws + 2 * a6x / dt, 2) + Math.Pow(vht0 + 2 * a6y / dt, 2)) * (vht0 + 2 * a6y / dt) - dtg) * (Math.Pow(dt, 2) / 2)
            ' ax1 and ay1 are reused here as position corrections (k1+k2+k3)/3; the drag factor is
            ' recomputed at the top of the next pass.
            ax1 = 1 / 3 * (kx + a5x + a6x)
            ay1 = 1 / 3 * (ky + a5y + a6y)
            ' Weighted stage average (1,2,2,1)/6; multiplied by 2/dt it becomes the mean
            ' acceleration times dt used for the velocity update.
            lx = 1 / 6 * (kx + 2 * a5x + 2 * a6x + ax2)
            ly = 1 / 6 * (ky + 2 * a5y + 2 * a6y + ay2)
            ' The position update uses vx0 and vht0 from the start of the step, so it comes before
            ' their update.
            xt = xt + (vx0 * dt) + ax1
            xht0 = xht0 + (vht0 * dt) + ay1
            vx0 = vx0 + 2 * lx / dt
            vht0 = vht0 + 2 * ly / dt
            ' The point at or below ground is not stored, so i counts only stored points.
            If xht0 <= 0 Then Exit Do
            xrt0(i) = xt
            yrt0(i) = xht0 'v navpicno smer zato z ostalimi lahko delamo graf, drugace ne.. pri napacni smeri kota graf takoj sekne min
            ' Running extremes: eg is the farthest horizontal reach and alone feeds the distance
            ' outputs.
            If xht0 > xg Then xg = xht0
            If xt > eg Then eg = xt
            If xt < hg Then hg = xt
            i = i + 1
            ' Grows both arrays when the next index would pass the bound; ReDim Preserve keeps the
            ' stored points.
            If i >= max Then
                ' Bounds go 30, 130, ..., 31930, 32030, so the abort fires at i = 32030; the plot
                ' is cleared and the distance fields keep their old values.
                If i >= 32000 Then
                    plotTrajectory.Clear()
                    Exit Sub
                Else
                    max = max + 100
                    ReDim Preserve xrt0(max), yrt0(max)
                End If
            End If
        Loop

        'Graph
        plotTrajectory.Clear()
        ' Rebuilds the plot from scratch with one curve and metre axes, then adds every stored
        ' point in order.
        plotTrajectory.NewCurve(My.Resources.sFlyPlotTitle)
        plotTrajectory.XExponent = 1
        plotTrajectory.XLabel = My.Resources.sFlyPlotXLabel
        plotTrajectory.XUnit = "m"
        plotTrajectory.YExponent = 1
        plotTrajectory.YLabel = My.Resources.sFlyPlotYLabel
        plotTrajectory.YUnit = "m"
        plotTrajectory.AxesOutside = True
        plotTrajectory.ShowGrid = True
        ' i is reused as the loop counter, so its stored-point count is kept in n first.
        Dim n As Long = i
        For i = 0 To n - 1 Step 1
            plotTrajectory.AddPoint(New dortaRa.PlotPoint() With {.X = xrt0(i), .Y = yrt0(i), .DrawSize = 1, .Color = Drawing.Color.Black})
        Next
        ' eg starts at 0, so a flight that only moves toward negative x reports 0; the safety
        ' distance is twice the flight distance, for example 3.4 m gives 6.8 m.
        ptbFlyDistance.Value = Math.Round(eg, 2)
        ptbFlySaveDistance.Value = Math.Round(eg * 2, 2)

    End Sub

    ''' <summary>
    ''' Recomputes the trajectory whenever start height, wind speed or wind direction changes and
    ''' marks the document as modified.
    ''' </summary>
    Private Sub FlyParamsChanged() Handles ptbFlyStartHeight.ValueChanged,
                                            ptbWindSpeed.ValueChanged,
                                            rbWindAntiParalell.CheckedChanged
        ' Called directly with Nothing as event arguments, only to rerun the calculation.
        btnCalkFly_Click(Me, Nothing)
        bDocDirty = True
    End Sub

#Region "Steps"
    ''' <summary>
    ''' Runs every time another page of tabSteps is selected and prepares that page; the report page
    ''' is rebuilt in full each visit.
    ''' </summary>
    Private Sub tabChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabSteps.SelectedIndexChanged
        ' Moves focus to the first tab-stop control inside the newly selected page.
        Me.SelectNextControl(tabSteps.SelectedTab, True, True, True, True)

        If tabSteps.SelectedTab Is tabGraphs Then
            ResultGraphicsSelected(sender, Nothing)
        End If
        If tabSteps.SelectedTab Is tabOptions Then

        ElseIf tabSteps.SelectedTab Is tabBasicInput Then
            ' A single lblPredError label is shared by several pages and is moved onto whichever
            ' one is shown.
            lblPredError.Parent = tabBasicInput
        ElseIf tabSteps.SelectedTab Is tabPressure Then
            txtSetHelpPressure.Select()
            lblPredError.Parent = tabPressure
            lblPredError.TabIndex = 10
        ElseIf tabSteps.SelectedTab Is tabGraphs Then

        ElseIf tabSteps.SelectedTab Is tabProtokoll Then

        ElseIf tabSteps.SelectedTab Is tabRoundFlap Then
            lblPredError.Parent = tabRoundFlap
            ' Controls only lists direct children, so nested controls get help only through the
            ' two group boxes set explicitly below.
            For Each c As Control In tabRoundFlap.Controls
                Help.SetHelpKeyword(c, "html\rukla.html")
                Help.SetHelpNavigator(c, HelpNavigator.Topic)
                Help.SetShowHelp(c, True)
            Next

            ' grpDoorNec and grpRoundDoorOpt are set on every relief page, so their help topic
            ' always follows the page currently selected.
            For Each c As Control In grpDoorNec.Controls
                Help.SetHelpKeyword(c, "html\rukla.html")
                Help.SetHelpNavigator(c, HelpNavigator.Topic)
                Help.SetShowHelp(c, True)
            Next
            For Each c As Control In grpRoundDoorOpt.Controls
                Help.SetHelpKeyword(c, "html\rukla.html")
                Help.SetHelpNavigator(c, HelpNavigator.Topic)
                Help.SetShowHelp(c, True)
            Next
        ElseIf tabSteps.SelectedTab Is tabRectFlap Then
            lblPredError.Parent = tabRectFlap
            For Each c As Control In tabRectFlap.Controls
                Help.SetHelpKeyword(c, "html\rekla.html")
                Help.SetHelpNavigator(c, HelpNavigator.Topic)
                Help.SetShowHelp(c, True)
            Next
            For Each c As Control In grpDoorNec.Controls
                Help.SetHelpKeyword(c, "html\rekla.html")
                Help.SetHelpNavigator(c, HelpNavigator.Topic)
                Help.SetShowHelp(c, True)
            Next
            For Each c As Control In grpRoundDoorOpt.Controls
                Help.SetHelpKeyword(c, "html\rekla.html")
                Help.SetHelpNavigator(c, HelpNavigator.Topic)
                Help.SetShowHelp(c, True)
            Next
        ElseIf tabSteps.SelectedTab Is tabRoundLid Then
            lblPredError.Parent = tabRoundLid
            For Each c As Control In tabRoundLid.Controls
                Help.SetHelpKeyword(c, "html\rude.html")
                Help.SetHelpNavigator(c, HelpNavigator.Topic)
                Help.SetShowHelp(c, True)
            Next
            For Each c As Control In grpDoorNec.Controls
                Help.SetHelpKeyword(c, "html\rude.html")
                Help.SetHelpNavigator(c, HelpNavigator.Topic)
                Help.SetShowHelp(c, True)
            Next
            For Each c As Control In grpRoundDoorOpt.Controls
                Help.SetHelpKeyword(c, "html\rude.html")
                Help.SetHelpNavigator(c, HelpNavigator.Topic)
                Help.SetShowHelp(c, True)
            Next
        ElseIf tabSteps.SelectedTab Is tabRectLid Then
            lblPredError.Parent = tabRectLid
            For Each c As Control In tabRectLid.Controls
                Help.SetHelpKeyword(c, "html\rede.html")
                Help.SetHelpNavigator(c, HelpNavigator.Topic)
                Help.SetShowHelp(c, True)
            Next
            For Each c As Control In grpDoorNec.Controls
                Help.SetHelpKeyword(c, "html\rede.html")
                Help.SetHelpNavigator(c, HelpNavigator.Topic)
                Help.SetShowHelp(c, True)
            Next
            For Each c As Control In grpRoundDoorOpt.Controls
                Help.SetHelpKeyword(c, "html\rede.html")
                Help.SetHelpNavigator(c, HelpNavigator.Topic)
                Help.SetShowHelp(c, True)
            Next
        ElseIf tabSteps.SelectedTab Is tabCalcAe Then
            lblPredError.Parent = tabCalcAe
        ElseIf tabSteps.SelectedTab Is tabVolDesigner Then

        ElseIf tabSteps.SelectedTab Is tabHinge Then

        ElseIf tabSteps.SelectedTab Is tabRope Then


        ElseIf tabSteps.SelectedTab Is tabFly Then

        End If

        ' Entering any of the four relief pages recalculates the relief values.
        If tabSteps.SelectedTab Is tabRoundFlap Or
            tabSteps.SelectedTab Is tabRectFlap Or
            tabSteps.SelectedTab Is tabRoundLid Or
                tabSteps.SelectedTab Is tabRectLid Then
            ReliefValuesChanged(sender, Nothing)
        End If
        If tabSteps.SelectedTab Is tabProtokoll Then

            ' A saved template path is copied into the text box and the report; if the report ends
            ' up with an empty template name, the built-in template from resources is used
            ' instead.
            If My.Settings.ReportTemplateFile <> "" Then
                txtTemplateReportFile.Text = My.Settings.ReportTemplateFile
                Report.TemplateFileName = txtTemplateReportFile.Text
                If Report.TemplateFileName = "" Then Report.TmpText = My.Resources.SELLAFENReport
            Else
                Report.TmpText = My.Resources.SELLAFENReport
            End If
            Report.Enabled = True
            Report.Reset()
            Report.Enabled = True
            ' Fixed temporary file name; plot images are written beside it by swapping this name
            ' for PTmp.jpg, FTmp.jpg, XTmp.jpg or tTmp.jpg.
            Report.FileName = My.Computer.FileSystem.SpecialDirectories.Temp & "\SELLAFENReportTMP.html"
            Report.WriteValue("AppName", "SELLAFEN")
            Report.WriteValue("AppVersion", My.Application.Info.Version.ToString)
            ' Carriage returns are dropped and line feeds become <br>, so each CRLF line break
            ' yields one HTML break.
            Report.WriteValue("Address", txtUserAddress.Text.Replace(vbCr, "").Replace(vbLf, "<br>"))
            Report.WriteValue("Date", Now.ToString)
            Report.WriteValue("EnclosureName", Document.Enclosure.Name)
            Report.WriteValue("Volume", Document.Enclosure.Volume, 2)
            Report.WriteValue("HzuD", Document.Enclosure.HzuD, 2)
            Report.WriteValue("Ae", Document.Enclosure.Ae, 2)
            Report.WriteValue("ReliefCount", Document.Enclosure.ReliefCount, 2)
            ' Average effective area per relief, for example a total of 1.2 across 3 reliefs gives
            ' 0.4.
            Report.WriteValue("Aem", Document.Enclosure.Ae / Document.Enclosure.ReliefCount, 2)
            Report.WriteValue("predmax", predmax.ToString("0.00"))
            Report.WriteValue("dpdtredmax", lblDpDt.Text)
            Report.WriteValue("Ef", lblEf.Text)
            Report.WriteValue("DustName", Document.Enclosure.Dust.Name)
            Report.WriteValue("KSt", Document.Enclosure.Dust.KSt, 2)
            Report.WriteValue("Pmax", Document.Enclosure.Dust.Pmax, 2)
            Report.WriteValue("conc", Document.Enclosure.Dust.DustConc, 2)
            Report.WriteValue("AnglePlot", rbPosition.Text)

            ' Removes template regions that do not apply: rectangular types drop RoundRelief,
            ' round types drop RectRelief, and lids also drop DoorRegion.
            Select Case Document.Enclosure.Reliefs(0).ReliefType
                Case dortaRa.enReliefType.rectDoor
                    Report.WriteValue("ReliefType", My.Resources.sRectDoor)
                    Report.DeleteRegion("RoundRelief")
                Case dortaRa.enReliefType.rectLid
                    Report.WriteValue("ReliefType", My.Resources.sRectLid)
                    Report.DeleteRegion("RoundRelief")
                    Report.DeleteRegion("DoorRegion")
                Case dortaRa.enReliefType.roundDoor
                    Report.WriteValue("ReliefType", My.Resources.sRoundDoor)
                    Report.DeleteRegion("RectRelief")
                Case dortaRa.enReliefType.roundLid
                    Report.WriteValue("ReliefType", My.Resources.sRoundLid)
                    Report.DeleteRegion("RectRelief")
                    Report.DeleteRegion("DoorRegion")
            End Select
            Report.WriteValue("Area", Document.Enclosure.Reliefs(0).Area, 2)
            Report.WriteValue("Aem", Document.Enclosure.Reliefs(0).Ae, 2)
            Report.WriteValue("Pstat", Document.Enclosure.Reliefs(0).Pstat, 2)
            Report.WriteValue("Lenght", Document.Enclosure.Reliefs(0).Length, 2)
            Report.WriteValue("Diameter", Document.Enclosure.Reliefs(0).Diameter, 2)
            Report.WriteValue("SideA", Document.Enclosure.Reliefs(0).SideA, 2)
            Report.WriteValue("SideB", Document.Enclosure.Reliefs(0).SideB, 2)
            Report.WriteValue("Mass", Document.Enclosure.Reliefs(0).Mass, 2)
            ' Lip is written multiplied by 1000.
            Report.WriteValue("Lip", Document.Enclosure.Reliefs(0).Lip * 1000, 2)
            Report.WriteValue("Outlet", Document.Enclosure.Reliefs(0).Opening, 2)
            ' Divides by the area rounded to 2 decimals, so mass 12 and area 0.7854 give 12 / 0.79
            ' ≈ 15.19.
            Report.WriteValue("MassPerArea", Document.Enclosure.Reliefs(0).Mass / Math.Round(Document.Enclosure.Reliefs(0).Area, 2), 2)
            Report.WriteValue("Inertia", Document.Enclosure.Reliefs(0).Inertia, 2)
            Report.WriteValue("CM", Document.Enclosure.Reliefs(0).CenterOfGravity, 2)
            ' Hinges are reported only once checked, while the hinge tab is part of the tab control.
            If (Not Document.Hinge Is Nothing) And tabSteps.TabPages.Contains(tabHinge) Then
                Dim HingeInfo As String = lblHingeInfo.Text
                ' The hinge verdict follows the label's red background: red adds the too-small
                ' text in a red span, anything else the OK text in a green span.
                If lblHingeInfo.BackColor = Drawing.Color.Red Then
                    HingeInfo = "<span style=""color:red"">" & HingeInfo & My.Resources.sHingeToSmall
                Else : HingeInfo = "<span style=""color:green"">" & HingeInfo & My.Resources.sHingeOK
                End If
                Report.WriteValue("HingeInfo", HingeInfo)
                Report.WriteValue("HingeLoadCapacity", ptxLoadCapacity.TextValue)
                Report.WriteValue("HingeCount", Document.Hinge.HingeCount, 2)
                Report.WriteValue("Material", Document.Hinge.Material.Name)
                Report.WriteValue("Rm", Document.Hinge.Material.Rm, 2)
                Report.WriteValue("BoltD", Document.Hinge.BoltDiameter, 2)
                Report.WriteValue("HingeD", Document.Hinge.YokeD, 2)
                Report.WriteValue("HingeA", Document.Hinge.YokeA, 2)
                Report.WriteValue("HingeB", Document.Hinge.YokeB, 2)
                If rbBoltFixInRod.Checked Then Report.WriteValue("FixType", rbBoltFixInRod.Text)
                If rbBoltFixInYoke.Checked Then Report.WriteValue("FixType", rbBoltFixInYoke.Text)
                If rbBoltLoose.Checked Then Report.WriteValue("FixType", rbBoltLoose.Text)
            Else : Report.DeleteRegion("HingeRegion")
            End If

            ' Rope values are written only when the document has a rope; otherwise RopeRegion is
            ' removed from the template.
            If (Not Document.Rope Is Nothing) Then
                Dim HingeInfo As String = lblHingeInfo.Text
                If lblHingeInfo.BackColor = Drawing.Color.Red Then
                    HingeInfo = "<span style=""color:red"">" & HingeInfo & My.Resources.sRopesToSmall
                Else : HingeInfo = "<span style=""color:green"">" & HingeInfo & My.Resources.sRopesOK
                End If
                Report.WriteValue("RopeInfo", HingeInfo)
                Report.WriteValue("RopeName", Document.Rope.Name)
                Report.WriteValue("RopeDiameter", Document.Rope.Diameter, 2)
                Report.WriteValue("RopeLenght", Document.Rope.Lenght, 2)
                Report.WriteValue("RopeCount", Document.Rope.Count, 2)
                Report.WriteValue("RopeMassPerLenght", Document.Rope.MassPerLenght, 2)
                Report.WriteValue("RopeMass", Document.Rope.Mass, 2)
                Report.WriteValue("RopeLoadCapacity", Document.Rope.Rm, 2)
                Report.WriteValue("EModul", Document.Rope.EModule.ToString("0.0###E+00"))
            Else : Report.DeleteRegion("RopeRegion")
            End If

            ' Trajectory inputs and results appear only while the trajectory page is part of
            ' tabSteps.
            If tabSteps.TabPages.Contains(tabFly) Then
                Report.WriteValue("FlyStartHeight", ptbFlyStartHeight.TextValue)
                Report.WriteValue("FlyStartSpeed", ptbFlyStartSpeed.TextValue)
                Report.WriteValue("FlyStartAngle", ptbFlyStartAngle.TextValue)
                Report.WriteValue("FlyRotation", ptbFlyRotation.TextValue)
                Report.WriteValue("FlyDistance", ptbFlyDistance.TextValue)
                Report.WriteValue("SaveDistance", ptbFlySaveDistance.TextValue)
                Report.WriteValue("WindSpeed", ptbWindSpeed.TextValue)
                If rbWindParalell.Checked Then Report.WriteValue("WindDirection", rbWindParalell.Text) Else Report.WriteValue("WindDirection", rbWindAntiParalell.Text)
            Else : Report.DeleteRegion("TrajectoryRegion")
            End If
            Report.WriteValue("ReportText", "")


            ' Each plot is either saved as a JPEG next to the temporary report, or embedded by
            ' replacing its file reference in the report text with a base64 data URI.
            If chkShowPressurePlotInReport.Checked Then
                If Not chkImageAsBase64.Checked Then
                    plotPressure.SaveGFX2File(Report.FileName.Replace("SELLAFENReportTMP.html", "PTmp.jpg"))
                Else : Report.Text = Report.Text.Replace("PTmp.jpg", "data:image/bmp;base64," & plotPressure.ImageToBase64)
                End If
            Else : Report.DeleteRegion("PressurePlot")
            End If
            If chkShowForcePlotInReport.Checked Then
                ' plotResult is captured for both the force image and the position image, each
                ' after checking its own radio button.
                rbForce.Checked = True
                If Not chkImageAsBase64.Checked Then
                    plotResult.SaveGFX2File(Report.FileName.Replace("SELLAFENReportTMP.html", "FTmp.jpg"))
                Else : Report.Text = Report.Text.Replace("FTmp.jpg", "data:image/bmp;base64," & plotResult.ImageToBase64)
                End If
                ' MaxLoad is divided by 1000 and rounded to 2 decimals.
                Report.WriteValue("MaxForce", Math.Round(MaxLoad / 1000, 2).ToString)
            Else : Report.DeleteRegion("ForcePlot")
            End If
            If chkShowPositionPlotInReport.Checked Then
                If rbDoor.Checked Then Report.WriteValue("AnglePlot", rbPosition.Text)
                rbPosition.Checked = True
                If Not chkImageAsBase64.Checked Then
                    plotResult.SaveGFX2File(Report.FileName.Replace("SELLAFENReportTMP.html", "XTmp.jpg"))
                Else : Report.Text = Report.Text.Replace("XTmp.jpg", "data:image/bmp;base64," & plotResult.ImageToBase64)
                End If
            Else : Report.DeleteRegion("PositionPlot")
            End If

            'save fly graph
            If tabSteps.TabPages.Contains(tabFly) And chkShowTrajectoryPlotInReport.Checked Then
                If Not chkImageAsBase64.Checked Then
                    plotTrajectory.SaveGFX2File(Report.FileName.Replace("SELLAFENReportTMP.html", "tTmp.jpg"))
                Else : Report.Text = Report.Text.Replace("tTmp.jpg", "data:image/bmp;base64," & plotTrajectory.ImageToBase64)
                End If
                Report.WriteValue("FlyDistance", (ptbFlyDistance.TextValue))
            Else : Report.DeleteRegion("TrajectoryPlot")
            End If
            ' Writes the temporary HTML and shows it in the embedded browser.
            Report.SaveFile()
            ReportBrowser.Navigate(Report.FileName)

        End If
    End Sub
#End Region

#Region "Volumen designer"
    ''' <summary>
    ''' Adds the designer page to tabSteps only if it is missing, so repeated clicks never duplicate
    ''' it.
    ''' </summary>
    Private Sub btnVolumeDesignerClick(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnVolumeDesigner.Click
        If Not tabSteps.TabPages.Contains(tabVolDesigner) Then tabSteps.TabPages.Add(tabVolDesigner)
        tabSteps.SelectedTab = tabVolDesigner
    End Sub
    Private Sub VolumeDesigner1_ValuesChanged() Handles VolumeDesigner1.ValuesChanged
        ' Ignores designer changes until bFull is set.
        If Not bFull Then Exit Sub
        ' Copies the designer's volume and H/D into the input boxes and hands its segments to the
        ' document.
        ptxV.Value = VolumeDesigner1.Volume
        ptxHzuD.Value = VolumeDesigner1.HzuD
        Document.VolumeSegments = VolumeDesigner1.GetVolumeSegments()
    End Sub
    Private Sub btnCloseVolumeDesignerClick(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnCloseVolumeDesigner.Click
        tabSteps.Focus() ' under Mono, removing the page that holds the focus throws
        tabSteps.TabPages.Remove(tabVolDesigner)
    End Sub
#End Region

#Region "Save report"
    ''' <summary>
    ''' Saves the current report to a user-chosen file; cancelling the dialog leaves everything
    ''' unchanged.
    ''' </summary>
    Private Sub btnSaveReport_Click(sender As Object, e As EventArgs) Handles btnSaveReport.Click
        With SaveFileDialog
            .Title = My.Resources.sSaveReportTitle
            .AddExtension = True
            .OverwritePrompt = True
            .DefaultExt = ".SellafenReport.html"
            .FileName = "Report"
            .InitialDirectory = My.Settings.sLastDirectory
            .Filter = "Sellafen Report(SellafenReport.html)|*.SellafenReport.html"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                My.Settings.sLastDirectory = My.Computer.FileSystem.GetParentPath(.FileName)
            Else : Exit Sub
            End If
        End With
        ' Images are placed in the same folder as the chosen report file.
        Dim dir As String = My.Computer.FileSystem.GetParentPath(SaveFileDialog.FileName)
        ' For example, Report.SellafenReport.html gives Report.SellafenReport, so the images land beside
        ' the report as Report.SellafenReport_F.jpg and so on.
        Dim filename As String = My.Computer.FileSystem.GetName(SaveFileDialog.FileName).Replace(".html", "")
        Dim temp As String = My.Computer.FileSystem.SpecialDirectories.Temp
        Dim reportText As String = Report.Text
        ' In file mode the image references in the text are renamed and the temporary images are
        ' copied beside the report, overwriting existing files; in base64 mode the images are
        ' already inside the text.
        If Not chkImageAsBase64.Checked Then
            Report.Text = Report.Text.Replace("FTmp.jpg", filename & "_F.jpg")
            Report.Text = Report.Text.Replace("PTmp.jpg", filename & "_P.jpg")
            Report.Text = Report.Text.Replace("tTmp.jpg", filename & "_T.jpg")
            Report.Text = Report.Text.Replace("XTmp.jpg", filename & "_X.jpg")
            If chkShowForcePlotInReport.Checked Then
                My.Computer.FileSystem.CopyFile(temp & "\ftmp.jpg", dir & "\" & filename & "_F.jpg", True)
            End If
            If chkShowPressurePlotInReport.Checked Then
                My.Computer.FileSystem.CopyFile(temp & "\ptmp.jpg", dir & "\" & filename & "_P.jpg", True)
            End If
            If tabSteps.TabPages.Contains(tabFly) And chkShowTrajectoryPlotInReport.Checked Then
                My.Computer.FileSystem.CopyFile(temp & "\ttmp.jpg", dir & "\" & filename & "_T.jpg", True)
            End If
            If chkShowPositionPlotInReport.Checked Then
                My.Computer.FileSystem.CopyFile(temp & "\xtmp.jpg", dir & "\" & filename & "_X.jpg", True)
            End If
        End If
        ' Report.FileName stays on the saved path; the next visit to the report page sets it back
        ' to the temporary file.
        Report.FileName = SaveFileDialog.FileName
        Report.SaveFile()
        ' Restores the text with the temporary image names so the preview and later saves still
        ' find PTmp.jpg and the other images.
        Report.Text = reportText
    End Sub
#End Region

#Region "Volumen segment"
    ''' <summary>
    ''' After a Yes confirmation, clears all volume segments in the document and the designer and
    ''' closes the designer page.
    ''' </summary>
    Private Sub btnDeleteVolSegs_Click(sender As Object, e As EventArgs) Handles btnDeleteVolSegs.Click
        Dim mbox As MsgBoxResult = MsgBoxResult.No
        mbox = MsgBox(My.Resources.sDelAllVolSegs, MsgBoxStyle.YesNo + MsgBoxStyle.Question, My.Resources.sDelAllVolSegsTitle)
        If mbox = MsgBoxResult.Yes Then
            Try
                ' Any exception from clearing, such as VolumeSegments being Nothing, is ignored so
                ' the designer and page are still reset.
                Document.VolumeSegments.Clear()
            Catch
            End Try
            VolumeDesigner1.SetVolumeSegments(New List(Of dortaRa.VolumeSegment)())
            tabSteps.Focus() ' under Mono, removing the page that holds the focus throws
            tabSteps.TabPages.Remove(tabVolDesigner)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Handles the same three events as the parameterless FlyParamsChanged but has an empty body,
    ''' so the recalculation comes from that handler.
    ''' </summary>
    Private Sub FlyParamsChanged(sender As Object, e As EventArgs) Handles rbWindAntiParalell.CheckedChanged,
                                                                       ptbWindSpeed.ValueChanged,
                                                                       ptbFlyStartHeight.ValueChanged

    End Sub

End Class
