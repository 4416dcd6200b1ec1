' Computes the vent area a vessel or room needs from its dust data and reduced pressure, and
' derives from that area the flame length, outside pressure, safety distance, recoil force,
' duration and impulse, plus two searches: one from a duct pressure back to a pressure, one from a
' given area to a pressure. Every calculation checks its inputs through the error manager's
' IsRangeOK and writes HTML report lines to the report manager. Derived quantities call
' CalcVentArea or CalcFlameLength with the error list and report switched off, then restore both
' switches and write their own lines. The x and y arrays cache a sampled pressure table that
' GetPPbar builds and CalcVentDuctPred searches; DelPPbar empties it.
Imports System.Math
Imports System.Diagnostics.Debug
Public Class VDI3673_Juli1995
    Implements ICalcMethod

    ''' <summary>
    ''' Sampled pressures starting at 0.1 in steps of 0.0001, filled by GetPPbar; y holds
    ''' CalcVentDuctPbar at each entry. Both stay until DelPPbar clears them.
    ''' </summary>
    Dim x() As Double
    Dim y() As Double
    ''' <summary>
    ''' Written into the error manager's Method each time the ErrMan property is read.
    ''' </summary>
    Dim sMethodName As String = My.VDI95Resources.cmVDI95.sMethodName
    Dim mErrMan As New melnedorErrorManager
    Dim mRepMan As New melnedorReportManager
    ''' <summary>
    ''' Only stored and returned through MaxArea; no calculation here reads it.
    ''' </summary>
    Dim mMaxArea As Double


    ''' <summary>
    ''' GetPPbar rebuilds the table only when x is Nothing and does not look at which vessel it
    ''' gets. Call this whenever the vessel's duct, dust or shape changes, or CalcVentDuctPred keeps
    ''' searching the old table.
    ''' </summary>
    Public Sub DelPPbar() Implements ICalcMethod.DelPPbar
        x = Nothing
        y = Nothing
    End Sub

    Public Property ErrMan() As dortaRa.melnedorErrorManager Implements ICalcMethod.ErrMan
        Get
            ' Because Method is set on every read, a manager assigned from outside also carries
            ' this class's method name once it is read here.
            mErrMan.Method = sMethodName
            Return mErrMan
        End Get
        Set(ByVal Value As dortaRa.melnedorErrorManager)
            mErrMan = Value
        End Set
    End Property
    Public Property RepMan() As dortaRa.melnedorReportManager Implements ICalcMethod.RepMan
        Get
            Return mRepMan
        End Get
        Set(ByVal Value As dortaRa.melnedorReportManager)
            mRepMan = Value
        End Set
    End Property
    Public Property MaxArea() As Double Implements ICalcMethod.MaxArea
        Get
            Return mMaxArea
        End Get
        Set(ByVal Value As Double)
            mMaxArea = Value
        End Set
    End Property

    ''' <summary>
    ''' Calculates needed vent area
    ''' </summary>
    Public Function CalcVentArea(ByVal predmax As Double, ByVal vessel As dortaRa.melnedorEnclosure) As Double Implements ICalcMethod.CalcVentArea
        ' ventarea starts at 0, so an enclosure type other than Vessel or Room skips both branches
        ' and reaches the Ef step with 0.
        Dim ventarea, predmaxtemp, volbehalter As Double

        mErrMan.Pred = predmax
        ' LastCalkOk is reset at the start of each run; the wrapping methods test it after calling
        ' this to decide whether to record one summary error.
        mErrMan.LastCalkOk = True

        If vessel.EnclosureType = dortaRa.enEnclosureType.Vessel Then 'Vessel
            ' With a vent duct, the given predmax is treated as the pressure with the duct.
            ' CalcVentDuctPred maps it to the pressure whose duct value matches, and every formula
            ' below uses that value. Example: homogeneous cubic vessel, duct up to 3 m, table y =
            ' 1.84·x^0.654; an input of 1.0 gives x ≈ (1/1.84)^(1/0.654) ≈ 0.39.
            If vessel.Reliefs(0).VentDuct.Length > 0 Then 'VentDuct
                predmaxtemp = predmax
                mErrMan.Pred = predmaxtemp
                predmax = CalcVentDuctPred(predmaxtemp, vessel)
                ' When the table has no crossing, CalcVentDuctPred returns 0.09. That value is
                ' below 0.1, so this check records it.
                mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2, My.VDI95Resources.cmVDI95.sCVA_DuctPredNotValid)
                ' Each ReportText write puts its own text before a fresh %ReportText% marker, so
                ' the marker stays after the newest line for the next write.
                mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportVentDuctPbarP & "<br>%ReportText%")
                mRepMan.WriteValue("PredmaxOrg", predmax, 2)
                mRepMan.WriteValue("P'redmax", predmaxtemp, 2)
            End If

            If vessel.Dust.DustCloudType = dortaRa.enDustCloudType.homogeneous Then 'homogen?
                mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportHomogenCalc & "<br>%ReportText%")
                ' Uses the pressure after any duct mapping. The elongated correction factor
                ' (−4.305·log10(predmax)+0.758) reaches zero at predmax = 10^(0.758/4.305) ≈ 1.5.
                ' Above that it would shrink the area, and such cases go to the uncorrected
                ' formula here.
                If vessel.HzuD < 2 Or predmax > 1.5 Then 'kubischer Behälter oder Pred hoch
                    mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportCubicVessel & "<br>%ReportText%")
                    mErrMan.IsRangeOK(0.1, "<=", vessel.Volume, "<=", 10000, My.VDI95Resources.cmVDI95.sCVA_V)
                    mErrMan.IsRangeOK(0.1, "<=", vessel.Reliefs(0).Pstat, "<=", 1, My.VDI95Resources.cmVDI95.sCVA_Pstat)
                    ' The lower bound is the relief's Pstat, so a predmax below the relief's
                    ' static pressure is flagged.
                    mErrMan.IsRangeOK(vessel.Reliefs(0).Pstat, "<=", predmax, "<=", 2, My.VDI95Resources.cmVDI95.sCVA_PredMax)
                    mErrMan.IsRangeOK(10, "<=", vessel.Dust.KSt, "<=", 800, My.VDI95Resources.cmVDI95.sCVA_KSt)
                    ' The Pmax upper limit depends on KSt: 10 up to KSt 300, 12 above it.
                    If vessel.Dust.KSt <= 300 Then
                        mErrMan.IsRangeOK(5, "<=", vessel.Dust.Pmax, "<=", 10, My.VDI95Resources.cmVDI95.sCVA_Pmax1)
                    ElseIf vessel.Dust.KSt > 300 Then
                        mErrMan.IsRangeOK(5, "<=", vessel.Dust.Pmax, "<=", 12, My.VDI95Resources.cmVDI95.sCVA_Pmax2)
                    End If

                    ' A = (3.264e-5·Pmax·KSt·predmax^−0.569 +
                    ' 0.27·(Pstat−0.1)·predmax^−0.5)·V^0.753. Example: Pmax 9, KSt 200, predmax 1,
                    ' Pstat 0.1, V 10 gives (0.058752 + 0)·5.662 ≈ 0.333 m². The Pstat term adds
                    ' area only when Pstat is above 0.1.
                    ventarea = (3.264 * (10 ^ (-5)) * vessel.Dust.Pmax * vessel.Dust.KSt * predmax ^ (-0.569) + 0.27 * (vessel.Reliefs(0).Pstat - 0.1) * predmax ^ (-0.5)) * vessel.Volume ^ (0.753)
                    mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF3 & "<br>%ReportText%")
                    mRepMan.WriteValue("ReportText", "A = " & Round(ventarea, 2).ToString & " m²<br>%ReportText%")
                Else
                    '4th formula elongated vessel
                    mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportElongVessel & "<br>%ReportText%")
                    mErrMan.IsRangeOK(0.1, "<=", vessel.Volume, "<=", 10000, My.VDI95Resources.cmVDI95.sCVA_V)
                    mErrMan.IsRangeOK(0.1, "<=", vessel.Reliefs(0).Pstat, "<=", 1, My.VDI95Resources.cmVDI95.sCVA_Pstat)
                    mErrMan.IsRangeOK(vessel.Reliefs(0).Pstat, "<=", predmax, "<=", 2, My.VDI95Resources.cmVDI95.sCVA_PredMax)
                    mErrMan.IsRangeOK(10, "<=", vessel.Dust.KSt, "<=", 800, My.VDI95Resources.cmVDI95.sCVA_KSt)
                    If vessel.Dust.KSt <= 300 Then
                        mErrMan.IsRangeOK(5, "<=", vessel.Dust.Pmax, "<=", 10, My.VDI95Resources.cmVDI95.sCVA_Pmax1)
                    ElseIf vessel.Dust.KSt > 300 Then
                        mErrMan.IsRangeOK(5, "<=", vessel.Dust.Pmax, "<=", 12, My.VDI95Resources.cmVDI95.sCVA_Pmax2)
                    End If

                    mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF3 & "<br>%ReportText%")      'ok
                    mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF7 & "<br>%ReportText%")      'ok
                    mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF6 & "<br>%ReportText%")    'ok
                    mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportVesHomElongResult & "<br>%ReportText%")
                    ' The same base area as in the cubic case; the length correction is added to
                    ' it below.
                    ventarea = (3.264 * (10 ^ (-5)) * vessel.Dust.Pmax * vessel.Dust.KSt * predmax ^ (-0.569) + 0.27 * (vessel.Reliefs(0).Pstat - 0.1) * predmax ^ (-0.5)) * vessel.Volume ^ (0.753)
                    'ok
                    mRepMan.WriteValue("A ", ventarea, 2)
                    ' ΔA = A·(−4.305·log10(predmax)+0.758)·log10(HzuD). Example: A 0.3327, predmax
                    ' 1, HzuD 4 gives 0.3327·0.758·0.602 ≈ 0.152, so A_L ≈ 0.485 m².
                    Dim delventarea As Double = ventarea * (-4.305 * Log10(predmax) + 0.758) * Log10(vessel.HzuD)
                    'ok
                    mRepMan.WriteValue("dAh", delventarea, 2)
                    ventarea = ventarea + delventarea
                    'ok
                    mRepMan.WriteValue("Al", ventarea, 2)
                End If


            Else 'inhomogen

                '9th formula
                If vessel.Dust.DustCloudType = dortaRa.enDustCloudType.pneumAxial Then
                    ' Q is the pipe cross-section times AirSpeed times 3600. Example: PipeDiameter
                    ' 0.2, AirSpeed 20 gives 0.01·π·20·3600 ≈ 2262, inside the 2500 limit.
                    Dim Q As Double = (vessel.PipeDiameter ^ (2) / 4) * Math.PI * vessel.AirSpeed * 3600
                    mErrMan.IsRangeOK(0, "<", Q, "<=", 2500, My.VDI95Resources.cmVDI95.sCVA_Q)
                    mErrMan.IsRangeOK(0, "<", vessel.AirSpeed, "<=", 40, My.VDI95Resources.cmVDI95.sCVA_Vf)
                ElseIf vessel.Dust.DustCloudType = dortaRa.enDustCloudType.freeFalling Then
                    ' An empty second operator with 0 is the pattern this class uses for one-sided
                    ' checks; here ProductDischarge ≤ 8000.
                    mErrMan.IsRangeOK(vessel.ProductDischarge, "<=", 8000, "", 0, My.VDI95Resources.cmVDI95.sCVA_M)
                End If
                ' Unlike the homogeneous branch, the threshold here is predmax ≥ 2. Since predmax
                ' is limited to 2, an elongated vessel lands here only at exactly 2, which the
                ' note at 129 reports.
                If vessel.HzuD < 2 Or predmax >= 2 Then 'kubischer Behälter oder Pred hoch
                    mErrMan.IsRangeOK(5, "<=", vessel.Volume, "<=", 10000, My.VDI95Resources.cmVDI95.sCVA_inV)
                    mErrMan.IsRangeOK(0, "<", vessel.Reliefs(0).Pstat, "<=", 0.1, My.VDI95Resources.cmVDI95.sCVAin_Pstat)
                    mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2, My.VDI95Resources.cmVDI95.sCVA_inPredMax)
                    mErrMan.IsRangeOK(8, "<=", vessel.Dust.Pmax, "<=", 9, My.VDI95Resources.cmVDI95.sCVA_inPmax)
                    mErrMan.IsRangeOK(50, "<=", vessel.Dust.KSt, "<=", 300, My.VDI95Resources.cmVDI95.sCVA_inKSt)
                    If vessel.HzuD >= 2 And predmax >= 2 Then
                        mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sCVA_ElongatedButCubic & "<br>%ReportText%")
                    End If
                    mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF5 & "<br>%ReportText%")
                    ' The cube root of 4V/π is the diameter D of a cylinder with height D and
                    ' volume V (π·D³/4 = V). Example: V 10 gives about 2.335 m.
                    volbehalter = (4 * vessel.Volume / Math.PI) ^ (1 / 3)
                    mRepMan.WriteValue("ReportText", "D<sub>Z</sub> = " & Round(volbehalter, 2) & " m <br>%ReportText%")
                    ' Example: KSt 200, PipeDiameter 0.2, DZ 2.335, predmax 1. log10(1) is 0, so
                    ' the bracket is −6/2.335 + 3.7 ≈ 1.130, and A = 0.44·1.130 ≈ 0.497 m².
                    ventarea = 0.011 * vessel.Dust.KSt * vessel.PipeDiameter * (1 / volbehalter * (8.6 * Log10(predmax) - 6) - 5.5 * Log10(predmax) + 3.7)
                    mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF4 & "<br>%ReportText%")
                    mRepMan.WriteValue("ReportText", "A = " & Round(ventarea, 2).ToString & " m²<br>%ReportText%")
                Else
                    Dim delventarea As Double
                    ' Blocks on a modal prompt until L3 is positive or the prompt is left empty
                    ' or cancelled. Other text that CDec cannot convert throws and is discarded,
                    ' and the prompt repeats.
                    Do
                        If Not vessel.L3 > 0 Then
                            Dim sL3 As String = InputBox(My.VDI95Resources.cmVDI95.sCVA_L3Missing, My.VDI95Resources.cmVDI95.sCVA_L3MissingTitle)
                            If sL3 = "" Then Exit Do
                            Try
                                vessel.L3 = CDec(sL3)
                            Catch
                            End Try
                        End If
                    Loop While Not vessel.L3 > 0
                    ' After the prompt loop, L3 can still be 0 if the prompt was left empty or
                    ' cancelled. This check records that, and the calculation goes on with that
                    ' L3.
                    mErrMan.IsRangeOK(0, "<", vessel.L3, "", 0, My.VDI95Resources.cmVDI95.sCVA_L3Missing)
                    mErrMan.IsRangeOK(5, "<=", vessel.Volume, "<=", 10000, My.VDI95Resources.cmVDI95.sCVA_inV)
                    mErrMan.IsRangeOK(0, "<", vessel.Reliefs(0).Pstat, "<=", 0.1, My.VDI95Resources.cmVDI95.sCVAin_Pstat)
                    mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2, My.VDI95Resources.cmVDI95.sCVA_inPredMax)
                    mErrMan.IsRangeOK(8, "<=", vessel.Dust.Pmax, "<=", 9, My.VDI95Resources.cmVDI95.sCVA_inPmax)
                    mErrMan.IsRangeOK(50, "<=", vessel.Dust.KSt, "<=", 300, My.VDI95Resources.cmVDI95.sCVA_inKSt)
                    ' Above 10 the formula uses 0.0011·L3 in place of 0.011. At L3 = 10 both equal
                    ' 0.011, so the base area is continuous across the switch.
                    If vessel.L3 <= 10 Then  '10. Formel

                        mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF5 & "<br>%ReportText%")

                        volbehalter = (4 * vessel.Volume / Math.PI) ^ (1 / 3)
                        mRepMan.WriteValue("ReportText", "D<sub>Z</sub> = " & Round(volbehalter, 2) & " m <br>%ReportText%")
                        ventarea = 0.011 * vessel.Dust.KSt * vessel.PipeDiameter * (1 / volbehalter * (8.6 * Log10(predmax) - 6) - 5.5 * Log10(predmax) + 3.7)
                        mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportHsmaller10 & "<br>%ReportText%")
                        mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF4 & "<br>%ReportText%")
                        mRepMan.WriteValue("ReportText", "A = " & Round(ventarea, 2).ToString & " m² <br>%ReportText%")
                        ' ΔA = A·1.0715·predmax^−1.27·log10(HzuD). Example: A 0.497, predmax 1,
                        ' HzuD 4 gives 0.497·1.0715·0.602 ≈ 0.321, so A_L ≈ 0.818 m².
                        delventarea = ventarea * 1.0715 * (predmax ^ (-1.27)) * Log10(vessel.HzuD)
                        ventarea += delventarea
                        mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF9 & "<br>%ReportText%")
                        mRepMan.WriteValue("ReportText", "&Delta;A<sub>I</sub> = " & Round(delventarea, 2).ToString & " m² <br>%ReportText%")
                        mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF6 & "<br>%ReportText%")
                        mRepMan.WriteValue("ReportText", "A<sub>L</sub> = " & Round(ventarea, 2).ToString & " m² <br>%ReportText%")
                    Else
                        mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF5 & "<br>%ReportText%")
                        volbehalter = (4 * vessel.Volume / Math.PI) ^ (1 / 3)
                        mRepMan.WriteValue("ReportText", "D<sub>Z</sub> = " & Round(volbehalter, 2) & "m <br>%ReportText%")
                        ventarea = 0.0011 * vessel.Dust.KSt * vessel.L3 * vessel.PipeDiameter * (1 / volbehalter * (8.6 * Log10(predmax) - 6) - 5.5 * Log10(predmax) + 3.7)
                        mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportHgreater10 & "<br>%ReportText%")
                        mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF8 & "<br>%ReportText%")
                        mRepMan.WriteValue("ReportText", "A = " & Round(ventarea, 2).ToString & " m² <br>%ReportText%")
                        delventarea = ventarea * 1.0715 * (predmax ^ (-1.27)) * Log10(vessel.HzuD)
                        ventarea += delventarea
                        mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF9 & "<br>%ReportText%")
                        mRepMan.WriteValue("ReportText", "&Delta;A<sub>I</sub> = " & Round(delventarea, 2).ToString & " m²<br>%ReportText%")
                        mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF6 & "<br>%ReportText%")
                        mRepMan.WriteValue("ReportText", "A<sub>L</sub> = " & Round(ventarea, 2).ToString & " m² <br>%ReportText%")
                    End If
                End If
            End If
        ElseIf vessel.EnclosureType = dortaRa.enEnclosureType.Room Then
            ' Holds D_E, the diameter of a circle with the same area as the L1×L2 cross-section.
            Dim deNenner As Double

            mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportRoomCalc & "<br>%ReportText%")

            ' A zero side makes the product 0 and is flagged. If L1 or L2 is 0, D_E becomes 0 and
            ' the ratio L3/D_E below divides by zero, but the calculation still runs.
            mErrMan.IsRangeOK(vessel.L1 * vessel.L2 * vessel.L3, "<>", 0, "", 0, My.VDI95Resources.cmVDI95.sCVA_L123NotExist)
            ' Requires L1 ≤ L2 ≤ L3, so L3 is the longest side, the one compared with D_E.
            mErrMan.IsRangeOK(vessel.L1, "<=", vessel.L2, "<=", vessel.L3, My.VDI95Resources.cmVDI95.sCVA_L123)
            mErrMan.IsRangeOK(vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, My.VDI95Resources.cmVDI95.sCVA_RoomPstat)

            mRepMan.WriteValue("ReportText", "D<sub>E</sub> = 2·(L<sub>1</sub>·L<sub>2</sub>/&pi;)<sup>&frac12;</sup><br>%ReportText%")
            ' Example: L1 2, L2 3 gives 2·√(6/π) ≈ 2.764 m. With L3 10 the ratio is about 3.62,
            ' which is ≥ 2, so the correction below applies.
            deNenner = 2 * Math.Sqrt(vessel.L1 * vessel.L2 / Math.PI)
            mRepMan.WriteValue("ReportText", "D<sub>E</sub> = " & Round(deNenner, 2) & " m <br>%ReportText%")
            mRepMan.WriteValue("ReportText", "L<sub>3</sub>/D<sub>E</sub> =" & Round(vessel.L3 / deNenner, 2) & "<br>%ReportText%")


            mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF10 & "<br>%ReportText%")
            ' The same power law as the vessel formula but without the Pstat term.
            ventarea = 3.264 * (10 ^ (-5)) * vessel.Dust.Pmax * vessel.Dust.KSt * predmax ^ (-0.569) * vessel.Volume ^ (0.753)
            mRepMan.WriteValue("ReportText", "A = " & Round(ventarea, 2).ToString & " m²<br>%ReportText%")
            If vessel.L3 / deNenner >= 2 Then
                mRepMan.WriteValue("ReportText", "L<sub>3</sub>/D<sub>E</sub> &ge; 2 <br>%ReportText%")
                mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF11 & "<br>%ReportText%")
                ' The same correction factor as the elongated vessel, with log10(L3/D_E) in place
                ' of log10(HzuD). Example: ratio 3.62 and predmax 1 give ΔA ≈ 0.758·0.559·A ≈
                ' 0.42·A.
                Dim da As Double = ventarea * (-4.305 * Log10(predmax) + 0.758) * Log10(vessel.L3 / deNenner)
                mRepMan.WriteValue("ReportText", "&Delta;A<sub>H</sub> = " & Round(da, 2) & " m <br>%ReportText%")
                ventarea += da
                mRepMan.WriteValue("ReportText", "A = A + &Delta;A<sub>H</sub> = " & Round(ventarea, 2).ToString & " m²<br>%ReportText%")
            End If
        End If
        ' Applies to every branch, including duct cases. Ef 0.5 doubles the area, and Ef exactly 1
        ' skips both the division and its report lines.
        If Not vessel.Reliefs(0).Ef = 1 Then
            '11. Formel
            'freifallend oder homogen
            ventarea /= vessel.Reliefs(0).Ef
            mRepMan.WriteValue("ReportText", "E<sub>f</sub> = " & Round(vessel.Reliefs(0).Ef, 2).ToString & "<br>%ReportText%")
            mRepMan.WriteValue("ReportText", "A = A/E<sub>f</sub> = " & Round(ventarea, 2).ToString & " m²<br>%ReportText%")
        End If

        Return ventarea

    End Function

    ''' <summary>
    ''' predmax only enters the range check; the length depends on volume and cloud type alone.
    ''' Homogeneous: 8·V^(1/3), so V 8 gives 16 m. Otherwise: 15·V^(−1/4), so V 16 gives 7.5 m.
    ''' </summary>
    Public Function CalcFlameLength(ByVal predmax As Double, ByVal Vessel As dortaRa.melnedorEnclosure) As Double Implements ICalcMethod.CalcFlameLength
        Dim LF As Double = 0
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Ef, "=", 1, "", 0, My.VDI95Resources.cmVDI95.sCFL_Ef)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, My.VDI95Resources.cmVDI95.sCFL_Pstat)
        mErrMan.IsRangeOK(predmax, "<=", 1, "", 0, My.VDI95Resources.cmVDI95.sCFL_Predmax)
        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9, "", 0, My.VDI95Resources.cmVDI95.sCFL_Pmax)
        mErrMan.IsRangeOK(200, "<=", Vessel.Dust.KSt, "<=", 300, My.VDI95Resources.cmVDI95.sCFL_KSt)
        If Vessel.Dust.DustCloudType = dortaRa.enDustCloudType.homogeneous Then
            '18
            mErrMan.IsRangeOK(0.3, "<=", Vessel.Volume, "<=", 10000, My.VDI95Resources.cmVDI95.sCFL_Vhom)
            LF = 8 * Vessel.Volume ^ (1 / 3)
            mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF12 & "<br>%ReportText%")
            mRepMan.WriteValue("ReportText", " L<sub>F,H</sub> = " & Round(LF, 2) & " m <br>%ReportText%")
        Else
            mErrMan.IsRangeOK(0.3, "<=", Vessel.Volume, "<=", 10000, My.VDI95Resources.cmVDI95.sCFL_Vinhom)
            LF = 15 * Vessel.Volume ^ (-1 / 4)
            mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF13 & "<br>%ReportText%")
            mRepMan.WriteValue("ReportText", " L<sub>F,I</sub> = " & Round(LF, 2) & " m <br>%ReportText%")
        End If
        Return LF
    End Function

    ''' <summary>
    ''' Returns −1 for any input without checking or reporting anything.
    ''' </summary>
    Public Function CalcFlameWidth(ByVal predmax As Double, ByVal Vessel As dortaRa.melnedorEnclosure) As Double Implements ICalcMethod.CalcFlameWidth

        Return -1

    End Function

    ''' <summary>
    ''' p = 0.2·predmax·A^0.1·V^0.18, where A comes from CalcVentArea. Example: predmax 1, A 0.3327,
    ''' V 10 gives 0.2·0.896·1.514 ≈ 0.271 bar.
    ''' </summary>
    Public Function CalcPextMax(ByVal predmax As Double, ByVal Vessel As dortaRa.melnedorEnclosure) As Double Implements ICalcMethod.CalcPextMax
        Dim deP_max As Double = 0
        'Check validity of input-data
        mErrMan.IsRangeOK(0.3, "<=", Vessel.Volume, "<=", 10000, My.VDI95Resources.cmVDI95.sCPE_V)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, My.VDI95Resources.cmVDI95.sCPE_pstat)
        mErrMan.IsRangeOK(predmax, "<=", 1, "", 0, My.VDI95Resources.cmVDI95.sCPE_pred)
        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9, "", 0, My.VDI95Resources.cmVDI95.sCPE_pmax)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, "", 0, My.VDI95Resources.cmVDI95.sCPE_KSt)
        'doing the actual calculation
        Dim _EnableList As Boolean = mErrMan.EnableList
        Dim _Enablerep As Boolean = RepMan.Enabled
        mErrMan.Pred = predmax
        ' Resetting LastCalkOk after the input checks above means only failures inside the nested
        ' CalcVentArea lead to the summary error at the end.
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False
        RepMan.Enabled = False
        ' Multiplies by the caller's predmax, even when CalcVentArea maps predmax internally for a
        ' vent duct.
        deP_max = 0.2 * predmax * CalcVentArea(predmax, Vessel) ^ (0.1) * (Vessel.Volume ^ (0.18))
        mErrMan.EnableList = _EnableList
        RepMan.Enabled = _Enablerep

        mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF14 & "<br>%ReportText%")
        mRepMan.WriteValue("ReportText", " p<sub>max,a</sub> = " & Round(deP_max, 2) & " bar <br>%ReportText%")

        ' The comparison 1 = 0 cannot hold, so when the nested run flagged anything, this call
        ' records one summary message carrying predmax.
        If mErrMan.LastCalkOk = False Then mErrMan.IsRangeOK(1, "=", 0, "", 0, My.VDI95Resources.cmVDI95.sCPE_AeNotValid, predmax)

        Return deP_max

    End Function


    ''' <summary>
    ''' The distance is a quarter of CalcFlameLength, so a 16 m flame gives 4 m. The input checks
    ''' are the same ones CalcPextMax uses.
    ''' </summary>
    Public Function CalcPextMaxDistance(ByVal predmax As Double, ByVal Vessel As dortaRa.melnedorEnclosure) As Double Implements ICalcMethod.CalcPextMaxDistance
        Dim deR_S As Double

        'Check validity of input-data
        mErrMan.IsRangeOK(0.3, "<=", Vessel.Volume, "<=", 10000, My.VDI95Resources.cmVDI95.sCPE_V)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, My.VDI95Resources.cmVDI95.sCPE_pstat)
        mErrMan.IsRangeOK(predmax, "<=", 1, "", 0, My.VDI95Resources.cmVDI95.sCPE_pred)
        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9, "", 0, My.VDI95Resources.cmVDI95.sCPE_pmax)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, "", 0, My.VDI95Resources.cmVDI95.sCPE_KSt)

        Dim _EnableList As Boolean = mErrMan.EnableList
        Dim _Enablerep As Boolean = RepMan.Enabled
        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False
        RepMan.Enabled = False
        ' The nested CalcFlameLength checks Ef, Pstat, predmax, Pmax and KSt again while the list
        ' is off; a failure there shows up only through LastCalkOk below.
        deR_S = 0.25 * CalcFlameLength(predmax, Vessel)
        mErrMan.EnableList = _EnableList
        RepMan.Enabled = _Enablerep
        mRepMan.WriteValue("ReportText", "R<sub>S</sub> = &frac14·L<sub>F,H</sub> <br>%ReportText%")
        mRepMan.WriteValue("ReportText", " R<sub>S</sub> = " & Round(deR_S, 2) & " m <br>%ReportText%")
        If mErrMan.LastCalkOk = False Then mErrMan.IsRangeOK(1, "=", 0, "", 0, My.VDI95Resources.cmVDI95.sCPMD_FLNotValid, predmax)
        Return deR_S


    End Function

    ''' <summary>
    ''' F = 119·predmax·A. Example: predmax 1, A 0.3327 gives about 39.6 kN. This method checks no
    ''' inputs of its own; only the nested CalcVentArea does.
    ''' </summary>
    Public Function CalcRecoilForce(ByVal predmax As Double, ByVal vessel As dortaRa.melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilForce
        Dim tempres, alpha As Double
        Dim _EnableList As Boolean = mErrMan.EnableList
        Dim _Enablerep As Boolean = RepMan.Enabled
        mErrMan.LastCalkOk = True
        alpha = 119 'Studieblatt C10
        mErrMan.EnableList = False
        RepMan.Enabled = False
        tempres = alpha * predmax * CalcVentArea(predmax, vessel)
        mErrMan.EnableList = _EnableList
        RepMan.Enabled = _Enablerep
        mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF16 & "<br>%ReportText%")
        mRepMan.WriteValue("ReportText", "&alpha; = 119<br>%ReportText%")
        mRepMan.WriteValue("ReportText", " F<sub>R,max</sub> = " & Round(tempres, 2) & " kN <br>%ReportText%")
        If mErrMan.LastCalkOk = False Then mErrMan.IsRangeOK(1, "=", 0, "", 0, My.VDI95Resources.cmVDI95.sCRF_AeNotValid, predmax)
        Return tempres
    End Function

    ''' <summary>
    ''' t = 1e-4·KSt·V/(predmax·A). Example: KSt 200, V 10, predmax 1, A 0.3327 gives 0.2/0.3327 ≈
    ''' 0.60 s. A predmax or area of 0 makes the division unbounded.
    ''' </summary>
    Public Function CalcRecoilDuration(ByVal predmax As Double, ByVal Vessel As dortaRa.melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilDuration
        Dim tempres As Double
        Dim _EnableList As Boolean = mErrMan.EnableList
        Dim _Enablerep As Boolean = RepMan.Enabled
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False
        RepMan.Enabled = False
        tempres = (0.0001 * Vessel.Dust.KSt * Vessel.Volume) / predmax / CalcVentArea(predmax, Vessel)
        mErrMan.EnableList = _EnableList
        RepMan.Enabled = _Enablerep
        mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF17 & "<br>%ReportText%")
        mRepMan.WriteValue("ReportText", " t<sub>D</sub> = " & Round(tempres, 2) & " s <br>%ReportText%")
        If mErrMan.LastCalkOk = False Then mErrMan.IsRangeOK(1, "=", 0, "", 0, My.VDI95Resources.cmVDI95.sCRD_AeNotValid, predmax)
        Return tempres

    End Function

    Public Function CalcRecoilImpulse(ByVal predmax As Double, ByVal Vessel As dortaRa.melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilImpulse
        Dim tempres, tempVar, FRmax As Double
        Dim _EnableList As Boolean = mErrMan.EnableList
        Dim _Enablerep As Boolean = RepMan.Enabled
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False
        RepMan.Enabled = False
        tempVar = CalcRecoilDuration(predmax, Vessel)
        FRmax = CalcRecoilForce(predmax, Vessel)
        tempres = 0.52 * FRmax * tempVar
        mErrMan.EnableList = _EnableList
        RepMan.Enabled = _Enablerep
        mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF18 & "<br>%ReportText%")
        mRepMan.WriteValue("ReportText", " I = " & Round(tempres, 2) & " kN·s <br>%ReportText%")
        If mErrMan.LastCalkOk = False Then mErrMan.IsRangeOK(1, "=", 0, "", 0, My.VDI95Resources.cmVDI95.sCRI_NotValid, predmax)
        Return tempres
    End Function

    ''' <summary>
    ''' Scans the cached table for where pbar − y changes sign and returns the sampled pressure
    ''' whose y is nearest pbar. Sign changes and exact hits are counted. More than one means
    ''' several solutions and none means no solution; both are recorded as errors.
    ''' </summary>
    Public Function CalcVentDuctPred(ByVal pbar As Double, ByVal vessel As dortaRa.melnedorEnclosure) As Double Implements ICalcMethod.CalcVentDuctPred
        Dim p_strich As Double
        Dim diff As Double
        Dim i As Integer
        Dim count As Double
        Dim preddiff As Double
        Dim tempres As Double

        'counter for wrong solutions
        GetPPbar(vessel, x, y)
        ' diff is seeded with the first sample, so at i = 0 the product is not negative and no
        ' crossing is counted there.
        diff = (pbar - y(0))
        p_strich = 100 ' larger than allowed
        preddiff = 100 '
        count = 0

        For i = 0 To x.Length - 1
            p_strich = (pbar - y(i))
            ' An exact hit makes both neighbouring products 0, not negative, so it is counted
            ' once, by the next check.
            If ((p_strich) * diff) < 0 Then count += 1 'The graph y=pbar-y(i) cut's the x axis

            If p_strich = 0 Then count += 1 'also a solution

            'closest solution to 1
            If Abs(p_strich) < preddiff Then
                preddiff = Abs(p_strich)
                tempres = x(i)
            End If
            diff = p_strich 'next loop

        Next i

        'more than one solution
        If count > 1 Then
            mErrMan.IsRangeOK(0, "=", 1, "", 0, My.VDI95Resources.cmVDI95.sCVDP_MorePPSolutions)
            'no solution
        ElseIf count = 0 Then
            'tempres near 0 which is out of range
            mErrMan.IsRangeOK(0, "=", 1, "", 0, My.VDI95Resources.cmVDI95.sCVDP_NoPPSolution)
        End If

        ' 0.09 lies below the 0.1 lower bound, so the range check in CalcVentArea flags it.
        If count = 0 Then tempres = 0.09 'this is out of range and just to avoid a crash

        Return tempres
    End Function

    ''' <summary>
    ''' Picks a power law by cloud type, duct length band and, for inhomogeneous clouds, a predmax
    ''' band. When no case applies (no duct, HzuD ≥ 2, duct too long, or predmax outside 0.1 to 2),
    ''' pvent stays 0. Example: homogeneous, duct 2 m, predmax 1 gives 1.84.
    ''' </summary>
    Public Function CalcVentDuctPbar(ByVal predmax As Double, ByVal vessel As dortaRa.melnedorEnclosure) As Double Implements ICalcMethod.CalcVentDuctPbar
        Dim pvent As Double
        If vessel.Reliefs(0).VentDuct.Length > 0 Then 'vent duct
            If vessel.Dust.DustCloudType = dortaRa.enDustCloudType.homogeneous Then 'homogeneous dustcloud
                If vessel.HzuD < 2 Then '5th formula cubic gas vessel

                    If vessel.Reliefs(0).VentDuct.Length <= 3 Then
                        pvent = 1.84 * predmax ^ (0.654)
                    ElseIf vessel.Reliefs(0).VentDuct.Length <= 6 Then
                        pvent = 3.0 * predmax ^ (0.4776)
                    Else
                        ' The comparison 1 < 0 cannot hold, so this records the duct-length
                        ' message whenever it is reached. The same pattern appears below.
                        mErrMan.IsRangeOK(1, "<", 0, "", 0, My.VDI95Resources.cmVDI95.sCVDPb_DuctLen)
                    End If
                Else
                    mErrMan.IsRangeOK(0, ">", 1, "", 0, My.VDI95Resources.cmVDI95.sCVDPb_DuctHzuD)
                End If
            Else 'inhomogeneous
                If vessel.HzuD < 2 Then '6th formula

                    ' Bands meet at 0.7, which belongs to the lower band. Example: duct 2 m,
                    ' predmax 0.5 gives 1.4174·0.5^1.1515 ≈ 0.638.
                    If 0.1 <= predmax And predmax <= 0.7 Then
                        If vessel.Reliefs(0).VentDuct.Length <= 3 Then
                            pvent = 1.4174 * predmax ^ (1.1515)
                        ElseIf vessel.Reliefs(0).VentDuct.Length <= 6 Then
                            pvent = 1.9672 * predmax ^ (1.2938)
                        ElseIf vessel.Reliefs(0).VentDuct.Length <= 10 Then
                            pvent = 2.2709 * predmax ^ (1.3562)
                        Else
                            mErrMan.IsRangeOK(1, "<", 0, "", 0, My.VDI95Resources.cmVDI95.sCVDPb_DuctLenInhom)
                        End If
                    ElseIf 0.7 < predmax And predmax <= 2 Then 'predmax <= 2
                        If vessel.Reliefs(0).VentDuct.Length <= 3 Then
                            pvent = 1.2149 * predmax ^ (0.7129)
                        ElseIf vessel.Reliefs(0).VentDuct.Length <= 6 Then
                            pvent = 1.4587 * predmax ^ (0.4553)
                        ElseIf vessel.Reliefs(0).VentDuct.Length <= 10 Then
                            pvent = 1.5804 * predmax ^ (0.3397)
                        Else
                            mErrMan.IsRangeOK(1, "<", 0, "", 0, My.VDI95Resources.cmVDI95.sCVDPb_DuctLenInhom)
                        End If
                    Else
                    End If

                Else
                    mErrMan.IsRangeOK(0, ">", 1, "", 0, My.VDI95Resources.cmVDI95.sCVDPb_DuctHzuD)
                End If
            End If
        End If
        Return pvent
    End Function

    ''' <summary>
    ''' Fills x and y once, in steps of 0.0001 from 0.1 until a sampled pressure exceeds 2, calling
    ''' CalcVentDuctPbar for each step. The arrays get upper bound CInt(19000 + 1) = 19001. The
    ''' ByRef arguments receive the cached arrays themselves, not copies.
    ''' </summary>
    Public Sub GetPPbar(ByVal vessel As dortaRa.melnedorEnclosure, ByRef p() As Double, ByRef pbar() As Double) Implements ICalcMethod.GetPPbar
        Dim pred As Double
        Dim tempres As Double
        Dim i As Integer = 0
        Dim deltaPred As Double = 0.0001
        ' The cache is reused whenever x exists, whatever vessel is passed.
        If x Is Nothing Then
            ReDim x(CInt((2 - 0.1) / deltaPred + 1))
            ReDim y(CInt((2 - 0.1) / deltaPred + 1))

            Do
                pred = 0.1 + i * (deltaPred) 'the actual step
                tempres = (CalcVentDuctPbar(pred, vessel)) 'getting the result
                x(i) = (pred)
                y(i) = (tempres)
                i += 1
            Loop Until pred > 2
        End If
        p = x
        pbar = y
    End Sub

    ''' <summary>
    ''' Finds the pressure whose vent area matches Ae. A computed area larger than Ae means the
    ''' pressure must rise. The step starts at 0.2 and halves at each change of direction, and the
    ''' loop ends when the areas agree within 0.0001 m², the area is not a number, the pressure has
    ''' left pStart to pEnd, or the step no longer changes the pressure. The steps write no
    ''' errors or report lines; only the range check of the result does.
    ''' </summary>
    Public Function CalcPredFromAe(ByVal Ae As Double, ByVal Vessel As dortaRa.melnedorEnclosure, Optional ByVal pStart As Double = 0.1, Optional ByVal pEnd As Double = 2) As Double Implements ICalcMethod.CalcPredFromAe
        Dim Ae_calc As Double
        ' Example trace: if the area at 1.25616 is too large, Pred goes to 1.45616. If that area
        ' is too small, Pred goes back to 1.25616 and the step halves to 0.1. Each further change
        ' of direction halves the step again.
        Dim Pred As Double = 1.25616 'first guess to not disturb the calculation in this procedure
        Dim PredDiv As Double = 0.2 'first guess
        Dim HigherWanted As Boolean = True
        Dim _EnableList As Boolean = mErrMan.EnableList
        Dim _Enablerep As Boolean = RepMan.Enabled
        mErrMan.EnableList = False
        RepMan.Enabled = False
        Do
            Ae_calc = CalcVentArea(Pred, Vessel)
            If Math.Abs(Ae_calc - Ae) < 0.0001 Then Exit Do
            ' Pred + PredDiv = Pred holds once the step is below the precision of Pred, which ends
            ' the loop before it can run forever.
            If Double.IsNaN(Ae_calc) Or Pred + PredDiv = Pred Then Exit Do
            If Ae_calc > Ae Then
                ' The bound is tested before the move, so Pred can end one step beyond pEnd or
                ' below pStart; the check at the end then flags it.
                If Pred > pEnd Then Exit Do
                Pred = Pred + PredDiv
                If HigherWanted = False Then PredDiv /= 2
                HigherWanted = True
            Else
                If Pred < pStart Then Exit Do
                Pred = Pred - PredDiv
                If HigherWanted = True Then PredDiv /= 2
                HigherWanted = False
            End If
        Loop
        mErrMan.EnableList = _EnableList
        RepMan.Enabled = _Enablerep
        ' The message argument is an empty string, and this check runs with the switches already
        ' restored, so it is the one visible result of the search.
        mErrMan.IsRangeOK(0.1, "<=", Pred, "<=", 2, "") 'checks whether it's in the range and gives the user a message if not
        Return Pred
    End Function

    ''' <summary>
    ''' Takes the distance ds and the peak pressure from the two methods above, both of which write
    ''' report lines. It then fills 101 points evenly from ds to 5·ds with pressure
    ''' pextmax·(ds/r)^1.5. Example: ds 4, r 16 gives pextmax·0.125. Returns 1.
    ''' </summary>
    Public Function CalcPextR(ByVal predmax As Double, ByVal Vessel As dortaRa.melnedorEnclosure, ByRef r() As Double, ByRef pextr() As Double) As Double Implements ICalcMethod.CalcPextR

        Dim ds As Double = CalcPextMaxDistance(predmax, Vessel)
        Dim pextmax As Double = CalcPextMax(predmax, Vessel)
        Dim distancemax As Double = 5 * ds
        ReDim r(100)
        ReDim pextr(100)
        Dim j As Integer = 0
        For k As Integer = 0 To 100
            ' The step is (5·ds − ds)/100 = 0.04·ds, so k = 100 lands exactly on 5·ds.
            Dim i As Double = ds + k * (distancemax - ds) / 100
            r(j) = i
            pextr(j) = pextmax * (ds / i) ^ 1.5
            j += 1
        Next
        Return 1
    End Function

    ''' <summary>
    ''' Returns −1 for any input and leaves r and pextr unchanged.
    ''' </summary>
    Public Function CalcPextRW(ByVal predmax As Double, ByVal Vessel As dortaRa.melnedorEnclosure, ByVal w As Double, ByRef r() As Double, ByRef pextr() As Double) As Double Implements ICalcMethod.CalcPextRW
        Return -1
    End Function

End Class
