' Computes vent sizing quantities for an enclosure holding dust and writes each formula and result
' into report text. The quantities are vent area, flame length and width, external pressure and
' its decay with distance, recoil force, duration and impulse, and the reduced pressure that
' matches a given area. CalcVentArea is the core: most other methods call it with error listing
' and reporting switched off, then restore those flags and add their own messages based on
' mErrMan.LastCalkOk. Vent ducts are handled through a cached table pairing reduced pressure with
' duct-adjusted pressure (x, y). GetPPbar builds the table from CalcVentDuctPbar, CalcVentDuctPred
' searches it, and DelPPbar clears it. All methods share the same error and report managers, so
' the save-disable-call-restore order around nested calls keeps inner steps out of the visible
' output.
Imports dortaRa.My.EN14491Resources
Imports dortaRa.My.VDI95Resources

Public Class EN14491
    Implements ICalcMethod

    ''' <summary>
    ''' Cached column of reduced pressures, 0.1 upward in steps of 0.0001, filled by GetPPbar;
    ''' Nothing means the table is rebuilt on its next use.
    ''' </summary>
    Private x() As Double = Nothing
    ''' <summary>
    ''' Duct-adjusted pressure for the entry of x with the same index, produced by CalcVentDuctPbar
    ''' for the vessel the table was built with.
    ''' </summary>
    Private y() As Double = Nothing
    Private sMethodName As String = cmEN14491.sMethodName

    Private mErrMan As New melnedorErrorManager
    Private mRepMan As New melnedorReportManager
    Private mMaxArea As Double

    ''' <summary>
    ''' Drops the cached table so the next GetPPbar rebuilds it; the table is computed from one
    ''' vessel's data, so it must be cleared when that data changes or another vessel is used.
    ''' </summary>
    Public Sub DelPPbar() Implements ICalcMethod.DelPPbar
        x = Nothing
        y = Nothing
    End Sub
    Public Property ErrMan As melnedorErrorManager Implements ICalcMethod.ErrMan
        Get
            ' Each read writes this method's name into the manager before returning it, so the
            ' manager always carries this calculation's name when reached through the property.
            mErrMan.Method = sMethodName
            ErrMan = mErrMan
        End Get
        Set(value As melnedorErrorManager)
            mErrMan = value
        End Set
    End Property
    Public Property RepMan As melnedorReportManager Implements ICalcMethod.RepMan
        Get
            RepMan = mRepMan
        End Get
        Set(value As melnedorReportManager)
            mRepMan = value
        End Set
    End Property
    Public Property MaxArea As Double Implements ICalcMethod.MaxArea
        Get
            MaxArea = mMaxArea
        End Get
        Set(value As Double)
            mMaxArea = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the required vent area for a vessel or a room at the given predmax, writing the
    ''' chosen formulas and intermediate values into the report; for any other enclosure type it
    ''' returns 0. For vessels, the dust cloud type picks the formula set, then the relief
    ''' efficiency Ef enlarges the result. Range checks go through mErrMan and do not stop the
    ''' calculation.
    ''' </summary>
    Function CalcVentArea(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentArea
        Dim Ae As Double
        Dim Av As Double
        Dim tmp As Double
        Dim ksi As Double
        Dim Ty As Double
        Dim predmax_org As Double

        ' Resetting LastCalkOk to True at entry lets callers read it afterwards to learn whether
        ' this call's own checks failed.
        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True

        If Vessel.EnclosureType = enEnclosureType.Vessel Then
            ' With a vent duct, the incoming predmax is the pressure allowed with the duct; it is
            ' replaced by the duct-free reduced pressure whose duct-adjusted value matches it, and
            ' the area is then sized with that value.
            If Vessel.Reliefs(0).VentDuct.Length > 0 Then
                ' Vent pip in front

                predmax_org = predmax
                mErrMan.Pred = predmax
                ' compute predmax  for vent duc in front
                Dim eskp As Boolean = mErrMan.EnableList
                ' Error listing and reporting are saved and switched off so the table build and
                ' search inside CalcVentDuctPred add nothing to the output; both are restored
                ' right after.
                Dim erep As Boolean = RepMan.Enabled
                mRepMan.Enabled = False
                mErrMan.EnableList = False
                predmax = CalcVentDuctPred(predmax_org, Vessel)
                mErrMan.EnableList = eskp
                RepMan.Enabled = erep

                ' A result below the table's lower end, including the 0.09 returned when no
                ' crossing is found, raises a failure against the original pressure; the area is
                ' still computed with the low value.
                If predmax < 0.1 Then
                    ' Pbar too small -> Pbar = 0.1bar
                    mErrMan.IsRangeOK(1, "<", 0, "", 0, cmEN14491.sCVA_PbarToSmall, predmax_org, Nothing) ' fail
                    mRepMan.WriteValue("ReportText", cmEN14491.sCVA_PbarToSmall & "<br>%ReportText%")
                Else
                    ' Pbar in the right range
                    Ty = CalcVentDuctPbar(predmax, Vessel)
                    tmp = CalcVentDuctPred(predmax_org, Vessel)
                    ' Checks that the substituted pressure lies within 0.1 to 2 and reports both
                    ' the substituted value and the original one.
                    mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2, cmVDI95.sCVA_DuctPredNotValid, 0, Nothing)
                    mRepMan.WriteValue("ReportText", cmVDI95.sReportVentDuctPbarP & "<br>%ReportText%")
                    mRepMan.WriteValue("PredmaxOrg", predmax, 2)
                    mRepMan.WriteValue("P'redmax", predmax_org, 2)
                End If
            End If

            If Vessel.Dust.DustCloudType = enDustCloudType.homogen Then

                ' homogen dust cloud
                mRepMan.WriteValue("ReportText", cmEN14491.sReportHomogenCalc & "<br>%ReportText%")

                ' test on input values
                mRepMan.WriteValue("ReportText", cmEN14491.sReportVesselHom_Conditions & "<br>%ReportText%")

                ' Raising Pstat to 0.1 writes into the vessel's relief object itself, so the
                ' caller sees the changed value after the call.
                If Vessel.Reliefs(0).Pstat < 0.1 Then
                    ' Pstat too small -> Pstat = 0.1bar
                    mRepMan.WriteValue("ReportText", cmEN14491.sReportHomPstatSmall & "<br>%ReportText%")
                    Vessel.Reliefs(0).Pstat = 0.1
                End If

                ' range value check
                mErrMan.IsRangeOK(0.1, "<=", Vessel.Volume, "<=", 10000, cmEN14491.sCVA_V, 0, Nothing)
                mErrMan.IsRangeOK(10, "<=", Vessel.Dust.KSt, "<=", 800, cmEN14491.sCVA_KSt, 0, Nothing)
                ' The Pmax ceiling depends on KSt: 10 for KSt up to 300, 12 above 300 up to 800;
                ' above 800 no Pmax check is made.
                If Vessel.Dust.KSt <= 300 Then
                    mErrMan.IsRangeOK(5, "<=", Vessel.Dust.Pmax, "<=", 10, cmEN14491.sCVA_Pmax1, 0, Nothing)
                ElseIf Vessel.Dust.KSt <= 800 Then
                    mErrMan.IsRangeOK(5, "<=", Vessel.Dust.Pmax, "<=", 12, cmEN14491.sCVA_Pmax2, 0, Nothing)
                End If
                mErrMan.IsRangeOK(0.1, "<=", Vessel.Reliefs(0).Pstat, "<=", 1, cmEN14491.sCVA_Pstat, 0, Nothing)
                ' The lower bound for predmax is Pstat, which has already been raised to at least
                ' 0.1 above.
                mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", predmax, "<=", 2, cmEN14491.sCVA_PredMax, 0, Nothing)
                mErrMan.IsRangeOK(1, "<=", Vessel.HzuD, "<=", 20, cmEN14491.sCVA_HzuD, 0, Nothing)
                mRepMan.WriteValue("ReportText", cmEN14491.sReportF2 & "<br>%ReportText%")

                ' factor 1 and 2
                tmp = (3.264 * (10 ^ -5) * Vessel.Dust.Pmax * Vessel.Dust.KSt * predmax ^ -0.569 + 0.27 * (Vessel.Reliefs(0).Pstat - 0.1) * predmax ^ -0.5) * Vessel.Volume ^ 0.753 ' F2
                ' tmp is the base area from Pmax, KSt, predmax, Pstat and V; its Pstat term
                ' vanishes at Pstat = 0.1. ksi is the slope of the height-to-diameter correction,
                ' e.g. predmax 1 gives 0.758 and predmax 0.5 gives about 2.05.
                ksi = -4.305 * Math.Log10(predmax) + 0.758 ' F3

                ' Below 1.5 the base area is scaled by 1 + ksi·log10(HzuD), so HzuD 1 leaves it
                ' unchanged and HzuD 10 multiplies it by 1 + ksi; from 1.5 upward the base area is
                ' used as is.
                If predmax < 1.5 Then

                    ' if predmax < 1.5 apply F1
                    mRepMan.WriteValue("ReportText", cmEN14491.sReportF3 & "<br>%ReportText%")
                    mRepMan.WriteValue("ReportText", cmEN14491.sReportF1 & "<br>%ReportText%")
                    Ae = tmp * (1 + ksi * Math.Log10(Vessel.HzuD)) '  F1

                Else

                    ' if predmax >= 1.5 apply F4
                    mRepMan.WriteValue("ReportText", cmEN14491.sReportF4 & "<br>%ReportText%")
                    Ae = tmp
                End If

                ' ouput of result
                mRepMan.WriteValue("ReportText", "A = " & Math.Round(Ae, 2).ToString & " m²" & "<br>%ReportText%")


            ElseIf Vessel.Dust.DustCloudType = enDustCloudType.pneumAxial Or
                   Vessel.Dust.DustCloudType = enDustCloudType.freeFalling Then

                ' dust cloud pneumatic or free fall
                If Vessel.Dust.DustCloudType = enDustCloudType.freeFalling Then
                    mRepMan.WriteValue("ReportText", cmEN14491.sReportFreeFallCalc & "<br>%ReportText%")

                    ' range value check
                    mErrMan.IsRangeOK(Vessel.ProductDischarge, "<=", 8000, "", 0, cmEN14491.sCVAfree_M, 0, Nothing)
                Else
                    mRepMan.WriteValue("ReportText", cmEN14491.sReportPneumAxialCalc & "<br>%ReportText%")

                End If


                ' range value check
                mErrMan.IsRangeOK(10, "<=", Vessel.Volume, "<=", 250, cmEN14491.sCVAax_V, 0, Nothing)
                mErrMan.IsRangeOK(Vessel.AirSpeed, "<=", 30, "", 0, cmEN14491.sCVAax_vL, 0, Nothing)
                ' The flow check is made for pneumatic filling only. Qv is pipe cross-section
                ' times air speed times 3600, e.g. D 0.2 at 20 gives about 2262, inside the 2500
                ' limit.
                If Not Vessel.Dust.DustCloudType = enDustCloudType.freeFalling Then
                    Dim Qv As Double = Math.PI * Vessel.PipeDiameter ^ 2 / 4 * Vessel.AirSpeed * 3600
                    mErrMan.IsRangeOK(Qv, "<=", 2500, "", 0, cmEN14491.sCVAax_Q, 0, Nothing)
                End If
                mErrMan.IsRangeOK(Vessel.PipeDiameter, "<=", 0.3, "", 0, cmEN14491.sCVAax_DF, 0, Nothing)
                mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, cmEN14491.sCVAax_pstat, 0, Nothing)
                mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2, cmEN14491.sCVAax_pred, 0, Nothing)
                mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9, "", 0, cmEN14491.sCVAax_pmax, 0, Nothing)
                mErrMan.IsRangeOK(50, "<=", Vessel.Dust.KSt, "<=", 300, cmEN14491.sCVAax_KSt, 0, Nothing)


                Dim Xa As Double 'X
                Dim Ya As Double ' Y
                Dim DZ As Double
                ' DZ is the diameter of a cylinder with height equal to diameter and volume V,
                ' since π·DZ³/4 = V; V 100 gives DZ ≈ 5.03.
                DZ = (4 * Vessel.Volume / Math.PI) ^ (1 / 3)
                ' Xa scales linearly with KSt and pipe diameter; its bracket mixes a 1/DZ term
                ' with log10(predmax) terms. Ya falls with predmax: it is 1.0715 at predmax 1.
                Xa = (1 / DZ * (8.6 * Math.Log10(predmax) - 6) - 5.5 * Math.Log10(predmax) + 3.7) * 0.011 * Vessel.Dust.KSt * Vessel.PipeDiameter ' F9
                Ya = 1.0715 * predmax ^ (-1.27)

                mRepMan.WriteValue("ReportText", cmEN14491.sReportF7 & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", cmEN14491.sReportF8 & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", cmEN14491.sReportF10 & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "D<sub>Z</sub> = " & Math.Round(DZ, 2).ToString & " m" & "<br>%ReportText%")


                ' L3 picks the formula. Zero or below raises a failure and leaves Ae at its
                ' default 0. Up to 10 uses Xa·(1 + Ya·log10(HzuD)). Above 10 scales that by L3/10,
                ' so L3 20 doubles it.
                If Vessel.L3 <= 0 Then
                    ' No L3 -> Fail
                    mErrMan.IsRangeOK(0, "<", Vessel.L3, "", 0, cmEN14491.sReportAxialFillingNoL3, 0, Nothing)
                    mRepMan.WriteValue("ReportText", cmEN14491.sReportAxialFillingNoL3 & "<br>%ReportText%")
                ElseIf Vessel.L3 <= 10 Then
                    ' L3 <= 10 m

                    mRepMan.WriteValue("ReportText", cmEN14491.sReportAxialFillingL3LessTen & "<br>%ReportText%")
                    mRepMan.WriteValue("ReportText", cmEN14491.sReportF5 & "<br>%ReportText%")
                    Ae = Xa * (1 + Ya * Math.Log10(Vessel.HzuD)) ' F5 : A
                Else

                    mRepMan.WriteValue("ReportText", cmEN14491.sReportAxialFillingL3OverTen & "<br>%ReportText%")
                    mRepMan.WriteValue("ReportText", cmEN14491.sReportF6 & "<br>%ReportText%")
                    Ae = 0.1 * Vessel.L3 * Xa * (1 + Ya * Math.Log10(Vessel.HzuD)) ' F6 : A
                End If

                mRepMan.WriteValue("ReportText", "X = " & Math.Round(Xa, 2).ToString & " m²" & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "Y = " & Math.Round(Ya, 2).ToString & " m²" & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "A = " & Math.Round(Ae, 2).ToString & " m²" & "<br>%ReportText%")

            ElseIf Vessel.Dust.DustCloudType = enDustCloudType.pneumTangent Then

                ' dust cloud pneumatic tangential
                ' range value check
                ' test if pipe is assigned
                mRepMan.WriteValue("ReportText", cmEN14491.sReportPneumTangentCalc & "<br>%ReportText%")
                ' The tangential case has tighter limits than the axial one: pipe diameter up to
                ' 0.2, volume 10 to 120, HzuD 1 to 5, predmax up to 1.7, KSt 100 to 220.
                mErrMan.IsRangeOK(Vessel.PipeDiameter, "<=", 0.2, "", 0, cmEN14491.sCVAtng_DF, 0, Nothing)
                mErrMan.IsRangeOK(10, "<=", Vessel.Volume, "<=", 120, cmEN14491.sCVAtng_V, 0, Nothing)
                mErrMan.IsRangeOK(1, "<=", Vessel.HzuD, "<=", 5, cmEN14491.sCVAtng_LDe, 0, Nothing)
                mErrMan.IsRangeOK(Vessel.AirSpeed, "<=", 30, "", 0, cmEN14491.sCVAtng_vL, 0, Nothing)

                ' Same volumetric flow as in the axial case: pipe cross-section times air speed,
                ' per hour.
                Dim Qv As Double = Math.PI * Vessel.PipeDiameter ^ 2 / 4 * Vessel.AirSpeed * 3600
                mErrMan.IsRangeOK(Qv, "<=", 2500, "", 0, cmEN14491.sCVAtng_Q, 0, Nothing)
                mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, cmEN14491.sCVAtng_pstat, 0, Nothing)
                mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1.7, cmEN14491.sCVAtng_pred, 0, Nothing)
                mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9, "", 0, cmEN14491.sCVAtng_pmax, 0, Nothing)
                mErrMan.IsRangeOK(100, "<=", Vessel.Dust.KSt, "<=", 220, cmEN14491.sCVAtng_KSt, 0, Nothing)

                mRepMan.WriteValue("ReportText", cmEN14491.sReportF10 & "<br>%ReportText%")

                Dim Xt As Double 'X
                Dim Yt As Double ' Y
                Dim k As Double
                Dim DZ As Double
                DZ = (4 * Vessel.Volume / Math.PI) ^ (1 / 3)

                mRepMan.WriteValue("ReportText", "D<sub>Z</sub> = " & Math.Round(DZ, 2).ToString & " m" & "<br>%ReportText%")

                mRepMan.WriteValue("ReportText", cmEN14491.sReportF11 & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", cmEN14491.sReportF12 & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", cmEN14491.sReportF13 & "<br>%ReportText%")

                ' k is 1 up to predmax 1 and 2 above it; 2 halves both log10(predmax) terms in Xt
                ' and the exponent on predmax in Yt.
                If predmax <= 1 Then
                    k = 1
                Else
                    k = 2
                End If

                ' At predmax 1 the log terms vanish, leaving (1/DZ·(−KSt/44 − 0.513) + KSt/69 +
                ' 0.191)·0.011·KSt·PipeDiameter.
                Xt = (1 / DZ * (8.6 / k * Math.Log10(predmax) - Vessel.Dust.KSt / 44 - 0.513) - 5.5 / k * Math.Log10(predmax) + Vessel.Dust.KSt / 69 + 0.191) * 0.011 * Vessel.Dust.KSt * Vessel.PipeDiameter ' F11
                ' Yt grows exponentially with KSt: KSt 129 at predmax 1 gives 0.166·e ≈ 0.451.
                Yt = 0.166 * Math.Exp(Vessel.Dust.KSt / 129) * predmax ^ (-1.27 / k) ' F12

                Ae = Xt * (1 + Yt * Math.Log10(Vessel.HzuD)) ' F13 : A
                mRepMan.WriteValue("ReportText", "X = " & Math.Round(Xt, 2).ToString & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "Y = " & Math.Round(Yt, 2).ToString & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "A = " & Math.Round(Ae, 2).ToString & " m² " & "<br>%ReportText%")

            End If

            ' Ef of exactly 0 or 1 leaves the area unchanged, and excluding 0 avoids a division by
            ' zero; any other value divides it, so Ef 0.8 turns 1.0 m² into 1.25 m². When no dust
            ' cloud branch matched, Ae is still 0 here.
            If Not Vessel.Reliefs(0).Ef = 1 And Not Vessel.Reliefs(0).Ef = 0 Then
                ' consider efficiency of relieves

                Av = Ae / Vessel.Reliefs(0).Ef  ' F13 : A
                Ae = Av
                mRepMan.WriteValue("ReportText", "E<sub>f</sub> = " & Math.Round(Vessel.Reliefs(0).Ef, 2).ToString & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "A<sub>v</sub> = A/E<sub>f</sub> = " & Math.Round(Av, 2).ToString & " m²" & "<br>%ReportText%")

            End If

        ElseIf Vessel.EnclosureType = enEnclosureType.Room Then
            ' calculate A for vent area
            ' range value check
            ErrMan.IsRangeOK(0.02, "<=", predmax, "<=", 0.1, cmEN14491.sCVARoom_PredMax, 0, Nothing)
            ' Room checks: predmax must lie within 0.02 to 0.1, KSt within (0, 300], Pstat + 0.02
            ' below predmax, and the inner surface Ai positive; these go through the ErrMan
            ' property, which also stamps the method name.
            ErrMan.IsRangeOK(0, "<", Vessel.Dust.KSt, "<=", 300, cmEN14491.sCVARoom_KSt, 0, Nothing)
            ErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat + 0.02, "<", predmax, "", 0, cmEN14491.sCVARoom_Pstat, 0, Nothing)
            ErrMan.IsRangeOK(Vessel.Ai, ">", 0, "", 0, cmEN14491.sCVARoom_Ae, 0, Nothing)

            ' E2.4 Formula 13

            If (0 < Vessel.Dust.KSt) And (Vessel.Dust.KSt <= 100) Then
                ' C is chosen by KSt band: (0,100] gives 0.018, (100,200] gives 0.026, (200,300]
                ' gives 0.03. Outside these bands ksi keeps its initial 0, so the area comes out
                ' 0.
                ksi = 0.018
                mRepMan.WriteValue("ReportText", "K<sub>St</sub> <= 100 -> C = 0.018 " & "<br>%ReportText%")
            ElseIf (100 < Vessel.Dust.KSt) And (Vessel.Dust.KSt <= 200) Then
                ksi = 0.026
                mRepMan.WriteValue("ReportText", "100 < K<sub>St</sub> <= 200 -> C = 0.026 " & "<br>%ReportText%")
            ElseIf (200 < Vessel.Dust.KSt) And (Vessel.Dust.KSt <= 300) Then
                ksi = 0.03
                mRepMan.WriteValue("ReportText", "200 < K<sub>St</sub> <= 300 -> C = 0.03 " & "<br>%ReportText%")
            End If

            ' F13
            mRepMan.WriteValue("ReportText", "A = C·A<sub>s</sub> · p<sub>red,max</sub><sup>-0.5</sup> " & "<br>%ReportText%")
            ' Area grows with Ai and falls with the square root of predmax: KSt 150, Ai 500,
            ' predmax 0.05 gives 0.026·500·4.472 ≈ 58.1 m².
            Ae = ksi * Vessel.Ai * predmax ^ -0.5
            mRepMan.WriteValue("ReportText", "A = " & Math.Round(Ae, 2).ToString & " m² " & "<br>%ReportText%")

            ' F14
            If Vessel.Reliefs(0).Ef < 1 And Not Vessel.Reliefs(0).Ef = 0 Then
                ' Ef is reported as a percentage. Only values below 1 and not 0 change the area
                ' here, so an Ef above 1 is ignored in the room case but divides the area in the
                ' vessel case.
                Dim EFtext As String = "E<sub>f</sub> = %EF%%"
                EFtext = EFtext.Replace("%EF%", (Vessel.Reliefs(0).Ef * 100).ToString)
                mRepMan.WriteValue("ReportText", EFtext & "<br>%ReportText%")
                Ae = Ae / Vessel.Reliefs(0).Ef
                mRepMan.WriteValue("ReportText", "A = " & Math.Round(Ae, 2).ToString & " m² " & "<br>%ReportText%")
            End If
        End If

        Return Ae
    End Function
    ''' <summary>
    ''' Returns the flame length as 10·V^(1/3) for horizontal venting or 8·V^(1/3) for vertical,
    ''' capped at 60, after range checks on volume, Pstat, predmax, Pmax, KSt and HzuD. For any
    ''' other venting direction the result stays 0.
    ''' </summary>
    Function CalcFlameLength(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcFlameLength
        Dim LF As Double = 0

        mErrMan.Pred = predmax

        mErrMan.LastCalkOk = True
        mErrMan.IsRangeOK(0.1, "<=", Vessel.Volume, "<=", 10000, cmEN14491.sCFL_V, 0, Nothing)
        mErrMan.IsRangeOK(0.1, "<=", Vessel.Reliefs(0).Pstat, "<=", 0.2, cmEN14491.sCFL_pstat, 0, Nothing)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2, cmEN14491.sCFL_pred, 0, Nothing)
        mErrMan.IsRangeOK(5, "<=", Vessel.Dust.Pmax, "<=", 10, cmEN14491.sCFL_pmax, 0, Nothing)
        mErrMan.IsRangeOK(10, "<=", Vessel.Dust.KSt, "<=", 300, cmEN14491.sCFL_KSt, 0, Nothing)
        mErrMan.IsRangeOK(1, "<=", Vessel.HzuD, "<", 2, cmEN14491.sCFL_HzuD, 0, Nothing)

        If Vessel.Reliefs(0).VentingDirection = enVentingDirection.horizontal Then
            mRepMan.WriteValue("ReportText", cmEN14491.sReportHorizVent & "<br>%ReportText%")
            mRepMan.WriteValue("ReportText", "L<sub>F</sub> = 10·V<sup>1/3</sup>" & "<br>%ReportText%")
            LF = 10 * Vessel.Volume ^ (1 / 3)
        ElseIf Vessel.Reliefs(0).VentingDirection = enVentingDirection.vertical Then
            mRepMan.WriteValue("ReportText", cmEN14491.sReportVertVent & "<br>%ReportText%")
            mRepMan.WriteValue("ReportText", "L<sub>F</sub> = 8·V<sup>1/3</sup>" & "<br>%ReportText%")
            LF = 8 * Vessel.Volume ^ (1 / 3)
        End If

        ' V 1000 gives 100 horizontally and 80 vertically, and both are cut to 60; V 125 gives 50
        ' horizontally, which is kept.
        If LF > 60 Then
            LF = 60
            mRepMan.WriteValue("ReportText", cmEN14491.sReport_LF60 & "<br>%ReportText%")
        End If

        mRepMan.WriteValue("ReportText", "L<sub>F</sub> = " & Math.Round(LF, 2).ToString & " m" & "<br>%ReportText%")

        Return LF
    End Function
    ''' <summary>
    ''' Returns the flame width 2.8·V^(1/3), e.g. V 27 gives 8.4; the only check is KSt up to 200,
    ''' and predmax is only recorded in the manager, not used in the formula.
    ''' </summary>
    Function CalcFlameWidth(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcFlameWidth
        Dim WF As Double = 0

        mErrMan.Pred = predmax

        mErrMan.LastCalkOk = True

        ErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, "", 0, cmEN14491.sCFW_KSt, 0, Nothing)
        mRepMan.WriteValue("ReportText", "W<sub>F</sub> = 2.8·V<sup>1/3</sup>" & "<br>%ReportText%")

        WF = 2.8 * Vessel.Volume ^ (1 / 3)

        mRepMan.WriteValue("ReportText", "W<sub>F</sub> = " & Math.Round(WF, 2).ToString & " m" & "<br>%ReportText%")

        Return WF
    End Function
    ''' <summary>
    ''' Returns the maximum external pressure 0.2·predmax·A^0.1·V^0.18, with A computed silently by
    ''' CalcVentArea. For example predmax 0.5, A 1, V 100 gives 0.1·2.29 ≈ 0.23.
    ''' </summary>
    Function CalcPextMax(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcPextMax
        Dim pext As Double = 0
        Dim OldEnableList As Boolean = mErrMan.EnableList
        Dim OldEnableRep As Boolean = RepMan.Enabled

        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False ' don not add output errors
        RepMan.Enabled = False

        ' F24
        pext = 0.2 * predmax * CalcVentArea(predmax, Vessel) ^ 0.1 * Vessel.Volume ^ 0.18

        ' Flags are restored before the failure test and range checks so that the messages below
        ' reach the list and the report.
        mErrMan.EnableList = OldEnableList
        RepMan.Enabled = OldEnableRep

        ' LastCalkOk now reflects the checks run inside CalcVentArea; a failure there is reported
        ' as one summary message instead of the inner details.
        If Not mErrMan.LastCalkOk Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, cmEN14491.sCPE_AeNotValid, predmax, Nothing)
        End If
        mErrMan.IsRangeOK(0.1, "<=", Vessel.Volume, "<=", 250, cmEN14491.sCPE_V, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, cmEN14491.sCPE_pstat, 0, Nothing)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1, cmEN14491.sCPE_pred, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9, "", 0, cmEN14491.sCPE_pmax, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, "", 0, cmEN14491.sCPE_KSt, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.HzuD, "<", 2, "", 0, cmEN14491.sCPE_LDe, 0, Nothing)


        mRepMan.WriteValue("ReportText", "p<sub>ext,max</sub> = 0.2·p<sub>red,max</sub>·A<sub>v</sub><sup>0.1</sup>·V<sup>0.18</sup>" & "<br>%ReportText%")
        mRepMan.WriteValue("ReportText", " p<sub>max,a</sub> = " & (Math.Round(pext, 2)) & " bar " & "<br>%ReportText%")

        Return pext
    End Function
    ''' <summary>
    ''' Returns the recoil force 119·A·predmax in kN, with A from a silent CalcVentArea call; e.g. A
    ''' 1 at predmax 0.5 gives 59.5. A failed area calculation adds one summary message after the
    ''' report lines.
    ''' </summary>
    Public Function CalcRecoilForce(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilForce
        Dim F As Double = 0

        Dim OldEnableList As Boolean = mErrMan.EnableList
        Dim OldEnableRep As Boolean = RepMan.Enabled

        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False ' don not add output errors
        RepMan.Enabled = False

        ' F25
        F = 119 * CalcVentArea(predmax, vessel) * predmax

        mErrMan.EnableList = OldEnableList
        RepMan.Enabled = OldEnableRep

        ' output
        mRepMan.WriteValue("ReportText", "F<sub>Rmax</sub> = 119·A<sub>v</sub>·p<sub>red,max</sub> " & "<br>%ReportText%")
        mRepMan.WriteValue("ReportText", " F<sub>R,max</sub> = " & (Math.Round(F, 2)) & " kN " & "<br>%ReportText%")

        ' user message if last calc fail
        If Not mErrMan.LastCalkOk Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, cmEN14491.sCRF_AeNotValid, predmax, Nothing)
        End If

        Return F
    End Function
    ''' <summary>
    ''' Returns the distance of maximum external pressure as one quarter of the flame length, e.g. a
    ''' flame length of 40 gives 10.
    ''' </summary>
    Function CalcPextMaxDistance(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcPextMaxDistance
        Dim RS As Double = 0
        Dim OldEnableList As Boolean = mErrMan.EnableList
        Dim OldEnableRep As Boolean = RepMan.Enabled

        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True

        mErrMan.IsRangeOK(0.1, "<=", Vessel.Volume, "<=", 250, cmEN14491.sCPE_V, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, cmEN14491.sCPE_pstat, 0, Nothing)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1, cmEN14491.sCPE_pred, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9, "", 0, cmEN14491.sCPE_pmax, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, "", 0, cmEN14491.sCPE_KSt, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.HzuD, "<", 2, "", 0, cmEN14491.sCPE_LDe, 0, Nothing)

        ' Reporting is switched off only after this method's range checks, so those checks are
        ' listed while the flame-length formula lines are kept out.
        RepMan.Enabled = False
        mErrMan.EnableList = False

        ' F26
        RS = CalcFlameLength(predmax, Vessel) / 4

        mErrMan.EnableList = OldEnableList
        RepMan.Enabled = OldEnableRep

        mRepMan.WriteValue("ReportText", "R<sub>S</sub> = &frac14·L<sub>F</sub> " & "<br>%ReportText%")
        mRepMan.WriteValue("ReportText", " R<sub>S</sub> = " & (Math.Round(RS, 2)) & " m " & "<br>%ReportText%")

        ' user message if last calc fail
        If Not mErrMan.LastCalkOk Then
            ' CalcFlameLength resets LastCalkOk at its start, so this test sees the outcome of
            ' that call's own checks.
            mErrMan.IsRangeOK(1, "=", 0, "", 0, cmEN14491.sCPE_NotValidFWnv, 0, Nothing)
        End If

        Return RS
    End Function
    ''' <summary>
    ''' Fills r and pextr with 101 points of external pressure against distance and always returns
    ''' 1. r runs linearly from Rs, the distance of maximum pressure, to 50·Rs, and pressure falls
    ''' as Pextmax·(Rs/r)^1.5. The arrays are reallocated on every call, so the caller's previous
    ''' arrays are replaced.
    ''' </summary>
    Function CalcPextR(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure, ByRef r() As Double, ByRef pextr() As Double) As Double Implements ICalcMethod.CalcPextR

        ' range value check
        mErrMan.IsRangeOK(0.1, "<=", Vessel.Volume, "<=", 250, cmEN14491.sCPE_V, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, cmEN14491.sCPE_pstat, 0, Nothing)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1, cmEN14491.sCPE_pred, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9, "", 0, cmEN14491.sCPE_pmax, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, "", 0, cmEN14491.sCPE_KSt, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.HzuD, "<", 2, "", 0, cmEN14491.sCPE_LDe, 0, Nothing)

        Dim Rs As Double
        Dim Pextmax As Double
        Dim Re As Double
        Dim i As Integer
        Dim Rcur As Double

        Rs = CalcPextMaxDistance(predmax, Vessel)
        Pextmax = CalcPextMax(predmax, Vessel)
        ' At the far end r = 50·Rs, so the pressure there is Pextmax·50^−1.5 ≈ 0.0028·Pextmax.
        Re = 50 * Rs

        ReDim r(100)
        ReDim pextr(100)
        i = 0
        For i = 0 To 100
            ' Step i places the point i/100 of the way from Rs to Re, so i = 0 gives Rs and
            ' pextr(0) equals Pextmax.
            Rcur = Rs + i * (Re - Rs) / 100
            r(i) = Rcur
            ' F27
            pextr(i) = Pextmax * (Rs / Rcur) ^ 1.5

        Next

        ' range value check
        mErrMan.IsRangeOK(0.1, "<=", Vessel.Volume, "<=", 250, cmEN14491.sCPE_V, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, cmEN14491.sCPE_pstat, 0, Nothing)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1, cmEN14491.sCPE_pred, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9, "", 0, cmEN14491.sCPE_pmax, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, "", 0, cmEN14491.sCPE_KSt, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.HzuD, "<", 2, "", 0, cmEN14491.sCPE_LDe, 0, Nothing)

        Return 1 ' just to be a function
    End Function
    ''' <summary>
    ''' Fills r and pextr with 101 points from Rs to 5·Rs for a vent with hydraulic diameter Dh and
    ''' a parameter w, and always returns 1. Pressure falls as (Dh/r)^1.35, and the denominator 1 +
    ''' (w/56)² halves it at w = 56. Sizing the relief writes side lengths and perimeter back into
    ''' the vessel's relief.
    ''' </summary>
    Function CalcPextRW(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure, ByVal w As Double, ByRef r() As Double, ByRef pextr() As Double) As Double Implements ICalcMethod.CalcPextRW

        Dim Av As Double = CalcVentArea(predmax, Vessel)
        Dim Dh As Double
        Dim Rs As Double
        Dim Re As Double
        Dim i As Integer
        Dim Rcur As Double

        ' find D for rectangle
        If Vessel.Reliefs(0).ReliefType = enReliefType.rectDoor Then
            ' Side lengths keep SideA·SideB = Av and SideA/SideB = SideRatio; Av 4 with ratio 4
            ' gives sides 4 and 1 and perimeter 10.
            Vessel.Reliefs(0).SideA = Math.Sqrt(Av * Vessel.Reliefs(0).SideRatio)
            Vessel.Reliefs(0).SideB = Math.Sqrt(Av / Vessel.Reliefs(0).SideRatio)
            Vessel.Reliefs(0).Perimeter = 2 * (Vessel.Reliefs(0).SideA + Vessel.Reliefs(0).SideB)
        ElseIf Vessel.Reliefs(0).ReliefType = enReliefType.roundDisk Then
            ' This is the circumference of a circle with area Av, since 2πr = √(4π·πr²).
            Vessel.Reliefs(0).Perimeter = Math.Sqrt(4 * Math.PI * Av)
        End If
        ' Hydraulic diameter 4·area/perimeter: the rectangle above gives 16/10 = 1.6, and a disk
        ' gives its own diameter, e.g. Av = π gives 2. Any other relief type uses whatever
        ' perimeter the relief already holds.
        Dh = 4 * Av / Vessel.Reliefs(0).Perimeter


        Rs = CalcPextMaxDistance(predmax, Vessel)
        Re = 5 * Rs

        ReDim r(100)
        ReDim pextr(100)
        i = 0
        i = 0
        For i = 0 To 100
            Rcur = Rs + i * (Re - Rs) / 100
            ' Same linear spacing as in CalcPextR, but over Rs to 5·Rs; the pressure uses predmax
            ' directly, not the CalcPextMax result.
            r(i) = Rcur
            ' F29
            pextr(i) = 1.24 * predmax * (Dh / Rcur) ^ 1.35 / (1 + (w / 56) ^ 2)
        Next

        ' range value check
        mErrMan.IsRangeOK(0.1, "<=", Vessel.Volume, "<=", 250, cmEN14491.sCPE_V, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, cmEN14491.sCPE_pstat, 0, Nothing)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1, cmEN14491.sCPE_pred, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9, "", 0, cmEN14491.sCPE_pmax, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, "", 0, cmEN14491.sCPE_KSt, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.HzuD, "<", 2, "", 0, cmEN14491.sCPE_LDe, 0, Nothing)

        Return 1 ' just to be a function
    End Function
    ''' <summary>
    ''' Finds the predmax whose vent area from CalcVentArea matches Ae by stepping up or down and
    ''' halving the step after each reversal, since a larger predmax gives a smaller area. It starts
    ''' at 1.25616 clamped into [pStart, pEnd] with step 0.2. Example: an area too large moves to
    ''' 1.45616; an area then too small moves back to 1.25616 and halves the step to 0.1; an area
    ''' too large again moves to 1.35616 and halves the step to 0.05.
    ''' </summary>
    Function CalcPredFromAe(ByVal Ae As Double, ByVal Vessel As melnedorEnclosure, Optional ByVal pStart As Double = 0.1, Optional ByVal pEnd As Double = 2) As Double Implements ICalcMethod.CalcPredFromAe

        'bisection method
        Dim Pred As Double = 1.25616
        Dim step1 As Double = 0.2
        Dim A As Double
        Dim plus1 As Boolean = True
        Dim OldEnableList As Boolean = mErrMan.EnableList
        Dim OldEnableRep As Boolean = RepMan.Enabled

        ' Clamping keeps the start inside the search interval when a caller narrows pStart or
        ' pEnd.
        Pred = Math.Min(Math.Max(Pred, pStart), pEnd)
        mErrMan.EnableList = False ' don not add output errors
        RepMan.Enabled = False
        Do
            A = CalcVentArea(Pred, Vessel)
            ' Stops when the area is within 0.0001 of the target.
            If Math.Abs(A - Ae) < 0.0001 Then
                Exit Do
            End If
            If A > Ae Then
                ' The bound is tested before stepping, so Pred can end one step beyond pEnd or
                ' below pStart. The second condition stops once the step is too small to change
                ' Pred in Double arithmetic.
                If Pred > pEnd Or Pred + step1 = Pred Then
                    Exit Do
                End If
                Pred = Pred + step1
                If Not plus1 Then
                    step1 = step1 / 2
                End If
                plus1 = True
            Else
                If Pred < pStart Or Pred - step1 = Pred Then
                    Exit Do
                End If
                Pred = Pred - step1
                If plus1 Then
                    step1 = step1 / 2
                End If
                plus1 = False
            End If
        Loop

        mErrMan.EnableList = OldEnableList
        RepMan.Enabled = OldEnableRep

        ' The final range check runs after the flags are restored, so a result outside 0.1 to 2 is
        ' listed; the message text is empty.
        mErrMan.IsRangeOK(0.1, "<=", Pred, "<=", 2, "", 0, Nothing)

        Return Pred

    End Function
    ''' <summary>
    ''' Returns the recoil duration KSt·V·10⁻⁴/(A·predmax) in seconds, with A from a silent
    ''' CalcVentArea call. Example: KSt 200, V 10, A 0.5, predmax 0.5 gives 0.2/0.25 = 0.8.
    ''' </summary>
    Function CalcRecoilDuration(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilDuration
        Dim tR As Double
        Dim Av As Double
        Dim OldEnableList As Boolean = mErrMan.EnableList
        Dim OldEnableRep As Boolean = RepMan.Enabled

        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False ' don not add output errors
        RepMan.Enabled = False

        Av = CalcVentArea(predmax, Vessel)

        mErrMan.EnableList = OldEnableList
        RepMan.Enabled = OldEnableRep

        tR = Vessel.Dust.KSt * Vessel.Volume * 10 ^ -4 / (Av * predmax)

        mRepMan.WriteValue("ReportText", "t<sub>R</sub> = (K<sub>St</sub>·V·10<sup>-4</sup>)/(A<sub>v</sub>·p<sub>red,max</sub>)" & "<br>%ReportText%")
        mRepMan.WriteValue("ReportText", " t<sub>R</sub> = " & (Math.Round(tR, 2)) & " s " & "<br>%ReportText%")

        ' user message if last calc fail
        If Not mErrMan.LastCalkOk Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, cmEN14491.sCRD_AeNotValid, predmax, Nothing)
        End If

        Return tR
    End Function
    ''' <summary>
    ''' Returns the recoil impulse 0.52·FRmax·tR from CalcRecoilDuration and CalcRecoilForce, both
    ''' run with error listing and reporting off. Each failure is reported separately afterwards.
    ''' Example: FRmax 59.5 and tR 0.8 give about 24.75 kN·s.
    ''' </summary>
    Function CalcRecoilImpulse(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilImpulse
        Dim IR As Double
        Dim FRmax As Double
        Dim tR As Double
        Dim OldEnableList As Boolean = mErrMan.EnableList
        Dim OldEnableRep As Boolean = RepMan.Enabled
        Dim mErrFR As Boolean
        Dim mErrTR As Boolean

        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False ' don not add output errors
        RepMan.Enabled = False

        ' Each sub-call saves and restores the flags itself; since they were switched off just
        ' above, both sub-calls also run with listing and reporting off.
        tR = CalcRecoilDuration(predmax, Vessel)
        If Not mErrMan.LastCalkOk Then
            mErrTR = True
        End If
        ' LastCalkOk is reset between the two calls so a failure in the duration does not also
        ' mark the force as failed.
        mErrMan.LastCalkOk = True
        FRmax = CalcRecoilForce(predmax, Vessel)
        If Not mErrMan.LastCalkOk Then
            mErrFR = True
        End If

        mErrMan.EnableList = OldEnableList
        RepMan.Enabled = OldEnableRep

        IR = 0.52 * FRmax * tR

        mRepMan.WriteValue("ReportText", "I<sub>R</sub> = 0,52·F<sub>Rmax</sub>·t<sub>R</sub>" & "<br>%ReportText%")
        mRepMan.WriteValue("ReportText", " I<sub>R</sub> = " & (Math.Round(IR, 2)) & " kN·s " & "<br>%ReportText%")

        ' user message if last calc fail
        If mErrTR Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, cmEN14491.sCRI_tRNotValid, predmax, Nothing)
        End If
        If mErrFR Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, cmEN14491.sCRI_FrmaxNotValid, predmax, Nothing)
        End If

        Return IR
    End Function
    ''' <summary>
    ''' Searches the cached table for the duct-free reduced pressure whose duct-adjusted value
    ''' equals Pbar. It scans for sign changes of Pbar − y(i) and takes the nearer of the two
    ''' bracketing entries. It counts the solutions, notes in the report when there are several (the
    ''' last one found wins), and raises a failure and returns 0.09 when there are none.
    ''' </summary>
    Public Function CalcVentDuctPred(ByVal Pbar As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentDuctPred
        ' Routine search the Pred that fit the vent duct and return it (if none is found return 0.09)
        ' Search is done throug the chart
        ' Pbar: explosion pressure including effect in length

        GetPPbar(vessel, x, y)
        ' PM starts from the first entry, so at i = 0 the product is a square and never negative;
        ' this is why y(i − 1) is only read once i ≥ 1.
        Dim PM As Double = Pbar - y(0)
        Dim Count As Double = 0
        Dim Pred As Double

        For i As Integer = 0 To x.Length - 1
            Dim PM2 As Double = Pbar - y(i)
            ' A negative product means Pbar lies strictly between y(i − 1) and y(i).
            If PM2 * PM < 0 Then
                ' a zero crossing we have got

                Count += 1
                ' The closer entry wins: with Pbar 0.5, y(i − 1) 0.49 and y(i) 0.52, the squared
                ' gaps are 0.0001 and 0.0004, so x(i − 1) is chosen.
                If ((Pbar - y(i - 1)) ^ 2 < (Pbar - y(i)) ^ 2) Then
                    Pred = x(i - 1)
                Else
                    Pred = x(i)
                End If
            End If
            ' An exact hit counts once; on the next step PM is 0, the product is 0 and not
            ' negative, so the same hit is not counted twice.
            If PM2 = 0 Then
                ' this time
                Count += 1
                Pred = x(i)
            End If

            PM = PM2
        Next

        If Count > 1 Then
            mRepMan.WriteValue("ReportText", cmVDI95.sCVDP_MorePPSolutions & "<br>%ReportText%")
        End If

        If Count = 0 Then
            mErrMan.IsRangeOK(0, "=", 1, "", 0, cmVDI95.sCVDP_NoPPSolution, 0, Nothing)
        End If

        ' 0.09 lies below the table's lower end of 0.1, which CalcVentArea treats as a failed
        ' search.
        If Count = 0 Then
            Pred = 0.09
        End If

        Return Pred
    End Function
    ''' <summary>
    ''' Returns the duct-adjusted pressure predmax·(1 + 17.3·(A·V^−0.753)^1.6·l), where l is the
    ''' duct length limited to ls = 4.564·predmax^−0.37. A is the area CalcVentArea gives with no
    ''' duct, and range checks are run on the inputs. The relief's duct length is zeroed during the
    ''' area call and restored afterwards.
    ''' </summary>
    Function CalcVentDuctPbar(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentDuctPbar
        ' for E2_4 pipes of considerable length are connected to the venting opening
        ' app. E4.9 Formula 66
        ' formula = F42
        ' range check in this function
        ' this routine is not changing Reliefs(0).VentDuct.Length

        Dim pbar As Double
        Dim l As Double
        Dim ls As Double

        mRepMan.WriteValue("ReportText", "l<sub>s</sub> = 4.564·p<sub>red,max</sub><sup>-0.37</sup>" & "<br>%ReportText%")
        ' ls shrinks as predmax grows: predmax 1 gives 4.564 and predmax 0.5 gives about 5.90.
        ls = 4.564 * predmax ^ -0.37 ' F42
        mRepMan.WriteValue("ReportText", "l<sub>s</sub> = " & (Math.Round(ls, 2)) & " m" & "<br>%ReportText%")

        ' A duct longer than ls is counted only up to ls, so above that length the result no
        ' longer grows.
        If vessel.Reliefs(0).VentDuct.Length > ls Then
            l = ls
            mRepMan.WriteValue("ReportText", cmEN14491.sCVDP_lbigger & "<br>%ReportText%")
        Else
            l = vessel.Reliefs(0).VentDuct.Length
            mRepMan.WriteValue("ReportText", cmEN14491.sCVDP_lsmaller & "<br>%ReportText%")
        End If
        mRepMan.WriteValue("ReportText", "l = " & (Math.Round(l, 2)) & " m" & "<br>%ReportText%")

        ' range check 
        mErrMan.LastCalkOk = True
        ' LastCalkOk is reset just before these checks, so it starts from the checks below plus
        ' the area call; any earlier failure from the caller's own steps is overwritten here.
        mErrMan.IsRangeOK(0.1, "<=", vessel.Volume, "<=", 10000, cmEN14491.sCVDP_V, 0, Nothing)
        mErrMan.IsRangeOK(0.1, "<=", vessel.Reliefs(0).Pstat, "<=", 1, cmEN14491.sCVDP_pstat, 0, Nothing)
        mErrMan.IsRangeOK(10, "<=", vessel.Dust.KSt, "<=", 400, cmEN14491.sCVDP_KSt, 0, Nothing)
        mErrMan.IsRangeOK(5, "<=", vessel.Dust.Pmax, "<=", 12, cmEN14491.sCVDP_pmax, 0, Nothing)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2, cmEN14491.sCVDP_predmax, 0, Nothing)

        mErrMan.IsRangeOK(vessel.Reliefs(0).VentDuct.Length, "<", 10, "", 0, cmEN14491.sCVDP_VentDuctLen, 0, Nothing)


        ' F41 -> Pbar

        ' save apperance for F32 and F41 (l=ls and l=0)
        Dim LengthOrj As Double = vessel.Reliefs(0).VentDuct.Length
        ' With the length at 0, CalcVentArea skips its duct branch; otherwise it would call
        ' CalcVentDuctPred, which needs this same function for the table, and the calls would loop
        ' back into each other.
        vessel.Reliefs(0).VentDuct.Length = 0

        Dim OldEnableList As Boolean = mErrMan.EnableList
        Dim OldEnableRep As Boolean = RepMan.Enabled
        Dim OldCalkOk As Boolean = mErrMan.LastCalkOk
        mErrMan.EnableList = False ' don not add output errors
        RepMan.Enabled = False

        ' F41
        pbar = predmax * (1 + 17.3 * (CalcVentArea(predmax, vessel) * vessel.Volume ^ -0.753) ^ 1.6 * l)

        mErrMan.EnableList = OldEnableList
        RepMan.Enabled = OldEnableRep
        ' A failure inside the area call is kept, and so is a failure from the range checks above;
        ' both are combined instead of letting the inner call's reset hide either.
        mErrMan.LastCalkOk = mErrMan.LastCalkOk And OldCalkOk

        ' set back old l
        vessel.Reliefs(0).VentDuct.Length = LengthOrj

        'output
        mRepMan.WriteValue("ReportText", "p'<sub>red,max</sub> = " & (Math.Round(pbar, 2)) & " bar" & "<br>%ReportText%")

        Return pbar

    End Function
    ''' <summary>
    ''' Returns the cached pressure table in p and pbar, building it first if DelPPbar cleared it or
    ''' it was never filled. Building calls CalcVentDuctPbar, and so CalcVentArea, once per row for
    ''' predmax 0.1, 0.1001 and so on until it passes 2, about 19,000 rows. Callers switch reporting
    ''' off around this.
    ''' </summary>
    Sub GetPPbar(ByVal vessel As melnedorEnclosure, ByRef p() As Double, ByRef pbar() As Double) Implements ICalcMethod.GetPPbar
        ' fill chart Table can be used from outside
        ' if Table is filled already just return the table

        Dim i As Integer
        Dim Pbar_ As Double
        Dim Pred As Double
        Dim step_ As Double
        i = 0
        step_ = 0.0001

        ' The table is built once per vessel setup; later calls return the same rows regardless of
        ' which vessel is passed.
        If x Is Nothing Then
            ReDim x(1.9 / step_ + 1)
            ReDim y(1.9 / step_ + 1)
            Do
                ' fill table from 0.1 to 2 -> Calc Pbar
                Pred = 0.1 + i * step_
                Pbar_ = CalcVentDuctPbar(Pred, vessel)
                x(i) = Pred
                y(i) = Pbar_
                i += 1
            Loop Until Pred > 2
        End If
        ' Arrays are reference types, so the caller gets the cached arrays themselves, not copies.
        p = x
        pbar = y

    End Sub
End Class
