''' <summary>
''' Sizes explosion relief for an enclosure and derives follow-on quantities from that size: flame
''' length, external pressure and its fall-off with distance, recoil force, duration and impulse,
''' and the conversion between pressures with and without a vent duct. CalcVentArea is the core, and
''' most other calculations call it (or CalcFlameLength) with error listing and reporting switched
''' off, restore both switches, then record one summary message if the nested run cleared
''' LastCalkOk. Every range check and formula step goes to the shared error and report managers, so
''' the report text follows call order. Duct handling goes through a per-instance table, filled by
''' GetPPbar and cleared by DelPPbar, which maps a duct-free pressure to its with-duct value;
''' CalcVentDuctPred reads that table backwards.
''' </summary>
Public Class VDI3673_Nov2002
    Implements ICalcMethod

    ''' <summary>
    ''' Cached table of duct-free pressures from 0.1 to 2.0 in steps of 0.001 (1901 entries), filled
    ''' once by GetPPbar; Nothing means not yet built.
    ''' </summary>
    Private x() As Double
    ''' <summary>
    ''' With-duct pressures matching x index for index. The table is not keyed to any enclosure, so
    ''' DelPPbar must run whenever the duct or vessel data change, or stale values are reused.
    ''' </summary>
    Private y() As Double
    Private sMethodName As String = My.VDI02Resources.cmVDI02.sMethodName
    ''' <summary>
    ''' Shared error manager: every range check in this class reports here, and nested calls toggle
    ''' its EnableList and read its LastCalkOk flag.
    ''' </summary>
    Private mErrMan As New melnedorErrorManager
    ''' <summary>
    ''' Shared report manager; all formula text and results are appended through WriteValue in the
    ''' order the calculations run.
    ''' </summary>
    Private mRepMan As New melnedorReportManager
    Private mMaxArea As Double

    Public Sub New()
    End Sub

    'Gibt die gecachten PP'(Pbar)-Werte wieder frei
    Public Sub DelPPbar() Implements ICalcMethod.DelPPbar
        ' Clearing both arrays makes the next GetPPbar call rebuild the table from the current
        ' vessel.
        x = Nothing
        y = Nothing
    End Sub

    Public Property ErrMan() As melnedorErrorManager Implements ICalcMethod.ErrMan
        Get
            ' The method name is stamped on every read, so any caller that takes the manager
            ' through this property sees it labelled with this method.
            mErrMan.Method = sMethodName
            Return mErrMan
        End Get
        Set(Value As melnedorErrorManager)
            mErrMan = Value
        End Set
    End Property

    Public Property RepMan() As melnedorReportManager Implements ICalcMethod.RepMan
        Get
            Return mRepMan
        End Get
        Set(Value As melnedorReportManager)
            mRepMan = Value
        End Set
    End Property

    Public Property MaxArea As Double Implements ICalcMethod.MaxArea
        Get
            Return mMaxArea
        End Get
        Set(Value As Double)
            mMaxArea = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the relief area in m² for the given reduced pressure. When the first relief has a
    ''' duct, the pressure is first converted to its duct-free equivalent and the area is sized for
    ''' that. The formula depends on enclosure type and, for vessels, on dust cloud type;
    ''' combinations not handled leave the result at 0.
    ''' </summary>
    Public Function CalcVentArea(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentArea
        Dim Avent As Double
        mErrMan.Pred = predmax
        ' Reset so a False read by a caller afterwards reflects only checks made during this call.
        mErrMan.LastCalkOk = True

        If vessel.EnclosureType = enEnclosureType.Vessel Then
            If vessel.Reliefs(0).VentDuct.Length > 0 Then
                ' The given pressure is the one wanted with the duct fitted; it is kept so the
                ' report and the error message can show it next to the converted value.
                Dim old_pred As Double = predmax
                mErrMan.Pred = old_pred
                Dim b As Boolean = mErrMan.EnableList
                Dim b1 As Boolean = RepMan.Enabled
                mRepMan.Enabled = False
                mErrMan.EnableList = False
                ' Reads the cached table backwards to find the duct-free pressure whose with-duct
                ' value equals old_pred; done silently because it may build the whole 1901-point
                ' table.
                predmax = CalcVentDuctPred(old_pred, vessel)
                mErrMan.EnableList = b
                RepMan.Enabled = b1
                ' Catches converted values under 0.1, including the 0.09 that CalcVentDuctPred
                ' returns when the table has no crossing.
                If predmax < 0.1 Then
                    mErrMan.IsRangeOK(1, "<", 0, "", 0, My.VDI02Resources.cmVDI02.sCVA_PbarToSmall, old_pred)
                    mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sCVA_PbarToSmall & "<br>%ReportText%")

                Else 'predmax>=0.1
                    ' Rerun with reporting on so the report shows the duct formula steps for the
                    ' converted pressure.
                    CalcVentDuctPbar(predmax, vessel)
                    CalcVentDuctPred(old_pred, vessel)
                    mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2, My.VDI95Resources.cmVDI95.sCVA_DuctPredNotValid)
                    mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportVentDuctPbarP & "<br>%ReportText%")
                    mRepMan.WriteValue("PredmaxOrg", predmax, 2)
                    mRepMan.WriteValue("P'redmax", old_pred, 2)

                End If
            End If

            'Find A_Vent
            If vessel.Dust.DustCloudType = enDustCloudType.homogen Then
                mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportHomogenCalc & "<br>%ReportText%")

                ' Validity limits for the homogeneous formula; a value outside only posts a
                ' message, the area is still computed.
                mErrMan.IsRangeOK(0.1, "<=", vessel.Volume, "<=", 10000, My.VDI02Resources.cmVDI02.sCVA_V)
                mErrMan.IsRangeOK(0.1, "<=", vessel.Reliefs(0).Pstat, "<=", 1, My.VDI02Resources.cmVDI02.sCVA_Pstat)
                mErrMan.IsRangeOK(vessel.Reliefs(0).Pstat, "<=", predmax, "<=", 2, My.VDI02Resources.cmVDI02.sCVA_PredMax)
                mErrMan.IsRangeOK(10, "<=", vessel.Dust.KSt, "<=", 800, My.VDI02Resources.cmVDI02.sCVA_KSt) 'KSt
                ' The upper limit on Pmax depends on KSt: up to 10 for KSt at most 300, up to 12
                ' above that.
                If vessel.Dust.KSt <= 300 Then
                    mErrMan.IsRangeOK(5, "<=", vessel.Dust.Pmax, "<=", 10, My.VDI02Resources.cmVDI02.sCVA_Pmax1)
                ElseIf vessel.Dust.KSt <= 800 Then
                    mErrMan.IsRangeOK(5, "<=", vessel.Dust.Pmax, "<=", 12, My.VDI02Resources.cmVDI02.sCVA_Pmax2)
                End If

                mErrMan.IsRangeOK(1, "<=", vessel.HzuD, "<=", 20, My.VDI02Resources.cmVDI02.sCVA_HzuD)

                Dim Acalc As Double
                Dim Bcalc As Double
                mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF5 & "<br>%ReportText%")
                ' Base area from Pmax, KSt, pressure, static activation pressure and volume.
                ' Example: Pmax 9, KSt 200, predmax 0.5, Pstat 0.1, V 10 gives 0.0588·1.484 =
                ' 0.0872 for the first term, 0 for the second (Pstat − 0.1 = 0), times 10^0.753 =
                ' 5.66, so about 0.49 m².
                Acalc = (0.00003264 * vessel.Dust.Pmax * vessel.Dust.KSt * predmax ^ (-0.569) + 0.27 * (vessel.Reliefs(0).Pstat - 0.1) * predmax ^ (-0.5)) * vessel.Volume ^ 0.753
                ' Below 1.5 the area grows with the height-to-diameter ratio; at 1.5 and above the
                ' base area is used as is.
                If predmax < 1.5 Then
                    mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF6 & "<br>%ReportText%")
                    ' Slope of the slenderness term; at predmax 0.5 it is 4.305·0.301 + 0.758 ≈
                    ' 2.05, so HzuD 2 multiplies the area by 1 + 2.05·0.301 ≈ 1.62.
                    Bcalc = -4.305 * Math.Log10(predmax) + 0.758
                    mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF3 & "<br>%ReportText%")
                    Avent = Acalc * (1 + Bcalc * Math.Log10(vessel.HzuD))
                Else
                    mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF4 & "<br>%ReportText%")
                    Avent = Acalc
                End If
                ' Ef of exactly 1 leaves the area unchanged and 0 is skipped to avoid division by
                ' zero; any other value scales it, for example Ef 0.8 makes 0.49 m² into about
                ' 0.61 m².
                If Not (vessel.Reliefs(0).Ef = 1) And Not (vessel.Reliefs(0).Ef = 0) Then
                    Avent = Avent / vessel.Reliefs(0).Ef
                    mRepMan.WriteValue("ReportText", "E<sub>f</sub> = " & Math.Round(vessel.Reliefs(0).Ef, 2).ToString & "<br>%ReportText%")
                    mRepMan.WriteValue("ReportText", "A = A/E<sub>f</sub> = " & Math.Round(Avent, 2).ToString & " m²<br>%ReportText%")
                End If
                mRepMan.WriteValue("ReportText", "A = " & Math.Round(Avent, 2).ToString & " m²<br>%ReportText%")

            ElseIf vessel.Dust.DustCloudType = enDustCloudType.pneumAxial Or vessel.Dust.DustCloudType = enDustCloudType.freeFalling Then

                Dim PhiMax As Double
                Dim Acyl As Double
                Dim dV As Double
                Dim Av As Double

                If vessel.Dust.DustCloudType = enDustCloudType.freeFalling Then
                    mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportFreeFallCalc & "<br>%ReportText%")
                    ' Product discharge limit applies only to the free-falling case; the remaining
                    ' checks are shared with pneumatic axial filling.
                    mErrMan.IsRangeOK(vessel.ProductDischarge, "<=", 8000, "", 0, My.VDI02Resources.cmVDI02.sCVAfree_M)
                Else
                    mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportPneumAxialCalc & "<br>%ReportText%")
                End If
                mErrMan.IsRangeOK(10, "<=", vessel.Volume, "<=", 10000, My.VDI02Resources.cmVDI02.sCVAax_V)
                mErrMan.IsRangeOK(vessel.AirSpeed, "<=", 40, "", 0, My.VDI02Resources.cmVDI02.sCVAax_vL)

                ' Air volume flow per hour from pipe cross-section and speed: a 0.2 m pipe at 20
                ' m/s gives 0.0314·20·3600 ≈ 2262, inside the 2500 limit.
                Av = Math.PI * Math.Pow(vessel.PipeDiameter, 2) / 4 * vessel.AirSpeed * 3600
                mErrMan.IsRangeOK(Av, "<=", 2500, "", 0, My.VDI02Resources.cmVDI02.sCVAax_Q)
                mErrMan.IsRangeOK(vessel.PipeDiameter, "<=", 0.3, "", 0, My.VDI02Resources.cmVDI02.sCVAax_DF)
                mErrMan.IsRangeOK(vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, My.VDI02Resources.cmVDI02.sCVAax_pstat)
                mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2, My.VDI02Resources.cmVDI02.sCVAax_pred)
                mErrMan.IsRangeOK(vessel.Dust.Pmax, "<=", 9, "", 0, My.VDI02Resources.cmVDI02.sCVAax_pmax)
                mErrMan.IsRangeOK(50, "<=", vessel.Dust.KSt, "<=", 300, My.VDI02Resources.cmVDI02.sCVAax_KSt)
                mErrMan.IsRangeOK(vessel.Reliefs(0).Ef, "=", 1, "", 0, My.VDI02Resources.cmVDI02.sCVAax_Ef)

                ' Diameter of a cylinder whose height equals its diameter and whose volume is V,
                ' from V = π·d³/4; V 10 gives about 2.33 m.
                dV = (4 * vessel.Volume / Math.PI) ^ (1 / 3)
                ' X term: depends on pressure, on that equivalent diameter, and grows linearly
                ' with KSt and with pipe diameter.
                PhiMax = (1 / dV * (8.6 * Math.Log10(predmax) - 6) - 5.5 * Math.Log10(predmax) + 3.7) * 0.011 * vessel.Dust.KSt * vessel.PipeDiameter
                Acyl = 1.0715 * predmax ^ (-1.27)
                mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportFA3 & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportFA4 & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportFA5 & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "D<sub>Z</sub> = " & Math.Round(dV, 2).ToString & " m<br>%ReportText%")
                ' Up to an L3 of 10 the area is X·(1 + Y·log HzuD); above that it is scaled by
                ' 0.1·L3, so 15 gives 1.5 times. Both branches agree at exactly 10.
                If vessel.L3 <= 10 Then
                    mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportFA1 & "<br>%ReportText%")
                    Avent = PhiMax * (1 + Acyl * Math.Log10(vessel.HzuD))
                Else
                    mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportFA2 & "<br>%ReportText%")
                    Avent = (0.1 * vessel.L3) * PhiMax * (1 + Acyl * Math.Log10(vessel.HzuD))
                End If
                mRepMan.WriteValue("ReportText", "X = " & Math.Round(PhiMax, 2).ToString & " m²<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "Y = " & Math.Round(Acyl, 2).ToString & " m²<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "A = " & Math.Round(Avent, 2).ToString & " m²<br>%ReportText%")

            ElseIf vessel.Dust.DustCloudType = enDustCloudType.pneumTangent Then
                Dim dV As Double
                Dim PhiMax As Double
                Dim Acyl As Double
                Dim Av As Double
                Dim b As Double
                mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportPneumTangentCalc & "<br>%ReportText%")

                ' Tangential filling has narrower limits than axial: pipe up to 0.2 m, volume 6 to
                ' 120, HzuD 1 to 5, pressure up to 1.7 and KSt 100 to 220.
                mErrMan.IsRangeOK(vessel.PipeDiameter, "<=", 0.2, "", 0, My.VDI02Resources.cmVDI02.sCVAtng_DF)
                mErrMan.IsRangeOK(6, "<=", vessel.Volume, "<=", 120, My.VDI02Resources.cmVDI02.sCVAtng_V)
                mErrMan.IsRangeOK(1, "<=", vessel.HzuD, "<=", 5, My.VDI02Resources.cmVDI02.sCVAtng_LDe)
                mErrMan.IsRangeOK(vessel.AirSpeed, "<=", 30, "", 0, My.VDI02Resources.cmVDI02.sCVAtng_vL)

                Av = Math.PI * Math.Pow(vessel.PipeDiameter, 2) / 4 * vessel.AirSpeed * 3600
                mErrMan.IsRangeOK(Av, "<=", 2500, "", 0, My.VDI02Resources.cmVDI02.sCVAtng_Q)
                mErrMan.IsRangeOK(vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, My.VDI02Resources.cmVDI02.sCVAtng_pstat)
                mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1.7, My.VDI02Resources.cmVDI02.sCVAtng_pred)
                mErrMan.IsRangeOK(vessel.Dust.Pmax, "<=", 9, "", 0, My.VDI02Resources.cmVDI02.sCVAtng_pmax)
                mErrMan.IsRangeOK(100, "<=", vessel.Dust.KSt, "<=", 220, My.VDI02Resources.cmVDI02.sCVAtng_KSt)
                mErrMan.IsRangeOK(vessel.Reliefs(0).Ef, "=", 1, "", 0, My.VDI02Resources.cmVDI02.sCVAax_Ef)

                mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportFA5 & "<br>%ReportText%")
                dV = (4 * vessel.Volume / Math.PI) ^ (1 / 3)
                mRepMan.WriteValue("ReportText", "D<sub>Z</sub> = " & Math.Round(dV, 2).ToString & " m<br>%ReportText%")

                mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportFA6 & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportFA7 & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportFA8 & "<br>%ReportText%")

                ' b divides the pressure terms in X and Y: 1 up to a pressure of 1, 2 above, so
                ' the pressure dependence is halved in the upper range.
                If predmax <= 1 Then
                    b = 1
                Else
                    b = 2
                End If

                PhiMax = (1 / dV * (8.6 / b * Math.Log10(predmax) - vessel.Dust.KSt / 44 - 0.513) - 5.5 / b * Math.Log10(predmax) + vessel.Dust.KSt / 69 + 0.191) * 0.011 * vessel.Dust.KSt * vessel.PipeDiameter
                ' Y rises exponentially with KSt; at KSt 129 the exponential factor is e ≈ 2.72.
                Acyl = 0.166 * Math.Exp(vessel.Dust.KSt / 129) * predmax ^ (-1.27 / b)
                Avent = PhiMax * (1 + Acyl * Math.Log10(vessel.HzuD))
                mRepMan.WriteValue("ReportText", "X = " & Math.Round(PhiMax, 2).ToString & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "Y = " & Math.Round(Acyl, 2).ToString & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "A = " & Math.Round(Avent, 2).ToString & " m² <br>%ReportText%")

            End If
        ElseIf vessel.EnclosureType = enEnclosureType.Room Then
            ' Room branch: the duct conversion above is not applied and the pressure range is 0.02
            ' to 0.1, far below the vessel cases.
            Dim dE As Double
            Dim F8a As Double
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportRoomCalc & "<br>%ReportText%")

            mErrMan.IsRangeOK(0.02, "<=", predmax, "<=", 0.1, My.VDI02Resources.cmVDI02.sCVARoom_PredMax)
            ' The static activation pressure may be at most half the reduced pressure, so its
            ' limit moves with predmax.
            mErrMan.IsRangeOK(vessel.Reliefs(0).Pstat, "<=", 0.5 * predmax, "", 0, My.VDI02Resources.cmVDI02.sCVARoom_Pstat)
            mErrMan.IsRangeOK(vessel.Reliefs(0).Ef, "=", 1, "", 0, My.VDI02Resources.cmVDI02.sCVARoom_Ef)
            mErrMan.IsRangeOK(5, "<=", vessel.Dust.Pmax, "<=", 10, My.VDI02Resources.cmVDI02.sCVARoom_PMax)
            mErrMan.IsRangeOK(10, "<=", vessel.Dust.KSt, "<=", 300, My.VDI02Resources.cmVDI02.sCVARoom_KSt)

            ' Diameter of a circle with the same area as the L1·L2 floor; L1 = L2 = 10 gives
            ' 2·√(100/π) ≈ 11.28 m.
            dE = 2 * Math.Sqrt(vessel.L2 * vessel.L1 / Math.PI)
            mRepMan.WriteValue("ReportText", "D<sub>E</sub> = 2·(L<sub>1</sub>·L<sub>2</sub>/&pi;)<sup>&frac12;</sup> = " & Math.Round(dE, 2).ToString & " m<br>%ReportText%")
            mRepMan.WriteValue("ReportText", "L<sub>3</sub>/D<sub>E</sub> =" & Math.Round(vessel.L3 / dE, 2) & "<br>%ReportText%")

            ' Same slope expression as Bcalc in the vessel branch, here applied to log(L3/dE)
            ' instead of HzuD.
            F8a = -4.305 * Math.Log10(predmax) + 0.758
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF8a & " = " & Math.Round(F8a, 2).ToString & "<br>%ReportText%")
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF8 & "<br>%ReportText%")
            ' Only the dust term of the homogeneous base formula is used, with no Pstat term. L3
            ' below dE gives a negative logarithm and so a smaller area than the base.
            Avent = 0.00003264 * vessel.Dust.Pmax * vessel.Dust.KSt * predmax ^ (-0.569) * vessel.Volume ^ 0.753 * (1 + F8a * Math.Log10(vessel.L3 / dE))
            mRepMan.WriteValue("ReportText", "A = " & Math.Round(Avent, 2).ToString & " m²<br>%ReportText%")

        End If

        Return Avent
    End Function

    ''' <summary>
    ''' Returns the flame length in m from volume alone: 10·V^(1/3) for horizontal and 8·V^(1/3) for
    ''' vertical venting, capped at 60. predmax is used only in the range check. Any other venting
    ''' direction leaves the length at 0.
    ''' </summary>
    Public Function CalcFlameLength(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcFlameLength
        Dim Len As Double

        mErrMan.IsRangeOK(0.1, "<=", Vessel.Volume, "<=", 10000, My.VDI02Resources.cmVDI02.sCFL_Vol)
        mErrMan.IsRangeOK(0.1, "<=", Vessel.Reliefs(0).Pstat, "<=", 0.2, My.VDI02Resources.cmVDI02.sCFL_pstat)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2, My.VDI02Resources.cmVDI02.sCFL_pred)
        mErrMan.IsRangeOK(5, "<=", Vessel.Dust.Pmax, "<=", 10, My.VDI02Resources.cmVDI02.sCFL_pmax)
        mErrMan.IsRangeOK(10, "<=", Vessel.Dust.KSt, "<=", 300, My.VDI02Resources.cmVDI02.sCFL_Kst)
        mErrMan.IsRangeOK(1, "<=", Vessel.HzuD, "<", 2, My.VDI02Resources.cmVDI02.sCFL_HzuD)

        If Vessel.Reliefs(0).VentingDirection = enVentingDirection.horizontal Then
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sCFL_Horiz & "<br>%ReportText%")

            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF9a & "<br>%ReportText%")
            ' V 100 gives 10·4.64 ≈ 46.4 m; V 1000 gives 100 m, which the cap below reduces to 60.
            Len = 10 * Vessel.Volume ^ (1 / 3)

        ElseIf Vessel.Reliefs(0).VentingDirection = enVentingDirection.vertical Then
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sCFL_vertical & "<br>%ReportText%")
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF9b & "<br>%ReportText%")
            Len = 8 * Vessel.Volume ^ (1 / 3)
        End If
        'max value = 60
        If Len > 60 Then
            Len = 60
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sCFL_Lmax & "<br>%ReportText%")
        End If

        mRepMan.WriteValue("ReportText", "L<sub>F</sub> = " & Math.Round(Len, 2).ToString & " m<br>%ReportText%")
        Return Len
    End Function

    Public Function CalcFlameWidth(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcFlameWidth
        Return -1
    End Function

    ''' <summary>
    ''' Returns the maximum external pressure in bar as 0.2·predmax·A^0.1·V^0.18, with A taken from
    ''' a silent CalcVentArea run. A nested failure is reported once, then the limits of this
    ''' formula are checked.
    ''' </summary>
    Public Function CalcPextMax(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcPextMax
        Dim Pext As Double = 0
        Dim bEL As Boolean = mErrMan.EnableList
        Dim bER As Boolean = RepMan.Enabled

        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True
        ' Listing and reporting are off while the area is computed, so its own checks and steps
        ' stay out of the report; the saved flags are put back right after.
        mErrMan.EnableList = False
        RepMan.Enabled = False
        ' Example: predmax 0.5, A 1 m², V 10 gives 0.2·0.5·1·10^0.18 ≈ 0.15 bar.
        Pext = 0.2 * predmax * CalcVentArea(predmax, Vessel) ^ 0.1 * Vessel.Volume ^ 0.18
        mErrMan.EnableList = bEL
        RepMan.Enabled = bER
        ' LastCalkOk was set True above, so False here means a check inside the nested area
        ' calculation failed.
        If mErrMan.LastCalkOk = False Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, My.VDI02Resources.cmVDI02.sCPE_AeNotValid, predmax)
        End If
        mErrMan.IsRangeOK(Vessel.Volume, "<=", 250, "", 0, My.VDI02Resources.cmVDI02.sCPE_V)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, My.VDI02Resources.cmVDI02.sCPE_pstat)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1, My.VDI02Resources.cmVDI02.sCPE_pred)
        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9, "", 0, My.VDI02Resources.cmVDI02.sCPE_pmax)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, "", 0, My.VDI02Resources.cmVDI02.sCPE_KSt)
        mErrMan.IsRangeOK(Vessel.HzuD, "<", 2, "", 0, My.VDI02Resources.cmVDI02.sCPE_LDe)

        mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF10 & "<br>%ReportText%")
        mRepMan.WriteValue("ReportText", " p<sub>max,a</sub> = " & Math.Round(Pext, 2) & " bar <br>%ReportText%")

        Return Pext
    End Function

    'Distanz Bewehrung von der Ausblaseöffnung
    Public Function CalcPextMaxDistance(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcPextMaxDistance
        ' Returns the distance in m at which the maximum external pressure applies, as a quarter
        ' of the flame length from a silent CalcFlameLength run.
        Dim R_FL As Double ' Min. Distance of bursting device and plant
        Dim bEL As Boolean = mErrMan.EnableList
        Dim bER As Boolean = RepMan.Enabled

        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False
        RepMan.Enabled = False
        ' Flame length 40 m gives 10 m.
        R_FL = 0.25 * CalcFlameLength(predmax, Vessel)
        mErrMan.EnableList = bEL
        RepMan.Enabled = bER
        If mErrMan.LastCalkOk = False Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, My.VDI95Resources.cmVDI95.sCPMD_FLNotValid, predmax)
        End If
        'bereits in CalcPextMax()
        mErrMan.IsRangeOK(Vessel.Volume, "<=", 250, "", 0, My.VDI02Resources.cmVDI02.sCPE_V)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, My.VDI02Resources.cmVDI02.sCPE_pstat)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1, My.VDI02Resources.cmVDI02.sCPE_pred)
        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9, "", 0, My.VDI02Resources.cmVDI02.sCPE_pmax)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, "", 0, My.VDI02Resources.cmVDI02.sCPE_KSt)
        mErrMan.IsRangeOK(Vessel.HzuD, "<", 2, "", 0, My.VDI02Resources.cmVDI02.sCPE_LDe)

        mRepMan.WriteValue("ReportText", "R<sub>S</sub> = &frac14·L<sub>F,H</sub> <br>%ReportText%")
        mRepMan.WriteValue("ReportText", " R<sub>S</sub> = " & Math.Round(R_FL, 2) & " m <br>%ReportText%")

        Return R_FL
    End Function

    ''' <summary>
    ''' Fills r and pextr with 101 points from the distance R_d to 5·R_d, with pressure falling as
    ''' (R_d/R)^1.5 from the maximum value at R_d. Both arrays are reallocated on each call and the
    ''' return value is always 1.
    ''' </summary>
    Public Function CalcPextR(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure, ByRef r() As Double, ByRef pextr() As Double) As Double Implements ICalcMethod.CalcPextR
        Dim R_d As Double
        Dim Pext_d As Double
        Dim R_max As Double
        Dim i As Integer
        Dim R_ As Double

        ' Each of these two calls reports its own steps and checks, so they appear in the report
        ' before the curve.
        R_d = CalcPextMaxDistance(predmax, Vessel)
        Pext_d = CalcPextMax(predmax, Vessel)

        R_max = 5 * R_d
        ReDim r(0 To 100)
        ReDim pextr(0 To 100)

        i = 0
        For i = 0 To 100
            R_ = R_d + i * (R_max - R_d) / 100
            r(i) = R_
            ' At the far end R is 5·R_d, so the pressure is 5^-1.5 ≈ 0.089 of the maximum. A zero
            ' R_d makes every point 0/0, which gives NaN.
            pextr(i) = Pext_d * (R_d / R_) ^ 1.5
        Next

        Return 1
    End Function

    Public Function CalcPextRW(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure, ByVal w As Double, ByRef r() As Double, ByRef pextr() As Double) As Double Implements ICalcMethod.CalcPextRW
        Return -1
    End Function

    ''' <summary>
    ''' Returns the maximum recoil force in kN as 119·predmax·A, with A from a silent CalcVentArea
    ''' run; predmax 0.5 and A 1 m² give 59.5 kN.
    ''' </summary>
    Public Function CalcRecoilForce(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilForce
        Dim F_Rmax As Double
        Dim bEL As Boolean = mErrMan.EnableList
        Dim bER As Boolean = RepMan.Enabled
        mErrMan.LastCalkOk = True
        Dim Alpha As Double = 119

        mErrMan.EnableList = False
        RepMan.Enabled = False
        F_Rmax = Alpha * predmax * CalcVentArea(predmax, vessel)
        mErrMan.EnableList = bEL
        RepMan.Enabled = bER
        If Not mErrMan.LastCalkOk Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, My.VDI95Resources.cmVDI95.sCRF_AeNotValid, predmax)
        End If

        mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF16 & "<br>%ReportText%")
        mRepMan.WriteValue("ReportText", "&alpha; = 119<br>%ReportText%")
        mRepMan.WriteValue("ReportText", " F<sub>R,max</sub> = " & Math.Round(F_Rmax, 2) & " kN <br>%ReportText%")

        Return F_Rmax
    End Function

    ''' <summary>
    ''' Returns the recoil duration in s as 0.0001·KSt·V/(predmax·A); KSt 200, V 10, predmax 0.5 and
    ''' A 1 m² give 0.4 s. A zero area or pressure makes the division infinite or NaN.
    ''' </summary>
    Public Function CalcRecoilDuration(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilDuration

        Dim bEL As Boolean = mErrMan.EnableList
        Dim bER As Boolean = RepMan.Enabled
        Dim R_d As Double
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False
        RepMan.Enabled = False
        R_d = 0.0001 * Vessel.Dust.KSt * Vessel.Volume / predmax / CalcVentArea(predmax, Vessel)
        mErrMan.EnableList = bEL
        RepMan.Enabled = bER
        If Not mErrMan.LastCalkOk Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, My.VDI02Resources.cmVDI02.sCRD_AeNotValid, predmax)
        End If

        mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF17 & "<br>%ReportText%")
        mRepMan.WriteValue("ReportText", " t<sub>D</sub> = " & Math.Round(R_d, 2) & " s <br>%ReportText%")

        Return R_d
    End Function

    'Berechnung von R_Imp
    Public Function CalcRecoilImpulse(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilImpulse
        Dim F_Rmax As Double
        Dim t_d As Double
        Dim R_Imp As Double
        Dim bEL As Boolean = mErrMan.EnableList
        Dim bER As Boolean = RepMan.Enabled
        mErrMan.LastCalkOk = True
        ' The nested methods save and restore the flags themselves, but they save the False set
        ' here, so only the restore below turns listing and reporting back on.
        mErrMan.EnableList = False
        RepMan.Enabled = False
        t_d = CalcRecoilDuration(predmax, Vessel)
        F_Rmax = CalcRecoilForce(predmax, Vessel)
        ' With the examples above, 0.52·59.5·0.4 ≈ 12.4 kN·s.
        R_Imp = 0.52 * F_Rmax * t_d
        mErrMan.EnableList = bEL
        RepMan.Enabled = bER
        If Not mErrMan.LastCalkOk Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, My.VDI95Resources.cmVDI95.sCRI_NotValid, predmax)
        End If

        mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF18 & "<br>%ReportText%")
        mRepMan.WriteValue("ReportText", " I = " & Math.Round(R_Imp, 2) & " kN·s <br>%ReportText%")

        Return R_Imp
    End Function

    ''' <summary>
    ''' Returns the duct-free pressure whose with-duct value equals pbar, found by scanning the
    ''' cached table for the point where pbar − y changes sign or is exactly zero. The x value at
    ''' the later of the two bracketing points is taken, so the answer is at most 0.001 above the
    ''' true crossing.
    ''' </summary>
    Public Function CalcVentDuctPred(ByVal pbar As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentDuctPred
        Dim i As Integer
        Dim lastPbar As Double
        Dim Pbar_act As Double
        Dim n As Double             'Anzahl Loesungen
        Dim Lsg As Double           'Loesung

        'Stuetzstellen: x = Pred-Werte, y = Pbar-Werte
        Call GetPPbar(vessel, x, y)

        ' Starting from the first entry means the first comparison cannot count as a sign change.
        lastPbar = pbar - y(0)
        n = 0
        Lsg = Nothing
        For i = 0 To x.Length - 1
            Pbar_act = pbar - y(i)
            If Pbar_act * lastPbar < 0 Then
                n += 1
                Lsg = x(i)
            End If
            If Pbar_act = 0 Then
                n += 1
                Lsg = x(i)
            End If
            lastPbar = Pbar_act
        Next

        ' More than one crossing is reported as an error and the last one found is returned.
        If n > 1 Then
            mErrMan.IsRangeOK(0, "=", 1, "", 0, My.VDI02Resources.cmVDI02.sCVDP_MorePPSolutions)
        End If

        If n = 0 Then
            mErrMan.IsRangeOK(0, "=", 1, "", 0, My.VDI02Resources.cmVDI02.sCVDP_NoPPSolution)
            ' 0.09 lies below the 0.1 lower end of the table, which is how CalcVentArea detects
            ' the no-solution case.
            Return 0.09
        End If

        Return Lsg
    End Function

    ''' <summary>
    ''' Returns the with-duct pressure for a duct-free pressure. It computes the area with the duct
    ''' removed, forms C1 and C2 for HzuD 1 and 6, and picks or interpolates between them. HzuD
    ''' outside 1 to 6 matches no branch and the function returns 0.
    ''' </summary>
    Public Function CalcVentDuctPbar(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentDuctPbar
        Dim lpi As Double           'lange zur position i
        Dim lx As Double            'lange zur maximum
        Dim C1 As Double
        Dim C2 As Double

        ' Duct length beyond which the duct has no further effect; predmax 1 gives 4.564 m, and
        ' lower pressures give longer lengths.
        lpi = 4.564 * predmax ^ (-0.37)
        mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF12 & " = " & Math.Round(lpi, 2).ToString & " m <br>%ReportText%")
        ' The effective length is the shorter of the actual duct length and that limit.
        If vessel.Reliefs(0).VentDuct.Length > lpi Then
            lx = lpi
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sCVDP_lbigger & "<br>%ReportText%")
        Else
            lx = vessel.Reliefs(0).VentDuct.Length
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sCVDP_lsmaller & "<br>%ReportText%")
        End If
        mRepMan.WriteValue("ReportText", "l = " & Math.Round(lx, 2).ToString & " m<br>%ReportText%")

        mErrMan.IsRangeOK(0.1, "<=", vessel.Volume, "<=", 10000, My.VDI02Resources.cmVDI02.sCVDP_V)
        mErrMan.IsRangeOK(0.1, "<=", vessel.Reliefs(0).Pstat, "<=", 1, My.VDI02Resources.cmVDI02.sCVDP_pstat)
        mErrMan.IsRangeOK(10, "<=", vessel.Dust.KSt, "<=", 800, My.VDI02Resources.cmVDI02.sCVDP_KSt)
        mErrMan.IsRangeOK(5, "<=", vessel.Dust.Pmax, "<=", 12, My.VDI02Resources.cmVDI02.sCVDP_pmax)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2, My.VDI02Resources.cmVDI02.sCVDP_predmax)

        Dim ld As Double = vessel.Reliefs(0).VentDuct.Length
        'l_d abschneiden, somit p_bar(p_red,max) durch Aeq berechnet wird
        vessel.Reliefs(0).VentDuct.Length = 0

        Dim bEL As Boolean = mErrMan.EnableList
        Dim bER As Boolean = RepMan.Enabled

        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False
        RepMan.Enabled = False

        ' Duct-free area per V^0.753, combined with the effective length: C1 rises with both.
        C1 = predmax * (1 + 17.3 * (CalcVentArea(predmax, vessel) * vessel.Volume ^ (-0.753)) ^ 1.6 * lx)
        C2 = (0.0586 * lx + 1.023) * predmax ^ (0.981 - 0.01907 * lx)

        mErrMan.EnableList = bEL
        RepMan.Enabled = bER

        '1 < LD_e < 6
        If vessel.HzuD = 1 Then
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF13 & "<br>%ReportText%")
            CalcVentDuctPbar = C1
        ElseIf vessel.HzuD = 6 Then
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF14 & "<br>%ReportText%")
            CalcVentDuctPbar = C2
        ElseIf vessel.HzuD > 1 And vessel.HzuD < 6 Then
            mRepMan.WriteValue("ReportText", "C1 = " & My.VDI02Resources.cmVDI02.sReportF13 & "<br>%ReportText%")
            mRepMan.WriteValue("ReportText", "C2 = " & My.VDI02Resources.cmVDI02.sReportF14 & "<br>%ReportText%")
            mRepMan.WriteValue("ReportText", "C1 = " & Math.Round(C1, 2) & " bar<br>%ReportText%")
            mRepMan.WriteValue("ReportText", "C2 = " & Math.Round(C2, 2) & " bar<br>%ReportText%")
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF15 & "<br>%ReportText%")
            ' Linear in HzuD: at 1 the term vanishes and gives C1, at 6 it is 0.2·(C1 − C2)·(−5) +
            ' C1 = C2.
            CalcVentDuctPbar = 0.2 * (C1 - C2) * (1 - vessel.HzuD) + C1
        End If
        'l_d wieder anfügen
        vessel.Reliefs(0).VentDuct.Length = ld
        mRepMan.WriteValue("ReportText", "p'<sub>red,max</sub> = " & Math.Round(CalcVentDuctPbar, 2) & " bar<br>%ReportText%")

    End Function

    'Filled the cache of P' values vs. P'bar
    Public Sub GetPPbar(ByVal vessel As melnedorEnclosure, ByRef p() As Double, ByRef pbar() As Double) Implements ICalcMethod.GetPPbar
        'Berechnung der Stuetzstellen p'(pbar) des Rohres
        Dim tmpP As Double
        ' Each table point needs one silent area calculation through CalcVentDuctPbar, so building
        ' the table costs 1901 of them.
        Dim tmpPbar As Double
        Dim i As Integer
        Dim step_ As Double

        i = 0
        step_ = 0.001

        If x Is Nothing Then
            ' CInt rounds 1.9/0.001 to 1900, so each array has indices 0 to 1900.
            ReDim x(CInt(1.9 / step_))
            ReDim y(CInt(1.9 / step_))

            Do
                ' Points run from 0.1 to 0.1 + 1900·0.001 = 2.0, the range CalcVentDuctPbar
                ' accepts without a range message.
                tmpP = 0.1 + i * step_
                tmpPbar = CalcVentDuctPbar(tmpP, vessel)
                x(i) = tmpP
                y(i) = tmpPbar
                i += 1
            Loop Until i = CInt(1.9 / step_) + 1
        End If

        ' Callers get the cached arrays themselves rather than copies.
        p = x
        pbar = y
    End Sub

    ''' <summary>
    ''' Returns the reduced pressure at which CalcVentArea yields the area Ae, searching by steps
    ''' since the area falls as pressure rises. The search stops when the area is within 0.0001 m²,
    ''' when the step no longer changes the pressure, or when it moves past pStart or pEnd.
    ''' </summary>
    Public Function CalcPredFromAe(ByVal Ae As Double, ByVal Vessel As melnedorEnclosure, Optional ByVal pStart As Double = 0.1, Optional ByVal pEnd As Double = 2) As Double Implements ICalcMethod.CalcPredFromAe

        Dim pDelta As Double = 0.2

        ' The search starts at 1.25616, kept within pStart to pEnd, with a step of 0.2. The step
        ' halves on every change of direction: 0.2, 0.1, 0.05 and so on.
        Dim pExp As Double = Math.Min(Math.Max(1.25616, pStart), pEnd)
        Dim bLess As Boolean
        Dim calcArea As Double

        bLess = True
        ' The trials write no errors or report lines; only the result is checked below.
        Dim b As Boolean = mErrMan.EnableList
        Dim b1 As Boolean = RepMan.Enabled
        mErrMan.EnableList = False
        RepMan.Enabled = False

        Do
            calcArea = CalcVentArea(pExp, Vessel)
            If Math.Abs(calcArea - Ae) < 0.0001 Then Exit Do
            ' Stops once the step is too small to change a Double, which ends the halving even if
            ' the tolerance is never reached.
            If pExp + pDelta = pExp Then Exit Do

            ' Area too large means the pressure is too low, so the pressure goes up. Example:
            ' 1.25616 gives too much area, step to 1.45616; too little, back to 1.25616 with the
            ' next step 0.1; too much, up to 1.35616 with the next step 0.05.
            If calcArea > Ae Then
                ' The bound is tested before stepping, so the result can lie up to one step
                ' outside pStart to pEnd; the check below then reports it.
                If pExp > pEnd Then Exit Do
                pExp += pDelta
                If bLess = False Then pDelta = pDelta / 2
                bLess = True
            Else
                If pExp < pStart Then Exit Do
                pExp -= pDelta
                If bLess = True Then pDelta = pDelta / 2
                bLess = False
            End If
        Loop
        mErrMan.EnableList = b
        RepMan.Enabled = b1
        mErrMan.IsRangeOK(0.1, "<=", pExp, "<=", 2, "")
        Return pExp
    End Function
End Class
