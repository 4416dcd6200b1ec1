' Sizes explosion vent areas for dust-filled enclosures and derives further quantities from them:
' flame length, external pressure over distance, recoil force, duration and impulse, and the
' reduced pressure a given area produces. CalcVentArea is the core. The recoil methods, CalcPextRW
' and CalcPredFromAe call it, and most of them switch the shared error list and report off around
' the call, then restore the flags they found. With a vent duct, the target pressure is first
' mapped back through a pressure table that GetPPbar builds once into the x and y fields and
' reuses until DelPPbar clears them. Range failures go to ErrMan and formula lines to RepMan under
' the ReportText key.
Imports dortaRa.My.EN14994Resources
Imports dortaRa.My.EN14491Resources
Imports dortaRa.My.VDI95Resources

Public Class EN14994
    Implements ICalcMethod

    ''' <summary>
    ''' Cached table of pred values from 0.1 upward in steps of 0.0001, filled by GetPPbar. y holds
    ''' the duct pressure CalcVentDuctPbar gives for each entry. Nothing records which vessel built
    ''' it, so it stays in use until DelPPbar clears it.
    ''' </summary>
    Dim x() As Double = Nothing
    Dim y() As Double = Nothing

    ''' <summary>
    ''' Drops the cached table so the next GetPPbar call rebuilds it from the vessel it is given.
    ''' The table depends on the vent duct length of that vessel.
    ''' </summary>
    Public Sub DelPPbar() Implements ICalcMethod.DelPPbar
        x = Nothing
        y = Nothing
    End Sub

#Region "Method Identifiers"

    Private sMethodName As String = cmEN14994.sMethodName
#End Region
#Region "Properties"

    Private mErrMan As melnedorErrorManager = New melnedorErrorManager
    Private mRepMan As melnedorReportManager = New melnedorReportManager
    Private mMaxArea As Double

    ''' <summary>
    ''' Pointer to the ErrorManager.
    ''' </summary>
    Public Property ErrMan() As melnedorErrorManager Implements ICalcMethod.ErrMan
        Get
            ' The method name is set on every read, so messages carry this method's name even
            ' after the setter has installed another manager.
            mErrMan.Method = sMethodName
            Return mErrMan
        End Get
        Set(ByVal value As melnedorErrorManager)
            mErrMan = value
        End Set
    End Property
    ''' <summary>
    ''' Pointer to the reportmanager
    ''' </summary>
    Public Property RepMan() As melnedorReportManager Implements ICalcMethod.RepMan
        Get
            Return mRepMan
        End Get
        Set(ByVal value As melnedorReportManager)
            mRepMan = value
        End Set
    End Property
    Public Property MaxArea() As Double Implements ICalcMethod.MaxArea
        Get
            Return mMaxArea
        End Get
        Set(ByVal value As Double)
            mMaxArea = value
        End Set
    End Property
#End Region
#Region "Public Functions"

    ''' <summary>
    ''' Returns the vent area for the target reduced pressure predmax. HzuD up to 2 uses the
    ''' compact-enclosure formula; above 2 up to 10 uses the end- or along-venting formulas; above
    ''' 10 only a range check runs and 0 is returned. 0 is also returned for an elongated vessel
    ''' whose venting method is neither of the two. Only Reliefs(0) is read.
    ''' </summary>
    Public Function CalcVentArea(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentArea
        Dim predmax_s As Double
        Dim pred2_temp As Double
        Dim temp As Double
        Dim va As Double

        mErrMan.Pred = predmax
        ' LastCalkOk is reset here so callers can read it after this call and see whether this run
        ' flagged anything.
        mErrMan.LastCalkOk = True

        ' With a duct, predmax is the pressure wanted with the duct fitted. It is replaced by the
        ' duct-free pred whose duct pressure matches, so the rest of the method sizes the area for
        ' that value.
        If Vessel.Reliefs(0).VentDuct.Length > 0 Then
            predmax_s = predmax
            mErrMan.Pred = predmax_s

            Dim eneableErcld As Boolean = mErrMan.EnableList
            Dim replst As Boolean = RepMan.Enabled

            ' The search runs silently. On first use it also builds the whole pressure table,
            ' which would otherwise write formula lines for every table entry.
            RepMan.Enabled = False
            mErrMan.EnableList = False

            predmax = CalcVentDuctPred(predmax_s, Vessel)
            mErrMan.EnableList = eneableErcld
            RepMan.Enabled = replst

            ' CalcVentDuctPred returns 0.09 when it finds no match, which always lands here. A
            ' comparison that cannot hold (1 < 0) is used to post the too-small message.
            If predmax < 0.1 Then
                mErrMan.IsRangeOK(1, "<", 0, "", 0, cmEN14491.sCVA_PbarToSmall, predmax_s)
                mRepMan.WriteValue("ReportText", cmEN14491.sCVA_PbarToSmall & "<br>%ReportText%")
            Else

                ' These calls run with reporting on, so the duct formula, its result and any
                ' several-solutions notice appear in the report.
                pred2_temp = CalcVentDuctPbar(predmax, Vessel)
                CalcVentDuctPred(predmax_s, Vessel)

                mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2, cmVDI95.sCVA_DuctPredNotValid)
                mRepMan.WriteValue("ReportText", cmVDI95.sReportVentDuctPbarP & "<br>%ReportText%")

                ' PredmaxOrg receives the duct-free pressure the area is sized for; P'redmax
                ' receives the requested pressure with the duct.
                mRepMan.WriteValue("PredmaxOrg", predmax, 2)
                mRepMan.WriteValue("P'redmax", predmax_s, 2)
            End If

        End If

        If Vessel.HzuD <= 2 Then

            mRepMan.WriteValue("ReportText", cmEN14994.sReportCompactEnclosure & "<br>%ReportText%")
            mRepMan.WriteValue("ReportText", cmEN14994.sReportCompactEnclosureConditions & "<br><br>%ReportText%")

            ' Keeps the pressure as it was before any partial-fill change.
            predmax_s = predmax
            If Not Vessel.FillFraction = 1 Then
                mRepMan.WriteValue("ReportText", cmEN14994.sReportPartialFilling & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", cmEN14994.sCVA_PF.Replace("%X%", (Vessel.FillFraction * 100).ToString) & "<br>%ReportText%")
                ' Above half-filled no reduction is applied (step A). At or below half, step B
                ' divides predmax by 2.25·FF − 0.125. For example, FF = 0.3 gives a divisor of
                ' 0.55, so predmax 0.5 becomes about 0.91.
                If Vessel.FillFraction > 0.5 Then
                    ' Step (A)
                    mRepMan.WriteValue("ReportText", cmEN14994.sCVA_PFtoLow & "<br>%ReportText%")
                Else
                    ' Step (B)
                    pred2_temp = predmax / (2.25 * Vessel.FillFraction - 0.125)
                    ' The raised pressure replaces predmax only when Pstat is exactly 0.1 and the
                    ' result is below 1. Otherwise the report states the reduction does not apply,
                    ' and predmax is unchanged.
                    If Vessel.Reliefs(0).Pstat = 0.1 Then
                        If pred2_temp < 1 Then
                            mRepMan.WriteValue("ReportText", cmEN14994.sCVA_PFnewPred.Replace("%prednew%", System.Math.Round(pred2_temp, 2).ToString) & "<br>%ReportText%")
                            predmax = pred2_temp
                        Else
                            mRepMan.WriteValue("ReportText", cmEN14994.sCVA_PF_Pred.Replace("%prednew%", System.Math.Round(pred2_temp, 2).ToString) & "<br>%ReportText%")
                            mRepMan.WriteValue("ReportText", cmEN14994.sCVA_PF_NotApplicable & "<br>%ReportText%")
                        End If
                    Else
                        mRepMan.WriteValue("ReportText", cmEN14994.sCVA_PF_Pstat & "<br>%ReportText%")
                        mRepMan.WriteValue("ReportText", cmEN14994.sCVA_PF_NotApplicable & "<br>%ReportText%")
                    End If

                End If
                mRepMan.WriteValue("ReportText", "<br>%ReportText%")
            End If


            ' These checks only record messages. The formula below is evaluated with the inputs as
            ' given, whatever the checks find.
            mErrMan.IsRangeOK(Vessel.Volume, "<=", 1000, "", 0, cmEN14994.sCVA_V)
            mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 550, "", 0, cmEN14994.sCVA_KSt)
            mErrMan.IsRangeOK(0.1, "<=", Vessel.Reliefs(0).Pstat, "<=", 0.5, cmEN14994.sCVA_Pstat)
            mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat + 0.05, "<", predmax, "", 0, cmEN14994.sCVA_PredMax)
            mErrMan.IsRangeOK(predmax, "<=", 2, "", 0, cmEN14994.sCVA_PredMax1)

            mRepMan.WriteValue("ReportText", "A = {(0,1265·Log(K<sub>G</sub>)-0,0567)·p<sub>red</sub><sup>-0,5817</sup>+0,1754·p<sub>red</sub><sup>-0,5722</sup>·(p<sub>stat</sub>-0,1)}·V<sup>2/3</sup><br>%ReportText%")

            ' Example: KSt 200, predmax 0.5, Pstat 0.1, V 10. The first bracket is 0.1265·2.301 −
            ' 0.0567 = 0.2344; times 0.5^−0.5817 ≈ 1.497 this gives 0.351. The Pstat term is zero.
            ' Times 10^(2/3) ≈ 4.642 this gives A ≈ 1.63 m².
            va = ((0.1265 * System.Math.Log10(Vessel.Dust.KSt) - 0.0567) * System.Math.Pow(predmax, -0.5817) + 0.1754 * System.Math.Pow(predmax, -0.5722) * (Vessel.Reliefs(0).Pstat - 0.1)) * System.Math.Pow(Vessel.Volume, 0.6666666666666666)
            mRepMan.WriteValue("ReportText", "A = " & System.Math.Round(va, 2).ToString & " m²<br>%ReportText%")

            ' The area is divided by the vent efficiency, so Ef 0.8 turns 1.63 into 2.04 m². An Ef
            ' of 1 needs no change, and 0 is skipped so there is no division by zero.
            If Not Vessel.Reliefs(0).Ef = 1 And Not Vessel.Reliefs(0).Ef = 0 Then
                temp = va / Vessel.Reliefs(0).Ef
                va = temp

                mRepMan.WriteValue("ReportText", "E<sub>f</sub> = " & System.Math.Round(Vessel.Reliefs(0).Ef, 2).ToString & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "A<sub>v</sub> = A/E<sub>f</sub> = " & System.Math.Round(temp, 2).ToString & " m²<br>%ReportText%")

            End If

            predmax = predmax_s


        ElseIf Vessel.HzuD <= 10 Then
            mRepMan.WriteValue("ReportText", cmEN14994.sReportElongatedEnclosure & "<br>%ReportText%")
            mRepMan.WriteValue("ReportText", cmEN14994.sReportCompactEnclosureConditions & "<br><br>%ReportText%")
            If Vessel.VentingMethod = enVentingMethod.EndVenting Then

                mRepMan.WriteValue("ReportText", cmEN14994.sReportEndVenting & "<br>%ReportText%")

                ' BurnVelocity is divided by 100 before both this check and the formulas, so the
                ' 0.46 limit applies to the scaled value.
                mErrMan.IsRangeOK(Vessel.Dust.BurnVelocity / 100, "<=", 0.46, "", 0, cmEN14994.sCVA_SU)
                mErrMan.IsRangeOK(Vessel.Volume, "<=", 200, "", 0, cmEN14994.sCVA_V1)
                mErrMan.IsRangeOK(predmax, "<=", 1, "", 0, cmEN14994.sCVA_PredMax2)
                mErrMan.IsRangeOK(2, "<", Vessel.HzuD, "<=", 10, cmEN14994.sCVA_HzuD)
                mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "<=", 0.5, cmEN14994.sCVA_Pstat1)
                mErrMan.IsRangeOK(0.5, "<=", Vessel.Reliefs(0).Inertia, "<", 5, cmEN14994.sCVA_W)

                Dim pred1, pred2 As Double
                Try
                    ' 0.01 is the area kept only if something in the block throws. Double division
                    ' by zero does not throw; it yields Infinity or NaN, which then passes into
                    ' Max.
                    va = 0.01
                    ' Each term solves its pressure formula for the area. pred1 rearranges pred =
                    ' Pstat + 0.023·Su²·(Acs/A)·Inertia·HzuD^(1/3)·V^(−1/3) for A. pred2
                    ' rearranges the x/D term, with a 0.15 offset when Pstat exceeds 0.06. Taking
                    ' the larger area keeps both pressures at or below predmax.
                    pred1 = 0.023 * System.Math.Pow((Vessel.Dust.BurnVelocity / 100), 2) * Vessel.Acs * Vessel.Reliefs(0).Inertia * System.Math.Pow(Vessel.HzuD, 1 / 3) / (predmax - Vessel.Reliefs(0).Pstat) / System.Math.Pow(Vessel.Volume, 1 / 3)
                    If Vessel.Reliefs(0).Pstat <= 0.06 Then
                        pred2 = 0.015 * Vessel.x / Vessel.D * Vessel.Acs / predmax
                    Else
                        pred2 = 0.015 * Vessel.x / Vessel.D * Vessel.Acs / (predmax - 0.15)
                    End If
                    va = System.Math.Max(pred1, pred2)
                Catch

                End Try

                mRepMan.WriteValue("ReportText", "A = " & System.Math.Round(va, 2).ToString & " m²<br>%ReportText%")

                ' K is the ratio of the cross-section Acs to the chosen vent area.
                mRepMan.WriteValue("ReportText", "K = A<sub>cs</sub>/A = %K%".Replace("%K%", System.Math.Round(Vessel.Acs / va, 2)) & "<br>%ReportText%")

                ' Both pressures are back-calculated from the chosen area. The term that set the
                ' area reproduces predmax, and the other comes out lower because its area is
                ' larger than it needed.
                pred1 = Vessel.Reliefs(0).Pstat + 0.023 * System.Math.Pow((Vessel.Dust.BurnVelocity / 100), 2) * Vessel.Acs / va * Vessel.Reliefs(0).Inertia * System.Math.Pow(Vessel.HzuD, 1 / 3) / System.Math.Pow(Vessel.Volume, 1 / 3)
                mRepMan.WriteValue("ReportText", "p<sub>red,1</sub> = p<sub>stat</sub>+(0,023·S<sub>u</sub><sup>2</sup>·K·M·(L/D)<sup>1/3</sup>)·V<sup>-1/3</sup> = %pred1% bar".Replace("%pred1%", System.Math.Round(pred1, 2).ToString) & "<br>%ReportText%")

                If Vessel.Reliefs(0).Pstat <= 0.06 Then


                    pred2 = 0.015 * Vessel.x / Vessel.D * Vessel.Acs / va
                    mRepMan.WriteValue("ReportText", "p<sub>red,2</sub> = 0,015·K·x/D = %pred2% bar".Replace("%pred2%", System.Math.Round(pred2, 2)) & "<br>%ReportText%")

                Else
                    pred2 = 0.015 * Vessel.x / Vessel.D * Vessel.Acs / va + 0.15
                    mRepMan.WriteValue("ReportText", "p<sub>red,2</sub> = 0,15 + 0,015·K·x/D = %pred2% bar".Replace("%pred2%", System.Math.Round(pred2, 2)) & "<br>%ReportText%")

                End If

                mRepMan.WriteValue("ReportText", "A = " & System.Math.Round(va, 2).ToString & " m²<br>%ReportText%")

            ElseIf Vessel.VentingMethod = enVentingMethod.AlongVenting Then
                mRepMan.WriteValue("ReportText", cmEN14994.sReportAlongVenting & "<br>%ReportText%")
                mErrMan.IsRangeOK(Vessel.Dust.BurnVelocity / 100, "<=", 0.46, "", 0, cmEN14994.sCVA_SU)
                mErrMan.IsRangeOK(Vessel.Volume, "<=", 200, "", 0, cmEN14994.sCVA_V1)
                mErrMan.IsRangeOK(predmax, "<=", 1, "", 0, cmEN14994.sCVA_PredMax2)
                mErrMan.IsRangeOK(2, "<", Vessel.HzuD, "<=", 10, cmEN14994.sCVA_HzuD)
                mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "<=", 0.5, cmEN14994.sCVA_Pstat1)
                mErrMan.IsRangeOK(0.5, "<=", Vessel.Reliefs(0).Inertia, "<", 5, cmEN14994.sCVA_W)
                Dim pred1, pred2, pred3 As Double
                Try
                    va = 0.01
                    pred1 = 0.023 * System.Math.Pow((Vessel.Dust.BurnVelocity / 100), 2) * Vessel.Acs * Vessel.Reliefs(0).Inertia * System.Math.Pow(Vessel.HzuD, 1 / 3) / (predmax - Vessel.Reliefs(0).Pstat) / System.Math.Pow(Vessel.Volume, 1 / 3)
                    ' Three area terms, each from a pressure formula solved for A. The largest is
                    ' taken, so none of the three pressures back-calculated below exceeds predmax.
                    pred2 = 0.07 * Vessel.x / Vessel.D * Vessel.Acs / (predmax - Vessel.Reliefs(0).Pstat)
                    pred3 = 0.085 * Vessel.x / Vessel.D * Vessel.Acs / (predmax - Vessel.Reliefs(0).Pstat)
                    va = System.Math.Max(System.Math.Max(pred1, pred2), pred3)
                Catch

                End Try

                mRepMan.WriteValue("ReportText", "A = " & System.Math.Round(va, 2).ToString & " m²<br>%ReportText%")

                mRepMan.WriteValue("ReportText", "K = A<sub>cs</sub>/A = %K%".Replace("%K%", System.Math.Round(Vessel.Acs / va, 2)) & "<br>%ReportText%")

                ' Same back-check as for end venting: the term that gave va returns predmax, and
                ' the others fall below it.
                pred1 = Vessel.Reliefs(0).Pstat + 0.023 * System.Math.Pow((Vessel.Dust.BurnVelocity / 100), 2) * Vessel.Acs / va * Vessel.Reliefs(0).Inertia * System.Math.Pow(Vessel.HzuD, 1 / 3) / System.Math.Pow(Vessel.Volume, 1 / 3)
                pred2 = Vessel.Reliefs(0).Pstat + 0.07 * Vessel.x / Vessel.D * Vessel.Acs / va
                pred3 = Vessel.Reliefs(0).Pstat + 0.085 * Vessel.x / Vessel.D * Vessel.Acs / va

                mRepMan.WriteValue("ReportText", "p<sub>red,1</sub> = p<sub>stat</sub>+(0,023·S<sub>u</sub><sup>2</sup>·K·M·(L/D)<sup>1/3</sup>)·V<sup>-1/3</sup> = %pred1% bar".Replace("%pred1%", System.Math.Round(pred1, 2).ToString) & "<br>%ReportText%")

                mRepMan.WriteValue("ReportText", "p<sub>red,2</sub> = p<sub>stat</sub> + 0,070·K·x/D = %pred2% bar".Replace("%pred2%", System.Math.Round(pred2, 2)) & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "p<sub>red,3</sub> = p<sub>stat</sub> + 0,085·K·x/D = %pred2% bar".Replace("%pred2%", System.Math.Round(pred3, 2)) & "<br>%ReportText%")

                mRepMan.WriteValue("ReportText", "A = " & System.Math.Round(va, 2).ToString & " m²<br>%ReportText%")


            End If

        Else
            ' Beyond HzuD 10 no formula applies. This check posts its message, and va stays 0.
            mErrMan.IsRangeOK(2, "<", Vessel.HzuD, "<=", 10, cmEN14994.sCVA_HzuD)
        End If

        Return va
    End Function
    ''' <summary>
    ''' Flame length depends only on the cube root of the volume: V = 8 gives 10·2 = 20 m. The
    ''' checks record out-of-range inputs but do not stop the calculation.
    ''' </summary>
    Public Function CalcFlameLength(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcFlameLength
        Dim temp As Double = 0
        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True

        mErrMan.IsRangeOK(0.1, "<=", Vessel.Volume, "<=", 50, cmEN14994.sCFL_V)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, cmEN14994.sCFL_pstat)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1, cmEN14994.sCFL_pred)
        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9, "", 0, cmEN14994.sCFL_pmax)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 100, "", 0, cmEN14994.sCFL_KSt)
        mErrMan.IsRangeOK(1, "<=", Vessel.HzuD, "<", 2, cmEN14994.sCFL_HzuD)

        mRepMan.WriteValue("ReportText", "L<sub>F</sub> = 10·V<sup>1/3</sup><br>%ReportText%")

        temp = 10 * System.Math.Pow(Vessel.Volume, 1 / 3)
        mRepMan.WriteValue("ReportText", "L<sub>F</sub> = " & System.Math.Round(temp, 2).ToString & " m<br>%ReportText%")
        Return temp
    End Function

    ''' <summary>
    ''' Returns -1 without computing anything. CalcPextMax, CalcPextMaxDistance and CalcPextR below
    ''' do the same.
    ''' </summary>
    Public Function CalcFlameWidth(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcFlameWidth
        Dim temp As Double = 0

        Return -1
    End Function
    Public Function CalcPextMax(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcPextMax
        Dim temp As Double = -1

        Return temp
    End Function
    ''' <summary>
    ''' Berechnung der Rückstoßkraft für L/D <= 2
    ''' </summary>
    ''' <param name="predmax">Max. Reduzierter Explosionsüberdruck prd,max</param>
    ''' <param name="vessel">Behälter</param>
    ''' <returns>Rückstoßkraft </returns>
    Public Function CalcRecoilForce(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilForce
        Dim temp As Double = 0
        ' The incoming flags are saved and restored, so the nested CalcVentArea writes neither
        ' messages nor report lines. A caller that had them off, such as CalcRecoilImpulse, keeps
        ' them off.
        Dim enMeld As Boolean = mErrMan.EnableList
        Dim enRM As Boolean = RepMan.Enabled

        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False
        RepMan.Enabled = False

        ' Example: A 1.63 m² at predmax 0.5 gives 119·1.63·0.5 ≈ 97 kN.
        temp = 119 * CalcVentArea(predmax, vessel) * predmax

        mErrMan.EnableList = enMeld
        RepMan.Enabled = enRM

        mRepMan.WriteValue("ReportText", "F<sub>Rmax</sub> = 119·A<sub>v</sub>·p<sub>red,max</sub> <br>%ReportText%")
        mRepMan.WriteValue("ReportText", " F<sub>R,max</sub> = " & System.Math.Round(temp, 2) & " kN <br>%ReportText%")

        ' LastCalkOk was set true before the nested call. If it is false now, one summary message
        ' replaces the suppressed details, posted through a condition that never holds (1 = 0).
        If Not mErrMan.LastCalkOk Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, cmEN14994.sCRF_AeNotValid, predmax)
        End If
        Return temp
    End Function
    Public Function CalcPextMaxDistance(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcPextMaxDistance
        Dim temp As Double = -1

        Return temp
    End Function

    Public Function CalcPextR(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure, ByRef r() As Double, ByRef pextr() As Double) As Double Implements ICalcMethod.CalcPextR
        Dim temp As Double = -1

        Return temp
    End Function
    ''' <summary>
    ''' Calculate the external pressure over the distance from the vent
    ''' </summary>
    ''' <param name="predmax">Explosion Pressure</param>
    ''' <param name="Vessel">Enclosure</param>
    ''' <param name="r">Pointer for R-Values</param>
    ''' <param name="pextr">Pointer for Pressure Values</param>
    ''' <returns>CalcOK</returns>
    Public Function CalcPextRW(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure, ByVal w As Double, ByRef r() As Double, ByRef pextr() As Double) As Double Implements ICalcMethod.CalcPextRW
        Dim temp As Double

        ' Here pred_max is the largest distance, not a pressure. r runs from 0 to 30 in 100 steps
        ' of 0.3. temp is never assigned, so it starts at 0.
        Dim pred_max As Double = 30
        ' This call runs with reporting on, so the vent-area derivation also appears in the
        ' report.
        Dim ve_area As Double = CalcVentArea(predmax, Vessel)

        ReDim r(100)
        ReDim pextr(100)

        Dim i As Integer
        i = 0
        For i = 0 To 100
            Dim r_temp As Double = temp + i * (pred_max - temp) / 100
            r(i) = r_temp
            ' At the vent itself the division by r is skipped, and the pressure is predmax.
            If r_temp = 0 Then
                pextr(i) = predmax
            Else
                ' Example: predmax 0.5, A 1.63, r 3, w 0. sqrt(1.63/3) ≈ 0.737, raised to 1.35
                ' gives ≈ 0.662, and times 1.24·0.5 this gives about 0.41 bar. A nonzero w divides
                ' the curve by 1 + (w/56)², so w = 56 halves it.
                pextr(i) = 1.24 * predmax * System.Math.Pow(System.Math.Sqrt(ve_area / r_temp), 1.35) / (1 + (w / 56) ^ 2)
            End If
        Next

        ' The checks run after the arrays are filled. The arrays are returned whatever the checks
        ' find, and the return value is 1 in every case.
        mErrMan.IsRangeOK(0.1, "<=", Vessel.Volume, "<=", 250, cmEN14994.sCPE_V)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, cmEN14994.sCPE_pstat)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1, cmEN14994.sCPE_pred)
        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9, "", 0, cmEN14994.sCPE_pmax)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, "", 0, cmEN14994.sCPE_KSt)
        mErrMan.IsRangeOK(Vessel.HzuD, "<", 2, "", 0, cmEN14994.sCPE_LDe)

        Return 1

    End Function


    ''' <summary>
    ''' Inverts CalcVentArea: it searches for the reduced pressure whose vent area matches Ae,
    ''' starting from 1.25616. pStart and pEnd only decide whether stepping may continue, so the
    ''' final pred can lie one step outside them.
    ''' </summary>
    Public Function CalcPredFromAe(ByVal Ae As Double, ByVal Vessel As melnedorEnclosure, Optional ByVal pStart As Double = 0.1, Optional ByVal pEnd As Double = 2) As Double Implements ICalcMethod.CalcPredFromAe
        Dim pred As Double = 1.25616
        Dim delta As Double = 0.2
        Dim area As Double
        Dim lastUp As Boolean = True
        Dim enMeld As Boolean = mErrMan.EnableList
        Dim enRM As Boolean = RepMan.Enabled

        ' The trials write no errors or report lines; only the result is checked below.
        mErrMan.EnableList = False
        RepMan.Enabled = False

        ' Vent area falls as pred rises, so an area above Ae pushes pred up, and the step halves
        ' at each change of direction. The loop exits when the area comes within 0.0001 m² of
        ' Ae, when pred is no longer positive or has left pStart to pEnd, or when the step no
        ' longer changes pred.
        Do While pred > 0
            area = CalcVentArea(pred, Vessel)
            If System.Math.Abs(area - Ae) < 0.0001 Then
                Exit Do
            End If
            If area > Ae Then
                If pred > pEnd Or pred + delta = pred Then Exit Do
                pred += delta
                ' lastUp starts true, so a first step downward already halves delta. An area below
                ' Ae on the first trial moves pred to 1.05616 and delta to 0.1.
                If Not lastUp Then delta /= 2
                lastUp = True
            Else
                If pred < pStart Or pred - delta = pred Then Exit Do
                pred -= delta
                If lastUp Then delta /= 2
                lastUp = False
            End If
        Loop

        mErrMan.EnableList = enMeld
        RepMan.Enabled = enRM
        ' Messages are back on at this point, so a result outside 0.1 to 2 is flagged. The message
        ' text is empty.
        mErrMan.IsRangeOK(0.1, "<=", pred, "<=", 2, "")
        Return pred
    End Function

    Public Function CalcRecoilDuration(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilDuration
        Dim temp As Double
        Dim ae As Double
        Dim enMeld As Boolean = mErrMan.EnableList
        Dim enRM As Boolean = RepMan.Enabled

        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False
        RepMan.Enabled = False

        ae = CalcVentArea(predmax, Vessel)

        mErrMan.EnableList = enMeld
        RepMan.Enabled = enRM

        ' Example: KSt 200, V 10 and A 1.63 at predmax 0.5 give 200·10·0.0001/(1.63·0.5) ≈ 0.25 s.
        ' A zero area gives Infinity, not an exception.
        temp = Vessel.Dust.KSt * Vessel.Volume * 0.0001 / (ae * predmax)

        mRepMan.WriteValue("ReportText", "t<sub>R</sub> = (K<sub>St</sub>·V·10<sup>-4</sup>)/(A<sub>v</sub>·p<sub>red,max</sub>)<br>%ReportText%")
        mRepMan.WriteValue("ReportText", " t<sub>R</sub> = " & System.Math.Round(temp, 2) & " s <br>%ReportText%")

        If Not mErrMan.LastCalkOk Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, cmEN14994.sCRD_AeNotValid, predmax)
        End If
        Return temp
    End Function

    ''' <summary>
    ''' Calls CalcRecoilDuration and CalcRecoilForce with messages and the report off. Each of them
    ''' saves and restores the flags it found, so their report lines and summary messages stay
    ''' suppressed too. LastCalkOk is read after each call separately, so a failure is attributed to
    ''' tR or to FRmax.
    ''' </summary>
    Public Function CalcRecoilImpulse(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilImpulse
        Dim temp As Double
        Dim tR As Double
        Dim FRmax As Double
        Dim bErrtR As Boolean
        Dim bErrFmax As Boolean
        Dim enMeld As Boolean = mErrMan.EnableList
        Dim enRM As Boolean = RepMan.Enabled

        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False
        RepMan.Enabled = False

        tR = CalcRecoilDuration(predmax, Vessel)
        If Not mErrMan.LastCalkOk Then bErrtR = True
        mErrMan.LastCalkOk = True
        FRmax = CalcRecoilForce(predmax, Vessel)
        If Not mErrMan.LastCalkOk Then bErrFmax = True

        mErrMan.EnableList = enMeld
        RepMan.Enabled = enRM

        ' Example: FRmax 97 kN and tR 0.245 s give 0.52·97·0.245 ≈ 12.4 kN·s.
        temp = 0.52 * FRmax * tR

        mRepMan.WriteValue("ReportText", "I<sub>R</sub> = 0,52·F<sub>Rmax</sub>·t<sub>R</sub><br>%ReportText%")
        mRepMan.WriteValue("ReportText", " I<sub>R</sub> = " & System.Math.Round(temp, 2) & " kN·s <br>%ReportText%")

        If bErrtR Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, cmEN14994.sCRI_tRNotValid, predmax)
        End If
        If bErrFmax Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, cmEN14994.sCRI_FrmaxNotValid, predmax)
        End If

        Return temp
    End Function
    ''' <summary>
    ''' Inverts CalcVentDuctPbar over the cached table. At a sign change it returns the table pred
    ''' whose duct pressure lies closer to pbar.
    ''' </summary>
    Public Function CalcVentDuctPred(ByVal pbar As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentDuctPred
        GetPPbar(vessel, x, y)
        Dim temp As Double
        Dim temp_last As Double
        Dim temp_min As Double = 100
        temp = 100
        Dim m_N As Double = 0
        Dim Ergebnis As Double
        ' temp_last starts equal to the first difference, so the sign test cannot fire at i = 0,
        ' and x(i − 1) is never read before the start.
        temp_last = pbar - y(0)
        ' eigene suche fallen alle ergebnisse an einer stelle zusammen
        For i As Integer = 0 To x.Length - 1
            temp = pbar - y(i)
            ' A sign change between neighbours counts one solution and picks whichever of the two
            ' points is closer; with several crossings the last one wins. An exact zero is counted
            ' separately, and the next product is then 0 rather than negative, so it is not
            ' counted twice.
            If temp * temp_last < 0 Then
                m_N += 1
                If (pbar - y(i - 1)) ^ 2 < (pbar - y(i)) ^ 2 Then
                    Ergebnis = x(i - 1)
                Else
                    Ergebnis = x(i)
                End If
            End If
            If temp = 0 Then
                m_N += 1
                Ergebnis = x(i)
            End If
            temp_last = temp
        Next

        If m_N > 1 Then
            mRepMan.WriteValue("ReportText", cmVDI95.sCVDP_MorePPSolutions & "<br>%ReportText%")
        End If
        If m_N = 0 Then
            mErrMan.IsRangeOK(0, "=", 1, "", 0, cmVDI95.sCVDP_NoPPSolution)
        End If

        ' 0.09 is below the 0.1 floor, so CalcVentArea treats a failed search as a pressure that
        ' is too small.
        If m_N = 0 Then Ergebnis = 0.09

        Return Ergebnis

    End Function
    ''' <summary>
    ''' Example at predmax 0.5: VentDuct.Length under 3 gives 1.24·0.5^0.8614 ≈ 0.68 bar, and 3 to 6
    ''' gives 2.48·0.5^0.5165 ≈ 1.73 bar. Longer ducts post an error and return 0, which leaves the
    ''' whole table at 0.
    ''' </summary>
    Public Function CalcVentDuctPbar(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentDuctPbar
        Dim temp As Double

        If vessel.Reliefs(0).VentDuct.Length < 3 Then
            mRepMan.WriteValue("ReportText", "p'<sub>red,max</sub> = 1,24 · p<sub>red</sub><sup>0,8614</sup><br>%ReportText%")
            temp = 1.24 * System.Math.Pow(predmax, 0.8614)
        ElseIf vessel.Reliefs(0).VentDuct.Length <= 6 Then
            mRepMan.WriteValue("ReportText", "p'<sub>red,max</sub> = 2,48 · p<sub>red</sub><sup>0,5165</sup><br>%ReportText%")
            temp = 2.48 * System.Math.Pow(predmax, 0.5165)
        Else
            mErrMan.IsRangeOK(0, "=", 1, "", 0, cmEN14994.sCVD_Duct2Long)
        End If

        mRepMan.WriteValue("ReportText", "p'<sub>red,max</sub> = " & System.Math.Round(temp, 2) & " bar<br>%ReportText%")

        Return temp
    End Function
    Public Sub GetPPbar(ByVal vessel As melnedorEnclosure, ByRef p() As Double, ByRef pbar() As Double) Implements ICalcMethod.GetPPbar
        Dim i As Integer = 0
        Dim pred As Double
        Dim temp As Double

        ' Builds the table only when none is cached: pred runs from 0.1 in steps of 0.0001 until
        ' it passes 2, calling CalcVentDuctPbar about 19,000 times. Each call writes report lines
        ' unless the report is off, which CalcVentArea arranges before the first build.
        Dim step_value As Double = 0.0001
        If x Is Nothing Then
            ReDim x(1.9 / step_value + 1)
            ReDim y(1.9 / step_value + 1)
            Do
                pred = 0.1 + i * step_value
                temp = CalcVentDuctPbar(pred, vessel)
                x(i) = pred
                y(i) = temp
                i += 1
            Loop Until pred > 2
        End If

        ' Hands back the field arrays themselves, not copies. CalcVentDuctPred passes x and y in,
        ' so these lines then assign the fields to themselves.
        p = x
        pbar = y

    End Sub

#End Region

End Class
