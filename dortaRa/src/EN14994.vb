''' <summary>
''' Berechnungsmethode konform der EN14994 für die Berechnung von Entlastungsöffnungen und reaktiver Kräfte
''' </summary>
Public Class EN14994
    Implements ICalcMethod

    'private Attributes
    Private x As Double() = Nothing         'Arraygrößen für die Verwendung von VDI95 Ventilationskanal
    Private y As Double() = Nothing         'Arraygrößen für die Verwendung von VDI95 Ventilationskanal

    Private sMethodName As String = My.EN14994Resources.cmEN14994.sMethodName

    ''' <summary>
    ''' Eine Instance der melnedorErrormanager Class übernimmt das Erkennen und die Wiedergabe von Berechnungsfehlern 
    ''' </summary>
    Private mErrMan As New melnedorErrorManager
    ''' <summary>
    ''' Every read through the property stamps this method's name on the manager. Direct use of
    ''' mErrMan inside the class skips this.
    ''' </summary>
    Public Property ErrMan() As melnedorErrorManager Implements ICalcMethod.ErrMan
        Get
            mErrMan.Method = sMethodName
            Return mErrMan
        End Get
        Set(ByVal v As melnedorErrorManager)
            mErrMan = v
        End Set
    End Property

    ''' <summary>
    '''  Eine Instance der melnedorReportManager Class übernimmt das Erstellen von Reporttexten.
    ''' </summary>
    Private mRepMan As New melnedorReportManager
    Public Property RepMan() As melnedorReportManager Implements ICalcMethod.RepMan
        Get
            Return mRepMan
        End Get
        Set(ByVal v As melnedorReportManager)
            mRepMan = v
        End Set
    End Property

    Private mMaxArea As Double
    Public Property MaxArea() As Double Implements ICalcMethod.MaxArea
        Get
            Return mMaxArea
        End Get
        Set(ByVal v As Double)
            mMaxArea = v
        End Set
    End Property

    ''' <summary>
    ''' Clears the cached duct table so the next GetPPbar rebuilds it for the current vessel.
    ''' </summary>
    Public Sub DelPPbar() Implements ICalcMethod.DelPPbar
        x = Nothing
        y = Nothing
    End Sub
    ''' <summary>
    ''' Berechnung der notwendigen Entlastungsfläche auf Grundlage der EN 14994 für kompakte Behälter
    ''' </summary>
    ''' <param name="predmax">Druckentlastungsdruck</param>
    ''' <returns>Effektive Entlastungsfläche A_E [m²]</returns>
    Public Function CalcVentArea(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentArea

        Dim PredOrg As Double
        Dim VentArea As Double
        Dim DP As Double
        Dim Av As Double
        Dim VentIntensitaet As Double
        Dim EH As Boolean
        Dim RM As Boolean

        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True

        'Falls ein Vent Duct vorhanden ist, wird eine Rückrechnung auf pred,max nach VDI notwendig und deshalbs als All greifende Parameter abgelegt.
        'RepMan Objekt wird init. gesetzt. Pred muss mit pbar der übergeben wurde belegt werden
        If Vessel.Reliefs(0).VentDuct.Length > 0 Then
            PredOrg = predmax
            ' Error messages refer to the pressure the caller passed, not to the back-calculated
            ' one.
            mErrMan.Pred = PredOrg

            'Werte, die durch die Rückrechnung entstehen, sind hier nicht relevant
            EH = mErrMan.EnableList
            RM = RepMan.Enabled
            mRepMan.Enabled = False
            mErrMan.EnableList = False

            ' predmax becomes the pressure without a duct that produces the given pressure with
            ' the duct. All area formulas below use this value.
            predmax = CalcVentDuctPred(PredOrg, Vessel)

            mErrMan.EnableList = EH
            RepMan.Enabled = RM

            ' Below 0.1 bar this also catches the 0.09 fallback when no table point matches.
            If predmax < 0.1 Then
                ' 1 < 0 is never true, so this call always records the message. The same pattern
                ' forces a message wherever a constant comparison is passed.
                mErrMan.IsRangeOK(1, "<", 0.0, "", 0.0, My.EN14491Resources.cmEN14491.sCVA_PbarToSmall, PredOrg)
                mRepMan.WriteValue("ReportText", My.EN14491Resources.cmEN14491.sCVA_PbarToSmall & "<br>%ReportText%")
            Else
                'Nur für die Berechnung der Entlastungsfläche erfolgt eine Rückrechnung auf pred,max, da für diese die Berechnungsmethode für p_red,max eingesetzt werden kann da p_red=p_red,max zutrifft.
                Call CalcVentDuctPbar(predmax, Vessel)
                Call CalcVentDuctPred(PredOrg, Vessel)
                mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2.0, My.VDI95Resources.cmVDI95.sCVA_DuctPredNotValid)
                mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportVentDuctPbarP & "<br>%ReportText%")
                mRepMan.WriteValue("PredmaxOrg", predmax, 2)
                mRepMan.WriteValue("P'redmax", PredOrg, 2)
            End If
        End If

        ' 1. Schritt: Unterscheidung der Behälterart

        'Fall 1.a., kompakte Behälter
        If Vessel.HzuD <= 2 Then
            mRepMan.WriteValue("ReportText", My.EN14994Resources.cmEN14994.sReportCompactEnclosure & "<br>%ReportText%")
            mRepMan.WriteValue("ReportText", My.EN14994Resources.cmEN14994.sReportCompactEnclosureConditions & "<br><br>%ReportText%")

            ' Partial filling may replace predmax below, so the pressure used for the area is kept
            ' here.
            PredOrg = predmax

            '1.a.1, Partielle Befüllung 
            If Vessel.FillFraction <> 1 Then
                mRepMan.WriteValue("ReportText", My.EN14994Resources.cmEN14994.sReportPartialFilling & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", My.EN14994Resources.cmEN14994.sCVA_PF.Replace("%X%", (Vessel.FillFraction * 100).ToString) & "<br>%ReportText%")

                ' Example: FillFraction 0.3 gives a divisor of 2.25·0.3 - 0.125 = 0.55, so predmax
                ' 0.5 becomes 0.909 bar. At FillFraction 0.5 the divisor is 1 and the pressure is
                ' unchanged. Near 0.0556 the divisor reaches zero.
                If Vessel.FillFraction <= 0.5 Then
                    'pred = pred/(2.25·PF-0.125) im Fall pstat=0,1, was hier abgedeckt ist,
                    DP = predmax / (2.25 * Vessel.FillFraction - 0.125)
                    ' The correction is applied only when pstat is exactly 0.1 and the corrected
                    ' pressure stays below 1 bar.
                    If Vessel.Reliefs(0).Pstat = 0.1 Then
                        If DP < 1 Then
                            mRepMan.WriteValue("ReportText", My.EN14994Resources.cmEN14994.sCVA_PFnewPred.Replace("%prednew%", Math.Round(DP, 2).ToString) & "<br>%ReportText%")
                            predmax = DP
                        Else
                            mRepMan.WriteValue("ReportText", My.EN14994Resources.cmEN14994.sCVA_PF_Pred.Replace("%prednew%", Math.Round(DP, 2).ToString) & "<br>%ReportText%")
                            mRepMan.WriteValue("ReportText", My.EN14994Resources.cmEN14994.sCVA_PF_NotApplicable & "<br>%ReportText%")
                        End If
                    Else
                        mRepMan.WriteValue("ReportText", My.EN14994Resources.cmEN14994.sCVA_PF_Pstat & "<br>%ReportText%")
                        mRepMan.WriteValue("ReportText", My.EN14994Resources.cmEN14994.sCVA_PF_NotApplicable & "<br>%ReportText%")
                    End If

                Else
                    mRepMan.WriteValue("ReportText", My.EN14994Resources.cmEN14994.sCVA_PFtoLow & "<br>%ReportText%")
                End If
                mRepMan.WriteValue("ReportText", "<br>%ReportText%")
            End If

            mErrMan.IsRangeOK(Vessel.Volume, "<=", 1000, "", 0.0, My.EN14994Resources.cmEN14994.sCVA_V)
            mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 550, "", 0.0, My.EN14994Resources.cmEN14994.sCVA_KSt)
            mErrMan.IsRangeOK(0.1, "<=", Vessel.Reliefs(0).Pstat, "<=", 0.5, My.EN14994Resources.cmEN14994.sCVA_Pstat)
            'pred, entsprechend den Vorgaben der EN14994 um ein Inkrement von 0,05 bar verringert!
            mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat + 0.05, "<", predmax, "", 0.0, My.EN14994Resources.cmEN14994.sCVA_PredMax)
            mErrMan.IsRangeOK(predmax, "<=", 2, "", 0.0, My.EN14994Resources.cmEN14994.sCVA_PredMax1)

            mRepMan.WriteValue("ReportText", "A = {(0,1265·Log(K<sub>G</sub>)-0,0567)·p<sub>red</sub><sup>-0,5817</sup>+0,1754·p<sub>red</sub><sup>-0,5722</sup>·(p<sub>stat</sub>-0,1)}·V<sup>2/3</sup><br>%ReportText%")

            ' Example: KSt 100, predmax 0.5, pstat 0.1, V 10 gives (0.1265·2 - 0.0567)·0.5^-0.5817
            ' = 0.294, times 10^(2/3) = 4.64, so A ≈ 1.36 m². The pstat term vanishes at 0.1.
            VentArea = ((0.1265 * Math.Log10(Vessel.Dust.KSt) - 0.0567) * predmax ^ (-0.5817) + 0.1754 * predmax ^ (-0.5722) * (Vessel.Reliefs(0).Pstat - 0.1)) * (Vessel.Volume) ^ (2 / 3)

            'Ausgabe des berechneten Flächenelemtes
            mRepMan.WriteValue("ReportText", "A = " & Math.Round(VentArea, 2).ToString & " m²<br>%ReportText%")


            'Einrechnung eines vorhandenen Trägheitselmentes in die Entlastungsfläche
            If Vessel.Reliefs(0).Ef <> 1 And Vessel.Reliefs(0).Ef <> 0 Then
                Av = VentArea / Vessel.Reliefs(0).Ef
                VentArea = Av
                'Ausgabe von Ef und Av
                mRepMan.WriteValue("ReportText", "E<sub>f</sub> = " & Math.Round(Vessel.Reliefs(0).Ef, 2).ToString & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "A<sub>v</sub> = A/E<sub>f</sub> = " & Math.Round(Av, 2).ToString & " m²<br>%ReportText%")
            End If

            'Zurückschreiben des letzen Druckes
            predmax = PredOrg


            'Fall 3, lange Behälter
        ElseIf Vessel.HzuD <= 10 Then

            mRepMan.WriteValue("ReportText", My.EN14994Resources.cmEN14994.sReportElongatedEnclosure & "<br>%ReportText%")
            mRepMan.WriteValue("ReportText", My.EN14994Resources.cmEN14994.sReportCompactEnclosureConditions & "<br><br>%ReportText%")

            If Vessel.VentingMethod = enVentingMethod.EndVenting Then

                'Gleichungen 12 und 13
                mRepMan.WriteValue("ReportText", My.EN14994Resources.cmEN14994.sReportEndVenting & "<br>%ReportText%")

                mErrMan.IsRangeOK((Vessel.Dust.BurnVelocity / 100), "<=", 0.46, "", 0.0, My.EN14994Resources.cmEN14994.sCVA_SU)
                mErrMan.IsRangeOK(Vessel.Volume, "<=", 200, "", 0.0, My.EN14994Resources.cmEN14994.sCVA_V1)
                mErrMan.IsRangeOK(predmax, "<=", 1, "", 0.0, My.EN14994Resources.cmEN14994.sCVA_PredMax2)

                mErrMan.IsRangeOK(2.0, "<", Vessel.HzuD, "<=", 10, My.EN14994Resources.cmEN14994.sCVA_HzuD)
                mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "<=", 0.5, My.EN14994Resources.cmEN14994.sCVA_Pstat1)
                mErrMan.IsRangeOK(0.5, "<=", Vessel.Reliefs(0).Inertia, "<", 5, My.EN14994Resources.cmEN14994.sCVA_W)

                Try
                    ' Preset to 0.01 m² so that an exception still leaves a finite, nonzero area
                    ' for the K ratio below.
                    VentArea = 0.01
                    ' predmax equal to pstat makes this term infinite, and a lower value makes it
                    ' negative.
                    VentIntensitaet = 0.023 * (Vessel.Dust.BurnVelocity / 100) ^ 2 * Vessel.Acs * Vessel.Reliefs(0).Inertia * Vessel.HzuD ^ (1 / 3) / (predmax - Vessel.Reliefs(0).Pstat) / (Vessel.Volume) ^ (1 / 3)
                    If Vessel.Reliefs(0).Pstat <= 0.06 Then
                        Av = 0.015 * Vessel.x / Vessel.D * Vessel.Acs / predmax
                    Else
                        ' predmax at or below 0.15 bar makes this term infinite or negative.
                        Av = 0.015 * Vessel.x / Vessel.D * Vessel.Acs / (predmax - 0.15)
                    End If
                    ' The larger of the two required areas governs.
                    VentArea = Math.Max(VentIntensitaet, Av)
                Catch
                End Try

                mRepMan.WriteValue("ReportText", "A = " & Math.Round(VentArea, 2).ToString & " m²<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "K = A<sub>cs</sub>/A = %K%".Replace("%K%", Math.Round(Vessel.Acs / VentArea, 2)) & "<br>%ReportText%")


                ' Solves the intensity equation back for pressure. When the intensity term
                ' governs, p_red,1 equals predmax. Otherwise it is lower.
                DP = Vessel.Reliefs(0).Pstat + 0.023 * (Vessel.Dust.BurnVelocity / 100) ^ 2 * Vessel.Acs / VentArea * Vessel.Reliefs(0).Inertia * Vessel.HzuD ^ (1 / 3) / (Vessel.Volume) ^ (1 / 3)
                mRepMan.WriteValue("ReportText", "p<sub>red,1</sub> = p<sub>stat</sub>+(0,023·S<sub>u</sub><sup>2</sup>·K·M·(L/D)<sup>1/3</sup>)·V<sup>-1/3</sup> = %pred1% bar".Replace("%pred1%", Math.Round(DP, 2).ToString) & "<br>%ReportText%")


                ' Same back-substitution for the second term. p_red,2 equals predmax exactly when
                ' this term set the area.
                If Vessel.Reliefs(0).Pstat <= 0.06 Then
                    Av = 0.015 * Vessel.x / Vessel.D * Vessel.Acs / VentArea
                    mRepMan.WriteValue("ReportText", "p<sub>red,2</sub> = 0,015·K·x/D = %pred2% bar".Replace("%pred2%", Math.Round(Av, 2)) & "<br>%ReportText%")

                Else
                    Av = 0.015 * Vessel.x / Vessel.D * Vessel.Acs / VentArea + 0.15
                    mRepMan.WriteValue("ReportText", "p<sub>red,2</sub> = 0,15 + 0,015·K·x/D = %pred2% bar".Replace("%pred2%", Math.Round(Av, 2)) & "<br>%ReportText%")

                End If

                'Ausgabe der Fläche
                mRepMan.WriteValue("ReportText", "A = " & Math.Round(VentArea, 2).ToString & " m²<br>%ReportText%")


            ElseIf Vessel.VentingMethod = enVentingMethod.AlongVenting Then

                mRepMan.WriteValue("ReportText", My.EN14994Resources.cmEN14994.sReportAlongVenting & "<br>%ReportText%")

                'Gleichungen 14, 15 und 16
                mErrMan.IsRangeOK((Vessel.Dust.BurnVelocity / 100), "<=", 0.46, "", 0.0, My.EN14994Resources.cmEN14994.sCVA_SU)
                mErrMan.IsRangeOK(Vessel.Volume, "<=", 200, "", 0.0, My.EN14994Resources.cmEN14994.sCVA_V1)
                mErrMan.IsRangeOK(predmax, "<=", 1, "", 0.0, My.EN14994Resources.cmEN14994.sCVA_PredMax2)

                mErrMan.IsRangeOK(2.0, "<", Vessel.HzuD, "<=", 10, My.EN14994Resources.cmEN14994.sCVA_HzuD)
                mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "<=", 0.5, My.EN14994Resources.cmEN14994.sCVA_Pstat1)
                mErrMan.IsRangeOK(0.5, "<=", Vessel.Reliefs(0).Inertia, "<", 5, My.EN14994Resources.cmEN14994.sCVA_W)

                Try
                    VentArea = 0.01
                    VentIntensitaet = 0.023 * (Vessel.Dust.BurnVelocity / 100) ^ 2 * Vessel.Acs * Vessel.Reliefs(0).Inertia * Vessel.HzuD ^ (1 / 3) / (predmax - Vessel.Reliefs(0).Pstat) / (Vessel.Volume) ^ (1 / 3)
                    Av = 0.07 * Vessel.x / Vessel.D * Vessel.Acs / (predmax - Vessel.Reliefs(0).Pstat)
                    Dim AvError = 0.085 * Vessel.x / Vessel.D * Vessel.Acs / (predmax - Vessel.Reliefs(0).Pstat)
                    ' The largest of the three required areas governs. All three terms need
                    ' predmax above pstat.
                    VentArea = Math.Max(Math.Max(VentIntensitaet, Av), AvError)
                Catch
                End Try

                mRepMan.WriteValue("ReportText", "A = " & Math.Round(VentArea, 2).ToString & " m²<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "K = A<sub>cs</sub>/A = %K%".Replace("%K%", Math.Round(Vessel.Acs / VentArea, 2)) & "<br>%ReportText%")


                ' Back-substitution as in end venting. The term that set the area reproduces
                ' predmax.
                DP = Vessel.Reliefs(0).Pstat + 0.023 * (Vessel.Dust.BurnVelocity / 100) ^ 2 * Vessel.Acs / (VentArea) * Vessel.Reliefs(0).Inertia * Vessel.HzuD ^ (1 / 3) / (Vessel.Volume) ^ (1 / 3)
                Av = Vessel.Reliefs(0).Pstat + 0.07 * Vessel.x / Vessel.D * Vessel.Acs / VentArea
                Dim AvError1 = Vessel.Reliefs(0).Pstat + 0.085 * Vessel.x / Vessel.D * Vessel.Acs / VentArea

                mRepMan.WriteValue("ReportText", "p<sub>red,1</sub> = p<sub>stat</sub>+(0,023·S<sub>u</sub><sup>2</sup>·K·M·(L/D)<sup>1/3</sup>)·V<sup>-1/3</sup> = %pred1% bar".Replace("%pred1%", Math.Round(DP, 2).ToString) & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "p<sub>red,2</sub> = p<sub>stat</sub> + 0,070·K·x/D = %pred2% bar".Replace("%pred2%", Math.Round(Av, 2)) & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "p<sub>red,3</sub> = p<sub>stat</sub> + 0,085·K·x/D = %pred2% bar".Replace("%pred2%", Math.Round(AvError1, 2)) & "<br>%ReportText%")

                'Ausgabe der Fläche
                mRepMan.WriteValue("ReportText", "A = " & Math.Round(VentArea, 2).ToString & " m²<br>%ReportText%")

            End If

        Else
            mErrMan.IsRangeOK(2.0, "<", Vessel.HzuD, "<=", 10, My.EN14994Resources.cmEN14994.sCVA_HzuD)
        End If

        ' Non-finite results, for example from KSt or predmax of 0, are returned as 0.
        If Double.IsNaN(VentArea) Then VentArea = 0
        If Double.IsInfinity(VentArea) Then VentArea = 0

        Return VentArea

    End Function


    ''' <summary>
    ''' Berechnung der Flammenlänge auf Grundlage der EN14994
    ''' </summary>
    ''' <param name="predmax">Druckentlastungsdruck</param>
    ''' <returns>Flammenlänge L_F [m]</returns>
    Public Function CalcFlameLength(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcFlameLength

        Dim LF As Double = 0 '[m]

        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True

        'Gleichungen 19 und 20

        mErrMan.IsRangeOK(0.1, "<=", Vessel.Volume, "<=", 50, My.EN14994Resources.cmEN14994.sCFL_V)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0.0, My.EN14994Resources.cmEN14994.sCFL_pstat)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1, My.EN14994Resources.cmEN14994.sCFL_pred)
        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9, "", 0.0, My.EN14994Resources.cmEN14994.sCFL_pmax)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 100, "", 0.0, My.EN14994Resources.cmEN14994.sCFL_KSt)
        mErrMan.IsRangeOK(1.0, "<=", Vessel.HzuD, "<", 2.0, My.EN14994Resources.cmEN14994.sCFL_HzuD)

        mRepMan.WriteValue("ReportText", "L<sub>F</sub> = 10·V<sup>1/3</sup><br>%ReportText%")
        LF = 10 * (Vessel.Volume) ^ (1 / 3)
        mRepMan.WriteValue("ReportText", "L<sub>F</sub> = " & Math.Round(LF, 2).ToString & " m<br>%ReportText%")

        Return LF

    End Function

    ''' <summary>
    ''' Berechnung der Flammenbreite
    ''' </summary>
    ''' <param name="predmax">Druckentlastungsdruck</param>
    ''' <returns>Flammenbreite [m]</returns>
    Public Function CalcFlameWidth(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcFlameWidth

        ' Always returns -1. This method computes no flame width.
        Return -1

    End Function

    ''' <summary>
    ''' Berechnung des maximalen Druckes im Raum nach Explosion
    ''' </summary>
    ''' <param name="predmax">Druckentlastungsdruck</param>
    ''' <returns>p_ext,max [bar]</returns>
    Public Function CalcPextMax(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcPextMax

        Return -1

    End Function
    ''' <summary>
    '''  Berechnung der Reaktionskraft, indem die notwendige Entlastungsfläche berechnt.
    ''' </summary>
    ''' <param name="predmax">Druckentlastungsdruck</param>
    ''' <returns>Reaktionskraft F_Rmax [N]</returns>
    Public Function CalcRecoilForce(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilForce

        Dim FR As Double = 0 '[N]
        'Readding of current boolwerte
        Dim EH As Boolean = mErrMan.EnableList
        Dim RM As Boolean = RepMan.Enabled

        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True

        'preventing of writing existing messages and reporttext while calling another classmember
        mErrMan.EnableList = False
        RepMan.Enabled = False

        ' The manager flags were switched off first, so the nested area calculation writes no
        ' report lines. Example: A 1.36 m² and predmax 0.5 give 119·1.36·0.5 = 80.9.
        FR = 119 * CalcVentArea(predmax, vessel) * predmax

        'Negating Handlingswert is allready set true, when ErrMan.IsRangeOk is called with Apply =False
        'Start to allow writing repmants and display errors
        mErrMan.EnableList = EH
        RepMan.Enabled = RM

        mRepMan.WriteValue("ReportText", "F<sub>Rmax</sub> = 119·A<sub>v</sub>·p<sub>red,max</sub> <br>%ReportText%")
        mRepMan.WriteValue("ReportText", " F<sub>R,max</sub> = " & Math.Round(FR, 2) & " kN <br>%ReportText%")

        ' LastCalkOk was set True before the nested call. If it is False now, one summary message
        ' is written instead of the nested messages.
        If Not mErrMan.LastCalkOk Then mErrMan.IsRangeOK(1, "=", 0.0, "", 0.0, My.EN14994Resources.cmEN14994.sCRF_AeNotValid, predmax)

        Return FR

    End Function

    ''' <summary>
    ''' Berechnung des maximalen Druckes im Raum nach Explosion in der Entfernung r
    ''' </summary>
    ''' <param name="predmax">Druckentlastungsdruck</param>
    ''' <returns>p_ext,max [bar]</returns>
    Public Function CalcPextMaxDistance(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcPextMaxDistance

        Return -1

    End Function

    ''' <summary>
    ''' Rechnung des max. Druckes in Entfernung r vom Behälter nach EN14994, Göhlert und VDI 3673
    ''' </summary>
    Public Function CalcPextR(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure, ByRef r() As Double, ByRef pextr() As Double) As Double Implements ICalcMethod.CalcPextR

        Return -1

    End Function
    ''' <summary>
    ''' Rechnung des max. Druckes in Entfernung r vom Behälter nach EN14994, Göhlert und VDI 3673 unter Berücksichtigung einer Umgebungsventilation mit der Luftwechselrate w [1/s]
    ''' </summary>
    ''' <param name="predmax">max. Explosionsdruck [bar]</param>
    ''' <param name="Vessel">Behälter Objekt</param>
    ''' <param name="w">Luftwechselrate des Raumes [1/s]</param>
    Public Function CalcPextRW(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure, ByVal w As Double, ByRef r() As Double, ByRef pextr() As Double) As Double Implements ICalcMethod.CalcPextRW

        Dim i As Integer           'Zählvariable
        Dim Ae As Double
        Dim rmax As Double         '[m]

        rmax = 30

        'Berechnung von Ae
        Ae = CalcVentArea(predmax, Vessel)

        'Dimesionierung
        ReDim r(0 To 100)
        ReDim pextr(0 To 100)

        i = 0
        ' The step is (30 - 0.1) / 100 = 0.299 m, giving radii from 0.1 to 30 m for indices 0 to
        ' 100.
        For r_temp As Double = 0.1 To rmax Step (rmax - 0.1) / 100
            r(i) = r_temp
            ' Example: predmax 0.5, Ae 1.36, r 1, w 0 gives 1.24·0.5·1.166^1.35 ≈ 0.76 bar. w = 56
            ' halves the value.
            pextr(i) = 1.24 * predmax * (Math.Sqrt(Ae / r_temp)) ^ 1.35 / (1 + (w / 56) ^ 2)
            i += 1
        Next

        mErrMan.IsRangeOK(0.1, "<=", Vessel.Volume, "<=", 250, My.EN14994Resources.cmEN14994.sCPE_V)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0.0, My.EN14994Resources.cmEN14994.sCPE_pstat)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1, My.EN14994Resources.cmEN14994.sCPE_pred)
        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9, "", 0.0, My.EN14994Resources.cmEN14994.sCPE_pmax)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, "", 0.0, My.EN14994Resources.cmEN14994.sCPE_KSt)
        mErrMan.IsRangeOK(Vessel.HzuD, "<", 2, "", 0.0, My.EN14994Resources.cmEN14994.sCPE_LDe)

        ' Always returns 1. The results are the ByRef arrays r and pextr.
        Return 1

    End Function

    ''' <summary>
    ''' Berechnung des max. Entlastungsdruckes auf Grundlage einer Entlastungsfläche Ae
    ''' </summary>
    ''' <param name="Ae">Entlastungsfläche [m²]</param>
    ''' <param name="pStart">unterer Suchbereich [bar]</param>
    ''' <param name="pEnd">oberer Suchbereich [bar]</param>
    Public Function CalcPredFromAe(ByVal Ae As Double, ByVal Vessel As melnedorEnclosure, Optional ByVal pStart As Double = 0.1, Optional ByVal pEnd As Double = 2) As Double Implements ICalcMethod.CalcPredFromAe

        ' Bisection-like search. A larger area means a lower pressure, so an area above Ae raises
        ' pTemp. The step starts at 0.2 bar and is halved on each reversal of direction. The loop
        ' ends when the area is within 0.0001 m² of Ae, the search leaves pStart to pEnd or the
        ' step no longer changes pTemp.
        Dim pTemp As Double = 1.25616
        Dim i As Double = 0.2
        Dim aeTemp As Double
        Dim inc As Boolean = True 'True...Increment, False...Decrement
        Dim EH As Boolean = mErrMan.EnableList
        Dim RM As Boolean = RepMan.Enabled

        mErrMan.EnableList = False
        RepMan.Enabled = False

        Do
            aeTemp = CalcVentArea(pTemp, Vessel)

            If Math.Abs(aeTemp - Ae) < 0.0001 Then
                Exit Do
            ElseIf aeTemp > Ae Then
                'Increment
                If pTemp > pEnd Or pTemp + i = pTemp Then Exit Do
                pTemp += i
                If inc = False Then 'Die Suchrichtung wurde geändert. D.h. das Teilungsintervall muss geändert werden.
                    i = i / 2
                End If
                inc = True
            Else
                'Decrement
                If pTemp < pStart Or pTemp - i = pTemp Then Exit Do
                pTemp -= i
                If inc = True Then 'Die Suchrichtung wurde geändert. D.h. das Teilungsintervall muss geändert werden.
                    i = i / 2
                End If
                inc = False
            End If


        Loop

        mErrMan.EnableList = EH
        RepMan.Enabled = RM

        mErrMan.IsRangeOK(0.1, "<=", pTemp, "<=", 2, "", 0.0)
        Return pTemp

    End Function


    ''' <summary>
    ''' Berechnung der Rückstoßdauer
    ''' </summary>
    ''' <param name="predmax">Druckentlastungsdruck</param>
    ''' <returns>Rückstoßdauer [s]</returns>
    Public Function CalcRecoilDuration(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilDuration

        Dim tR As Double '[s]
        Dim Av As Double '[m²]

        'Readding of current boolwerte
        Dim DP As Boolean = mErrMan.EnableList
        Dim RM As Boolean = RepMan.Enabled

        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True

        'preventing of writing existing messages and reporttext while calling another classmember
        mErrMan.EnableList = False
        RepMan.Enabled = False

        Av = CalcVentArea(predmax, Vessel)

        'Negating Handlingswert is allready set true, when ErrMan.IsRangeOk is called with Apply =False
        'Start to allow writing repmants and display errors
        mErrMan.EnableList = DP
        RepMan.Enabled = RM
        'now use only AddToList variation of Errman.IsRangeOK to write errors

        tR = Vessel.Dust.KSt * Vessel.Volume * 10 ^ (-4) / (Av * predmax)
        mRepMan.WriteValue("ReportText", "t<sub>R</sub> = (K<sub>St</sub>·V·10<sup>-4</sup>)/(A<sub>v</sub>·p<sub>red,max</sub>)<br>%ReportText%")
        mRepMan.WriteValue("ReportText", " t<sub>R</sub> = " & Math.Round(tR, 2) & " s <br>%ReportText%")

        If Not mErrMan.LastCalkOk Then mErrMan.IsRangeOK(1, "=", 0.0, "", 0.0, My.EN14994Resources.cmEN14994.sCRD_AeNotValid, predmax)

        Return tR

    End Function

    ''' <summary>
    ''' Berechnung des Rückstoßimpulses
    ''' </summary>
    ''' <param name="predmax">Druckentlastungsdruck</param>
    ''' <returns>Reaktionsimpuls I_R [Ns]</returns>
    Public Function CalcRecoilImpulse(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilImpulse

        Dim IR As Double '[N·s]
        Dim FR As Double '[MN]
        Dim tR As Double '[s]

        Dim RtR As Boolean
        Dim RFR As Boolean

        'Readding of current boolwerte
        Dim DP As Boolean = mErrMan.EnableList
        Dim RM As Boolean = RepMan.Enabled

        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True

        'preventing of writing existing messages and reporttext while calling another classmember
        mErrMan.EnableList = False
        RepMan.Enabled = False

        tR = CalcRecoilDuration(predmax, Vessel)
        If Not mErrMan.LastCalkOk Then RtR = True
        ' Reset between the two calls so each failure flag belongs to its own calculation.
        mErrMan.LastCalkOk = True
        FR = CalcRecoilForce(predmax, Vessel)
        If Not mErrMan.LastCalkOk Then RFR = True
        'Negating Handlingswert is allready set true, when ErrMan.IsRangeOk is called with Apply =False
        'Start to allow writing repmants and display errors
        mErrMan.EnableList = DP
        RepMan.Enabled = RM
        'now use only AddToList variation of Errman.IsRangeOK to write errors

        IR = 0.52 * FR * tR
        mRepMan.WriteValue("ReportText", "I<sub>R</sub> = 0,52·F<sub>Rmax</sub>·t<sub>R</sub><br>%ReportText%")
        mRepMan.WriteValue("ReportText", " I<sub>R</sub> = " & Math.Round(IR, 2) & " kN·s <br>%ReportText%")

        If RtR Then mErrMan.IsRangeOK(1, "=", 0.0, "", 0.0, My.EN14994Resources.cmEN14994.sCRI_tRNotValid, predmax)
        If RFR Then mErrMan.IsRangeOK(1, "=", 0.0, "", 0.0, My.EN14994Resources.cmEN14994.sCRI_FrmaxNotValid, predmax)

        Return IR

    End Function

    ''' <summary>
    ''' Berechnung des Druckes im Kanal
    ''' </summary>
    ''' <param name="pbar">Druck im Kanal</param>
    ''' <returns>Druck [bar]</returns>
    Public Function CalcVentDuctPred(ByVal pbar As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentDuctPred

        Dim q As Double             'Dimension dY für neue Spalte
        Dim NS As Double            'Anz. Nullstellen
        Dim AP As Double

        GetPPbar(vessel, x, y)

        q = pbar - y(0)
        NS = 0
        For i As Integer = 0 To x.Length - 1

            AP = pbar - y(i)
            ' The sign of pbar minus the table value flips between neighbouring entries where the
            ' curve crosses pbar. At i = 0, AP equals q, so the product is never negative there
            ' and x(i - 1) is always a valid index.
            If AP * q < 0 Then
                NS += 1
                ' Takes whichever of the two table points lies nearer to pbar, so the answer has
                ' the 0.0001 bar resolution of the table. If several crossings exist, the last one
                ' found is returned.
                If (pbar - y(i - 1)) ^ 2 < (pbar - y(i)) ^ 2 Then
                    CalcVentDuctPred = x(i - 1)
                Else
                    CalcVentDuctPred = x(i)
                End If
            End If
            ' An exact hit counts as a root. On the next step q is 0, so the same point is not
            ' counted again as a sign change.
            If (AP = 0) Then
                NS += 1
                CalcVentDuctPred = x(i)
            End If

            q = AP

        Next i

        If NS > 1 Then
            mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sCVDP_MorePPSolutions & "<br>%ReportText%")
        End If

        If NS = 0 Then
            mErrMan.IsRangeOK(0, "=", 1, "", 0.0, My.VDI95Resources.cmVDI95.sCVDP_NoPPSolution)
        End If

        ' With no crossing the result is 0.09. That is below 0.1, so CalcVentArea treats it as a
        ' too-small pbar.
        If NS = 0 Then CalcVentDuctPred = 0.09

    End Function

    ''' <summary>
    ''' Berechnung des Druckes im Kanal
    ''' </summary>
    ''' <param name="predmax">Druckentlastungsdruck</param>
    ''' <returns>Druck [bar]</returns>
    Public Function CalcVentDuctPbar(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentDuctPbar

        ' Example for predmax 0.5: a duct below 3 gives 1.24·0.5^0.8614 = 0.68 bar, and a duct
        ' from 3 to 6 gives 2.48·0.5^0.5165 = 1.73 bar. A longer duct leaves the result at 0.
        If vessel.Reliefs(0).VentDuct.Length < 3 Then
            'Methode entspricht der VDI 3673 bis zum 2fachen Durchmesser
            mRepMan.WriteValue("ReportText", "p'<sub>red,max</sub> = 1,24 · p<sub>red</sub><sup>0,8614</sup><br>%ReportText%")
            CalcVentDuctPbar = 1.24 * predmax ^ 0.8614
        ElseIf vessel.Reliefs(0).VentDuct.Length <= 6 Then
            'Methode entspricht der VDI 3673 bis zum 3fachen Durchmesser
            mRepMan.WriteValue("ReportText", "p'<sub>red,max</sub> = 2,48 · p<sub>red</sub><sup>0,5165</sup><br>%ReportText%")
            CalcVentDuctPbar = 2.48 * predmax ^ 0.5165

        Else
            'Methode ist nicht anwendbar, da der Ventilationskanal zu lang ist
            mErrMan.IsRangeOK(0, "=", 1, "", 0.0, My.EN14994Resources.cmEN14994.sCVD_Duct2Long)

        End If

        mRepMan.WriteValue("ReportText", "p'<sub>red,max</sub> = " & Math.Round(CalcVentDuctPbar, 2) & " bar<br>%ReportText%")

    End Function

    ''' <summary>
    ''' Gibt die übergebenen Arrays p und pbar mit Werten gefüllt zurück
    ''' </summary>
    ''' <param name="vessel">Objekt des Behälters</param>
    ''' <param name="p">Array gefüllt mit pred</param>
    ''' <param name="pbar">Array gefüllt mit p'red</param>
    Public Sub GetPPbar(ByVal vessel As melnedorEnclosure, ByRef p() As Double, ByRef pbar() As Double) Implements ICalcMethod.GetPPbar

        Dim i As Integer = 0
        Dim PP As Double
        Dim dP As Double = 0.0001
        Dim PB As Double

        ' The table is built once and reused until DelPPbar clears it. It depends on the duct
        ' length of the vessel it was built for, so a different vessel or duct needs DelPPbar
        ' first.
        If Me.x Is Nothing Then
            'Rückrechnung der ventilierten Explosionsdruckes p auf pbar unqd pred
            ReDim Me.x(1.9 / dP + 1)
            ReDim Me.y(1.9 / dP + 1)

            Do
                PP = 0.1 + i * dP
                ' Each point goes through CalcVentDuctPbar and writes its report line and any
                ' duct-length error. Callers should disable both managers first, as CalcVentArea
                ' does.
                PB = CalcVentDuctPbar(PP, vessel)
                Me.x(i) = PP
                Me.y(i) = PB
                i += 1
            Loop Until PP > 2
        End If

        p = Me.x
        pbar = Me.y

    End Sub


End Class
