''' <summary>
''' Computes vent area, flame length, external pressure, recoil force, duration and impulse for a
''' gas or dust enclosure, and writes formulas and values into an HTML report under the key
''' ReportText. CalcVentArea is the core; the other calculations call it or CalcFlameLength with the
''' report, and mostly the error list, switched off, then restore the saved flags and add their own
''' lines and checks. LastCalkOk on the shared error manager is reset before nested calls and read
''' after them. GetPPbar caches a pred/pbar table per instance in x and y until DelPPbar clears it,
''' and CalcVentDuctPred searches it for gas vents with ducts.
''' </summary>
Public Class NFPA68_23
    Implements ICalcMethod

    ''' <summary>
    ''' pred values from 0.1 to 2.0 bar in 0.0001 bar steps, filled on first use by GetPPbar;
    ''' Nothing means the table is not built yet.
    ''' </summary>
    Private x As Double()
    ''' <summary>
    ''' pbar values matching x row by row. CalcVentDuctPbar declares a local y that hides this
    ''' field.
    ''' </summary>
    Private y As Double()
    ''' <summary>
    ''' Written into the error manager each time the ErrMan property is read.
    ''' </summary>
    Private sMethodName As String = My.NFPA68_23Resources.cmNFPA68_23.sMethodName
    Private mErrMan As New melnedorErrorManager
    Private mRepMan As New melnedorReportManager
    ''' <summary>
    ''' Only stored and returned through MaxArea; no calculation in this class reads it.
    ''' </summary>
    Private mMaxArea As Double

#Region "Public Functions"

    ''' <summary>
    ''' Clearing both arrays makes the next GetPPbar rebuild the table from the vessel it then
    ''' receives. The cache does not track later changes to the duct or to gas versus dust, so it
    ''' has to be cleared after such changes.
    ''' </summary>
    Public Sub DelPPbar() Implements ICalcMethod.DelPPbar
        x = Nothing
        y = Nothing
    End Sub

    ''' <summary>
    ''' The getter stamps this method's name onto the manager before returning it. The setter
    ''' replaces the manager that every calculation here checks against.
    ''' </summary>
    Public Property ErrMan As melnedorErrorManager Implements ICalcMethod.ErrMan
        Get
            Me.mErrMan.Method = Me.sMethodName
            Return mErrMan
        End Get
        Set(value As melnedorErrorManager)
            mErrMan = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the same object as mRepMan. The methods use both names, so Enabled set through
    ''' either one affects both.
    ''' </summary>
    Public Property RepMan As melnedorReportManager Implements ICalcMethod.RepMan
        Get
            Return (mRepMan)
        End Get
        Set(value As melnedorReportManager)
            mRepMan = value
        End Set
    End Property

    Public Property MaxArea As Double Implements ICalcMethod.MaxArea
        Get
            Return mMaxArea
        End Get
        Set(value As Double)
            mMaxArea = value
        End Set

    End Property

    ''' <summary>
    ''' Calc flame length after ch 7.6.3
    ''' </summary>
    ''' <param name="predmax">Reduced explosion pressure in bar</param>
    ''' <param name="Vessel">Vessel or room to vent</param>
    ''' <returns>Flame length in m</returns>
    ''' <remarks></remarks>
    Public Function CalcFlameLength(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcFlameLength
        ' The dust formula uses a fixed k of 8, which is also written into the report.
        Const k As Integer = 8
        Dim D As Double
        If Vessel.Dust.IsGas Then
            ' für Gasexplosionen Formel C.1 PREN:14994
            D = 3.1 * (Vessel.Volume / Vessel.ReliefCount) ^ 0.402
            Me.mRepMan.WriteValue("ReportText", "D = 3.1 · (V/n)<sup>0.402</sup> <br>%ReportText%")
            Me.mRepMan.WriteValue("ReportText", "D = " + Math.Round(D, 2).ToString + " m<br>%ReportText%")
        Else
            ' For dust, D is capped at 60 m, which happens when V/n exceeds 421.875 m³. V/n = 1000
            ' m³ would give 80 m and is cut to 60.
            D = k * (Vessel.Volume / Vessel.ReliefCount) ^ (1 / 3)
            If D > 60.0 Then
                Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sCFLClampD + "<br>%ReportText%")
                D = 60.0
            End If
            Me.mRepMan.WriteValue("ReportText", "D = k · (V/n)<sup>1/3</sup> <br>%ReportText%")
            Me.mRepMan.WriteValue("ReportText", "k = " + Math.Round(k, 2).ToString + " <br>%ReportText%")
            Me.mRepMan.WriteValue("ReportText", "n = " + Math.Round(Vessel.ReliefCount, 2).ToString + " <br>%ReportText%")
            Me.mRepMan.WriteValue("ReportText", "D = " + Math.Round(D, 2).ToString + " m<br>%ReportText%")

            ' Formel 7.24 Alle Daten
            Me.mErrMan.IsRangeOK(0.3, "<=", Vessel.Volume, "<=", 10000.0, My.NFPA68_23Resources.cmNFPA68_23.sCFL_V, 0.0, Nothing)
            ' Dust only: together with the volume check before it, these report inputs outside V
            ' 0.3–10000 m³, pstat ≤ 0.1, pred 0.1–1, KSt ≤ 300 and pmax ≤ 9. The gas branch runs
            ' no checks here.
            Me.mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCFL_pstat, 0.0, Nothing)
            Me.mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1.0, My.NFPA68_23Resources.cmNFPA68_23.sCFL_pred, 0.0, Nothing)
            Me.mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 300.0, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCFL_KSt300, 0.0, Nothing)
            Me.mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9.0, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCFL_pmax, 0.0, Nothing)

        End If
        Return D
    End Function

    ''' <summary>
    ''' Calc flame width/diameter 7.6.3
    ''' </summary>
    ''' <param name="predmax">Reduced explosion pressure in bar</param>
    ''' <param name="Vessel">Vessel or room to vent</param>
    ''' <returns>Flame length in m</returns>
    ''' <remarks></remarks>
    Public Function CalcFlameWidth(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcFlameWidth
        '7.29
        Dim Lv As Double
        ' Returns the flame length D itself, computed with the report switched off; the report
        ' shows that D as the width result.
        Dim sav As Boolean
        Dim repsav As Boolean
        sav = Me.mErrMan.EnableList
        repsav = Me.RepMan.Enabled
        ' Only the report is switched off here. EnableList is saved and written back unchanged, so
        ' CalcFlameLength's dust checks still reach the list.
        mRepMan.Enabled = False
        Me.mErrMan.LastCalkOk = True
        Lv = CalcFlameLength(predmax, Vessel)
        Me.mErrMan.EnableList = sav
        Me.RepMan.Enabled = repsav

        Me.mRepMan.WriteValue("ReportText", " D = " + CStr(Math.Round(Lv, 2)) + " m <br>%ReportText%")
        ' LastCalkOk is reset before the call, so it covers only CalcFlameLength's checks.
        If Not Me.mErrMan.LastCalkOk Then
            Me.mErrMan.IsRangeOK(1, "=", 0, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCFW_FlNotValid, 0.0, Nothing)
        End If
        Return Lv
    End Function

    ''' <summary>
    ''' Calc peak explosion pressure after 7.6.3
    ''' </summary>
    ''' <param name="predmax">Reduced explosion pressure in bar</param>
    ''' <param name="Vessel">Vessel or room to vent</param>
    ''' <returns>Peak explosion pressure pextmax in [bar]</returns>
    ''' <remarks></remarks>
    Public Function CalcPextMax(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcPextMax
        ' Formel 7.28

        Dim pext As Double = 0.0
        ' The caller's list and report flags are saved so that the nested CalcVentArea runs silent
        ' and the caller's settings come back afterwards.
        Dim savList As Boolean
        Dim repsav As Boolean
        savList = Me.mErrMan.EnableList
        repsav = RepMan.Enabled
        Me.mErrMan.Pred = predmax
        Me.mErrMan.LastCalkOk = True
        Me.mErrMan.EnableList = False
        RepMan.Enabled = False
        ' Example: pred 0.5 bar, A_v 0.5 m² and V 10 m³ give 0.2 · 0.5 · 0.933 · 1.514 ≈ 0.14 bar.
        ' ^ binds tighter than ·, so only A_v and V are raised to powers.
        pext = 0.2 * predmax * CalcVentArea(predmax, Vessel) ^ 0.1 * Vessel.Volume ^ 0.18
        Me.mErrMan.EnableList = savList
        RepMan.Enabled = repsav

        Me.mRepMan.WriteValue("ReportText", "p<sub>max,a</sub> = 0.2 · p<sub>red,max</sub> · A<sub>v</sub><sup>0.1</sup> · V<sup>0.18</sup><br>%ReportText%")
        Me.mRepMan.WriteValue("ReportText", " p<sub>max,a</sub> = " + CStr(Math.Round(pext, 2)) + " bar <br>%ReportText%")

        ' 1 = 0 is false, so this check fails whenever it is reached, reporting the area failure
        ' under this method's message.
        If Not Me.mErrMan.LastCalkOk Then
            Me.mErrMan.IsRangeOK(1, "=", 0, "", 0.0, My.EN14491Resources.cmEN14491.sCPE_AeNotValid, 0.0, Nothing)
        End If
        ' These checks follow the result and never change it. They report V outside 0.3–10000 m³,
        ' pstat over 0.1, pred outside 0.1–1, KSt over 200 and pmax over 9.
        Me.mErrMan.IsRangeOK(0.3, "<=", Vessel.Volume, "<=", 10000.0, My.NFPA68_23Resources.cmNFPA68_23.sCPE_V, 0.0, Nothing)
        Me.mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCPE_pstat, 0.0, Nothing)
        Me.mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1.0, My.NFPA68_23Resources.cmNFPA68_23.sCPE_pred, 0.0, Nothing)
        Me.mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200.0, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCPE_KSt, 0.0, Nothing)
        Me.mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9.0, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCPE_pmax, 0.0, Nothing)

        Return (pext)
    End Function

    ''' <summary>
    ''' Calc peak explosion pressure and distance after 7.6.4
    ''' </summary>
    ''' <param name="predmax">Reduced explosion pressure in bar</param>
    ''' <param name="Vessel">Vessel or room to vent</param>
    ''' <returns>Peak explosion pressure pextmax in [bar]</returns>
    ''' <remarks></remarks>
    Public Function CalcPextMaxDistance(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcPextMaxDistance
        ' Formel 7.28
        Dim Rs As Double = 0.0
        ' α comes from the first relief's direction. A direction that is neither of the two leaves
        ' α at 0, and the distance is 0.
        Dim alpha As Double
        Dim savList As Boolean
        Dim repsav As Boolean
        If Vessel.Reliefs(0).VentingDirection = enVentingDirection.horizont Then alpha = 0.2
        If Vessel.Reliefs(0).VentingDirection = enVentingDirection.vertical Then alpha = 0.25
        savList = Me.mErrMan.EnableList
        repsav = RepMan.Enabled

        ' First step calc pext max at distance and check if solution
        mErrMan.Pred = predmax
        ' Here LastCalkOk is reset and the range checks run before the flame length, with the
        ' caller's list still active. The later test therefore covers these checks and
        ' CalcFlameLength together.
        mErrMan.LastCalkOk = True
        Me.mErrMan.IsRangeOK(0.3, "<=", Vessel.Volume, "<=", 10000.0, My.NFPA68_23Resources.cmNFPA68_23.sCPE_V, 0.0, Nothing)
        Me.mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCPE_pstat, 0.0, Nothing)
        Me.mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1.0, My.NFPA68_23Resources.cmNFPA68_23.sCPE_pred, 0.0, Nothing)
        Me.mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200.0, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCPE_KSt, 0.0, Nothing)
        Me.mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9.0, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCPE_pmax, 0.0, Nothing)

        mErrMan.EnableList = False
        RepMan.Enabled = False
        ' CalcFlameLength runs with the list off, so its own dust checks reach only LastCalkOk.
        ' Example: dust, V 27 m³, one vertical relief gives D = 24 m and R_S = 6 m.
        Rs = CalcFlameLength(predmax, Vessel) * alpha
        Me.mErrMan.EnableList = savList
        RepMan.Enabled = repsav

        ' Once the list is active again, the last recorded error's description is reported with
        ' pred through a check that cannot pass.
        If Not Me.mErrMan.LastCalkOk Then
            Me.mErrMan.IsRangeOK(1, "=", 0, "", 0.0, mErrMan.LastError.Description, predmax, Nothing)
        End If

        If alpha = 0.2 Then Me.mRepMan.WriteValue("ReportText", "&alpha; = 0.2 <br>%ReportText%")
        If alpha = 0.25 Then Me.mRepMan.WriteValue("ReportText", "&alpha; = 0.25 <br>%ReportText%")
        Me.mRepMan.WriteValue("ReportText", " R<sub>S</sub> = &alpha; · D <br>%ReportText%")
        Me.mRepMan.WriteValue("ReportText", " R<sub>S</sub> = " + CStr(Math.Round(Rs, 2)) + " m <br>%ReportText%")

        Return (Rs)
    End Function

    ''' <summary>
    ''' Calc recoil force after Diss 9.8
    ''' </summary>
    ''' <param name="predmax">Reduced explosion pressure in bar</param>
    ''' <param name="vessel">Vessel or room to vent</param>
    ''' <returns>Recoil force in kN</returns>
    ''' <remarks>
    ''' 9.8
    ''' </remarks>
    Public Function CalcRecoilForce(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilForce
        ' 9.8
        Dim Fr As Double
        Dim DLF As Double
        ' A is the factor the report writes as α = 100. Example: DLF 1.2, pred 0.5 bar and A_v 0.5
        ' m² give F_r = 100 · 1.2 · 0.5 · 0.5 = 30 kN.
        Dim A As Double = 100.0
        Dim savList As Boolean
        Dim repsav As Boolean
        savList = Me.mErrMan.EnableList
        repsav = RepMan.Enabled
        ' Pred is not set here; the nested CalcVentArea sets it to the same predmax.
        mErrMan.LastCalkOk = True

        DLF = vessel.Reliefs(0).DLF
        mErrMan.EnableList = False
        RepMan.Enabled = False
        Fr = A * DLF * predmax * CalcVentArea(predmax, vessel)
        ' The duct check runs while the list is still off, between the area call and the
        ' LastCalkOk test further down.
        mErrMan.IsRangeOK(vessel.Reliefs(0).VentDuct.Length, "=", 0, "", 0, My.NFPA68_23Resources.cmNFPA68_23.sCFR_NoVentDuct, 0.0, Nothing)
        Me.mErrMan.EnableList = savList
        RepMan.Enabled = repsav

        Me.mRepMan.WriteValue("ReportText", "F<sub>r</sub> = &alpha; · DLF · A<sub>v</sub> · p<sub>red,max</sub><br>%ReportText%")
        Me.mRepMan.WriteValue("ReportText", "&alpha; = 100<br>%ReportText%")
        Me.mRepMan.WriteValue("ReportText", "DLF = %DLF%<br>%ReportText%")
        Me.mRepMan.WriteValue("DLF", DLF, 2)
        Me.mRepMan.WriteValue("ReportText", " F<sub>r</sub> = " + CStr(Math.Round(Fr, 2)) + " kN <br>%ReportText%")

        If Not Me.mErrMan.LastCalkOk Then
            Me.mErrMan.IsRangeOK(1, "=", 0, "", 0.0, My.VDI95Resources.cmVDI95.sCRF_AeNotValid, predmax, Nothing)
        End If

        'Check reliefefficency
        Me.mErrMan.IsRangeOK(vessel.Reliefs(0).Ef, "=", 1, "", 0.0, My.NFPA68_13Resources.cmNFPA68_13.sCFR_EfNot100, 0.0, Nothing)

        Return Fr

    End Function

    ''' <summary>
    ''' Calc ventarea after 7.6.8
    ''' </summary>
    ''' <param name="predmax">Reduced explosion pressure in bar</param>
    ''' <param name="vessel">Vessel or room to vent</param>
    ''' <returns>Venting area in m2</returns>
    ''' <remarks></remarks>
    Public Function CalcVentArea(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentArea
        ' Table 7.1 Calculation of the vent area
        ' Page 215
        ' Formel 9.89

        Me.mErrMan.Pred = predmax
        ' Reset at entry so that LastCalkOk after the call covers only this call's checks, which
        ' the wrapper methods test.
        Me.mErrMan.LastCalkOk = True
        ' In the gas branch Av4 holds the iterated base area; in the dust branch it holds the
        ' partial-volume result. Avf is the duct-corrected dust area, and Av is what the method
        ' returns.
        Dim Av4 As Double
        Dim Av3 As Double
        Dim Av2 As Double
        Dim Av1 As Double
        Dim Av0 As Double
        Dim Av As Double
        Dim Avf As Double
        Dim E1 As Double
        Dim E2 As Double

        If vessel.Dust.IsGas Then
            ' Check L/D <=5
            Me.mErrMan.IsRangeOK(vessel.HzuD, "<=", 5.0, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCVA_GasHzuDError, 0.0, Nothing)
            ' It is a gas
            Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sCVA_Gas + "<br>%ReportText%")

            ' The message text gets %GasName% replaced by the gas name before it is used.
            Dim ssm As String = My.NFPA68_23Resources.cmNFPA68_23.sCVA_C2
            ssm = ssm.Replace("%GasName%", vessel.Dust.Name)
            ' Each of these three guards returns 0 at once. Su, Ai and γ_b appear later as
            ' divisors or in exponents, so missing values cannot go on.
            If vessel.Dust.BurnVelocity <= 0.0 Then
                Me.mErrMan.IsRangeOK(vessel.Dust.BurnVelocity, ">", 0.0, "", 0.0, ssm, 0.0, Nothing)
                Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sReportWarnNoSu + "<br>%ReportText%")
                Return 0.0
            End If
            If vessel.Ai <= 0.0 Then
                Me.mErrMan.IsRangeOK(vessel.Ai, ">", 0.0, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCVA_Ai, 0.0, Nothing)
                Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sReportWarnNoAi + "<br>%ReportText%")
                Return 0.0
            End If

            If vessel.Dust.gammab <= 0.0 Then
                Me.mErrMan.IsRangeOK(vessel.Dust.gammab, ">", 0.0, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sReportWarnNoGammab, 0.0, Nothing)
                Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sReportWarnNoGammab + "<br>%ReportText%")
                Return 0.0
            End If

            ' Formel 9.89 (Dissertation 283)

            Dim Su As Double = vessel.Dust.BurnVelocity / 100 '[m/s]
            Dim rhou As Double = vessel.Dust.RhoU
            Dim P0 As Double = vessel.P0
            Dim Pmax As Double = vessel.Dust.Pmax
            ' Pred holds the first relief's static pressure, not the reduced pressure. The pstat
            ' limits further down compare it with predmax.
            Dim Pred As Double = vessel.Reliefs(0).Pstat
            Dim gammab As Double = vessel.Dust.gammab
            Dim CD As Double = vessel.Reliefs(0).CD
            Dim GU As Double = 230.1

            ' iter turns True once the area has settled. The next pass then runs with the report
            ' on and leaves the loop.
            Dim iter As Boolean = False
            Dim Kin As Double

            ' Iterate until Av4 matches the assumed vent diameter, then once more with report
            Dim savEnaRep As Boolean = Me.mRepMan.Enabled

            Do

                ' The report is on only during that last pass, and only if it was on when the
                ' method was entered.
                Me.mRepMan.Enabled = iter And savEnaRep
                ' Check Su < 3:
                Me.mErrMan.IsRangeOK(Su, "<", 3.0, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCVA_SuToLarge, 0.0, Nothing)
                ' Check Pmax < 10
                Me.mErrMan.IsRangeOK(Pmax, "<", 10.0, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCVA_PmaxToLarge, 0.0, Nothing)

                ' Static: the dialog appears once per instance and the answer is reused for all
                ' later calls and passes; the answer is also stored on the dust. A No leaves 0,
                ' which fails the check below every time.
                Static MaxLineairVelPriIg As Integer = 2
                If MaxLineairVelPriIg = 2 Then
                    ' Ask if prirignijtion will be calcuulated for Su
                    If MsgBoxResult.Yes = MsgBox(My.NFPA68_23Resources.cmNFPA68_23.sCVA_MaxAirVelPriIgLess5Info, MsgBoxStyle.YesNo) Then
                        MaxLineairVelPriIg = -1
                        vessel.Dust.maxAirVelPriIgLess5 = True
                    Else
                        MaxLineairVelPriIg = 0
                        vessel.Dust.maxAirVelPriIgLess5 = False
                    End If
                End If
                Me.mErrMan.IsRangeOK(MaxLineairVelPriIg, "=", -1, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCVA_MaxAirVelPriIgNotLess5, 0.0, Nothing)
                Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sReportLambdaInfo + "<br>%ReportText%")

                ' Formel 9.128
                Dim Dhe As Double = vessel.Dhe
                ' Coefficients named in the report: Nu is μ_u, beta1 is β_1, beta2 is β_2, teta is
                ' θ and au is a_u.
                Dim Nu As Double = 0.000018
                Dim beta1 As Double = 1.23
                Dim beta2 As Double = 0.00237
                Dim teta As Double = 0.39
                Dim au As Double = 343.0
                Dim Aobs As Double = vessel.Aobs


                ' D_v comes from the area of the previous pass. Av4 is 0 on the first pass, so D_v
                ' falls back to 1 m, whose area π/4 ≈ 0.785 m² is the first comparison value.
                Dim Dv As Double = 2 * Math.Sqrt(Av4 / 3.141592653589793)
                If Dv = 0.0 Then Dv = 1.0
                Me.mRepMan.WriteValue("ReportText", "D<sub>v</sub> = " + Math.Round(Dv, 4).ToString + " m<br>%ReportText%")
                Me.mRepMan.WriteValue("ReportText", "Re<sub>f</sub> = &rho;<sub>u</sub> · S<sub>u</sub> · D<sub>he</sub> / (2 · &mu;<sub>u</sub>)<br>%ReportText%")
                Dim Ref As Double = rhou * Su * Dhe / 2 / Nu
                Me.mRepMan.WriteValue("ReportText", "Re<sub>f</sub> = " + Math.Round(Ref, 4).ToString + "<br>%ReportText%")
                Dim Fi1 As Double

                ' Example: ρ_u 1.2, Su 0.45 m/s and D_he 2 m give Re_f = 30000, so φ1 = 7.5^0.39 ≈
                ' 2.19; below 4000, φ1 stays 1.
                If Ref < 4000 Then
                    Me.mRepMan.WriteValue("ReportText", "Re<sub>f</sub> < 4000 %ReportText%")
                    Me.mRepMan.WriteValue("ReportText", "&rarr;  &phi;<sub>1</sub> = 1 <br>%ReportText%")
                    Fi1 = 1.0
                Else
                    Me.mRepMan.WriteValue("ReportText", "Re<sub>f</sub> &ge; 4000 %ReportText%")
                    Me.mRepMan.WriteValue("ReportText", "&rarr;  &phi;<sub>1</sub> = (Re<sub>f</sub>/4000)<sup>&theta;</sup> <br>%ReportText%")
                    Fi1 = (Ref / 4000) ^ teta
                End If
                Me.mRepMan.WriteValue("ReportText", "&phi;<sub>1</sub> = " + Math.Round(Fi1, 4).ToString + "<br>%ReportText%")

                ' The vent velocity is capped at a_u. pred 0.5 with ρ_u 1.2 gives about 289 m/s;
                ' pred 1 would give 408 m/s and is cut to 343.
                Dim uv As Double = Math.Min(Math.Sqrt(200000.0 * predmax / rhou), au)
                Me.mRepMan.WriteValue("ReportText", "&rarr; u<sub>v</sub> = MIN { (2 · 10<sup>5</sup> · p<sub>red</sub>/&rho;<sub>u</sub>)<sup>&frac12;</sup>, a<sub>u</sub>}<br>%ReportText%")
                Me.mRepMan.WriteValue("ReportText", "u<sub>v</sub> = " + Math.Round(uv, 4).ToString + "m/s<br>%ReportText%")

                Me.mRepMan.WriteValue("ReportText", "Re<sub>v</sub> = &rho;<sub>u</sub> · u<sub>v</sub> · D<sub>v</sub>/(2 &mu;<sub>u</sub>) <br>%ReportText%")
                Dim Rev As Double = rhou * uv * Dv / 2 / Nu
                Me.mRepMan.WriteValue("ReportText", "Re<sub>v</sub> = " + Math.Round(Rev, 4).ToString + "<br>%ReportText%")
                Me.mRepMan.WriteValue("ReportText", "&phi;<sub>2</sub> = MAX[1, &beta;<sub>1</sub> · (Re<sub>v</sub>/10<sup>6</sup>)<sup>(&beta;<sub>2</sub>/S<sub>u</sub>)<sup>&frac12;</sup></sup>] <br>%ReportText%")
                Dim Fi2 As Double
                ' The exponent is √(β2/Su). Example: Su 0.45 and Re_v 9.6·10⁶ give an exponent of
                ' 0.073 and φ2 = 1.23 · 9.6^0.073 ≈ 1.45; MAX keeps φ2 at 1 or above.
                Fi2 = Math.Max(1, beta1 * (Rev / 1000000.0) ^ ((beta2 / Su) ^ 0.5))
                Me.mRepMan.WriteValue("ReportText", "&phi;<sub>2</sub> = " + Math.Round(Fi2, 4).ToString + "<br>%ReportText%")
                Me.mRepMan.WriteValue("ReportText", "&lambda;<sub>0</sub> = &phi;<sub>1</sub> · &phi;<sub>2</sub><br>%ReportText%")
                Dim Lam0 As Double = Fi1 * Fi2
                Me.mRepMan.WriteValue("ReportText", "&lambda;<sub>0</sub> = " + Math.Round(Lam0, 4).ToString + "<br>%ReportText%")
                Dim Kin1 As Double
                ' The obstacle test compares Aobs with 0.2 times the surface area Ai. At or above
                ' that, λ grows by exp(√(Aobs/Ai − 0.2)); Aobs/Ai = 0.45 gives a factor of about
                ' 1.65.
                If Aobs < 0.2 * vessel.Ai Then
                    Me.mRepMan.WriteValue("ReportText", "A<sub>obs</sub> < 0.2 m² %ReportText%")
                    Me.mRepMan.WriteValue("ReportText", "&rarr; &lambda;<sub>1</sub> = &lambda;<sub>0</sub><br>%ReportText%")
                    Kin1 = Lam0
                Else

                    Me.mRepMan.WriteValue("ReportText", "A<sub>obs</sub> &ge; 0.2 m² %ReportText%")
                    Me.mRepMan.WriteValue("ReportText", "&rarr; &lambda;<sub>1</sub> = &lambda;<sub>0</sub> · exp((A<sub>obs</sub>/A<sub>S</sub> - 0.2)<sup>1/2</sup>)<br>%ReportText%")
                    Kin1 = Lam0 * Math.Exp((Aobs / vessel.Ai - 0.2) ^ 0.5)
                End If
                Me.mRepMan.WriteValue("ReportText", "&lambda;<sub>1</sub> = " + Math.Round(Kin1, 4).ToString + "<br>%ReportText%")

                ' From L/D 2.5 upward λ grows with the square of (L/D / 2.5 − 1); L/D 5 doubles
                ' it.
                If vessel.HzuD < 2.5 Then
                    Me.mRepMan.WriteValue("ReportText", "L/D < 2.5 %ReportText%")
                    Me.mRepMan.WriteValue("ReportText", "&rarr; &lambda; = &lambda;<sub>1</sub><br>%ReportText%")
                    Kin = Kin1
                Else
                    Me.mRepMan.WriteValue("ReportText", "L/D &ge; 2.5 %ReportText%")
                    Me.mRepMan.WriteValue("ReportText", "&rarr; &lambda; = &lambda;<sub>1</sub> · (1 + (L/D / 2.5 - 1)<sup>2</sup>)<br>%ReportText%")
                    Kin = Kin1 * (1.0 + (vessel.HzuD / 2.5 - 1) ^ 2)
                End If
                Me.mRepMan.WriteValue("ReportText", "&lambda; = " + Math.Round(Kin, 4).ToString + "<br>%ReportText%")


                ' At or below 0.5 bar the area is C · Ai / √pred. Above 0.5 bar the high-pressure
                ' formula with δ is used.
                If predmax <= 0.5 Then
                    Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sReportPredLess05 + "<br>%ReportText%")

                    Dim C As Double
                    ' Ask for lowest Cs = 10
                    Static StoiConzLow10Ask As Integer = 2
                    ' Static: asked once per instance, the first time pred is 0.5 bar or below;
                    ' the answer is reused after that.
                    If StoiConzLow10Ask = 2 Then
                        If MsgBoxResult.Yes = MsgBox(My.NFPA68_23Resources.cmNFPA68_23.sReportStoiConzLow10, MsgBoxStyle.YesNo, sMethodName) Then
                            StoiConzLow10Ask = -1
                            vessel.Dust.StoiConzLow10 = True
                        Else
                            StoiConzLow10Ask = 0
                            vessel.Dust.StoiConzLow10 = False
                        End If
                    End If

                    ' Text for Stoi < 10 
                    If (vessel.Dust.Pmax < 9.0 = True) And StoiConzLow10Ask Then
                        ' Reached only when pmax < 9 and the answer was Yes. (pmax < 9.0 = True)
                        ' is True, that is −1, and And with the Integer −1 is nonzero; a No leaves
                        ' 0 and leads to the general formula.
                        Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sReportStoiConzLow10Pmax9 + "<br>%ReportText%")
                        Me.mRepMan.WriteValue("ReportText", "C = 0,0223 · &lambda; · S<sub>u</sub> <br>%ReportText%")

                        C = 0.0223 * Kin * Su
                    Else
                        ' Ohne Lambda Annahme 
                        ' 9.126
                        Me.mRepMan.WriteValue("ReportText", "C = 1/2 · &lambda; · S<sub>u</sub> · &rho;<sub>u</sub> /( G<sub>u</sub> · C<sub>d</sub>) · (P<sub>0</sub>+1)<sup>½</sup> [((p<sub>max</sub>+1)/(P<sub>0</sub>+1))<sup>(1/&gamma;<sub>b</sub>)</sup> -1] <br>%ReportText%")
                        ' With P0 = 0 this reduces to ½ · λ · Su · ρ_u / (G_u · C_d) ·
                        ' [(pmax+1)^(1/γ_b) − 1], so C rises with pmax.
                        C = Su * rhou * Kin / 2 / GU / CD * Math.Sqrt(P0 + 1) * (((Pmax + 1) / (P0 + 1)) ^ (1 / gammab) - 1)
                    End If

                    Me.mRepMan.WriteValue("ReportText", "C = " + Math.Round(C, 4).ToString + " bar<sup>½</sup> <br>%ReportText%")
                    Me.mRepMan.WriteValue("ReportText", "A<sub>v0</sub> = C · A<sub>s</sub> · p<sub>red</sub><sup>-&frac12;</sup> <br>%ReportText%")

                    ' Formen 7.36 7.37
                    If predmax <= 0.1 Then
                        ' error >=24 mbar if predmax <= 100 mbar
                        Me.mErrMan.IsRangeOK(Pred, "<=", predmax - 0.024, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCVA_PstatError1, 0.0, Nothing)
                    Else
                        ' error >=25% if predmax > 100 mbar
                        Me.mErrMan.IsRangeOK(Pred, "<=", 0.75 * predmax, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCVA_PstatError2, 0.0, Nothing)
                    End If

                    ' The division cannot throw for Double. pred 0 gives Infinity and a negative
                    ' pred gives NaN, and Av4 takes that value.
                    Try

                        ' 9.133 v4 = C * Vd^(¥) with ¥=(gamma-1)/gamma  => ¥=1
                        Av4 = C * vessel.Ai / predmax ^ 0.5

                    Catch

                    End Try

                ElseIf predmax > 0.5 Then
                    Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sReportPredGreater05 + "<br>%ReportText%")
                    Dim CF1 As Double = ((predmax + 1) / (Pmax + 1)) ^ (1 / gammab) ' Formel 9.133 
                    Dim CF2 As Double = ((Pred + 1) / (P0 + 1)) ^ (1 / gammab) ' Formel 9.134
                    Dim CF3 As Double = ((Pmax + 1) / (P0 + 1)) ^ (1 / gammab)
                    Dim CF4 As Double
                    ' CF4 is δ: it is 0 when Pred (pstat) equals P0 and rises toward 1 as it nears
                    ' Pmax.
                    CF4 = (CF2 - 1) / (CF3 - 1)

                    Me.mRepMan.WriteValue("ReportText", "A<sub>v0</sub> = A<sub>s</sub> · &lambda; · S<sub>u</sub> · &rho;<sub>u</sub> / (G<sub>u</sub> · C<sub>d</sub>) · [1 - ( (p<sub>red</sub> + 1)/(P<sub>max</sub> + 1) )<sup>(1/&gamma;<sub>b</sub>)</sup>] / [( (p<sub>red</sub> + 1)/(P<sub>max</sub> + 1) )<sup>(1/&gamma;<sub>b</sub>)</sup> - &delta;] <br>%ReportText%")
                    Me.mRepMan.WriteValue("ReportText", "&delta; = [( (p<sub>stat</sub> + 1)/(P<sub>0</sub> + 1) )<sup>(1/&gamma;<sub>b</sub>)</sup> -1] / [( (p<sub>max</sub> + 1)/(P<sub>0</sub> + 1) )<sup>(1/&gamma;<sub>b</sub>)</sup> - 1] <br>%ReportText%")

                    ' If CF1 equals CF4 the divisor is 0, and the result is Infinity or NaN rather
                    ' than an exception.
                    Try
                        'Formel 9.135

                        Av4 = vessel.Ai * Su * rhou * Kin / GU / CD * (1 - CF1) / (CF1 - CF4)
                    Catch ex As Exception
                    End Try

                End If
                ' On the report pass the loop ends here, before the convergence test is reached
                ' again.
                If iter Then Exit Do

                ' Dv is derived from Av4, so π·Dv²/4 is the Av4 of the previous pass, and this
                ' compares two successive areas; they must agree within 0.001 m². An area of 0,
                ' below 0 or NaN gives no diameter to go on with, so it ends the loop as well.
                If Math.Abs(Av4 - Math.PI * Dv ^ 2 / 4) < 0.001 Or Not Av4 > 0 Then
                    iter = True
                End If

            Loop

            ' The A_v0 written here is the converged Av4; the corrections below start from it.
            Me.mRepMan.WriteValue("ReportText", " A<sub>v0</sub> = " + CStr(Math.Round(Av4, 2)) + " m² <br>%ReportText%")

            ' Partial venting (Dissertation p.243), factor Xr=NV/VF
            Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sCVA_PartialVInfo + "<br>%ReportText%")
            ' Partial volume: X_r is the fill fraction and Pi = pred/pmax. Example: X_r 0.5, pred
            ' 0.5 and pmax 5 give Pi 0.1 and a factor of 1.26 · 0.667 ≈ 0.84.
            Dim Xr As Double = vessel.FillFraction
            Dim Pi As Double = predmax / vessel.Dust.Pmax
            Dim Av4korr As Double

            Me.mRepMan.WriteValue("ReportText", "X<sub>r</sub> =" + Xr.ToString + "<br>%ReportText%")

            ' When X_r does not exceed Pi, the gas branch keeps the area unchanged; the dust
            ' branch sets it to 0 in that case.
            If Xr > Pi Then
                ' XR = N/Vf
                ' Pi = P_red/Pmax
                If Xr < 1.0 Then
                    Me.mRepMan.WriteValue("ReportText", "A<sub>v1</sub> = A<sub>v0</sub> · X<sub>r</sub><sup>-1/3</sup> · ((X<sub>r</sub> - &Pi;)/(1 - &Pi;))<sup>&frac12;</sup>  <br>%ReportText%")
                    Av4korr = Av4 * Math.Pow(Xr, -1.0 / 3) * Math.Sqrt((Xr - Pi) / (1 - Pi))
                Else
                    Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sCVA_PartialVNoCorr + "<br>%ReportText%")
                    Me.mRepMan.WriteValue("ReportText", "A<sub>v1</sub> = A<sub>v0</sub><br>%ReportText%")
                    Av4korr = Av4
                End If
            Else
                Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sCVA_PartialVNoCorr + "<br>%ReportText%")
                Me.mRepMan.WriteValue("ReportText", "A<sub>v1</sub> = A<sub>v0</sub><br>%ReportText%")
                Av4korr = Av4
            End If
            ' Panels over 40 kg/m² skip the inertia test and keep the area without a message.
            If vessel.Reliefs(0).Inertia <= 40.0 Then

                Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sCVA_PanelInertiaTestInfo + "<br>%ReportText%")
                Dim Mt As Double '6.3g
                ' M_T is the panel mass per area up to which no correction is made. It rises with
                ' pred, n and V and falls with Su · λ.
                Mt = ((predmax ^ 0.2 * vessel.ReliefCount ^ 0.3 * (vessel.Volume / Math.Sqrt(Su * Kin))) ^ 1.67)
                Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sCVA_PanelInertiaMTInfo + "[p<sub>red</sub><sup>0.2</sup> · n<sup>0.3</sup> · V / (S<sub>u</sub> · &lambda;)<sup>&frac12;</sup> ]<sup>1.67</sup> <br>%ReportText%")
                Me.mRepMan.WriteValue("ReportText", " M<sub>T</sub> = " + CStr(Math.Round(Mt, 2)) + " kg/m² <br>%ReportText%")

                If vessel.Reliefs(0).Inertia <= Mt Then

                    Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sCVA_PanelInertiaNoCorr + "<br>%ReportText%")
                    Me.mRepMan.WriteValue("ReportText", "A<sub>v2</sub> = A<sub>v1</sub> <br>%ReportText%")
                    Av2 = Av4korr
                Else


                    Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sCVA_PanelInertiaCorr + "<br>%ReportText%")

                    ' The shape factor is a fixed 1 here, whereas the dust branch reads the
                    ' relief's FSH.
                    Dim FSH As Double = 1.0
                    Me.mRepMan.WriteValue("ReportText", "A<sub>v2</sub> = A<sub>v1</sub> · F<sub>SH</sub> ·[ 0.05 · M<sup>0.6</sup> · (S<sub>u</sub> · &lambda;)<sup>0.5</sup> · n<sup>-0.3</sup> · V<sup>-1</sup> · p<sub>red</sub><sup>-0.2</sup>]<br>%ReportText%")

                    Av2 = Av4korr * FSH * (1.0 + 0.05 * vessel.Reliefs(0).Inertia ^ 0.6 * Math.Sqrt(Su * Kin) / vessel.ReliefCount ^ 0.3 / vessel.Volume / predmax ^ 0.2)

                End If
            Else
                Av2 = Av4korr
            End If
            Me.mRepMan.WriteValue("ReportText", " A<sub>v2</sub> = " + CStr(Math.Round(Av2, 2)) + " m² <br>%ReportText%")


            ' For gas with a duct, the area is computed again for the pressure the bare vent may
            ' reach, which is found from the pred/pbar table.
            If vessel.Reliefs(0).VentDuct.Length > 0 Then
                Dim pbar As Double
                ' Use P'red no P_red for reliefduct 
                pbar = predmax
                ' pbar keeps the pressure passed in, treated as the pressure with the duct.
                ' predmax then becomes the table pred whose pbar is nearest to it.
                Me.mErrMan.Pred = pbar
                Dim savList As Boolean
                Dim repsav As Boolean

                savList = Me.mErrMan.EnableList
                repsav = Me.RepMan.Enabled

                ' The duct lookup and the area below run silently, and both flags are restored
                ' before the duct lines are written.
                mRepMan.Enabled = False
                Me.mErrMan.EnableList = False
                ' predmax is ByVal, so putting the duct result into it does not change the
                ' caller's value.
                predmax = CalcVentDuctPred(pbar, vessel)
                ' The area is the one for predmax, the pressure without the duct that gives P'red
                ' with it: the steps above run again for it on the vessel without its duct.
                Dim DuctLength As Double = vessel.Reliefs(0).VentDuct.Length
                ' LastCalkOk from before the nested call is kept and ANDed in afterwards. The
                ' nested call resets it at its start and would otherwise hide earlier failures.
                Dim CalcOk As Boolean = Me.mErrMan.LastCalkOk
                ' With the length at 0 the nested call skips this block, so the recursion stops
                ' after one level.
                vessel.Reliefs(0).VentDuct.Length = 0.0
                Av2 = Me.CalcVentArea(predmax, vessel)
                vessel.Reliefs(0).VentDuct.Length = DuctLength
                Me.mErrMan.LastCalkOk = CalcOk And Me.mErrMan.LastCalkOk
                Me.mErrMan.Pred = pbar
                Me.mErrMan.EnableList = savList
                Me.RepMan.Enabled = repsav
                Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sReportVentDuct + "<br>%ReportText%")
                ' This is written after the length has been restored, so the report shows the real
                ' duct length.
                Me.mRepMan.WriteValue("VentDuctLen", vessel.Reliefs(0).VentDuct.Length, 2)
                ' The looked-up pred has to lie in 0.1–2 bar. A lookup with no crossing returns
                ' 0.09 and fails this check.
                Me.mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2.0, My.VDI95Resources.cmVDI95.sCVA_DuctPredNotValid, 0.0, Nothing)
                ' These are the same classes as in CalcVentDuctPbar: short when L < 3 m and L < 4
                ' · D, medium up to 6 m. Longer ducts get the too-long text.
                If (vessel.Reliefs(0).VentDuct.Length < 3.0 And
                    vessel.Reliefs(0).VentDuct.Length < 4.0 * vessel.Reliefs(0).VentDuct.Diameter) Then
                    Me.mRepMan.WriteValue("ReportText", "L < 3m and L < 4 * VentDuctDiameter<br>%ReportText%")
                    Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sReportF6_8 + "<br>%ReportText%")
                ElseIf vessel.Reliefs(0).VentDuct.Length <= 6.0 Then
                    Me.mRepMan.WriteValue("ReportText", "L &ge; 3m or L > 4 * D<br>%ReportText%")
                    Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sReportF6_9 + "<br>%ReportText%")
                Else
                    Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sVentDuctToLong + "<br>%ReportText%")
                End If
                Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sReportVentDuctPbarP + "<br>%ReportText%")
                ' Key PredOrg receives the looked-up pressure, and key P'red receives the pressure
                ' passed in.
                Me.mRepMan.WriteValue("PredOrg", predmax, 2)
                Me.mRepMan.WriteValue("P'red", pbar, 2)
            End If
            Av = Av2
            Me.mRepMan.WriteValue("ReportText", " A<sub>v</sub> = " + CStr(Math.Round(Av, 2)) + " m² <br>%ReportText%")
        Else
            ' It is a dust
            Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sCVA_Dust + "<br>%ReportText%")
            ' user input check

            Me.mErrMan.IsRangeOK(predmax, ">", vessel.P0, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCVA_PredsmallerP0, 0.0, Nothing)

            ' These checks report pmax outside 5–12 bar, KSt outside 10–800, V outside 0.1–10000
            ' m³ and L/D outside 1–6. They do not stop the calculation.
            Me.mErrMan.IsRangeOK(5.0, "<=", vessel.Dust.Pmax, "<=", 12.0, My.NFPA68_23Resources.cmNFPA68_23.sCVA_DustPmax, 0.0, Nothing)
            Me.mErrMan.IsRangeOK(10.0, "<=", vessel.Dust.KSt, "<=", 800.0, My.NFPA68_23Resources.cmNFPA68_23.sCVA_DustKSt, 0.0, Nothing)
            Me.mErrMan.IsRangeOK(0.1, "<=", vessel.Volume, "<=", 10000.0, My.NFPA68_23Resources.cmNFPA68_23.sCVA_DustV, 0.0, Nothing)
            Me.mErrMan.IsRangeOK(1.0, "<=", vessel.HzuD, "<=", 6.0, My.NFPA68_23Resources.cmNFPA68_23.sCVA_DustHzuD, 0.0, Nothing)

            ' An initial pressure above the relief's static pressure ends the call with 0.
            If vessel.P0 > vessel.Reliefs(0).Pstat Then
                ' This result is to check if dust explosion valid!
                Me.mErrMan.IsRangeOK(vessel.P0, "<", vessel.Reliefs(0).Pstat, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCVA_vep_pstatsmall, 0.0, Nothing)
                Return 0.0
            End If
            ' |P0| < 0.2 bar uses the basic formula. Example: pstat 0.1, KSt 200, V 10 m³, pmax 9
            ' and pred 0.5 give about 0.50 m².
            If Math.Abs(vessel.P0) < 0.2 Then

                ' case 1 P0<0.2 see page 227
                ' 9.8.6.2

                Me.mErrMan.IsRangeOK(vessel.Reliefs(0).Pstat, "<=", 0.75, "", 0, My.NFPA68_23Resources.cmNFPA68_23.sCVA_DustP0Smaller02, 0.0, Nothing)
                Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sCVA_vep_InRange + "<br>%ReportText%")
                Me.mRepMan.WriteValue("ReportText", "A<sub>v0</sub> = 1 · 10<sup>-4</sup> · (1 + 1.54 · P<sub>stat</sub><sup>4/3</sup>) · K<sub>St</sub> · V<sup>3/4</sup> · (p<sub>max</sub>/p<sub>red</sub>-1)<sup>&frac12;</sup><br>%ReportText%")

                ' formula 7.57
                Av0 = 0.0001 * (1 + 1.54 * vessel.Reliefs(0).Pstat ^ (1.0 / 3 * 4)) * vessel.Dust.KSt * vessel.Volume ^ (3.0 / 4) * Math.Sqrt(vessel.Dust.Pmax / predmax - 1)

            Else
                'case 2 P0>0.2  and P0<-0.2

                ' calc eff Values
                ' note page 224
                ' page 232 & 234

                Dim Peff As Double = 1.0 / 3 * vessel.P0 ' 7.44
                ' Example: P0 0.5, pmax 9 and pred 1 give Peff 0.167, Pefmax 14 and lameff = 0.833
                ' / 13.83 ≈ 0.060.
                Dim Pefmax As Double = (vessel.Dust.Pmax + 1) * (vessel.P0 + 1) - 1.0 ' 7.45
                Dim lameff As Double = (predmax - Peff) / (Pefmax - Peff) ' 7.46

                ' For P0 above 0.2 bar, pstat may be up to P0 + 0.75 · (1 + Peff); P0 = 0.3 allows
                ' 1.125 bar.
                If vessel.P0 > 0.2 Then
                    Me.mErrMan.IsRangeOK(vessel.Reliefs(0).Pstat, "<=", vessel.P0 + 0.75 * (1 + Peff), "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCVA_DustP0Bigger02, 0.0, Nothing)
                End If
                If vessel.P0 < -0.2 Then
                    ' P0 < -0.2 note page 231
                    Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sCVA_vep_InfoLess + "<br>%ReportText%")

                    ' Both Static flags survive across calls on this instance, so the dialog
                    ' appears once and its answer is reused.
                    Static msgali As Boolean = True
                    Static cont As Boolean = False

                    If msgali Then
                        If MsgBoxResult.Yes = MsgBox(My.NFPA68_23Resources.cmNFPA68_23.sCVA_vep_LessMSG, MsgBoxStyle.YesNo) Then
                            cont = True
                            msgali = False
                        Else
                            msgali = False
                            cont = False
                        End If
                    End If

                    ' The 1.1·10⁻⁴ variant takes no P0 term; P0 only decides that this branch is
                    ' chosen.
                    If cont Then ' if we user decide to use this 
                        Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sCVA_vep_Use11 + "<br>%ReportText%")
                        Me.mRepMan.WriteValue("ReportText", "A<sub>v0</sub> = 1.1 · 10<sup>-4</sup> · (1 + 1.54 · P<sub>stat</sub><sup>4/3</sup>) · K<sub>St</sub> · V<sup>3/4</sup> · (p<sub>max</sub>/p<sub>red</sub>-1)<sup>&frac12;</sup><br>%ReportText%")

                        ' formula 7.57a
                        Av0 = 0.00011 * (1 + 1.54 * vessel.Reliefs(0).Pstat ^ (1.0 / 3 * 4)) * vessel.Dust.KSt * vessel.Volume ^ (3.0 / 4) * Math.Sqrt(vessel.Dust.Pmax / predmax - 1)
                    Else
                        '7.46
                        Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sCVA_vep_UseIterat + "<br>%ReportText%")
                        Dim pcorrx As Double

                        Dim AV0x As Double = 0.0
                        Dim mindAV0 As Double = 0.0
                        Dim pcorrend As Double = vessel.P0

                        Dim sStep As Double = vessel.P0 / 50
                        Dim stest As String
                        ' sStep is negative, so the For counts down from 0 to P0 through about 51
                        ' values. Example: P0 −0.5 gives steps of −0.01.
                        For pcorrx = 0.0 To vessel.P0 Step sStep

                            Peff = 1.0 / 3 * pcorrx ' 7.44
                            Pefmax = (vessel.Dust.Pmax + 1) * (pcorrx + 1) - 1.0 ' 7.45
                            lameff = (predmax - Peff) / (Pefmax - Peff) ' 7.46

                            ' As pcorrx goes negative, Pstat − pcorrx grows while lameff also
                            ' changes, so the largest area may lie anywhere in the range.
                            AV0x = 0.0001 * (1 + 1.54 * ((vessel.Reliefs(0).Pstat - pcorrx) / (1 + Peff)) ^ (4.0 / 3)) * vessel.Dust.KSt * vessel.Volume ^ (3.0 / 4) * Math.Sqrt(1 / lameff - 1)
                            If AV0x > mindAV0 Then ' Use max Av0
                                mindAV0 = AV0x
                                pcorrend = pcorrx
                            End If

                        Next
                        ' In the report below, Peff, Pefmax and lameff show the values of the last
                        ' loop pass, while pcorrend is the p_corr of the largest area.
                        Av0 = mindAV0

                        stest = "P<sub>eff</sub> = 1/3·p<sub>corr</sub>"
                        Dim s1 As String = "P<sup>E</sup><sub>max</sub> = (p<sub>max</sub> + 1)·(p<sub>corr</sub> + 1) -1"
                        Dim s2 As String = "&Pi;<sub>eff</sub> = ((p<sub>red</sub> - P<sub>eff</sub>) / (P<sup>E</sup><sub>max</sub> - P<sub>eff</sub>)"
                        Dim s3 As String = "A<sub>v0</sub> = 10<sup>-4</sup> · [1 + 1.54 * ((p<sub>stat</sub> - p<sub>corr</sub>) / (1 + P<sub>eff</sub>))<sup>(4 / 3)</sup>]" & vbCrLf &
                                           "                                                      · K<sub>St</sub> · V <sup>&frac34;</sup>(1 / &Pi;<sub>eff</sub> - 1)<sup>&frac12;</sup><br/>"
                        Me.mRepMan.WriteValue("ReportText", stest + "<br>%ReportText%")
                        Me.mRepMan.WriteValue("ReportText", "P<sub>eff</sub> = " + CStr(Math.Round(Peff, 2)) + "bar <br>%ReportText%")

                        Me.mRepMan.WriteValue("ReportText", s1 + "<br>%ReportText%")
                        Me.mRepMan.WriteValue("ReportText", "P<sup>E</sup><sub>max</sub> = " + CStr(Math.Round(Pefmax, 2)) + "bar <br>%ReportText%")
                        Me.mRepMan.WriteValue("ReportText", s2 + "<br>%ReportText%")
                        Me.mRepMan.WriteValue("ReportText", "&Pi;<sub>eff</sub> = " + CStr(Math.Round(lameff, 2)) + "<br>%ReportText%")
                        Me.mRepMan.WriteValue("ReportText", "p<sub>corr</sub> = " + CStr(Math.Round(pcorrend, 2)) + "bar <br>%ReportText%")
                        Me.mRepMan.WriteValue("ReportText", s3 + "<br>%ReportText%")
                    End If
                Else
                    ' Elevated P0: the checks below cover duct L/D, panel mass against M_T and 40
                    ' kg/m², flow speeds under 20 m/s, a full fill and lameff > 0. They report
                    ' problems but do not stop the calculation.
                    Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sCVA_vep_Over + "<br>%ReportText%")

                    Me.mErrMan.IsRangeOK(vessel.Reliefs(0).VentDuct.HzuD, "<=", 1.0, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCVA_vep_VentDuctHzuD, 0.0, Nothing)
                    ' Example: pred 0.5, one relief, V 10 m³ and KSt 200 give (6.67 · 0.871 ·
                    ' 0.707)^1.67 ≈ 10.6 kg/m².
                    Dim MaxM As Double = (6.67 * predmax ^ 0.2 * vessel.ReliefCount ^ 0.3 * (vessel.Volume / Math.Sqrt(vessel.Dust.KSt))) ^ 1.67
                    Me.mErrMan.IsRangeOK(vessel.Reliefs(0).Inertia, "<=", MaxM, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCVA_vep_MMt, 0.0, Nothing)
                    Me.mErrMan.IsRangeOK(vessel.Reliefs(0).Inertia, "<=", 40.0, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCVA_vep_M40, 0.0, Nothing)

                    Me.mErrMan.IsRangeOK(vessel.Vtan, "<", 20.0, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCVA_vep_vtanax, 0.0, Nothing)
                    Me.mErrMan.IsRangeOK(vessel.Vaxial, "<", 20.0, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCVA_vep_vtanax, 0.0, Nothing)

                    Me.mErrMan.IsRangeOK(vessel.FillFraction, "=", 1.0, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCVA_vep_FillFract, 0.0, Nothing)
                    ' lameff ≤ 0 means pred does not exceed P0/3; the message states that limit.
                    Me.mErrMan.IsRangeOK(lameff, ">", 0.0, "", 0.0, "Pred must be greater than 1/3·Pinitial. Change pred above " & (vessel.P0 / 3.0).ToString & " bar", 0.0, Nothing)

                    ' 9.8.6.2
                    Try
                        Dim s1 As String = "P<sub>eff</sub> = 1/3·p<sub>init</sub>"
                        Dim s2 As String = "P<sup>E</sup><sub>max</sub> = (p<sub>max</sub> + 1)·(p<sub>init</sub> + 1) -1"
                        Dim s3 As String = "&Pi;<sub>eff</sub> = ((p<sub>red</sub> - P<sub>eff</sub>) / (P<sup>E</sup><sub>max</sub> - P<sub>eff</sub>)"
                        Dim s4 As String = "A<sub>v0</sub> = 10<sup>-4</sup> · [1 + 1.54 * ((p<sub>stat</sub> - p<sub>init</sub>) / (1 + P<sub>eff</sub>))<sup>(4 / 3)</sup>]" & vbCrLf &
                                           "                                        · (1 / &Pi;<sub>eff</sub> - 1)<sup>1/2</sup><br/>"

                        Me.mRepMan.WriteValue("ReportText", s1 + "<br>%ReportText%")
                        Me.mRepMan.WriteValue("ReportText", "P<sub>eff</sub> = " + CStr(Math.Round(Peff, 2)) + "bar <br>%ReportText%")

                        Me.mRepMan.WriteValue("ReportText", s2 + "<br>%ReportText%")
                        Me.mRepMan.WriteValue("ReportText", "P<sup>E</sup><sub>max</sub> = " + CStr(Math.Round(Pefmax, 2)) + "bar <br>%ReportText%")

                        Me.mRepMan.WriteValue("ReportText", s3 + "<br>%ReportText%")
                        Me.mRepMan.WriteValue("ReportText", "&Pi;<sub>eff</sub> = " + CStr(Math.Round(lameff, 2)) + "<br>%ReportText%")
                        Me.mRepMan.WriteValue("ReportText", s4 + "<br>%ReportText%")

                        ' vessel.Volume is used, see page 206 of the dissertation

                        Av0 = 0.0001 * (1 + 1.54 * ((vessel.Reliefs(0).Pstat - vessel.P0) / (1 + Peff)) ^ (4.0 / 3)) * vessel.Dust.KSt * vessel.Volume ^ (3.0 / 4) * Math.Sqrt(1 / lameff - 1)
                    Catch ex As Exception
                        ' Reached only if something in the block throws. A negative root argument
                        ' gives NaN without an exception.
                        Av0 = 0.0
                    End Try

                End If
            End If
            Me.mRepMan.WriteValue("ReportText", " A<sub>v0</sub> = " + CStr(Math.Round(Av0, 2)) + " m² <br>%ReportText%")

            ' Elongation

            If vessel.HzuD >= 1 And vessel.HzuD <= 2 Then
                ' L/D from 1 to 2 keeps the area. For L/D outside 1–6 neither branch runs and Av1
                ' stays at its initial 0, so the final area becomes 0; the L/D check above reports
                ' such input.
                Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sCVA_NoElongCorr + "<br>%ReportText%")
                Me.mRepMan.WriteValue("ReportText", "A<sub>v1</sub> = A<sub>v0</sub><br>%ReportText%")
                Av1 = Av0
            ElseIf vessel.HzuD > 2 And vessel.HzuD <= 6.0 Then
                Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sCVA_ElongCorr + "<br>%ReportText%")
                ' P0 below 0.2, negative values included, uses pred itself; from 0.2 on, pred / (1
                ' + P0) is used. Example: L/D 4 and pred 0.5 give a factor of about 1.80, and with
                ' P0 0.5 about 1.91.
                If vessel.P0 < 0.2 Then
                    Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sCVA_Elong_PinitSmall + "<br>%ReportText%")
                    Me.mRepMan.WriteValue("ReportText", "A<sub>v1</sub> = A<sub>v0</sub> · [1 + 0.6 · (L/D - 2)<sup>3/4</sup> · exp(-0.95 · p<sub>red</sub><sup>2</sup>)]<br>%ReportText%")
                    Av1 = Av0 * (1.0 + 0.6 * (vessel.HzuD - 2) ^ (3 / 4) * Math.Exp(-0.95 * predmax ^ 2))
                Else
                    Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sCVA_Elong_PinitBig + "<br>%ReportText%")
                    Me.mRepMan.WriteValue("ReportText", "A<sub>v1</sub> = A<sub>v0</sub> · [1 + 0.6 · (L/D - 2)<sup>3/4</sup> · exp(-0.95 · ( p<sub>red</sub> / (1 + P<sub>Init</sub>))<sup>2</sup>)]<br>%ReportText%")
                    Av1 = Av0 * (1.0 + 0.6 * (vessel.HzuD - 2) ^ (3 / 4) * Math.Exp(-0.95 * (predmax / (1 + vessel.P0)) ^ 2))
                End If
            End If
            Me.mRepMan.WriteValue("ReportText", " A<sub>v1</sub> = " + CStr(Math.Round(Av1, 2)) + " m² <br>%ReportText%")

            ' Process Speed
            Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sCVA_ProcessSpeedInfo + "<br>%ReportText%")
            ' Vessels get the flow-speed correction. Any other enclosure type is treated as a room
            ' with the fixed factor 1.7.
            If vessel.EnclosureType = enEnclosureType.Vessel Then
                Me.mRepMan.WriteValue("ReportText", "v<sub>tan</sub> = " + CStr(Math.Round(vessel.Vtan, 2)) + " m/s <br>%ReportText%")
                Me.mRepMan.WriteValue("ReportText", "v<sub>axial</sub> = " + CStr(Math.Round(vessel.Vaxial, 2)) + " m/s <br>%ReportText%")
                If vessel.Vtan <= 20 And vessel.Vaxial <= 20 Then
                    Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sCVA_NoProcessSpeedCorr + "<br>%ReportText%")
                    Av2 = Av1
                    Me.mRepMan.WriteValue("ReportText", "A<sub>v2</sub> = A<sub>v1</sub><br>%ReportText%")
                Else
                    Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sCVA_ProcessSpeedCorr + "<br>%ReportText%")
                    ' The area grows by 0.7 for every 36 m/s above 20 m/s. 56 m/s gives 1.7, equal
                    ' to the room factor, and 38 m/s gives 1.35.
                    Av2 = (1 + (Math.Max(vessel.Vaxial, vessel.Vtan) - 20.0) / 36 * 0.7) * Av1
                    Me.mRepMan.WriteValue("ReportText", "A<sub>v2</sub> = A<sub>v1</sub> · [1 + 0.7/36 · (max(v<sub>axial</sub>,v<sub>tan</sub>)-20)]<br>%ReportText%")
                End If
                Me.mRepMan.WriteValue("ReportText", " A<sub>v2</sub> = " + CStr(Math.Round(Av2, 2)) + " m² <br>%ReportText%")
            Else
                Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sCVA_RoomCorr + "<br>%ReportText%")

                Av2 = Av1 * 1.7
                Me.mRepMan.WriteValue("ReportText", "A<sub>v2</sub> = 1.7 · A<sub>v1</sub><br>%ReportText%")

                Me.mRepMan.WriteValue("ReportText", " A<sub>v2</sub> = " + CStr(Math.Round(Av2, 2)) + " m² <br>%ReportText%")
            End If

            Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sCVA_PanelInertiaMInfo & CStr(Math.Round(vessel.Reliefs(0).Inertia, 2)) + If(vessel.Reliefs(0).Inertia <= 40.0, " kg/m² &le; 40 kg/m² <br>%ReportText%", " kg/m² &gt; 40 kg/m² <br>%ReportText%"))
            ' Panels up to 40 kg/m² are tested against M_T. Heavier ones are reported as out of
            ' range and keep A_v2.
            If vessel.Reliefs(0).Inertia <= 40.0 Then

                ' with m 0-40kg /m²
                Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sCVA_PanelInertiaTestInfo + "<br>%ReportText%")

                ' Same M_T as in the elevated-pressure checks; pred 0.5, one relief, V 10 m³ and
                ' KSt 200 give about 10.6 kg/m².
                Dim MT As Double = ((6.67 * predmax ^ 0.2 * vessel.ReliefCount ^ 0.3 * (vessel.Volume / Math.Sqrt(vessel.Dust.KSt))) ^ 1.67)

                Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sCVA_PanelInertiaMTInfo + "[6.67 · p<sub>red</sub><sup>0.2</sup> · n<sup>0.3</sup> · V · K<sub>St</sub><sup>-0.5</sup> ]<sup>1.67</sup> <br>%ReportText%")
                Me.mRepMan.WriteValue("ReportText", " M<sub>T</sub> = " + CStr(Math.Round(MT, 2)) + " kg/m² <br>%ReportText%")

                'if Mreal<Mt then add No correction is to be made For m < m t
                If vessel.Reliefs(0).Inertia <= MT Then
                    Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sCVA_PanelInertiaNoCorr + "<br>%ReportText%")
                    Me.mRepMan.WriteValue("ReportText", "A<sub>v3</sub> = A<sub>v2</sub><br>%ReportText%")
                    Av3 = Av2
                Else
                    Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sCVA_PanelInertiaCorr + "<br>%ReportText%")
                    ' if Mreal>Mt then For m >m t corection is to be made

                    ' see page 216

                    Me.mRepMan.WriteValue("ReportText", "A<sub>v3</sub> = F<sub>SH</sub> · A<sub>v2</sub> ·[ 1 + 0.0075 · M<sup>0.6</sup> · K<sub>St</sub><sup>0.5</sup> · n<sup>-0.3</sup> · V<sup>-1</sup> · p<sub>red</sub><sup>-0.2</sup> ]<br>%ReportText%")
                    ' KSt below 75 is raised to 75, but only inside this correction.
                    If vessel.Dust.KSt < 75.0 Then
                        Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sCVA_KStLowInfo + "<br>%ReportText%")
                        Av3 = vessel.Reliefs(0).FSH * Av2 * (1 + 0.0075 * vessel.Reliefs(0).Inertia ^ 0.6 * Math.Sqrt(75.0) / vessel.ReliefCount ^ 0.3 * (1 / (vessel.Volume * predmax ^ 0.2)))
                    Else
                        Av3 = vessel.Reliefs(0).FSH * Av2 * (1 + 0.0075 * vessel.Reliefs(0).Inertia ^ 0.6 * Math.Sqrt(vessel.Dust.KSt) / vessel.ReliefCount ^ 0.3 * (1 / (vessel.Volume * predmax ^ 0.2)))
                    End If
                End If
            Else
                Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sCVA_PanelInertiaToHighInfo + "<br> A<sub>v3</sub> = A<sub>v2</sub> <br>%ReportText%")
                ' 1 < 0 is false, so this check fails whenever reached and reports the too-heavy
                ' message.
                Me.mErrMan.IsRangeOK(1.0, "<", 0.0, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCVA_PanelInertiaToHighInfo, 0.0, Nothing)
                Av3 = Av2
                Me.mRepMan.WriteValue("ReportText", " A<sub>v4</sub> = " + CStr(Math.Round(Av4, 2)) + " m² <br>%ReportText%")

            End If
            Me.mRepMan.WriteValue("ReportText", " A<sub>v3</sub> = " + CStr(Math.Round(Av3, 2)) + " m² <br>%ReportText%")


            ' parial venting: NV/VF 8.9.8.9


            Dim Pi As Double = predmax / vessel.Dust.Pmax
            ' FillFraction below Pi means no venting is needed and the area becomes 0. From Pi up
            ' to below 1 the partial-volume factor applies, and 1 or more keeps A_v3.
            Me.mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_PartialVInfo + "<br>%ReportText%")
            Me.mRepMan.WriteValue("ReportText", "X<sub>r</sub> = " + CStr(Math.Round(vessel.FillFraction, 2)) + "<br>%ReportText%")
            Me.mRepMan.WriteValue("ReportText", "&Pi; = P<sub>red</sub>/P<sub>max</sub> = " + CStr(Math.Round(Pi, 2)) + "<br>%ReportText%")

            If vessel.FillFraction < Pi Then
                ' if NV<0 no venting
                Me.mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_PartialVNoVenting + "<br>%ReportText%")
                Av4 = 0.0

            ElseIf vessel.FillFraction < 1.0 Then
                ' If N<1 case
                ' if 0<NV>1 case
                ' see page 225 Taf 7.3
                Me.mRepMan.WriteValue("ReportText", " A<sub>v4</sub> = A<sub>v3</sub> · X<sub>r</sub><sup>-1/3</sup>·((X<sub>r</sub>-&Pi;)/(1-&Pi;))<sup>½</sup><br>%ReportText%")
                ' Example: FillFraction 0.5 and Pi 0.1 give 0.5^(−1/3) · √(0.4/0.9) ≈ 1.26 · 0.667
                ' ≈ 0.84.
                Av4 = Av3 * vessel.FillFraction ^ (-1.0 / 3) * Math.Sqrt((vessel.FillFraction - Pi) / (1 - Pi))

            Else
                ' case if NV>1 
                ' if NV = 1 no correction
                Me.mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_PartialVNoCorr + "<br> A<sub>v4</sub> = A<sub>v3</sub> <br>%ReportText%")
                Av4 = Av3
            End If
            Me.mRepMan.WriteValue("ReportText", " A<sub>v4</sub> = " + CStr(Math.Round(Av4, 2)) + " m² <br>%ReportText%")

            ' A zero area skips the duct correction and is returned as it is.
            If Av4 <= 0.0 Then
                ' New area = Av 4 cause no venting
                Avf = Av4
            Else
                If vessel.Reliefs(0).VentDuct.Length = 0.0 Then
                    ' Avf = Av4
                    Me.mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_VentDuctNoCorr + "<br> A<sub>vf</sub> = A<sub>v4</sub> <br>%ReportText%")
                    Avf = Av4
                Else
                    ' formula 9.9.5.4.3
                    Me.mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_VentDuctCorr + "<br>%ReportText%")
                    'now we can enter elbows etc. Strongly recomendet to use at min 1.5

                    Me.mErrMan.IsRangeOK(vessel.Reliefs(0).VentDuct.K, ">=", 1.5, "", 0, My.NFPA68_13Resources.cmNFPA68_13.sCVA_VentDuctKsmall, 0.0, Nothing)

                    ' This solves A_vf = A_v4 · (1 + 1.18 · E1^0.8 · E2^0.4) · √(K/1.5) by
                    ' stepping, because E1 and E2 depend on A_vf; the search starts at A_v4 with a
                    ' step of 0.1 m².
                    Dim ic As Double = 0.1
                    Dim init As Boolean = True
                    Dim k0 As Double = 1.5

                    Avf = Av4

                    E1 = Avf * vessel.Reliefs(0).VentDuct.Length / vessel.Volume

                    E2 = 10 ^ 4 * Avf / ((1 + 1.54 * vessel.Reliefs(0).Pstat ^ (1.0 / 3 * 4)) * vessel.Dust.KSt * vessel.Volume ^ (3.0 / 4))
                    ' For K ≥ 1.5 both factors exceed 1, so Av starts above Avf and init starts
                    ' True.
                    Av = Av4 * (1 + 1.18 * E1 ^ 0.8 * E2 ^ 0.4) * Math.Sqrt(vessel.Reliefs(0).VentDuct.K / k0)
                    init = Av > Avf
                    Do
                        ' Each pass moves Avf up by the current step and recomputes Av from the
                        ' new Avf.
                        Avf = Avf + ic
                        E1 = Avf * vessel.Reliefs(0).VentDuct.Length / vessel.Volume
                        E2 = 10 ^ 4 * Avf / ((1 + 1.54 * vessel.Reliefs(0).Pstat ^ (1.0 / 3 * 4)) * vessel.Dust.KSt * vessel.Volume ^ (3.0 / 4))
                        Av = Av4 * (1 + 1.18 * E1 ^ 0.8 * E2 ^ 0.4) * Math.Sqrt(vessel.Reliefs(0).VentDuct.K / k0)
                        ' After an overshoot the step is halved and Avf moves back by one old
                        ' step, so the next pass retries from the last point with half the step.
                        If init And Av < Avf Then
                            ic = ic / 2
                            Avf = Avf - 2 * ic
                        End If
                        If Not init And (Av) > Avf Then
                            ic = ic / 2
                            Avf = Avf - 2 * ic
                        End If
                        ' The step reaches 0 only after repeated halving underflows; the 4-decimal
                        ' match normally ends the loop long before that.
                        If ic = 0.0 Then Exit Do
                        ' The loop ends when Avf and Av agree to 4 decimals. While they differ it
                        ' goes on, unless Av exceeds 50 · Av4, which stops it with a message and
                        ' an area of 0.
                        If Math.Round(Avf, 4) <> Math.Round(Av, 4) Then
                            If Av > 50.0 * Av4 Then
                                Me.mErrMan.IsRangeOK(1.0, "<=", 0.0, "", 0.0, My.NFPA68_13Resources.cmNFPA68_13.sCVA_VentDuctIterationStopped, 0.0, Nothing)
                                Avf = 0.0
                                Exit Do
                            End If
                        Else : Exit Do
                        End If
                    Loop
                    ' E1, E2 and Av shown here are the values from the last pass.
                    Me.mRepMan.WriteValue("ReportText", "E<sub>1</sub> = A<sub>vf</sub> · L<sub>Duct</sub>/V = " + CStr(Math.Round(E1, 4)) + "<br>%ReportText%")
                    Me.mRepMan.WriteValue("ReportText", "E<sub>2</sub> = 10<sup>4</sup> · A<sub>vf</sub> / ((1 + 1.54 · P<sub>stat</sub><sup>(4 / 3)</sup>) · K<sub>St</sub> · V<sup>(3 / 4)</sup>) = " + CStr(Math.Round(E2, 4)) + "<br>%ReportText%")
                    Me.mRepMan.WriteValue("ReportText", "A<sub>vf</sub> =  A<sub>v4</sub> * (1 + 1.18 · E<sub>1</sub><sup>0.8</sup> · E<sub>2</sub><sup>0.4</sup>) · (K/K<sub>0</sub>)<sup>&frac12;</sup> = " + CStr(Math.Round(Av, 4)) + "m²<br>%ReportText%")

                End If

            End If
            Av = Avf
            Me.mRepMan.WriteValue("ReportText", "A<sub>vf</sub> = " + CStr(Math.Round(Av, 2)) + "m²<br>%ReportText%")
        End If
        ' Assigning the function name sets the return value: Av2 for gas and Avf for dust. The
        ' early Return statements give 0.
        CalcVentArea = Av

    End Function
    ''' <summary>
    ''' Find Pred if Ae is known
    ''' </summary>
    ''' <param name="Ae">Ventingarea in m²</param>
    ''' <param name="Vessel">Vessel or room to vent</param>
    ''' <param name="pStart">First value is used to find pred</param>
    ''' <param name="pEnd">Last value is used to find pred</param>
    ''' <returns>Pred in bar if result found.</returns>
    ''' <remarks></remarks>
    Public Function CalcPredFromAe(ByVal Ae As Double, ByVal Vessel As melnedorEnclosure, Optional ByVal pStart As Double = 0.1, Optional ByVal pEnd As Double = 2.0) As Double Implements ICalcMethod.CalcPredFromAe
        ' The loop searches for the P at which CalcVentArea matches Ae within 0.0001 m², assuming
        ' the area falls as pred rises. Too large an area moves P up and too small moves it down,
        ' and the 0.2 step is halved at each reversal. It also stops when P would move further
        ' beyond pStart or pEnd, or when the step no longer changes P. Report and error list are
        ' off during the search.
        Dim P As Double = 1.25616
        ' Example: if the area at 1.25616 is too large, P goes to 1.45616 and the step stays 0.2.
        ' If that area is then too small, P returns to 1.25616 and the step halves to 0.1.
        Dim N As Double = 0.2
        Dim Ac As Double
        Dim inc As Boolean = True
        Dim savList As Boolean = Me.mErrMan.EnableList
        Dim repsav As Boolean = RepMan.Enabled
        Me.mErrMan.EnableList = False
        RepMan.Enabled = False
        Do
            Ac = CalcVentArea(P, Vessel)
            If Math.Abs(Ac - Ae) < 0.0001 Then Exit Do
            If Ac > Ae Then
                If P > pEnd Then Exit Do
                P = P + N
                If Not inc Then N = N / 2
                inc = True
            Else
                If P < pStart Then Exit Do
                P = P - N
                If inc Then N = N / 2
                inc = False
            End If
        Loop Until P + N = P And P - N = P
        Me.mErrMan.EnableList = savList
        RepMan.Enabled = repsav
        ' Only the final P is checked, after the caller's list has been restored, so the probes
        ' made during the search leave no messages.
        Me.mErrMan.IsRangeOK(0.1, "<=", P, "<=", 2.0, "", 0.0, Nothing)
        Return P

    End Function
    ''' <summary>
    ''' Calc duration after formula 9.99
    ''' </summary>
    ''' <param name="pred">Reduced explosion pressure in bar</param>
    ''' <param name="Vessel">Vessel or room to vent</param>
    ''' <returns>Calc time in sec</returns>
    ''' <remarks></remarks>
    Public Function CalcRecoilDuration(ByVal pred As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilDuration
        ' formula 9.99 Reaktionsdruck Deplagrationsdruck
        Dim tf As Double
        ' no parameter used new ventingarea totla by Avf
        Me.mErrMan.IsRangeOK(Vessel.Reliefs(0).VentDuct.Length, "=", 0.0, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCRD_NoVentDuct, 0.0, Nothing)
        Dim savList As Boolean
        Dim repsav As Boolean
        Dim Ae As Double
        savList = Me.mErrMan.EnableList
        repsav = Me.RepMan.Enabled
        Me.mErrMan.Pred = pred
        Me.mErrMan.LastCalkOk = True
        Me.mErrMan.EnableList = False
        RepMan.Enabled = False
        ' Example: pmax 9, pred 0.5, V 10 m³ and an area of 0.5 m² give t_f = 0.0043 · 4.24 · 20 ≈
        ' 0.36 s.
        Ae = CalcVentArea(pred, Vessel)
        ' Found avf
        If Ae > 0.0 Then
            tf = 0.0043 * (Vessel.Dust.Pmax / pred) ^ 0.5 * (Vessel.Volume / Ae) 'HoDs Page 5536 Ch5.4
        End If
        ' When the area is 0 or negative, tf keeps its default 0 and the report shows 0 s.
        Me.mErrMan.EnableList = savList
        Me.RepMan.Enabled = repsav

        Me.mRepMan.WriteValue("ReportText", My.NFPA68_23Resources.cmNFPA68_23.sReportF5_4 + "<br>%ReportText%") ' formula 5.4
        Me.mRepMan.WriteValue("ReportText", " t<sub>f</sub> = " + CStr(Math.Round(tf, 2)) + " s <br>%ReportText%")
        Return tf

    End Function


    ''' <summary>
    ''' Calc recoil impulse
    ''' </summary>
    ''' <param name="pred">Reduced explosion pressure in bar</param>
    ''' <param name="Vessel">Vessel or room to vent</param>
    ''' <returns>Impuls in kN/s</returns>
    ''' <remarks>
    ''' </remarks>
    Public Function CalcRecoilImpulse(ByVal pred As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilImpulse
        ' I = 0.52 · F_r · t_f. Example: 30 kN and 0.36 s give about 5.6 kN·s.
        Dim retVal As Double
        Dim Fr As Double
        Dim tf As Double
        Dim repsav As Boolean
        Dim savlist As Boolean
        savlist = Me.mErrMan.EnableList
        repsav = Me.RepMan.Enabled
        mErrMan.Pred = pred
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False
        RepMan.Enabled = False
        ' CalcRecoilForce saves and restores the flags as it finds them, which are off here, so
        ' the whole chain stays silent.
        Fr = CalcRecoilForce(pred, Vessel)
        If Not mErrMan.LastCalkOk Then
            'Res generate error only if lastcalcok<>true
            Me.mErrMan.IsRangeOK(1, "=", 0, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCRI_FrNotValid, 0.0, Nothing)
        End If
        ' Reset between the two calls so that a failure in the force is not counted against the
        ' duration.
        mErrMan.LastCalkOk = True
        tf = CalcRecoilDuration(pred, Vessel)
        If Not mErrMan.LastCalkOk Then
            Me.mErrMan.IsRangeOK(1, "=", 0, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCRI_tfNotValid, 0.0, Nothing)
        End If

        Me.mErrMan.EnableList = savlist
        RepMan.Enabled = repsav
        Me.mRepMan.WriteValue("ReportText", "I = 0,52 · F<sub>r</sub> · t<sub>f</sub><br>%ReportText%") ' formula 9.93
        retVal = 0.52 * Fr * tf
        Me.mRepMan.WriteValue("ReportText", " I = " + CStr(Math.Round(retVal, 2)) + " kN·s <br>%ReportText%")
        Return retVal
    End Function


    ''' <summary>
    ''' See VDI 3673 PL 2 2002
    ''' </summary>
    ''' <param name="pbar">Reduced explosion pressure in bar²</param>
    ''' <param name="vessel">Vessel or room to vent</param>
    ''' <returns>pred in bar</returns>
    ''' <remarks></remarks>
    Public Function CalcVentDuctPred(ByVal pbar As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentDuctPred
        ' lx ends as the table pred with the smallest |pbar − y(i)|. iCalc counts sign changes and
        ' exact hits to judge whether that match is unique.
        Dim lx As Double
        Dim ly0 As Double
        Dim ly As Double
        Dim iCalc As Double
        Dim mindly As Double
        GetPPbar(vessel, x, y)
        ' Starting ly0 at the first difference makes the first product a square, which is never
        ' negative. An exact hit at index 0 therefore counts only through the ly = 0 test.
        ly0 = pbar - y(0)
        ly = 100.0
        ' 100 exceeds any gap the table is expected to show, so the first row sets lx. If every
        ' gap is 100 or more, lx stays 0.
        mindly = 100.0
        iCalc = 0
        ' HoD
        'VDI3674 correct formula is
        'pbar=p'red+(pred+1)*(p'red/Pmax)^(1+1/n)
        'notation is not given but seen in diagramms that P'red and Pbar are exchanged
        'This formel should givin a greater result pbar than p'Red


        For i As Integer = 0 To x.Length - 1
            ly = pbar - y(i)

            ' An exact hit gives a product of 0 on both sides, which is not below 0, so it is
            ' counted once, by the ly = 0 test.
            If ly * ly0 < 0 Then
                iCalc = iCalc + 1
            End If
            If ly = 0.0 Then
                iCalc = iCalc + 1
            End If

            If Math.Abs(ly) < mindly Then
                mindly = Math.Abs(ly)
                lx = x(i)
            End If
            ly0 = ly
        Next
        If iCalc > 1 Then
            ' more solutions for pred you can check further by making more decimals
            Me.mErrMan.IsRangeOK(0.0, "=", 1, "", 0.0, My.VDI02Resources.cmVDI02.sCVDP_MorePPSolutions, 0.0, Nothing)
        End If
        If iCalc = 0 Then
            Me.mErrMan.IsRangeOK(0.0, "=", 1, "", 0.0, My.VDI02Resources.cmVDI02.sCVDP_NoPPSolution, 0.0, Nothing)
        End If
        ' Without a crossing, 0.09 bar is returned, below the table start of 0.1, so the later
        ' 0.1–2 bar check fails too.
        If iCalc = 0 Then
            lx = 0.09
        End If

        Return lx

    End Function
    ''' <summary>
    ''' See VDI 3673 PL 2 2002 Figure 16
    ''' </summary>
    ''' <param name="vessel">Vessel or room to vent</param>
    ''' <param name="predmax">Reduced explosion pressure in bar</param>
    ''' <returns> returns pbar in bar²</returns>
    ''' <remarks></remarks>
    Public Function CalcVentDuctPbar(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentDuctPbar
        ' The local y hides the class field y inside this function. It stays 0 for dust and for
        ' ducts over 6 m.
        Dim y As Double

        ' settings PL 2 2002
        ' Max Umfangsgeschwindigkeit 1.65*Dmx/tmax <708-380=328ms m/s EN:14491 5.7.2

        If vessel.Dust.IsGas Then

            If vessel.Reliefs(0).VentDuct.Length < 3.0 And
                       vessel.Reliefs(0).VentDuct.Length < 4.0 * vessel.Reliefs(0).VentDuct.Diameter Then
                ' The exponents are 1/1.161 and 1/1.936. Example: pred 0.5 gives 0.6825 for a
                ' short duct and about 1.735 for a medium one.
                y = (predmax / 0.779) ^ 0.8613264427217915
            ElseIf vessel.Reliefs(0).VentDuct.Length <= 6.0 Then
                y = (predmax / 0.172) ^ 0.5165289256198348
            End If
        End If

        ' A result of 0 for every pred makes the whole table 0, and CalcVentDuctPred then finds no
        ' crossing unless pbar is 0.
        Return y
    End Function

    ''' <summary>
    ''' Calc VentDuctPbar and fills a list p with pred and another list
    ''' pbar with pbar
    ''' </summary>
    ''' <param name="vessel">Vessel or room to vent</param>
    ''' <param name="p">List with p_red in bar</param>
    ''' <param name="pbar">List with p_bar in bar²</param>
    ''' <remarks></remarks>
    Public Sub GetPPbar(ByVal vessel As melnedorEnclosure, ByRef p As Double(), ByRef pbar As Double()) Implements ICalcMethod.GetPPbar
        Dim i As Integer
        Dim x1 As Double
        Dim Pmax0 As Double
        Dim y1 As Double
        i = 0

        x1 = 0.0001

        If Me.x Is Nothing Then
            ' CInt rounds 1.9 / 0.0001 to 19000, so each array has 19001 entries covering pred
            ' from 0.1 to 2.0 bar.
            Me.x = New Double(CInt(1.9 / x1)) {}

            Me.y = New Double(CInt(1.9 / x1)) {}

            Do

                Pmax0 = 0.1 + i * x1
                y1 = CalcVentDuctPbar(Pmax0, vessel)
                Me.x(i) = Pmax0
                Me.y(i) = y1
                i = i + 1
            Loop Until i = CInt(1.9 / x1) + 1
        End If
        ' p and pbar receive the field arrays themselves, not copies, so writes by the caller
        ' change the cached table.
        p = Me.x
        pbar = Me.y

    End Sub

    ''' <summary>
    ''' HoD Page 5536 
    ''' </summary>
    ''' <param name="predmax">Reduced explosion pressure in [bar]</param>
    ''' <param name="Vessel">Vessel or room to vent</param>
    ''' <param name="r">Distance point in [m]</param>
    ''' <param name="pextr">Exterior explosion pressure in [bar] depending on r</param>
    ''' <returns>Always 1, needed for HOD 5,4</returns>
    ''' <remarks></remarks>
    Public Function CalcPextR(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure, ByRef r As Double(), ByRef pextr As Double()) As Double Implements ICalcMethod.CalcPextR
        'Gas 5.1 is similar
        Dim lA As Double
        ' Fills r and pextr with up to 101 points from α · D to 5 · D, using pext(r) = Pextmax · α
        ' · D / r, so the pressure starts at Pextmax and falls as 1/r.
        Dim alpha As Double
        Dim rs As Double
        Dim pexts As Double
        Dim i As Integer

        ' Formel Cs= 0.2 or 0.25
        If Vessel.Reliefs(0).VentingDirection = enVentingDirection.horizont Then alpha = 0.2
        If Vessel.Reliefs(0).VentingDirection = enVentingDirection.vertical Then alpha = 0.25

        ' Nothing is switched off here, so both nested calls write their own report lines under
        ' the caller's report setting.
        lA = CalcFlameLength(predmax, Vessel)

        pexts = CalcPextMax(predmax, Vessel)
        Dim maxR As Double = 5.0 * lA
        ReDim r(100)
        ReDim pextr(100)
        i = 0
        ' The step is a hundredth of the span from α · D to 5 · D. The arrays hold indices 0 to
        ' 100, and floating-point stepping may leave the last entry unfilled at 0.
        For rs = alpha * lA To maxR Step (maxR - alpha * lA) / 100

            r(i) = rs
            ' At r = 5 · D the pressure is Pextmax · α / 5, which is 0.04 · Pextmax for horizontal
            ' venting and 0.05 · Pextmax for vertical.
            pextr(i) = pexts * (alpha * lA / rs)
            i = i + 1
            ' temperature not implemented
        Next

        ' These checks run after the profile is filled and do not change it.
        Me.mErrMan.IsRangeOK(0.3, "<=", Vessel.Volume, "<=", 10000.0, My.NFPA68_23Resources.cmNFPA68_23.sCPE_V, 0.0, Nothing)
        Me.mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCPE_pstat, 0.0, Nothing)
        Me.mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1.0, My.NFPA68_23Resources.cmNFPA68_23.sCPE_pred, 0.0, Nothing)
        Me.mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200.0, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCPE_KSt, 0.0, Nothing)
        Me.mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9.0, "", 0.0, My.NFPA68_23Resources.cmNFPA68_23.sCPE_pmax, 0.0, Nothing)

        ' The return value is the constant 1; the results are in r and pextr.
        Return (1.0)
    End Function
    ''' <summary>
    ''' See VDI 2263 9.3.3 for dists&lt; s(dist for vented)= under normal venting Av&gt;0,1 m²
    ''' </summary>
    ''' <param name="predmax">Reduced explosion pressure in [bar]</param>
    ''' <param name="Vessel">Vessel or room to vent</param>
    ''' <param name="w">Windgeschsw in m/s at Z=10m above ground</param>
    ''' <param name="r">Distance point in m</param>
    ''' <param name="pextr">Exterior explosion pressure in bar depending on r</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CalcPextRW(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure, ByVal w As Double, ByRef r As Double(), ByRef pextr As Double()) As Double Implements ICalcMethod.CalcPextRW
        'Nicht implemented
        Return -1.0

    End Function


#End Region

End Class
