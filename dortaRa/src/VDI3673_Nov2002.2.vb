' Sizes dust explosion vents and derives the results that follow from a vent: flame length,
' external pressure and its fall-off with distance, recoil force, duration and impulse, and the
' effect of a vent duct. CalcVentArea is the core calculation. CalcPextMax, CalcRecoilForce and
' CalcRecoilDuration call it with the error list and report switched off, restore both flags, and
' then record a single message if LastCalkOk went false. For a duct, CalcVentArea inverts a curve
' cached in x and y. GetPPbar builds that curve by running CalcVentDuctPbar over predmax 0.1 to
' 2.0. CalcVentDuctPbar sets the duct length to zero while it calls CalcVentArea, so that nested
' call skips the duct branch.
Option Strict Off
Option Explicit On

Public Class VDI3673_Nov2002
    Implements ICalcMethod

    ''' <summary>
    ''' Cached duct curve, filled once by GetPPbar and cleared by DelPPbar. x holds the duct-free
    ''' predmax grid from 0.1 to 2.0 and y the matching pressure with the duct.
    ''' </summary>
    Private x() As Double
    Private y() As Double

    Private sMethodName As String = My.VDI02Resources.cmVDI02.sMethodName
    Private mErrMan As New melnedorErrorManager
    Private mRepMan As New melnedorReportManager
    ''' <summary>
    ''' Only stored and returned by MaxArea; no calculation in this class reads it.
    ''' </summary>
    Private mMaxArea As Double
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Clears the cache so the next GetPPbar rebuilds the curve from the vessel it is given. The
    ''' cache is not tied to a vessel, so this must run after vessel or duct data change.
    ''' </summary>
    Public Sub DelPPbar() Implements ICalcMethod.DelPPbar
        x = Nothing
        y = Nothing
    End Sub
    Public Property ErrMan() As melnedorErrorManager Implements dortaRa.ICalcMethod.ErrMan
        Get
            ' Stamps the method name on every read, so a manager assigned from outside also
            ' carries it once it is fetched.
            mErrMan.Method = sMethodName
            Return mErrMan
        End Get
        Set(ByVal Value As melnedorErrorManager)
            mErrMan = Value
        End Set
    End Property
    Public Property RepMan() As melnedorReportManager Implements dortaRa.ICalcMethod.RepMan
        Get
            Return mRepMan
        End Get
        Set(ByVal Value As melnedorReportManager)
            mRepMan = Value
        End Set
    End Property
    Public Property MaxArea() As Double Implements dortaRa.ICalcMethod.MaxArea
        Get
            Return mMaxArea
        End Get
        Set(ByVal Value As Double)
            mMaxArea = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the vent area in m². Reliefs(0) must exist. If the enclosure type or the dust cloud
    ''' type matches no branch, nothing assigns the result and 0 is returned.
    ''' </summary>
    Public Function CalcVentArea(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentArea

        Dim A, h, L As Double

        mErrMan.Pred = predmax
        ' Reset at the start of every run. The muted callers below read LastCalkOk afterwards to
        ' see whether any check failed during the call.
        mErrMan.LastCalkOk = True
        'Check ob Ventkanal dran und -
        'Wenn Ja:  pred ermitteln

        If vessel.EnclosureType = enEnclosureType.Vessel Then

            ' A duct makes the requested predmax the pressure reached with the duct. The following
            ' steps replace it with the duct-free predmax that gives that pressure.
            If vessel.Reliefs(0).VentDuct.Length > 0 Then
                Dim predOrg As Double
                Dim predBar As Double

                predOrg = predmax
                mErrMan.Pred = predOrg
                ' Saves both flags before the search is muted, so the state the caller had is
                ' restored and not simply switched on.
                Dim bStoreErrorList As Boolean = mErrMan.EnableList
                Dim bStoreReportEnable As Boolean = RepMan.Enabled
                mRepMan.Enabled = False
                mErrMan.EnableList = False

                ' Looks up the duct-free predmax on the cached curve. On the first call this
                ' builds all 1901 curve points.
                predmax = CalcVentDuctPred(predOrg, vessel)

                mErrMan.EnableList = bStoreErrorList
                RepMan.Enabled = bStoreReportEnable
                ' A search without a crossing returns 0.09, which lands in this branch.
                If predmax < 0.1 Then
                    mErrMan.IsRangeOK(1, "<", 0, "", 0, My.VDI02Resources.cmVDI02.sCVA_PbarToSmall, predOrg, Nothing)


                    mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sCVA_PbarToSmall & "<br>%ReportText%")
                Else

                    ' Runs with the report enabled again, so the duct formulas and p' for the
                    ' found predmax appear in the report.
                    predBar = CalcVentDuctPbar(predmax, vessel)
                    ' Repeats the search with the error list restored, so its several-solutions or
                    ' no-solution checks reach the list. The cached curve makes this repeat cheap.
                    CalcVentDuctPred(predOrg, vessel)
                    mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2, My.VDI95Resources.cmVDI95.sCVA_DuctPredNotValid, 0, Nothing)
                    mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportVentDuctPbarP & "<br>%ReportText%")
                    ' PredmaxOrg receives the duct-free value from the search, and P'redmax
                    ' receives the value passed in.
                    mRepMan.WriteValue("PredmaxOrg", predmax, 2)
                    mRepMan.WriteValue("P'redmax", predOrg, 2)

                End If
            End If

            If vessel.Dust.DustCloudType = enDustCloudType.homogeneous Then

                mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportHomogenCalc & "<br>%ReportText%")
                mErrMan.IsRangeOK(0.1, "<=", vessel.Volume, "<=", 10000, My.VDI02Resources.cmVDI02.sCVA_V, 0, Nothing)
                mErrMan.IsRangeOK(0.1, "<=", vessel.Reliefs(0).Pstat, "<=", 1, My.VDI02Resources.cmVDI02.sCVA_Pstat, 0, Nothing)
                ' Pstat is the lower bound here, so predmax below the static activation pressure
                ' is reported.
                mErrMan.IsRangeOK(vessel.Reliefs(0).Pstat, "<=", predmax, "<=", 2, My.VDI02Resources.cmVDI02.sCVA_PredMax, 0, Nothing)
                mErrMan.IsRangeOK(10, "<=", vessel.Dust.KSt, "<=", 800, My.VDI02Resources.cmVDI02.sCVA_KSt, 0, Nothing)
                ' The Pmax limit depends on KSt: 10 bar up to 300, 12 bar up to 800. Above 800 no
                ' Pmax check runs; the KSt check above already reports it.
                If vessel.Dust.KSt <= 300 Then
                    mErrMan.IsRangeOK(5, "<=", vessel.Dust.Pmax, "<=", 10, My.VDI02Resources.cmVDI02.sCVA_Pmax1, 0, Nothing)
                ElseIf vessel.Dust.KSt <= 800 Then
                    mErrMan.IsRangeOK(5, "<=", vessel.Dust.Pmax, "<=", 12, My.VDI02Resources.cmVDI02.sCVA_Pmax2, 0, Nothing)
                End If
                mErrMan.IsRangeOK(1, "<=", vessel.HzuD, "<=", 20, My.VDI02Resources.cmVDI02.sCVA_HzuD, 0, Nothing)
                '        1%
                mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF5 & "<br>%ReportText%")
                ' Worked example: Pmax 8, KSt 200, predmax 0.5, Pstat 0.1 and V 10. The first term
                ' is 0.0522·1.4835 = 0.0775. The Pstat term is zero because Pstat − 0.1 = 0. Then
                ' A = 0.0775·10^0.753 = 0.0775·5.662 ≈ 0.439 m².
                A = (0.00003264 * vessel.Dust.Pmax * vessel.Dust.KSt * predmax ^ (-0.569) + 0.27 * (vessel.Reliefs(0).Pstat - 0.1) * predmax ^ (-0.5)) * vessel.Volume ^ 0.753
                '         2%
                If (predmax < 1.5) Then
                    mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF6 & "<br>%ReportText%")
                    h = -4.305 * Math.Log10(predmax) + 0.758
                    '         3%
                    mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF3 & "<br>%ReportText%")
                    CalcVentArea = A * (1 + h * Math.Log10(vessel.HzuD))
                Else
                    mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF4 & "<br>%ReportText%")
                    CalcVentArea = A
                End If
                ' Divides by the efficiency only when it is neither 1 nor 0, so Ef 0 cannot cause
                ' a division by zero. Ef 0.8 turns 0.71 m² into 0.89 m².
                If vessel.Reliefs(0).Ef <> 1 And vessel.Reliefs(0).Ef <> 0 Then
                    CalcVentArea = CalcVentArea / vessel.Reliefs(0).Ef
                    mRepMan.WriteValue("ReportText", "E<sub>f</sub> = " & System.Math.Round(vessel.Reliefs(0).Ef, 2).ToString() & "<br>%ReportText%")
                    CalcVentArea = CalcVentArea
                    mRepMan.WriteValue("ReportText", "A = A/E<sub>f</sub> = " & System.Math.Round(CalcVentArea, 2).ToString() & " m²<br>%ReportText%")
                End If

                mRepMan.WriteValue("ReportText", "A = " & System.Math.Round(CalcVentArea, 2).ToString() & " m²<br>%ReportText%")
            ElseIf vessel.Dust.DustCloudType = enDustCloudType.pneumAxial Or _
                    vessel.Dust.DustCloudType = enDustCloudType.freeFalling Then
                Dim XVal As Double
                Dim YVal As Double

                If vessel.Dust.DustCloudType = enDustCloudType.freeFalling Then
                    'Absatz Dust cloud type change
                    mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportFreeFallCalc & "<br>%ReportText%")
                    ' Only free-falling clouds get the product discharge limit. All the checks
                    ' below apply to both cloud types.
                    mErrMan.IsRangeOK(vessel.ProductDischarge, "<=", 8000, "", 0, My.VDI02Resources.cmVDI02.sCVAfree_M, 0, Nothing)
                Else
                    mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportPneumAxialCalc & "<br>%ReportText%")
                End If
                mErrMan.IsRangeOK(10, "<=", vessel.Volume, "<=", 10000, My.VDI02Resources.cmVDI02.sCVAax_V, 0, Nothing)
                mErrMan.IsRangeOK(vessel.AirSpeed, "<=", 40, "", 0, My.VDI02Resources.cmVDI02.sCVAax_vL, 0, Nothing)
                ' Feed flow from pipe diameter and air speed, times 3600 for an hourly rate. With
                ' d 0.2 and v 20: 0.0314·20·3600 ≈ 2262, below the 2500 limit.
                Dim Q As Double = Math.PI * (vessel.PipeDiameter ^ 2) / 4 * vessel.AirSpeed * 3600
                mErrMan.IsRangeOK(Q, "<=", 2500, "", 0, My.VDI02Resources.cmVDI02.sCVAax_Q, 0, Nothing)
                mErrMan.IsRangeOK(vessel.PipeDiameter, "<=", 0.3, "", 0, My.VDI02Resources.cmVDI02.sCVAax_DF, 0, Nothing)
                mErrMan.IsRangeOK(vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, My.VDI02Resources.cmVDI02.sCVAax_pstat, 0, Nothing)
                mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2, My.VDI02Resources.cmVDI02.sCVAax_pred, 0, Nothing)
                mErrMan.IsRangeOK(vessel.Dust.Pmax, "<=", 9, "", 0, My.VDI02Resources.cmVDI02.sCVAax_pmax, 0, Nothing)
                mErrMan.IsRangeOK(50, "<=", vessel.Dust.KSt, "<=", 300, My.VDI02Resources.cmVDI02.sCVAax_KSt, 0, Nothing)
                ' The "=" check requires Ef to be exactly 1. These formulas never apply Ef.
                mErrMan.IsRangeOK(vessel.Reliefs(0).Ef, "=", 1, "", 0, My.VDI02Resources.cmVDI02.sCVAax_Ef, 0, Nothing)

                ' Diameter of a cylinder of volume V whose height equals its diameter, from V =
                ' πD³/4. For V 10 this gives D ≈ 2.34 m. The same form is used for tangential
                ' clouds.
                L = ((4 * vessel.Volume / Math.PI)) ^ (1 / 3)
                ' log10(predmax) is negative below 1 bar. The bracket therefore depends on both D
                ' and predmax, and is scaled linearly by KSt and by the pipe diameter.
                XVal = (1 / L * (8.6 * Math.Log10(predmax) - 6) - 5.5 * Math.Log10(predmax) + 3.7) * 0.011 * vessel.Dust.KSt * vessel.PipeDiameter
                YVal = 1.0715 * predmax ^ -1.27
                mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportFA3 & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportFA4 & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportFA5 & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "D<sub>Z</sub> = " & System.Math.Round(L, 2).ToString() & " m<br>%ReportText%")
                ' Above 10, L3 scales the area by 0.1·L3. The factor is 1 at L3 = 10, so both
                ' branches agree there; L3 = 20 doubles the area.
                If vessel.L3 <= 10 Then
                    mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportFA1 & "<br>%ReportText%")
                    CalcVentArea = XVal * (1 + YVal * Math.Log10(vessel.HzuD))
                Else
                    mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportFA2 & "<br>%ReportText%")
                    CalcVentArea = 0.1 * vessel.L3 * XVal * (1 + YVal * Math.Log10(vessel.HzuD))
                End If
                mRepMan.WriteValue("ReportText", "X = " & System.Math.Round(XVal, 2).ToString() & " m²<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "Y = " & System.Math.Round(YVal, 2).ToString() & " m²<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "A = " & System.Math.Round(CalcVentArea, 2).ToString() & " m²<br>%ReportText%")
            ElseIf vessel.Dust.DustCloudType = enDustCloudType.pneumTangent Then
                Dim XVal, YVal As Double
                'Absatz Dust cloud type change
                mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportPneumTangentCalc & "<br>%ReportText%")
                mErrMan.IsRangeOK(vessel.PipeDiameter, "<=", 0.2, "", 0, My.VDI02Resources.cmVDI02.sCVAtng_DF, 0, Nothing)
                mErrMan.IsRangeOK(6, "<=", vessel.Volume, "<=", 120, My.VDI02Resources.cmVDI02.sCVAtng_V, 0, Nothing)
                mErrMan.IsRangeOK(1, "<=", vessel.HzuD, "<=", 5, My.VDI02Resources.cmVDI02.sCVAtng_LDe, 0, Nothing)
                mErrMan.IsRangeOK(vessel.AirSpeed, "<=", 30, "", 0, My.VDI02Resources.cmVDI02.sCVAtng_vL, 0, Nothing)
                Dim Q As Double = Math.PI * (vessel.PipeDiameter ^ 2) / 4 * vessel.AirSpeed * 3600
                mErrMan.IsRangeOK(Q, "<=", 2500, "", 0, My.VDI02Resources.cmVDI02.sCVAtng_Q, 0, Nothing)
                mErrMan.IsRangeOK(vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, My.VDI02Resources.cmVDI02.sCVAtng_pstat, 0, Nothing)
                mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1.7, My.VDI02Resources.cmVDI02.sCVAtng_pred, 0, Nothing)
                mErrMan.IsRangeOK(vessel.Dust.Pmax, "<=", 9, "", 0, My.VDI02Resources.cmVDI02.sCVAtng_pmax, 0, Nothing)
                mErrMan.IsRangeOK(100, "<=", vessel.Dust.KSt, "<=", 220, My.VDI02Resources.cmVDI02.sCVAtng_KSt, 0, Nothing)
                mErrMan.IsRangeOK(vessel.Reliefs(0).Ef, "=", 1, "", 0, My.VDI02Resources.cmVDI02.sCVAax_Ef, 0, Nothing)
                mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportFA5 & "<br>%ReportText%")
                L = ((4 * vessel.Volume / Math.PI)) ^ (1 / 3)
                mRepMan.WriteValue("ReportText", "D<sub>Z</sub> = " & System.Math.Round(L, 2).ToString() & " m<br>%ReportText%")
                mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportFA6 & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportFA7 & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportFA8 & "<br>%ReportText%")
                ' h1 halves the predmax terms above 1 bar. It divides both log terms in X and the
                ' exponent in Y.
                Dim h1 As Double
                If predmax <= 1 Then
                    h1 = 1
                Else
                    h1 = 2
                End If
                ' Unlike the axial form, X here also carries KSt terms inside the bracket: KSt/44
                ' and KSt/69.
                XVal = (1 / L * ((8.6 / h1 * Math.Log10(predmax)) - vessel.Dust.KSt / 44 - 0.513) - (5.5 / h1 * Math.Log10(predmax)) + vessel.Dust.KSt / 69 + 0.191) * 0.011 * vessel.Dust.KSt * vessel.PipeDiameter
                ' Y grows with KSt. With KSt 129 the factor is 0.166·e ≈ 0.451 before the predmax
                ' power. With predmax 0.5 and h1 1, Y ≈ 0.451·2.41 ≈ 1.09.
                YVal = 0.166 * Math.Exp(vessel.Dust.KSt / 129) * (predmax ^ (-1.27 / (h1)))
                CalcVentArea = (XVal * (1 + YVal * Math.Log10(vessel.HzuD)))

                mRepMan.WriteValue("ReportText", "X = " & System.Math.Round(XVal, 2).ToString() & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "Y = " & System.Math.Round(YVal, 2).ToString() & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "A = " & System.Math.Round(CalcVentArea, 2).ToString() & " m² <br>%ReportText%")
            End If
        ElseIf vessel.EnclosureType = enEnclosureType.Room Then

            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportRoomCalc & "<br>%ReportText%")
            ' Rooms allow only 0.02 to 0.1 bar, and Pstat must be at most half of predmax.
            mErrMan.IsRangeOK(0.02, "<=", predmax, "<=", 0.1, My.VDI02Resources.cmVDI02.sCVARoom_PredMax, 0, Nothing)

            mErrMan.IsRangeOK(vessel.Reliefs(0).Pstat, "<=", 0.5 * predmax, "", 0, My.VDI02Resources.cmVDI02.sCVARoom_Pstat, 0, Nothing)
            mErrMan.IsRangeOK(vessel.Reliefs(0).Ef, "=", 1, "", 0, My.VDI02Resources.cmVDI02.sCVARoom_Ef, 0, Nothing)
            mErrMan.IsRangeOK(5, "<=", vessel.Dust.Pmax, "<=", 10, My.VDI02Resources.cmVDI02.sCVARoom_PMax, 0, Nothing)
            mErrMan.IsRangeOK(10, "<=", vessel.Dust.KSt, "<=", 300, My.VDI02Resources.cmVDI02.sCVARoom_KSt, 0, Nothing)

            ' Diameter of the circle whose area equals the floor L1·L2. A 4 m by 5 m floor gives
            ' De = 2·√(20/π) ≈ 5.05 m.
            Dim De As Double = 2 * Math.Sqrt(vessel.L2 * vessel.L1 / Math.PI)
            mRepMan.WriteValue("ReportText", "D<sub>E</sub> = 2·(L<sub>1</sub>·L<sub>2</sub>/&pi;)<sup>&frac12;</sup> = " & System.Math.Round(De, 2).ToString() & " m<br>%ReportText%")
            mRepMan.WriteValue("ReportText", "L<sub>3</sub>/D<sub>E</sub> =" & System.Math.Round((vessel.L3 / De), 2) & "<br>%ReportText%")

            ' Q reuses the name of the flow above, but here it is the same length factor as h in
            ' the homogeneous case. For predmax 0.1 it is 4.305 + 0.758 = 5.063.
            Dim Q As Double = -4.305 * Math.Log10(predmax) + 0.758
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF8a & " = " & System.Math.Round(Q, 2).ToString() & "<br>%ReportText%")
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF8 & "<br>%ReportText%")
            ' This is the homogeneous formula without its Pstat term. The height ratio is taken as
            ' L3/De, not HzuD. L3 equal to De leaves the factor at 1.
            CalcVentArea = 0.00003264 * vessel.Dust.Pmax * vessel.Dust.KSt * predmax ^ (-0.569) * vessel.Volume ^ 0.753 * (1 + Q * Math.Log10(vessel.L3 / De))
            mRepMan.WriteValue("ReportText", "A = " & System.Math.Round(CalcVentArea, 2).ToString() & " m²<br>%ReportText%")
        End If

    End Function

    ''' <summary>
    ''' Flame length depends only on volume and venting direction. predmax enters the range checks
    ''' only. A direction that is neither horizontal nor vertical leaves L at 0.
    ''' </summary>
    Public Function CalcFlameLength(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcFlameLength

        mErrMan.IsRangeOK(0.1, "<=", Vessel.Volume, "<=", 10000, My.VDI02Resources.cmVDI02.sCFL_Vol, 0, Nothing)
        mErrMan.IsRangeOK(0.1, "<=", Vessel.Reliefs(0).Pstat, "<=", 0.2, My.VDI02Resources.cmVDI02.sCFL_pstat, 0, Nothing)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2, My.VDI02Resources.cmVDI02.sCFL_pred, 0, Nothing)
        mErrMan.IsRangeOK(5, "<=", Vessel.Dust.Pmax, "<=", 10, My.VDI02Resources.cmVDI02.sCFL_pmax, 0, Nothing)
        mErrMan.IsRangeOK(10, "<=", Vessel.Dust.KSt, "<=", 300, My.VDI02Resources.cmVDI02.sCFL_Kst, 0, Nothing)

        ' This upper bound is strict, so HzuD 2 itself is reported.
        mErrMan.IsRangeOK(1, "<=", Vessel.HzuD, "<", 2, My.VDI02Resources.cmVDI02.sCFL_HzuD, 0, Nothing)
        Dim L As Double
        If Vessel.Reliefs(0).VentingDirection = enVentingDirection.horizontal Then
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sCFL_Horiz & "<br>%ReportText%")
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF9a & "<br>%ReportText%")
            ' With V 8 this gives 20 m horizontally; the vertical branch below gives 16 m.
            L = 10 * Vessel.Volume ^ (1 / 3)

        ElseIf Vessel.Reliefs(0).VentingDirection = enVentingDirection.vertical Then
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sCFL_vertical & "<br>%ReportText%")
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF9b & "<br>%ReportText%")
            L = 8 * Vessel.Volume ^ (1 / 3)

        End If
        ' Caps the length at 60 m. The cap is reached above V 216 horizontally and above V 421.875
        ' vertically.
        If L > 60 Then
            L = 60
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sCFL_Lmax & "<br>%ReportText%")
        End If
        CalcFlameLength = L
        mRepMan.WriteValue("ReportText", "L<sub>F</sub> = " & System.Math.Round(CalcFlameLength, 2).ToString() & " m<br>%ReportText%")
    End Function

    Public Function CalcFlameWidth(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcFlameWidth

        ' Returns -1 for any input; no flame width is derived here.
        CalcFlameWidth = -1

    End Function


    ''' <summary>
    ''' Maximum external pressure from predmax, the muted vent area and the volume. The range checks
    ''' run after the flags are restored, so they are recorded.
    ''' </summary>
    Public Function CalcPextMax(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcPextMax

        Dim pmaxa As Double = 0
        Dim bStoreErrorList As Boolean
        Dim bStoreReportEnable As Boolean

        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True
        bStoreErrorList = mErrMan.EnableList
        bStoreReportEnable = RepMan.Enabled
        mErrMan.EnableList = False
        RepMan.Enabled = False

        ' Worked example: predmax 0.5, A 0.71 and V 10 give 0.2·0.5·0.966·1.514 ≈ 0.146 bar. The
        ' area enters only to the power 0.1.
        pmaxa = 0.2 * predmax * (CalcVentArea(predmax, Vessel) ^ 0.1) * (Vessel.Volume ^ 0.18)
        mErrMan.EnableList = bStoreErrorList
        RepMan.Enabled = bStoreReportEnable

        If Not mErrMan.LastCalkOk Then
            ' 1 = 0 never holds, so this check always records the message whenever the muted area
            ' calculation failed.
            mErrMan.IsRangeOK(1, "=", 0, "", 0, My.VDI02Resources.cmVDI02.sCPE_AeNotValid, predmax, Nothing)
        End If
        mErrMan.IsRangeOK(Vessel.Volume, "<=", 250, "", 0, My.VDI02Resources.cmVDI02.sCPE_V, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, My.VDI02Resources.cmVDI02.sCPE_pstat, 0, Nothing)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1, My.VDI02Resources.cmVDI02.sCPE_pred, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9, "", 0, My.VDI02Resources.cmVDI02.sCPE_pmax, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, "", 0, My.VDI02Resources.cmVDI02.sCPE_KSt, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.HzuD, "<", 2, "", 0, My.VDI02Resources.cmVDI02.sCPE_LDe, 0, Nothing)

        mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF10 & "<br>%ReportText%")
        mRepMan.WriteValue("ReportText", " p<sub>max,a</sub> = " & System.Math.Round(pmaxa, 2) & " bar <br>%ReportText%")

        CalcPextMax = pmaxa

    End Function

    ''' <summary>
    ''' Distance of the external pressure maximum, taken as a quarter of the flame length, which is
    ''' computed muted.
    ''' </summary>
    Public Function CalcPextMaxDistance(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcPextMaxDistance

        Dim Rs As Double

        Dim bStoreErrorList As Boolean
        Dim bStoreReportEnable As Boolean

        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True
        bStoreErrorList = mErrMan.EnableList
        bStoreReportEnable = RepMan.Enabled
        mErrMan.EnableList = False
        RepMan.Enabled = False

        ' With the 20 m horizontal flame length for V 8, Rs = 5 m.
        Rs = 0.25 * CalcFlameLength(predmax, Vessel)

        mErrMan.EnableList = bStoreErrorList
        RepMan.Enabled = bStoreReportEnable

        If Not mErrMan.LastCalkOk Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, My.VDI95Resources.cmVDI95.sCPMD_FLNotValid, predmax, Nothing)
        End If
        mErrMan.IsRangeOK(Vessel.Volume, "<=", 250, "", 0, My.VDI02Resources.cmVDI02.sCPE_V, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, My.VDI02Resources.cmVDI02.sCPE_pstat, 0, Nothing)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1, My.VDI02Resources.cmVDI02.sCPE_pred, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9, "", 0, My.VDI02Resources.cmVDI02.sCPE_pmax, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, "", 0, My.VDI02Resources.cmVDI02.sCPE_KSt, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.HzuD, "<", 2, "", 0, My.VDI02Resources.cmVDI02.sCPE_LDe, 0, Nothing)

        mRepMan.WriteValue("ReportText", "R<sub>S</sub> = &frac14·L<sub>F,H</sub> <br>%ReportText%")
        mRepMan.WriteValue("ReportText", " R<sub>S</sub> = " & System.Math.Round(Rs, 2) & " m <br>%ReportText%")

        CalcPextMaxDistance = Rs
    End Function

    ''' <summary>
    ''' Fills r and pextr with the external pressure profile from Rs to 5·Rs and returns 1. Both
    ''' results are computed by the muted methods above, which record their own checks.
    ''' </summary>
    Public Function CalcPextR(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure, ByRef r() As Double, ByRef pextr() As Double) As Double Implements ICalcMethod.CalcPextR

        Dim Rs, Pmaxa, RF As Double
        Dim nr As Integer
        Dim I As Double

        '1. f:R
        Rs = CalcPextMaxDistance(predmax, Vessel)
        '2. f:PMax,A
        Pmaxa = CalcPextMax(predmax, Vessel)
        '3. f:RF
        RF = 5 * Rs
        '4. 101 points
        ReDim r(100)
        ' Both arrays replace whatever the caller passed. Each holds 101 entries, indices 0 to
        ' 100.
        ReDim pextr(100)
        nr = 0
        ' 100 equal steps from Rs to RF. The bound is raised by half a step so that rounding in
        ' the Double loop variable does not drop the last point at RF.
        For I = Rs To RF + (RF - Rs) / 200 Step (RF - Rs) / 100
            r(nr) = I
            ' Pressure falls with distance to the power 1.5. It equals Pmaxa at Rs and is
            ' (1/5)^1.5 ≈ 0.089·Pmaxa at RF.
            pextr(nr) = Pmaxa * (Rs / I) ^ 1.5
            nr = nr + 1
        Next

        ' The Decimal literal 1 is converted to the Double result.
        CalcPextR = 1@

    End Function

    Public Function CalcPextRW(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure, ByVal w As Double, ByRef r() As Double, ByRef pextr() As Double) As Double Implements ICalcMethod.CalcPextRW
        ' Returns -1 for any input; no profile is produced.
        CalcPextRW = -1
    End Function

    ''' <summary>
    ''' Maximum recoil force in kN from predmax and the muted vent area, with the fixed factor
    ''' alpha.
    ''' </summary>
    Public Function CalcRecoilForce(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilForce

        Dim F As Double
        Dim bStoreErrorList As Boolean
        Dim bStoreReportEnable As Boolean
        Dim alpha As Double
        mErrMan.LastCalkOk = True
        alpha = 119
        bStoreErrorList = mErrMan.EnableList
        bStoreReportEnable = RepMan.Enabled
        mErrMan.EnableList = False
        RepMan.Enabled = False
        ' Worked example: predmax 0.5 and A 0.71 give 119·0.5·0.71 ≈ 42.2 kN.
        F = alpha * predmax * CalcVentArea(predmax, vessel)
        mErrMan.EnableList = bStoreErrorList
        RepMan.Enabled = bStoreReportEnable

        If Not mErrMan.LastCalkOk Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, My.VDI95Resources.cmVDI95.sCRF_AeNotValid, predmax, Nothing)
        End If

        mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF16 & "<br>%ReportText%")
        mRepMan.WriteValue("ReportText", "&alpha; = " & "119" & "<br>%ReportText%")
        mRepMan.WriteValue("ReportText", " F<sub>R,max</sub> = " & System.Math.Round(F, 2) & " kN <br>%ReportText%")

        CalcRecoilForce = F
    End Function

    ''' <summary>
    ''' Recoil duration in seconds from KSt, volume, predmax and the muted vent area.
    ''' </summary>
    Public Function CalcRecoilDuration(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilDuration

        Dim tD As Double
        Dim bStoreErrorList As Boolean
        Dim bStoreReportEnable As Boolean
        mErrMan.LastCalkOk = True
        bStoreErrorList = mErrMan.EnableList
        bStoreReportEnable = RepMan.Enabled
        mErrMan.EnableList = False
        RepMan.Enabled = False
        ' Worked example: KSt 200, V 10, predmax 0.5 and A 0.71 give 0.2/0.5/0.71 ≈ 0.56 s. A zero
        ' area divides a Double by zero and gives infinity.
        tD = 0.0001 * Vessel.Dust.KSt * Vessel.Volume / predmax / CalcVentArea(predmax, Vessel)
        mErrMan.EnableList = bStoreErrorList
        RepMan.Enabled = bStoreReportEnable
        If Not mErrMan.LastCalkOk Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, My.VDI02Resources.cmVDI02.sCRD_AeNotValid, predmax, Nothing)
        End If
        mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF17 & "<br>%ReportText%")
        mRepMan.WriteValue("ReportText", " t<sub>D</sub> = " & System.Math.Round(tD, 2) & " s <br>%ReportText%")

        CalcRecoilDuration = tD
    End Function


    ''' <summary>
    ''' Impulse from the recoil duration and force. Each of them runs muted again inside this outer
    ''' muting.
    ''' </summary>
    Public Function CalcRecoilImpulse(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilImpulse
        Dim bStoreErrorList As Boolean
        Dim bStoreReportEnable As Boolean
        Dim I As Double
        Dim tD As Double
        Dim F As Double

        mErrMan.LastCalkOk = True
        bStoreErrorList = mErrMan.EnableList
        bStoreReportEnable = RepMan.Enabled
        mErrMan.EnableList = False
        RepMan.Enabled = False

        ' Each inner call saves and restores the flags. Because they are already off here, the
        ' inner report lines stay hidden too.
        tD = CalcRecoilDuration(predmax, Vessel)
        F = CalcRecoilForce(predmax, Vessel)
        ' Worked example: 0.52·42.2·0.563 ≈ 12.4 kN·s.
        I = 0.52 * F * tD

        mErrMan.EnableList = bStoreErrorList
        RepMan.Enabled = bStoreReportEnable
        If Not mErrMan.LastCalkOk Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, My.VDI95Resources.cmVDI95.sCRI_NotValid, predmax, Nothing)
        End If

        mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF18 & "<br>%ReportText%")
        mRepMan.WriteValue("ReportText", " I = " & System.Math.Round(I, 2) & " kN·s <br>%ReportText%")

        CalcRecoilImpulse = I
    End Function


    ''' <summary>
    ''' Inverts the cached duct curve. It returns the grid predmax at which the duct pressure y
    ''' crosses or equals pbar, with no interpolation, so the result lies within 0.001 bar after the
    ''' crossing.
    ''' </summary>
    Public Function CalcVentDuctPred(ByVal pbar As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentDuctPred

        Dim I As Integer
        Dim delta1 As Double
        Dim lastPP As Double
        Dim count As Double
        Dim result As Double

        ' Fills x and y only when they are empty. Otherwise it reuses the curve already built,
        ' even if that curve came from another vessel.
        GetPPbar(vessel, x, y)
        ' Starts from the first point's own difference, so index 0 cannot count as a sign change.
        lastPP = pbar - y(0)
        delta1 = 100
        count = 0
        For I = 0 To x.Length - 1
            delta1 = pbar - y(I)
            ' A negative product means pbar lies strictly between y(I−1) and y(I). The later grid
            ' point is taken.
            If delta1 * lastPP < 0 Then
                count = count + 1
                result = x(I)
            End If
            ' An exact hit counts once. At the next point the product with a zero is 0, not
            ' negative, so it is not counted again.
            If delta1 = 0 Then
                count = count + 1
                result = x(I)
            End If
            lastPP = delta1
        Next
        ' With several crossings, result keeps the last one, at the highest predmax.
        If (count > 1) Then
            mErrMan.IsRangeOK(0, "=", 1, "", 0, My.VDI02Resources.cmVDI02.sCVDP_MorePPSolutions, 0, Nothing)
        End If
        If (count = 0) Then
            mErrMan.IsRangeOK(0, "=", 1, "", 0, My.VDI02Resources.cmVDI02.sCVDP_NoPPSolution, 0, Nothing)
        End If

        ' No crossing returns 0.09, just below the 0.1 floor that CalcVentArea tests for.
        If (count = 0) Then
            result = 0.09
        End If

        CalcVentDuctPred = result

    End Function

    ''' <summary>
    ''' Pressure reached with the duct for a duct-free predmax. It blends a formula for HzuD 1 (c1)
    ''' with one for HzuD 6 (c2).
    ''' </summary>
    Public Function CalcVentDuctPbar(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentDuctPbar

        Dim c1, c2 As Double
        Dim lLimit As Double
        Dim ergb As Double
        Dim l As Double


        ' Longest duct length that counts. With predmax 0.5: 4.564·1.292 ≈ 5.9 m. Longer ducts are
        ' treated as this length.
        lLimit = 4.564 * predmax ^ (-0.37)
        mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF12 & " = " & System.Math.Round(lLimit, 2).ToString() & " m <br>%ReportText%")
        If vessel.Reliefs(0).VentDuct.Length > lLimit Then
            l = lLimit
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sCVDP_lbigger & "<br>%ReportText%")
        Else
            l = vessel.Reliefs(0).VentDuct.Length
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sCVDP_lsmaller & "<br>%ReportText%")

        End If
        mRepMan.WriteValue("ReportText", "l = " & System.Math.Round(l, 2).ToString() & " m<br>%ReportText%")

        ' These checks run before the muting below, so they are recorded even while GetPPbar
        ' builds the curve.
        mErrMan.IsRangeOK(0.1, "<=", vessel.Volume, "<=", 10000, My.VDI02Resources.cmVDI02.sCVDP_V, 0, Nothing)
        mErrMan.IsRangeOK(0.1, "<=", vessel.Reliefs(0).Pstat, "<=", 1, My.VDI02Resources.cmVDI02.sCVDP_pstat, 0, Nothing)
        mErrMan.IsRangeOK(10, "<=", vessel.Dust.KSt, "<=", 800, My.VDI02Resources.cmVDI02.sCVDP_KSt, 0, Nothing)
        mErrMan.IsRangeOK(5, "<=", vessel.Dust.Pmax, "<=", 12, My.VDI02Resources.cmVDI02.sCVDP_pmax, 0, Nothing)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2, My.VDI02Resources.cmVDI02.sCVDP_predmax, 0, Nothing)

        Dim orig As Double
        orig = vessel.Reliefs(0).VentDuct.Length
        ' With zero length, the nested CalcVentArea skips its duct branch. Otherwise it would call
        ' CalcVentDuctPred, which calls GetPPbar and this method again. The length is restored
        ' further down.
        vessel.Reliefs(0).VentDuct.Length = 0

        Dim bStoreErrorList As Boolean = mErrMan.EnableList
        Dim bStoreReportEnable As Boolean = RepMan.Enabled
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False
        RepMan.Enabled = False

        ' c1 uses the duct-free area normalised by V^0.753 and grows linearly with the counted
        ' duct length l.
        c1 = (predmax * (1 + 17.3 * (((CalcVentArea(predmax, vessel)) * vessel.Volume ^ (-0.753)) ^ 1.6 * l)))
        ' c2 depends only on predmax and l. With l 0 it is 1.023·predmax^0.981.
        c2 = (0.0586 * l + 1.023) * predmax ^ (0.981 - 0.01907 * l)

        mErrMan.EnableList = bStoreErrorList
        RepMan.Enabled = bStoreReportEnable

        ' Only HzuD from 1 to 6 is handled. Values outside leave ergb at 0, and 0 is returned.
        If vessel.HzuD = 1 Then
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF13 & "<br>%ReportText%")
            ergb = c1

        ElseIf vessel.HzuD = 6 Then
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF14 & "<br>%ReportText%")
            ergb = c2

        ElseIf vessel.HzuD > 1 And vessel.HzuD < 6 Then

            mRepMan.WriteValue("ReportText", "C1 = " & My.VDI02Resources.cmVDI02.sReportF13 & "<br>%ReportText%")
            mRepMan.WriteValue("ReportText", "C2 = " & My.VDI02Resources.cmVDI02.sReportF14 & "<br>%ReportText%")
            mRepMan.WriteValue("ReportText", "C1 = " & System.Math.Round(c1, 2) & " bar<br>%ReportText%")
            mRepMan.WriteValue("ReportText", "C2 = " & System.Math.Round(c2, 2) & " bar<br>%ReportText%")
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF15 & "<br>%ReportText%")
            ' Linear blend in HzuD: at 1 it gives c1, at 6 it gives c1 − (c1 − c2) = c2. HzuD 3.5
            ' gives the mean of the two.
            ergb = 0.2 * (c1 - c2) * (1 - vessel.HzuD) + c1

        End If
        ' Puts back the caller's duct length that was zeroed above.
        vessel.Reliefs(0).VentDuct.Length = orig
        mRepMan.WriteValue("ReportText", "p'<sub>red,max</sub> = " & System.Math.Round(ergb, 2) & " bar<br>%ReportText%")

        CalcVentDuctPbar = ergb

    End Function

    ''' <summary>
    ''' Returns the cached duct curve, building it on first use with 1901 calls of CalcVentDuctPbar
    ''' for the given vessel.
    ''' </summary>
    Public Sub GetPPbar(ByVal vessel As melnedorEnclosure, ByRef p() As Double, ByRef pbar() As Double) Implements ICalcMethod.GetPPbar

        Dim predmax As Double
        Dim res As Double
        Dim count As Integer
        Dim stepSize As Double
        count = 0
        stepSize = 0.001
        If x Is Nothing Then
            ' CInt(1.9/0.001) is 1900, so each array holds indices 0 to 1900.
            ReDim x(CInt(1.9 / stepSize))
            ReDim y(CInt(1.9 / stepSize))
            Do
                ' The grid runs from 0.1 at count 0 to 2.0 at count 1900. The loop stops after
                ' filling index 1900.
                predmax = 0.1 + count * stepSize
                res = CalcVentDuctPbar(predmax, vessel)
                x(count) = predmax
                y(count) = res
                count = count + 1
            Loop Until count = CInt(1.9 / stepSize) + 1
        End If

        ' p and pbar receive the cached arrays themselves. Writes through them change x and y.
        p = x
        pbar = y
    End Sub

    ''' <summary>
    ''' Finds predmax for a given vent area by stepping up when the area is too large and down when
    ''' too small. The step halves at every change of direction. This relies on the area falling as
    ''' predmax rises. The loop ends when the area matches to within 0.0001 m², when the search
    ''' leaves the range from pStart to pEnd, or when the step no longer changes predmax. The
    ''' trials write no report lines or errors; only the range check of the result does.
    ''' </summary>
    Public Function CalcPredFromAe(ByVal Ae As Double, ByVal Vessel As melnedorEnclosure, Optional ByVal pStart As Double = 0.1, Optional ByVal pEnd As Double = 2) As Double Implements ICalcMethod.CalcPredFromAe

        ' The start is 1.25616, raised to pStart if that is higher, then lowered to pEnd if
        ' needed. The defaults start at 1.25616.
        Dim predStart As Double = Math.Min(Math.Max(1.25616, pStart), pEnd)
        Dim stepSize As Double = 0.2
        Dim aeAct As Double
        Dim added As Boolean = True
        Dim bStoreErrorList As Boolean = mErrMan.EnableList
        Dim bStoreReportEnable As Boolean = RepMan.Enabled
        mErrMan.EnableList = False
        RepMan.Enabled = False

        Do

            aeAct = CalcVentArea(predStart, Vessel)

            If Math.Abs(aeAct - Ae) < 0.0001 Then
                Exit Do
            ElseIf aeAct > Ae Then
                ' The halving applies to the move after a reversal. From 1.25616, a too-large area
                ' gives 1.45616 with the step still 0.2. A following too-small area moves back by
                ' 0.2, to 1.25616, and only then halves the step to 0.1.
                predStart = predStart + stepSize
                If Not added Then
                    stepSize = stepSize / 2
                End If
                added = True
            Else
                predStart = predStart - stepSize
                If added Then
                    stepSize = stepSize / 2
                End If
                added = False
            End If

        Loop Until predStart < pStart - 2 * stepSize Or predStart > pEnd + 2 * stepSize Or predStart + stepSize = predStart

        mErrMan.EnableList = bStoreErrorList
        RepMan.Enabled = bStoreReportEnable
        ' The message is empty. A result outside pStart to pEnd is flagged only through this
        ' check.
        mErrMan.IsRangeOK(pStart, "<=", predStart, "<=", pEnd, "", 0, Nothing)

        Return predStart
    End Function



End Class
