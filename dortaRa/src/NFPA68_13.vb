' Computes explosion-venting results for one gas or dust enclosure and writes each formula and
' value into an HTML report under the key ReportText. CalcVentArea holds the main chain of
' corrections. CalcPextMax, CalcRecoilForce, CalcRecoilDuration, CalcPredFromAe and
' CalcPextMaxDistance call it or CalcFlameLength with the report and usually the error list
' switched off, then restore the saved flags and add their own lines and checks. All methods share
' mErrMan, whose LastCalkOk is reset before a nested call and read after it, and mRepMan, whose
' Enabled flag gates output. GetPPbar builds the pred/pbar table in x and y once per instance, and
' it is reused until DelPPbar clears it.
Imports System.Math

Public Class NFPA68_13
    Implements ICalcMethod

    ''' <summary>
    ''' Table of pred values from 0.1 to 2.0 bar in 0.0001 bar steps, filled by GetPPbar; Nothing
    ''' means it has not been built yet. Inside the gas loop of CalcVentArea a local named x hides
    ''' this field.
    ''' </summary>
    Dim x() As Double
    ''' <summary>
    ''' pbar values matching x row by row, taken from CalcVentDuctPbar for the vessel passed when
    ''' the table was built.
    ''' </summary>
    Dim y() As Double
    ''' <summary>
    ''' Written into the error manager each time the ErrMan property is read.
    ''' </summary>
    Dim sMethodName As String = My.NFPA68_13Resources.cmNFPA68_13.sMethodName
    Dim mErrMan As New melnedorErrorManager
    Dim mRepMan As New melnedorReportManager
    ''' <summary>
    ''' Only stored and returned through MaxArea; no calculation in this class reads it.
    ''' </summary>
    Dim mMaxArea As Double

    ''' <summary>
    ''' Dropping both arrays makes the next GetPPbar rebuild the table from the vessel it is then
    ''' given. The cached table does not follow later changes to the duct or to gas versus dust, so
    ''' it has to be cleared after such changes.
    ''' </summary>
    Public Sub DelPPbar() Implements ICalcMethod.DelPPbar
        x = Nothing
        y = Nothing
    End Sub

#Region "Eigenschaften der Klasse"
    ''' <summary>
    ''' Reading the property stamps this method's name onto the manager before returning it. Setting
    ''' it replaces the manager that every calculation in this class checks against.
    ''' </summary>
    Public Property ErrMan() As melnedorErrorManager Implements ICalcMethod.ErrMan
        Get
            mErrMan.Method = sMethodName
            Return mErrMan
        End Get
        Set(ByVal aValue As melnedorErrorManager)
            mErrMan = aValue
        End Set
    End Property

    ''' <summary>
    ''' Returns the same object as mRepMan, and the methods use both names for it, so Enabled set
    ''' through either one affects both.
    ''' </summary>
    Public Property RepMan() As melnedorReportManager Implements ICalcMethod.RepMan
        Get
            Return mRepMan
        End Get
        Set(ByVal value As melnedorReportManager)
            mRepMan = value
        End Set
    End Property

    Property MaxArea() As Double Implements ICalcMethod.MaxArea
        Get
            Return mMaxArea
        End Get
        Set(ByVal value As Double)
            mMaxArea = value
        End Set
    End Property


#End Region

#Region "Berechnungsroutinen"

    ''' <summary>
    ''' Gas: D = 3.1·(V/n)^0.402; V/n 10 m³ gives about 7.8 m. Dust: D = 8·(V/n)^(1/3); V/n 27
    ''' gives 24 m.
    ''' </summary>
    Public Function CalcFlameLength(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcFlameLength
        ' n is ReliefCount. Because / is floating division, a count of 0 gives V/0 = Infinity and
        ' an infinite D instead of an exception. This method runs no range checks of its own.
        Dim D As Double = 0

        If Vessel.Dust.IsGas Then '-----------------------------------------------------------------------------------------------------------------
            'D = 3.1*(V/n)^0.402
            'Seite85 VDI3673
            D = 3.1 * Pow(Vessel.Volume / Vessel.ReliefCount, 0.402)
            mRepMan.WriteValue("ReportText", "D = 3.1 · (V/n)<sup>0.402</sup> <br>%ReportText%")
            mRepMan.WriteValue("ReportText", "D = " + System.Math.Round(D, 2).ToString + " m<br>%ReportText%")
        Else '--------------------Dust------------------------------------------------------------------------------------------------------------
            'D = 8*(V/n)^(1/3)
            'VDI<- S.89 => 3.4.2.2   3.9


            Dim k As Integer = 8

            ' k is a fixed 8 and is also written into the report as a value, so changing it here
            ' changes both the result and the report.
            D = k * Pow(Vessel.Volume / Vessel.ReliefCount, (1 / 3))
            mRepMan.WriteValue("ReportText", "D = k · (V/n)<sup>1/3</sup> <br>%ReportText%")
            mRepMan.WriteValue("ReportText", "k = " + System.Math.Round(k, 2).ToString + " <br>%ReportText%")
            mRepMan.WriteValue("ReportText", "n = " + System.Math.Round(Vessel.ReliefCount, 2).ToString + " <br>%ReportText%")
            mRepMan.WriteValue("ReportText", "D = " + System.Math.Round(D, 2).ToString + " m<br>%ReportText%")
        End If
        Return D
    End Function

    'Flame width is not given by this edition
    Public Function CalcFlameWidth(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcFlameWidth
        ' −1 marks that no width is computed; it is not a length.
        Return -1
    End Function

    ''' <summary>
    ''' Peak external pressure from pred, the vent area and the volume. Example: pred 0.5 bar, A_v
    ''' 0.5 m² and V 10 m³ give 0.2 · 0.5 · 0.933 · 1.514 ≈ 0.14 bar.
    ''' </summary>
    Public Function CalcPextMax(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcPextMax
        Dim erg As Double = 0

        Dim listState, repState As Boolean
        'Errorhandling aus
        listState = mErrMan.EnableList
        ' The caller's list and report flags are saved here so that the nested CalcVentArea runs
        ' silent and the caller's settings come back afterwards.
        repState = RepMan.Enabled
        mErrMan.Pred = predmax
        ' Reset so that, after the nested call, LastCalkOk shows only whether CalcVentArea's own
        ' checks passed.
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False
        'Report aus
        RepMan.Enabled = False

        '//////////////////////////
        'Pextmax = 0.20 * p_red,max * (A_v/1 m²)^0.1 * (V/1m³)^0.18.

        erg = 0.2 * predmax * ((Me.CalcVentArea(predmax, Vessel)) ^ 0.1) * ((Vessel.Volume) ^ 0.18)

        ' The flags are restored before the report lines and range checks below, so only this
        ' method's summary and checks reach the caller's report and list.
        mErrMan.EnableList = listState
        RepMan.Enabled = repState
        '//////////////////////////////////////////////////////////////////////////////////////////////////////   
        'Bericht schreiben
        mRepMan.WriteValue("ReportText", "p<sub>max,a</sub> = 0.2 · p<sub>red,max</sub> · A<sub>v</sub><sup>0.1</sup> · V<sup>0.18</sup><br>%ReportText%")
        mRepMan.WriteValue("ReportText", " p<sub>max,a</sub> = " + System.Math.Round(erg, 2).ToString + " bar <br>%ReportText%")
        ' 1 = 0 is false, so this check fails whenever it is reached. That reports the area
        ' failure left in LastCalkOk under this method's message.
        If Not mErrMan.LastCalkOk Then mErrMan.IsRangeOK(1, "=", 0, , , My.EN14491Resources.cmEN14491.sCPE_AeNotValid)

        'Bereichsprüfung nach VDI 3673/NFPA 68
        mErrMan.IsRangeOK(0.3, "<=", Vessel.Volume, "<=", 10000, My.NFPA68_13Resources.cmNFPA68_13.sCPE_V)
        'Erlaubte Max. Druck 0.1 bar.
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, , , My.NFPA68_13Resources.cmNFPA68_13.sCPE_pstat)
        ' Together with the two checks before it, these run after erg is computed and never change
        ' it. They report inputs outside V 0.3–10000 m³, pstat ≤ 0.1 bar, pred 0.1–1 bar, KSt ≤
        ' 200 and pmax ≤ 9 bar.
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1, My.NFPA68_13Resources.cmNFPA68_13.sCPE_pred)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, , , My.NFPA68_13Resources.cmNFPA68_13.sCPE_KSt)
        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9, , , My.NFPA68_13Resources.cmNFPA68_13.sCPE_pmax)


        '///////////////////////////////////////////////////////////////////////////////////////////////////////
        Return (erg)
    End Function

    ''' <summary>
    ''' Gives R_S = α · D, with α taken from the venting direction. Example: dust, V 27 m³, one
    ''' horizontal relief gives D = 24 m and R_S = 4.8 m.
    ''' </summary>
    Public Function CalcPextMaxDistance(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcPextMaxDistance
        Dim erg As Double = 0


        Dim Alpha As Double
        ' Only the first relief's direction is read. A direction that is neither horizontal nor
        ' vertical leaves Alpha at 0, and the distance comes out as 0.
        If Vessel.Reliefs(0).VentingDirection = enVentingDirection.horizontal Then
            Alpha = 0.2
        End If
        If Vessel.Reliefs(0).VentingDirection = enVentingDirection.vertical Then
            Alpha = 0.25
        End If

        Dim listState, repState As Boolean

        'Zustand sichern
        listState = mErrMan.EnableList
        repState = RepMan.Enabled
        mErrMan.Pred = predmax
        ' Unlike in CalcPextMax, the range checks here run before the flame length and with the
        ' caller's list still active. LastCalkOk is reset first, so the later test covers these
        ' checks and CalcFlameLength together.
        mErrMan.LastCalkOk = True

        'Bereichsprüfung nach VDI 3673/NFPA 68
        mErrMan.IsRangeOK(0.3, "<=", Vessel.Volume, "<=", 10000, My.NFPA68_13Resources.cmNFPA68_13.sCPE_V)
        'Erlaubte Max. Druck 0.1 bar.
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, , , My.NFPA68_13Resources.cmNFPA68_13.sCPE_pstat)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1, My.NFPA68_13Resources.cmNFPA68_13.sCPE_pred)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, , , My.NFPA68_13Resources.cmNFPA68_13.sCPE_KSt)
        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9, , , My.NFPA68_13Resources.cmNFPA68_13.sCPE_pmax)

        'Report aus
        mErrMan.EnableList = False
        RepMan.Enabled = False
        ' CalcFlameLength writes its own formula lines, and they stay out of the report because
        ' Enabled is False at this point.
        erg = Me.CalcFlameLength(predmax, Vessel) * Alpha
        mErrMan.EnableList = listState
        RepMan.Enabled = repState
        ' Once the list is active again, the last recorded error's description is reported with
        ' pred, through a check that cannot pass.
        If Not mErrMan.LastCalkOk Then mErrMan.IsRangeOK(1, "=", 0, , , mErrMan.LastError.Description, predmax)
        'Bericht schreiben
        If Alpha = 0.2 Then
            mRepMan.WriteValue("ReportText", "&alpha; = 0.2 <br>%ReportText%")
        ElseIf Alpha = 0.25 Then
            mRepMan.WriteValue("ReportText", "&alpha; = 0.25 <br>%ReportText%")
        End If
        mRepMan.WriteValue("ReportText", " R<sub>S</sub> = &alpha; · D <br>%ReportText%")
        mRepMan.WriteValue("ReportText", " R<sub>S</sub> = " + System.Math.Round(erg, 2).ToString + " m <br>%ReportText%")

        Return (erg)
    End Function

    ''' <summary>
    ''' F_r = 100 · DLF · pred · A_v, which the report gives in kN. Example: DLF 1.2, pred 0.5 bar
    ''' and A_v 0.5 m² give 30 kN.
    ''' </summary>
    Public Function CalcRecoilForce(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilForce
        Dim listState, repState As Boolean
        Dim erg, alpha, DLF As Double
        'Errorhandling aus
        listState = mErrMan.EnableList
        repState = RepMan.Enabled
        mErrMan.LastCalkOk = True
        alpha = 100
        ' DLF, and later the efficiency check, come from the first relief only.
        DLF = vessel.Reliefs(0).DLF

        ' Pred is not set here; the nested CalcVentArea sets it to the same predmax.
        mErrMan.EnableList = False
        'Report aus
        RepMan.Enabled = False

        erg = alpha * DLF * predmax * Me.CalcVentArea(predmax, vessel)
        ' The duct check runs while the list is still off, between the area call and the
        ' LastCalkOk test further down.
        mErrMan.IsRangeOK(vessel.Reliefs(0).VentDuct.Length, "=", 0, , , My.NFPA68_13Resources.cmNFPA68_13.sCFR_NoVentDuct)
        mErrMan.EnableList = listState
        RepMan.Enabled = repState
        '//////////////////////////////////////////////////////////////////////////////////////////////////////   
        'Bericht schreiben
        mRepMan.WriteValue("ReportText", "F<sub>r</sub> = &alpha; · DLF · A<sub>v</sub> · p<sub>red,max</sub><br>%ReportText%")
        mRepMan.WriteValue("ReportText", "&alpha; = 100<br>%ReportText%")
        mRepMan.WriteValue("ReportText", "DLF = %DLF%<br>%ReportText%")
        mRepMan.WriteValue("DLF", DLF, 2)
        mRepMan.WriteValue("ReportText", " F<sub>r</sub> = " + System.Math.Round(erg, 2).ToString + " kN <br>%ReportText%")

        ' A failure left by the area calculation or the duct check is turned into one message that
        ' carries pred.
        If Not mErrMan.LastCalkOk Then mErrMan.IsRangeOK(1, "=", 0, , , My.VDI95Resources.cmVDI95.sCRF_AeNotValid, predmax)

        ' The first relief's efficiency Ef has to equal 1 exactly for this check to pass.
        mErrMan.IsRangeOK(vessel.Reliefs(0).Ef, "=", 1, , , My.NFPA68_13Resources.cmNFPA68_13.sCFR_EfNot100)

        Return erg
    End Function
    ''' <summary>
    ''' Returns the required vent area in m². Gas iterates a base area, then applies partial-volume,
    ''' panel-inertia and duct corrections. Dust picks a base area by initial pressure, then applies
    ''' elongation, process-speed or room, inertia, partial-volume and duct corrections, each stage
    ''' feeding the next. Exits through Weiter return 0, and for a gas vent with a duct the method
    ''' calls itself once.
    ''' </summary>
    Public Function CalcVentArea(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentArea
        mErrMan.Pred = predmax
        ' Reset at entry so that LastCalkOk after the call covers only this call's checks; the
        ' wrapper methods depend on that.
        mErrMan.LastCalkOk = True

        ' VentAreaPartVol holds C of the low-pressure formula. VentArea holds the running area,
        ' first the iterated base A_v0 and finally the result.
        Dim VentAreaPartVol As Double
        Dim VentArea As Double

        Dim CF1 As Double
        Dim Fraction As Double

        Dim Av1 As Double
        Dim Av2 As Double
        Dim Av3 As Double
        Dim Av4 As Double
        Dim erg As Double


        If vessel.Dust.IsGas Then
            ' L/D above 5 is reported, but the calculation goes on.
            mErrMan.IsRangeOK(vessel.HzuD, "<=", 5, , , My.NFPA68_13Resources.cmNFPA68_13.sCVA_GasHzuDError)
            mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_Gas + "<br>%ReportText%")
            Dim sMsg As String = My.NFPA68_13Resources.cmNFPA68_13.sCVA_C2
            sMsg = sMsg.Replace("%GasName%", vessel.Dust.Name)
            ' Each of the three guards below ends the call with 0. Su, Ai and γ_b are used further
            ' on as divisors or in exponents (β2/Su, Aobs/Ai, 1/γ_b), so a zero or negative value
            ' cannot go on.
            If vessel.Dust.BurnVelocity <= 0 Then
                mErrMan.IsRangeOK(vessel.Dust.BurnVelocity, ">", 0, , , sMsg)
                mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sReportWarnNoSu + "<br>%ReportText%")
                erg = 0
                GoTo weiter
            End If
            If vessel.Ai <= 0 Then
                mErrMan.IsRangeOK(vessel.Ai, ">", 0, , , My.NFPA68_13Resources.cmNFPA68_13.sCVA_Ai)
                mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sReportWarnNoAi + "<br>%ReportText%")
                erg = 0
                GoTo weiter
            End If
            If vessel.Dust.gammab <= 0 Then
                mErrMan.IsRangeOK(vessel.Dust.gammab, ">", 0, , , My.NFPA68_13Resources.cmNFPA68_13.sReportWarnNoGammab)
                mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sReportWarnNoGammab + "<br>%ReportText%")
                erg = 0
                GoTo weiter
            End If
            ' The formulas use Su as BurnVelocity divided by 100; the range check in the loop
            ' requires it to be below 3.
            Dim Ws As Double = vessel.Dust.BurnVelocity / 100

            Dim rhof As Double = vessel.Dust.RhoU

            Dim pin As Double = vessel.P0

            Dim pmax As Double = vessel.Dust.Pmax

            ' Only the first relief's Pstat and Cd take part in the area.
            Dim pstat As Double = vessel.Reliefs(0).Pstat

            Dim gamma As Double = vessel.Dust.gammab

            Dim Cd As Double = vessel.Reliefs(0).Cd

            Dim Gu As Double = 230.1

            Dim lambda As Double

            'END INPUT!----------------------------------------------------------

            'BEGIN   math Part------------------------------------------------------------------

            Dim rep As Boolean = mRepMan.Enabled
            ' The whole λ and area calculation runs again on each pass, because D_v, taken from
            ' the previous area, changes Re_v and so λ. The report stays off until Converged is
            ' set; then one more pass writes it, and the loop exits at the check after the area.
            Dim Converged As Boolean = False
            While True
                'Report erst beim letzten Durchlauf schreiben
                mRepMan.Enabled = Converged And rep

                'Range checks
                mErrMan.IsRangeOK(Ws, "<", 3, , , My.NFPA68_13Resources.cmNFPA68_13.sCVA_SuToLarge)
                mErrMan.IsRangeOK(pmax, "<", 10, , , My.NFPA68_13Resources.cmNFPA68_13.sCVA_PmaxToLarge)

                'Wenn Benutzer die Berechnung mit maxAirVel Ignitprim <5 bar will, setzen MaxAirVelPriIgLess5Ask = -1
                Static MaxAirVelPriIgLess5Ask As Integer = 2
                ' The dialog appears once per instance, because the Static keeps the answer for
                ' all later calls and passes; the answer is also stored on the dust. A No leaves
                ' 0, which fails the check below on every pass.
                If MaxAirVelPriIgLess5Ask = 2 Then
                    If MsgBoxResult.Yes = (MsgBox(My.NFPA68_13Resources.cmNFPA68_13.sCVA_MaxAirVelPriIgLess5Info, MsgBoxStyle.YesNo)) Then
                        MaxAirVelPriIgLess5Ask = -1
                        vessel.Dust.maxAirVelPriIgLess5 = True
                    Else
                        MaxAirVelPriIgLess5Ask = 0
                        vessel.Dust.maxAirVelPriIgLess5 = False
                    End If
                End If
                mErrMan.IsRangeOK(MaxAirVelPriIgLess5Ask, "=", -1, , , My.NFPA68_13Resources.cmNFPA68_13.sCVA_MaxAirVelPriIgNotLess5)
                '------------------------------------------------------------------
                'λ1
                mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sReportLambdaInfo + "<br>%ReportText%")
                ' The fixed coefficients below are the ones the report names μ_u (v), β_1 (alpha),
                ' β_2 (beta), θ (x) and a_u (Us). The local x hides the class field x inside this
                ' loop.
                Dim Dhe As Double = vessel.Dhe

                Dim v As Double = 0.000018


                Dim alpha As Double = 1.23

                Dim beta As Double = 0.00237

                Dim x As Double = 0.39

                Dim Us As Double = 343

                Dim Aobs As Double = vessel.Aobs

                'calculations------------------------------------------------------------------
                Dim Av As Double
                ' D_v is taken from the area of the previous pass. On the first pass VentArea is
                ' still 0, so D_v falls back to 1 m.
                Av = 2 * Math.Sqrt(VentArea / Math.PI)
                If Av = 0 Then
                    Av = 1
                End If
                mRepMan.WriteValue("ReportText", "D<sub>v</sub> = " + System.Math.Round(Av, 4).ToString + " m<br>%ReportText%")

                Dim Rf As Double
                mRepMan.WriteValue("ReportText", "Re<sub>f</sub> = &rho;<sub>u</sub> · S<sub>u</sub> · D<sub>he</sub> / (2 · &mu;<sub>u</sub>)<br>%ReportText%")
                Rf = rhof * Ws * Dhe / 2 / v
                mRepMan.WriteValue("ReportText", "Re<sub>f</sub> = " + System.Math.Round(Rf, 4).ToString + "<br>%ReportText%")
                Dim phi1 As Double
                ' Example: ρ_u 1.2, Su 0.45 m/s and D_he 2 m give Re_f = 1.2 · 0.45 · 2 / 2 /
                ' 0.000018 = 30000, so φ1 = 7.5^0.39 ≈ 2.19.
                If Rf < 4000 Then
                    mRepMan.WriteValue("ReportText", "Re<sub>f</sub> < 4000 %ReportText%")
                    mRepMan.WriteValue("ReportText", "&rarr;  &phi;<sub>1</sub> = 1 <br>%ReportText%")
                    phi1 = 1
                Else
                    mRepMan.WriteValue("ReportText", "Re<sub>f</sub> &ge; 4000 %ReportText%")
                    mRepMan.WriteValue("ReportText", "&rarr;  &phi;<sub>1</sub> = (Re<sub>f</sub>/4000)<sup>&theta;</sup> <br>%ReportText%")
                    phi1 = (Rf / 4000) ^ x
                End If
                mRepMan.WriteValue("ReportText", "&phi;<sub>1</sub> = " + System.Math.Round(phi1, 4).ToString + "<br>%ReportText%")

                Dim uv As Double
                ' The vent velocity is capped at a_u. Example: ρ_u 1.2 and pred 0.5 give √83333 ≈
                ' 289 m/s, below the cap, while pred 1 would give 408 m/s and be cut to 343.
                uv = Math.Min(Math.Sqrt(200000 * predmax / rhof), Us)
                mRepMan.WriteValue("ReportText", "&rarr; u<sub>v</sub> = MIN { (2 · 10<sup>5</sup> · p<sub>red</sub>/&rho;<sub>u</sub>)<sup>&frac12;</sup>, a<sub>u</sub>}<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "u<sub>v</sub> = " + System.Math.Round(uv, 4).ToString + "m/s<br>%ReportText%")

                Dim rev As Double
                mRepMan.WriteValue("ReportText", "Re<sub>v</sub> = &rho;<sub>u</sub> · u<sub>v</sub> · D<sub>v</sub>/(2 &mu;<sub>u</sub>) <br>%ReportText%")
                rev = rhof * uv * Av / 2 / v
                mRepMan.WriteValue("ReportText", "Re<sub>v</sub> = " + System.Math.Round(rev, 4).ToString + "<br>%ReportText%")
                Dim phi2 As Double
                mRepMan.WriteValue("ReportText", "&phi;<sub>2</sub> = MAX[1, &beta;<sub>1</sub> · (Re<sub>v</sub>/10<sup>6</sup>)<sup>(&beta;<sub>2</sub>/S<sub>u</sub>)<sup>&frac12;</sup></sup>] <br>%ReportText%")
                ' The exponent is √(β2/Su). With Su 0.45 it is about 0.073, so φ2 rises only
                ' slowly with Re_v, and MAX holds φ2 at 1 or above.
                phi2 = Math.Max(1, alpha * (rev / 1000000.0) ^ (((beta / Ws) ^ (0.5))))
                mRepMan.WriteValue("ReportText", "&phi;<sub>2</sub> = " + System.Math.Round(phi2, 4).ToString + "<br>%ReportText%")

                Dim lambda0 As Double
                mRepMan.WriteValue("ReportText", "&lambda;<sub>0</sub> = &phi;<sub>1</sub> · &phi;<sub>2</sub><br>%ReportText%")
                lambda0 = phi1 * phi2
                mRepMan.WriteValue("ReportText", "&lambda;<sub>0</sub> = " + System.Math.Round(lambda0, 4).ToString + "<br>%ReportText%")

                Dim lambda1 As Double
                ' The obstacle test compares Aobs with 0.2 times the surface area Ai. At or above
                ' that, λ grows by exp(√(Aobs/Ai − 0.2)); for example, Aobs/Ai = 0.45 gives e^0.5
                ' ≈ 1.65.
                If Aobs < 0.2 * vessel.Ai Then
                    mRepMan.WriteValue("ReportText", "A<sub>obs</sub> < 0.2 m² %ReportText%")
                    mRepMan.WriteValue("ReportText", "&rarr; &lambda;<sub>1</sub> = &lambda;<sub>0</sub><br>%ReportText%")
                    lambda1 = lambda0
                Else
                    mRepMan.WriteValue("ReportText", "A<sub>obs</sub> &ge; 0.2 m² %ReportText%")
                    mRepMan.WriteValue("ReportText", "&rarr; &lambda;<sub>1</sub> = &lambda;<sub>0</sub> · exp((A<sub>obs</sub>/A<sub>S</sub> - 0.2)<sup>1/2</sup>)<br>%ReportText%")
                    lambda1 = lambda0 * Math.Exp(((Aobs / vessel.Ai) - 0.2) ^ 0.5)
                End If
                mRepMan.WriteValue("ReportText", "&lambda;<sub>1</sub> = " + System.Math.Round(lambda1, 4).ToString + "<br>%ReportText%")

                ' From L/D 2.5 upward λ grows with the square of (L/D / 2.5 − 1); L/D 5 doubles
                ' it.
                If vessel.HzuD < 2.5 Then
                    mRepMan.WriteValue("ReportText", "L/D < 2.5 %ReportText%")
                    mRepMan.WriteValue("ReportText", "&rarr; &lambda; = &lambda;<sub>1</sub><br>%ReportText%")
                    lambda = lambda1
                Else
                    mRepMan.WriteValue("ReportText", "L/D &ge; 2.5 %ReportText%")
                    mRepMan.WriteValue("ReportText", "&rarr; &lambda; = &lambda;<sub>1</sub> · (1 + (L/D / 2.5 - 1)<sup>2</sup>)<br>%ReportText%")
                    lambda = (lambda1) * (1 + ((vessel.HzuD / 2.5) - 1) ^ 2)
                End If

                mRepMan.WriteValue("ReportText", "&lambda; = " + System.Math.Round(lambda, 4).ToString + "<br>%ReportText%")

                'END   LAMDA-----------------------------------------------------------------
                '----------------------------------------------------------------------

                '----------------------------------------------------------------------
                If predmax <= 0.5 Then
                    ' This branch (pred ≤ 0.5 bar) uses A_v0 = C · Ai / √pred. Above 0.5 bar the
                    ' high-pressure formula with δ applies instead.
                    mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sReportPredLess05 + "<br>%ReportText%")
                    ' Same pattern as MaxAirVelPriIgLess5Ask. It is asked only the first time
                    ' predmax at or below 0.5 bar is reached, and the answer holds for this object
                    ' from then on.
                    Static StoiConzLow10Ask As Integer = 2
                    If StoiConzLow10Ask = 2 Then
                        If MsgBoxResult.Yes = (MsgBox(My.NFPA68_13Resources.cmNFPA68_13.sReportStoiConzLow10, MsgBoxStyle.YesNo, sMethodName)) Then
                            StoiConzLow10Ask = -1
                            vessel.Dust.StoiConzLow10 = True
                        Else
                            StoiConzLow10Ask = 0
                            vessel.Dust.StoiConzLow10 = False
                        End If
                    End If
                    ' StoiConzLow10Ask is an Integer. With True counted as -1, the bitwise And is
                    ' nonzero only when pmax < 9 and the answer was Yes (-1). A No leaves 0 and
                    ' selects the general formula.
                    If vessel.Dust.Pmax < 9 And StoiConzLow10Ask Then
                        mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sReportStoiConzLow10Pmax9 + "<br>%ReportText%")
                        mRepMan.WriteValue("ReportText", "C = 0,0223 · &lambda; · S<sub>u</sub> <br>%ReportText%")
                        VentAreaPartVol = 0.0223 * lambda * Ws
                    Else
                        mRepMan.WriteValue("ReportText", "C = 1/2 · &lambda; · S<sub>u</sub> · &rho;<sub>u</sub> /( G<sub>u</sub> · C<sub>d</sub>) · (P<sub>0</sub>+1)<sup>½</sup> [((p<sub>max</sub>+1)/(P<sub>0</sub>+1))<sup>(1/&gamma;<sub>b</sub>)</sup> -1] <br>%ReportText%")
                        VentAreaPartVol = Ws * rhof * lambda / 2 / Gu / Cd * Math.Sqrt((pin) + 1) * (((pmax + 1) / (pin + 1)) ^ (1 / gamma) - 1)
                    End If
                    mRepMan.WriteValue("ReportText", "C = " + System.Math.Round(VentAreaPartVol, 4).ToString + " bar<sup>½</sup> <br>%ReportText%")
                    mRepMan.WriteValue("ReportText", "A<sub>v0</sub> = C · A<sub>s</sub> · p<sub>red</sub><sup>-&frac12;</sup> <br>%ReportText%")



                    ' Static-pressure limit: at pred ≤ 0.1 bar, pstat has to stay 24 mbar below
                    ' pred (pred 0.08 allows 0.056). Above 0.1 bar, pstat may be up to 75 % of
                    ' pred.
                    If predmax <= 0.1 Then

                        mErrMan.IsRangeOK(pstat, "<=", predmax - 0.024, , , My.NFPA68_13Resources.cmNFPA68_13.sCVA_PstatError1)

                    Else

                        mErrMan.IsRangeOK(pstat, "<=", 0.75 * predmax, , , My.NFPA68_13Resources.cmNFPA68_13.sCVA_PstatError2)

                    End If

                    ' The division cannot throw for Double. pred 0 gives Infinity and a negative
                    ' pred gives NaN, and VentArea takes that value.
                    Try
                        VentArea = VentAreaPartVol * vessel.Ai / predmax ^ 0.5
                    Catch
                    End Try

                ElseIf predmax > 0.5 Then
                    mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sReportPredGreater05 + "<br>%ReportText%")
                    ' CF1 is ((predmax+1)/(pmax+1))^(1/γ_b). CF2 and CF3 build δ
                    ' (Fraction) from pstat and pmax relative to P0.
                    CF1 = ((predmax + 1) / (pmax + 1)) ^ (1 / gamma)

                    Dim CF2 As Double
                    CF2 = ((pstat + 1) / (pin + 1)) ^ (1 / gamma)

                    Dim CF3 As Double
                    CF3 = ((pmax + 1) / (pin + 1)) ^ (1 / gamma)

                    ' δ is 0 when pstat equals P0 and rises toward 1 as pstat nears pmax.
                    Fraction = (CF2 - 1) / (CF3 - 1)
                    mRepMan.WriteValue("ReportText", "A<sub>v0</sub> = A<sub>s</sub> · &lambda; · S<sub>u</sub> · &rho;<sub>u</sub> / (G<sub>u</sub> · C<sub>d</sub>) · [1 - ( (p<sub>red</sub> + 1)/(P<sub>max</sub> + 1) )<sup>(1/&gamma;<sub>b</sub>)</sup>] / [( (p<sub>red</sub> + 1)/(P<sub>max</sub> + 1) )<sup>(1/&gamma;<sub>b</sub>)</sup> - &delta;] <br>%ReportText%")
                    mRepMan.WriteValue("ReportText", "&delta; = [( (p<sub>stat</sub> + 1)/(P<sub>0</sub> + 1) )<sup>(1/&gamma;<sub>b</sub>)</sup> -1] / [( (p<sub>max</sub> + 1)/(P<sub>0</sub> + 1) )<sup>(1/&gamma;<sub>b</sub>)</sup> - 1] <br>%ReportText%")
                    Try
                        ' If CF1 equals Fraction the divisor is 0, and Double division gives
                        ' Infinity or NaN rather than an exception.
                        VentArea = vessel.Ai * Ws * rhof * lambda / Gu / Cd * (1 - CF1) / (CF1 - Fraction)
                    Catch ex As Exception

                    End Try
                End If

                ' On the report pass the loop ends here, before the convergence test is reached
                ' again.
                If Converged Then Exit While
                ' π·D_v²/4 is the area from the start of this pass, or 0.785 m² on the first pass,
                ' so this compares successive areas. An area of 0, below 0 or NaN gives no diameter
                ' to go on with, so it ends the loop as well.
                If Math.Abs(VentArea - (Math.PI * (Av ^ 2) / 4)) < 0.001 Or Not VentArea > 0 Then
                    Converged = True
                End If

            End While
            'END   Iteration-----------------------------------------------------------------------------------------------------------------------------------------                                           

            'Bericht schreiben       
            mRepMan.WriteValue("ReportText", " A<sub>v0</sub> = " + System.Math.Round(VentArea, 2).ToString + " m² <br>%ReportText%")

            '##########################################################################################################################################################################################################################################################################################
            ' A partial corr
            mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_PartialVInfo + "<br>%ReportText%")
            ' Partial volume: X_r is the fill fraction and PI = pred/pmax. In this block the local
            ' PI takes the place of the unqualified PI from the System.Math import, so π has to be
            ' written Math.PI. Example: X_r 0.5, pred 0.5 and pmax 5 give PI 0.1 and A_v1 ≈ 1.26 ·
            ' 0.667 · A_v0 ≈ 0.84 · A_v0.
            Dim Xr As Double = vessel.FillFraction
            Dim PI As Double = predmax / pmax
            mRepMan.WriteValue("ReportText", "X<sub>r</sub> =" + Xr.ToString + "<br>%ReportText%")

            ' When X_r does not exceed PI, the gas branch keeps the area unchanged; the dust
            ' branch sets it to 0 in that case.
            If Xr > PI Then

                If Xr < 1 Then
                    mRepMan.WriteValue("ReportText", "A<sub>v1</sub> = A<sub>v0</sub> · X<sub>r</sub><sup>-1/3</sup> · ((X<sub>r</sub> - &Pi;)/(1 - &Pi;))<sup>&frac12;</sup>  <br>%ReportText%")
                    Av1 = VentArea * (Xr ^ (-1 / 3)) * Math.Sqrt((Xr - PI) / (1 - PI))
                Else
                    mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_PartialVNoCorr + "<br>%ReportText%")
                    mRepMan.WriteValue("ReportText", "A<sub>v1</sub> = A<sub>v0</sub><br>%ReportText%")
                    Av1 = VentArea
                End If
            Else
                mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_PartialVNoCorr + "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "A<sub>v1</sub> = A<sub>v0</sub><br>%ReportText%")
                Av1 = VentArea
            End If
            '##########################################################################################################################################################################################################################################################################################
            ' Panel inertia
            If vessel.Reliefs(0).Inertia <= 40 Then
                mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_PanelInertiaTestInfo + "<br>%ReportText%")
                ' M_T is the panel mass per area up to which no inertia correction is made; it
                ' rises with V and n and falls with Su · λ. Panels over 40 kg/m² skip this test
                ' and keep A_v1 without a message.
                Dim M40 As Double = ((predmax ^ 0.2 * vessel.ReliefCount ^ 0.3 * (vessel.Volume / Math.Sqrt(Ws * lambda))) ^ 1.67)
                mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_PanelInertiaMTInfo + "[p<sub>red</sub><sup>0.2</sup> · n<sup>0.3</sup> · V / (S<sub>u</sub> · &lambda;)<sup>&frac12;</sup> ]<sup>1.67</sup> <br>%ReportText%")
                mRepMan.WriteValue("ReportText", " M<sub>T</sub> = " + System.Math.Round(M40, 2).ToString + " kg/m² <br>%ReportText%")

                If vessel.Reliefs(0).Inertia <= M40 Then
                    mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_PanelInertiaNoCorr + "<br>%ReportText%")
                    mRepMan.WriteValue("ReportText", "A<sub>v2</sub> = A<sub>v1</sub> <br>%ReportText%")
                    Av2 = Av1
                Else
                    mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_PanelInertiaCorr + "<br>%ReportText%")
                    'Panel Shape Factor!
                    Dim fsh As Double = 1
                    mRepMan.WriteValue("ReportText", "A<sub>v2</sub> = A<sub>v1</sub> · F<sub>SH</sub> ·[ 0.05 · M<sup>0.6</sup> · (S<sub>u</sub> · &lambda;)<sup>0.5</sup> · n<sup>-0.3</sup> · V<sup>-1</sup> · p<sub>red</sub><sup>-0.2</sup>]<br>%ReportText%")
                    ' The shape factor is a fixed 1 here, whereas the dust branch reads the
                    ' relief's FSH.
                    Av2 = Av1 * fsh * (1 + 0.05 * ((vessel.Reliefs(0).Inertia) ^ 0.6) * Math.Sqrt(Ws * lambda) / ((vessel.ReliefCount) ^ 0.3) / (vessel.Volume) / ((predmax) ^ 0.2))
                End If
            Else
                Av2 = Av1
            End If

            mRepMan.WriteValue("ReportText", " A<sub>v2</sub> = " + System.Math.Round(Av2, 2).ToString + " m² <br>%ReportText%")
            '##########################################################################################################################################################################################################################################################################################
            'VentDuct

            If vessel.Reliefs(0).VentDuct.Length > 0 Then
                ' predmax is ByVal, so replacing it affects only the rest of this call.
                Dim PredOrg As Double = predmax
                ' For gas with a duct, the pred passed in is treated as the pressure with the
                ' duct. CalcVentDuctPred returns the table pred whose pbar is nearest to it, and
                ' that pressure is then used for the bare vent.
                mErrMan.Pred = PredOrg
                Dim ErrListVal As Boolean = mErrMan.EnableList
                Dim RepVal As Boolean = RepMan.Enabled
                ' Report and error list are switched off during the table lookup and the area
                ' below, and restored right after them.
                mRepMan.Enabled = False
                mErrMan.EnableList = False
                predmax = Me.CalcVentDuctPred(PredOrg, vessel)
                ' The area is the one for predmax, the pressure without the duct that gives P'red
                ' with it: the steps above run again for it on the vessel without its duct.
                Dim DuctLength As Double = vessel.Reliefs(0).VentDuct.Length
                ' LastCalkOk from before the nested call is kept and ANDed in afterwards. The
                ' nested CalcVentArea resets the flag at its start and would otherwise hide
                ' earlier failures.
                Dim CalcOk As Boolean = mErrMan.LastCalkOk
                ' With the length at 0 the nested call skips this block, so the recursion stops
                ' after one level.
                vessel.Reliefs(0).VentDuct.Length = 0
                Av2 = Me.CalcVentArea(predmax, vessel)
                vessel.Reliefs(0).VentDuct.Length = DuctLength
                mErrMan.LastCalkOk = CalcOk And mErrMan.LastCalkOk
                mErrMan.Pred = PredOrg
                mErrMan.EnableList = ErrListVal
                RepMan.Enabled = RepVal
                mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sReportVentDuct + "<br>%ReportText%")
                ' This is written after the length has been restored, so the report shows the real
                ' duct length.
                mRepMan.WriteValue("VentDuctLen", vessel.Reliefs(0).VentDuct.Length, 2)
                ' The looked-up pred has to lie in 0.1–2 bar. A lookup with no crossing returns
                ' 0.09 and so fails this check.
                mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2, My.VDI95Resources.cmVDI95.sCVA_DuctPredNotValid)
                ' These are the same length classes as in CalcVentDuctPbar: short when L < 3 m and
                ' L < 4 · D, medium up to 6 m. Longer ducts write neither line.
                If vessel.Reliefs(0).VentDuct.Length < 3 And vessel.Reliefs(0).VentDuct.Length < 4 * vessel.Reliefs(0).VentDuct.Diameter Then
                    mRepMan.WriteValue("ReportText", "L < 3m and L < 4 * VentDuctDiameter<br>%ReportText%")
                    mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sReportF6_8 + "<br>%ReportText%")
                ElseIf vessel.Reliefs(0).VentDuct.Length <= 6 Then
                    mRepMan.WriteValue("ReportText", "L &ge; 3m or L > 4 * D<br>%ReportText%")
                    mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sReportF6_9 + "<br>%ReportText%")
                End If
                mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sReportVentDuctPbarP + "<br>%ReportText%")
                ' Key PredOrg receives the looked-up pressure, and key P'red receives the pressure
                ' that was passed in.
                mRepMan.WriteValue("PredOrg", predmax, 2)
                mRepMan.WriteValue("P'red", PredOrg, 2)
            End If

            VentArea = Av2
            mRepMan.WriteValue("ReportText", " A<sub>v</sub> = " + System.Math.Round(VentArea, 2).ToString + " m² <br>%ReportText%")

        Else 'Dust -------------------------------------------------------------
            ' Dust inputs outside these ranges are reported, but the calculation goes on.
            mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_Dust + "<br>%ReportText%")
            mErrMan.IsRangeOK(5, "<=", vessel.Dust.Pmax, "<=", 12, My.NFPA68_13Resources.cmNFPA68_13.sCVA_DustPmax)
            mErrMan.IsRangeOK(10, "<=", vessel.Dust.KSt, "<=", 800, My.NFPA68_13Resources.cmNFPA68_13.sCVA_DustKSt)
            mErrMan.IsRangeOK(0.1, "<=", vessel.Volume, "<=", 10000, My.NFPA68_13Resources.cmNFPA68_13.sCVA_DustV)
            mErrMan.IsRangeOK(1, "<=", vessel.HzuD, "<=", 6, My.NFPA68_13Resources.cmNFPA68_13.sCVA_DustHzuD)
            mErrMan.IsRangeOK(vessel.Reliefs(0).Pstat, "<=", 0.75, , , My.NFPA68_13Resources.cmNFPA68_13.sCVA_DustPstat)

            ' An initial pressure above the relief's static pressure ends the call with 0.
            If vessel.P0 > vessel.Reliefs(0).Pstat Then
                mErrMan.IsRangeOK(vessel.P0, "<", vessel.Reliefs(0).Pstat, , , My.NFPA68_13Resources.cmNFPA68_13.sCVA_vep_pstatsmall)
                erg = 0
                GoTo weiter
            Else   'Dust------------------
                ' |P0| < 0.2 bar uses the basic formula. Example: pstat 0.1, KSt 200, V 10 m³,
                ' pmax 9 and pred 0.5 give 1e-4 · 1.0715 · 200 · 5.62 · √17 ≈ 0.50 m².
                If Abs(vessel.P0) < 0.2 Then
                    mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_vep_InRange + "<br>%ReportText%")
                    mRepMan.WriteValue("ReportText", "A<sub>v0</sub> = 1 · 10<sup>-4</sup> · (1 + 1.54 · P<sub>stat</sub><sup>4/3</sup>) · K<sub>St</sub> · V<sup>3/4</sup> · (p<sub>max</sub>/p<sub>red</sub>-1)<sup>&frac12;</sup><br>%ReportText%")
                    VentArea = 0.0001 * (1 + 1.54 * (vessel.Reliefs(0).Pstat ^ (4 / 3))) * vessel.Dust.KSt * (vessel.Volume ^ (3 / 4)) * Sqrt((vessel.Dust.Pmax / predmax) - 1)
                Else
                    ' For |P0| ≥ 0.2 the pressures are shifted. Pi0 is P0/3, Pmaxe is
                    ' (pmax+1)(P0+1) − 1, and PIeff is pred above Pi0 relative to Pmaxe above Pi0.
                    ' Example: P0 0.5, pmax 9 and pred 1 give Pi0 0.167, Pmaxe 14 and PIeff ≈
                    ' 0.060.
                    Dim Pi0 As Double = (1 / 3) * vessel.P0
                    Dim Pmaxe As Double = (vessel.Dust.Pmax + 1) * (vessel.P0 + 1) - 1
                    Dim PIeff = (predmax - Pi0) / (Pmaxe - Pi0)
                    If vessel.P0 < -0.2 Then

                        mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_vep_InfoLess + "<br>%ReportText%")

                        'Nachfrage nur beim ersten Aufruf
                        Static AskVepLess As Boolean = True
                        Static UseVepLess11 As Boolean = False
                        ' Both Static flags survive across calls on this instance, so the dialog
                        ' appears once and its answer is reused from then on.
                        If AskVepLess Then
                            If MsgBoxResult.Yes = (MsgBox(My.NFPA68_13Resources.cmNFPA68_13.sCVA_vep_LessMSG, MsgBoxStyle.YesNo)) Then
                                UseVepLess11 = True
                                AskVepLess = False
                            Else
                                AskVepLess = False
                                UseVepLess11 = False
                            End If
                        End If
                        If UseVepLess11 Then
                            'Vent area F6-8
                            mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_vep_Use11 + "<br>%ReportText%")
                            mRepMan.WriteValue("ReportText", "A<sub>v0</sub> = 1.1 · 10<sup>-4</sup> · (1 + 1.54 · P<sub>stat</sub><sup>4/3</sup>) · K<sub>St</sub> · V<sup>3/4</sup> · (p<sub>max</sub>/p<sub>red</sub>-1)<sup>&frac12;</sup><br>%ReportText%")
                            ' The 1.1·10⁻⁴ variant takes no P0 term; P0 only decides that this
                            ' branch is chosen.
                            VentArea = 0.00011 * (1 + (1.54 * (vessel.Reliefs(0).Pstat) ^ (4 / 3))) * vessel.Dust.KSt * (vessel.Volume ^ (3 / 4)) * Math.Sqrt((vessel.Dust.Pmax / predmax) - 1)
                        Else
                            'Iteration über den Korrekturdruck, größte Entlastungsfläche wird verwendet
                            mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_vep_UseIterat + "<br>%ReportText%")
                            ' p_corr runs from 0 down to P0 in steps of P0/50, which is negative,
                            ' so the For counts down through about 51 values; the largest area is
                            ' kept. Example: P0 −0.5 gives steps of −0.01.
                            Dim Av0 As Double = 0
                            Dim Av0Max As Double = 0
                            Dim pstato As Double = vessel.P0
                            Dim pcorrEnd As Double = vessel.P0
                            Dim pcorrStep As Double = vessel.P0 / 50
                            For pstati = 0 To pcorrEnd Step pcorrStep
                                Pi0 = (1 / 3) * pstati
                                Pmaxe = (vessel.Dust.Pmax + 1) * (pstati + 1) - 1
                                PIeff = (predmax - Pi0) / (Pmaxe - Pi0)

                                ' As pstati goes negative, Pstat − pstati grows, so the pstat term
                                ' rises along the loop while PIeff changes too; the largest area
                                ' may lie anywhere in the range.
                                Av0 = 0.0001 * (1 + 1.54 * ((((vessel.Reliefs(0).Pstat - pstati) / (1 + Pi0))) ^ (4 / 3))) * vessel.Dust.KSt * (vessel.Volume ^ (3 / 4)) * Sqrt(1 / PIeff - 1)
                                If Av0 > Av0Max Then
                                    Av0Max = Av0
                                    pstato = pstati
                                End If

                            Next
                            ' When reported below, Pmaxe and PIeff still hold the values of the
                            ' last loop pass, while pstato is the p_corr of the largest area.
                            VentArea = Av0Max
                            Dim PieffBer, PemaxBer, PiBer, PemaxBer2 As String
                            PieffBer = "P<sub>eff</sub> = 1/3·p<sub>corr</sub>"
                            PemaxBer = "P<sup>E</sup><sub>max</sub> = (p<sub>max</sub> + 1)·(p<sub>corr</sub> + 1) -1"
                            PiBer = "&Pi;<sub>eff</sub> = ((p<sub>red</sub> - P<sub>eff</sub>) / (P<sup>E</sup><sub>max</sub> - P<sub>eff</sub>)"
                            PemaxBer2 = "A<sub>v0</sub> = 10<sup>-4</sup> · [1 + 1.54 * ((p<sub>stat</sub> - p<sub>corr</sub>) / (1 + P<sub>eff</sub>))<sup>(4 / 3)</sup>]" & vbCrLf &
                                        "                                                      · K<sub>St</sub> · V <sup>&frac34;</sup>(1 / &Pi;<sub>eff</sub> - 1)<sup>&frac12;</sup><br/>"

                            mRepMan.WriteValue("ReportText", PieffBer + "<br>%ReportText%")
                            mRepMan.WriteValue("ReportText", "P<sub>eff</sub> = " + System.Math.Round(PIeff, 2).ToString + "bar <br>%ReportText%")
                            mRepMan.WriteValue("ReportText", PemaxBer + "<br>%ReportText%")
                            mRepMan.WriteValue("ReportText", "P<sup>E</sup><sub>max</sub> = " + System.Math.Round(Pmaxe, 2).ToString + "bar <br>%ReportText%")
                            mRepMan.WriteValue("ReportText", PiBer + "<br>%ReportText%")
                            mRepMan.WriteValue("ReportText", "&Pi;<sub>eff</sub> = " + System.Math.Round(PIeff, 2).ToString + "<br>%ReportText%")
                            mRepMan.WriteValue("ReportText", "p<sub>corr</sub> = " + System.Math.Round(pstato, 2).ToString + "bar <br>%ReportText%")
                            mRepMan.WriteValue("ReportText", PemaxBer2 + "<br>%ReportText%")
                        End If

                    Else
                        mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_vep_Over + "<br>%ReportText%")
                        ' Elevated P0: the checks here cover duct L/D, panel mass against M_T and
                        ' 40 kg/m², flow speeds under 20 m/s, a full fill and PIeff > 0. They
                        ' report problems but do not stop the calculation.
                        mErrMan.IsRangeOK(vessel.Reliefs(0).VentDuct.HzuD, "<=", 1, , , My.NFPA68_13Resources.cmNFPA68_13.sCVA_vep_VentDuctHzuD)
                        'M test
                        Dim Mt As Double = ((6.67 * predmax ^ 0.2 * vessel.ReliefCount ^ 0.3 * (vessel.Volume / Math.Sqrt(vessel.Dust.KSt))) ^ 1.67)
                        mErrMan.IsRangeOK(vessel.Reliefs(0).Inertia, "<=", Mt, , , My.NFPA68_13Resources.cmNFPA68_13.sCVA_vep_MMt)
                        mErrMan.IsRangeOK(vessel.Reliefs(0).Inertia, "<=", 40, , , My.NFPA68_13Resources.cmNFPA68_13.sCVA_vep_M40)
                        mErrMan.IsRangeOK(vessel.Vtan, "<", 20, , , My.NFPA68_13Resources.cmNFPA68_13.sCVA_vep_vtanax)
                        mErrMan.IsRangeOK(vessel.Vaxial, "<", 20, , , My.NFPA68_13Resources.cmNFPA68_13.sCVA_vep_vtanax)
                        mErrMan.IsRangeOK(vessel.FillFraction, "=", 1, , , My.NFPA68_13Resources.cmNFPA68_13.sCVA_vep_FillFract)
                        'F6_5 +F6_7b
                        mErrMan.IsRangeOK(PIeff, ">", 0, , , "Pred must be greater than 1/3·Pinitial. Change pred above " + (vessel.P0 / 3).ToString + " bar")
                        Try
                            Dim PieffBer2, PemaxBer2, PiBer2, PemaxBer22 As String
                            PieffBer2 = "P<sub>eff</sub> = 1/3·p<sub>init</sub>"
                            PemaxBer2 = "P<sup>E</sup><sub>max</sub> = (p<sub>max</sub> + 1)·(p<sub>init</sub> + 1) -1"
                            PiBer2 = "&Pi;<sub>eff</sub> = ((p<sub>red</sub> - P<sub>eff</sub>) / (P<sup>E</sup><sub>max</sub> - P<sub>eff</sub>)"
                            PemaxBer22 = "A<sub>v0</sub> = 10<sup>-4</sup> · [1 + 1.54 * ((p<sub>stat</sub> - p<sub>init</sub>) / (1 + P<sub>eff</sub>))<sup>(4 / 3)</sup>]" & vbCrLf &
                                         "                                        · (1 / &Pi;<sub>eff</sub> - 1)<sup>1/2</sup><br/>"

                            mRepMan.WriteValue("ReportText", PieffBer2 + "<br>%ReportText%")
                            mRepMan.WriteValue("ReportText", "P<sub>eff</sub> = " + System.Math.Round(PIeff, 2).ToString + "bar <br>%ReportText%")
                            mRepMan.WriteValue("ReportText", PemaxBer2 + "<br>%ReportText%")
                            mRepMan.WriteValue("ReportText", "P<sup>E</sup><sub>max</sub> = " + System.Math.Round(Pmaxe, 2).ToString + "bar <br>%ReportText%")
                            mRepMan.WriteValue("ReportText", PiBer2 + "<br>%ReportText%")
                            mRepMan.WriteValue("ReportText", "&Pi;<sub>eff</sub> = " + System.Math.Round(PIeff, 2).ToString + "<br>%ReportText%")
                            mRepMan.WriteValue("ReportText", PemaxBer22 + "<br>%ReportText%")
                            ' If PIeff ≥ 1, the root argument is 0 or negative, giving an area of
                            ' 0 or NaN; neither case throws. The Catch sets 0 only if something in
                            ' the block raises an exception.
                            VentArea = 0.0001 * (1 + 1.54 * ((((vessel.Reliefs(0).Pstat - vessel.P0) / (1 + Pi0))) ^ (4 / 3))) * vessel.Dust.KSt * (vessel.Volume ^ (3 / 4)) * Sqrt((1 / PIeff) - 1)
                        Catch ex As Exception
                            VentArea = 0
                        End Try

                    End If

                End If
            End If

            'Grundflächezusammenfassung

            mRepMan.WriteValue("ReportText", " A<sub>v0</sub> = " + System.Math.Round(VentArea, 2).ToString + " m² <br>%ReportText%")

            'Elongation
            If vessel.HzuD >= 1 And vessel.HzuD <= 2 Then
                ' The elongation correction starts here, and L/D from 1 to 2 keeps the area. For
                ' L/D outside 1–6 neither branch runs and Av1 stays at its initial 0, so the final
                ' area becomes 0; the L/D range check above reports such input.
                mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_NoElongCorr + "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "A<sub>v1</sub> = A<sub>v0</sub><br>%ReportText%")
                Av1 = VentArea

            ElseIf vessel.HzuD > 2 And vessel.HzuD <= 6 Then
                ' Applies for 2 < L/D ≤ 6 and fades as predmax rises. L/D 4 and predmax 0.5 give
                ' 1 + 0.6·2^0.75·e^(−0.2375) ≈ 1.80.
                mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_ElongCorr + "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "A<sub>v1</sub> = A<sub>v0</sub> · [1 + 0.6 · (L/D - 2)<sup>3/4</sup> · exp(-0.95 · p<sub>red</sub><sup>2</sup>)]<br>%ReportText%")
                Av1 = VentArea * (1 + 0.6 * ((vessel.HzuD - 2) ^ (3 / 4)) * Exp(-0.95 * ((predmax) ^ 2)))

            End If

            'ReportDezs
            mRepMan.WriteValue("ReportText", " A<sub>v1</sub> = " + System.Math.Round(Av1, 2).ToString + " m² <br>%ReportText%")


            'ProzessSpeed
            mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_ProcessSpeedInfo + "<br>%ReportText%")
            ' Vessels get the flow-speed correction. Any other enclosure type is treated as a room
            ' and gets the fixed factor 1.7.
            If vessel.EnclosureType = enEnclosureType.Vessel Then

                mRepMan.WriteValue("ReportText", "v<sub>tan</sub> = " & System.Math.Round(vessel.Vtan, 2).ToString & " m/s <br>%ReportText%")
                mRepMan.WriteValue("ReportText", "v<sub>axial</sub> = " & System.Math.Round(vessel.Vaxial, 2).ToString & " m/s <br>%ReportText%")

                If vessel.Vtan <= 20 And vessel.Vaxial <= 20 Then
                    mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_NoProcessSpeedCorr + "<br>%ReportText%")
                    Av2 = Av1
                    mRepMan.WriteValue("ReportText", "A<sub>v2</sub> = A<sub>v1</sub><br>%ReportText%")
                Else

                    mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_ProcessSpeedCorr + "<br>%ReportText%")
                    ' The area grows linearly, by 0.7 for every 36 m/s above 20 m/s. 56 m/s gives
                    ' a factor of 1.7, equal to the room factor, and 38 m/s gives 1.35.
                    Av2 = (1 + ((Math.Max(vessel.Vaxial, vessel.Vtan) - 20) / 36 * 0.7)) * Av1
                    mRepMan.WriteValue("ReportText", "A<sub>v2</sub> = A<sub>v1</sub> · [1 + 0.7/36 · (max(v<sub>axial</sub>,v<sub>tan</sub>)-20)]<br>%ReportText%")
                End If
                mRepMan.WriteValue("ReportText", " A<sub>v2</sub> = " + System.Math.Round(Av2, 2).ToString + " m² <br>%ReportText%")
            Else 'Raum
                mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_RoomCorr + "<br>%ReportText%")
                Av2 = Av1 * 1.7
                mRepMan.WriteValue("ReportText", "A<sub>v2</sub> = 1.7 · A<sub>v1</sub><br>%ReportText%")
                mRepMan.WriteValue("ReportText", " A<sub>v2</sub> = " + System.Math.Round(Av2, 2).ToString + " m² <br>%ReportText%")
            End If

            'InertiaEffect
            mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_PanelInertiaMInfo + Math.Round(vessel.Reliefs(0).Inertia, 2).ToString + If(vessel.Reliefs(0).Inertia <= 40, " kg/m² &le; 40 kg/m² <br>%ReportText%", " kg/m² &gt; 40 kg/m² <br>%ReportText%"))
            ' Panels up to 40 kg/m² are tested against M_T. Heavier ones are reported as out of
            ' range and keep A_v2.
            If vessel.Reliefs(0).Inertia <= 40 Then
                mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_PanelInertiaTestInfo + "<br>%ReportText%")
                '40kg
                Dim Mk As Double = ((6.67 * predmax ^ 0.2 * vessel.ReliefCount ^ 0.3 * (vessel.Volume / Math.Sqrt(vessel.Dust.KSt))) ^ 1.67)
                mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_PanelInertiaMTInfo + "[6.67 · p<sub>red</sub><sup>0.2</sup> · n<sup>0.3</sup> · V · K<sub>St</sub><sup>-0.5</sup> ]<sup>1.67</sup> <br>%ReportText%")
                mRepMan.WriteValue("ReportText", " M<sub>T</sub> = " + System.Math.Round(Mk, 2).ToString + " kg/m² <br>%ReportText%")
                If vessel.Reliefs(0).Inertia <= Mk Then
                    mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_PanelInertiaNoCorr + "<br>%ReportText%")
                    mRepMan.WriteValue("ReportText", "A<sub>v3</sub> = A<sub>v2</sub><br>%ReportText%")
                    Av3 = Av2
                Else
                    mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_PanelInertiaCorr + "<br>%ReportText%")
                    mRepMan.WriteValue("ReportText", "A<sub>v3</sub> = F<sub>SH</sub> · A<sub>v2</sub> ·[ 1 + 0.0075 · M<sup>0.6</sup> · K<sub>St</sub><sup>0.5</sup> · n<sup>-0.3</sup> · V<sup>-1</sup> · p<sub>red</sub><sup>-0.2</sup> ]<br>%ReportText%")

                    ' KSt below 75 is raised to 75, but only inside this correction.
                    If vessel.Dust.KSt < 75 Then
                        mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_KStLowInfo + "<br>%ReportText%")
                        Av3 = vessel.Reliefs(0).FSH * Av2 * (1 + 0.0075 * ((vessel.Reliefs(0).Inertia) ^ 0.6) * Math.Sqrt(75) / ((vessel.ReliefCount) ^ 0.3) * (1 / ((vessel.Volume) * ((predmax) ^ 0.2))))
                    Else
                        Av3 = vessel.Reliefs(0).FSH * Av2 * (1 + 0.0075 * ((vessel.Reliefs(0).Inertia) ^ 0.6) * Math.Sqrt(vessel.Dust.KSt) / ((vessel.ReliefCount) ^ 0.3) * (1 / ((vessel.Volume) * ((predmax) ^ 0.2))))
                    End If

                End If

            Else 'Falls InertiaEff > 40
                mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_PanelInertiaToHighInfo + "<br> A<sub>v3</sub> = A<sub>v2</sub> <br>%ReportText%")
                ' 1 < 0 is false, so this check fails whenever reached and reports the too-heavy
                ' message.
                mErrMan.IsRangeOK(1, "<", 0, , , My.NFPA68_13Resources.cmNFPA68_13.sCVA_PanelInertiaToHighInfo)
                Av3 = Av2
                mRepMan.WriteValue("ReportText", " A<sub>v4</sub> = " + System.Math.Round(Av4, 2).ToString + " m² <br>%ReportText%")
            End If

            mRepMan.WriteValue("ReportText", " A<sub>v3</sub> = " + System.Math.Round(Av3, 2).ToString + " m² <br>%ReportText%")

            'Partial Volume
            Dim PI As Double = (predmax / vessel.Dust.Pmax)
            mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_PartialVInfo + "<br>%ReportText%")
            mRepMan.WriteValue("ReportText", "X<sub>r</sub> = " + System.Math.Round(vessel.FillFraction, 2).ToString + "<br>%ReportText%")
            mRepMan.WriteValue("ReportText", "&Pi; = P<sub>red</sub>/P<sub>max</sub> = " + System.Math.Round(PI, 2).ToString + "<br>%ReportText%")
            ' FillFraction below PI means no venting is needed and the area becomes 0. From PI up
            ' to below 1 the partial-volume factor applies, and 1 or more keeps A_v3.
            If vessel.FillFraction < PI Then
                mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_PartialVNoVenting + "<br>%ReportText%")
                Av4 = 0
            ElseIf vessel.FillFraction < 1 Then
                mRepMan.WriteValue("ReportText", " A<sub>v4</sub> = A<sub>v3</sub> · X<sub>r</sub><sup>-1/3</sup>·((X<sub>r</sub>-&Pi;)/(1-&Pi;))<sup>½</sup><br>%ReportText%")
                Av4 = Av3 * (vessel.FillFraction ^ (-1 / 3)) * Math.Sqrt((vessel.FillFraction - PI) / (1 - PI))
            Else
                mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_PartialVNoCorr + "<br> A<sub>v4</sub> = A<sub>v3</sub> <br>%ReportText%")
                Av4 = Av3
            End If
            mRepMan.WriteValue("ReportText", " A<sub>v4</sub> = " + System.Math.Round(Av4, 2).ToString + " m² <br>%ReportText%")


            'VentDuct Corr
            Dim Al As Double
            ' A zero or negative area skips the duct correction and passes through unchanged.
            If Av4 <= 0 Then
                Al = Av4
            ElseIf vessel.Reliefs(0).VentDuct.Length = 0 Then
                mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_VentDuctNoCorr + "<br> A<sub>vf</sub> = A<sub>v4</sub> <br>%ReportText%")
                Al = Av4
            Else

                mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sCVA_VentDuctCorr + "<br>%ReportText%")
                ' K below 1.5 is reported, and the correction still runs with the given K.
                mErrMan.IsRangeOK(vessel.Reliefs(0).VentDuct.K, ">=", 1.5, , , My.NFPA68_13Resources.cmNFPA68_13.sCVA_VentDuctKsmall)
                Dim stepWidth As Double
                stepWidth = 0.1        'Startschrittweite
                Dim CheckUp As Boolean = True
                Dim K0 = 1.5    'referenz K0
                ' This solves A_vf = A_v4 · (1 + 1.18 · E1^0.8 · E2^0.4) · √(K/1.5) by stepping,
                ' because E1 and E2 themselves depend on A_vf; the search starts at A_v4 with a
                ' step of 0.1 m².
                Al = Av4
                Dim E1 As Double = Al * vessel.Reliefs(0).VentDuct.Length / vessel.Volume
                Dim E2 As Double = (10 ^ 4) * Al / ((1 + 1.54 * (vessel.Reliefs(0).Pstat ^ (4 / 3))) * vessel.Dust.KSt * (vessel.Volume) ^ (3 / 4))
                ' For K ≥ 1.5 both factors exceed 1, so AlCorr starts above Av4 and CheckUp starts
                ' True.
                Dim AlCorr = Av4 * (1 + 1.18 * (E1 ^ 0.8) * (E2 ^ 0.4)) * Math.Sqrt(vessel.Reliefs(0).VentDuct.K / K0)
                'Round up?
                CheckUp = (AlCorr > Al)
                While True
                    ' Each pass moves Al up by the current step and recomputes AlCorr from the new
                    ' Al.
                    Al = Al + stepWidth
                    'Anpassung Calcs
                    E1 = Al * vessel.Reliefs(0).VentDuct.Length / vessel.Volume
                    E2 = (10 ^ 4) * Al / ((1 + 1.54 * (vessel.Reliefs(0).Pstat ^ (4 / 3))) * vessel.Dust.KSt * (vessel.Volume) ^ (3 / 4))
                    AlCorr = Av4 * (1 + 1.18 * (E1 ^ 0.8) * (E2 ^ 0.4)) * Math.Sqrt(vessel.Reliefs(0).VentDuct.K / K0)

                    'Schrittweite halbieren
                    If (CheckUp) And (Al > AlCorr) Then
                        ' After an overshoot, stepWidth is halved and Al moves back by twice the new
                        ' stepWidth, i.e. one full old step. The next pass retries from the last point
                        ' with half the step.
                        stepWidth = stepWidth / 2
                        Al = Al - (2 * stepWidth)
                    End If
                    If (Not CheckUp) And (Al < AlCorr) Then
                        stepWidth = stepWidth / 2
                        Al = Al - (2 * stepWidth)
                    End If

                    ' The step reaches 0 only after repeated halving underflows; the 4-decimal
                    ' match below ends the loop long before that when the values meet.
                    If stepWidth = 0 Then Exit While

                    ' The loop ends when Al and AlCorr agree to 4 decimals. While they differ it
                    ' goes on, unless AlCorr exceeds 50 · Av4, which stops it with a message and
                    ' an area of 0.
                    If Not Math.Round(Al, 4) = Math.Round(AlCorr, 4) Then
                        'Abbruch gegen Endlosschleife
                        If Not AlCorr > 50 * Av4 Then
                            Continue While
                        Else
                            mErrMan.IsRangeOK(1, "<=", 0, , , My.NFPA68_13Resources.cmNFPA68_13.sCVA_VentDuctIterationStopped)
                            Al = 0
                            Exit While
                        End If
                    End If

                    Exit While


                End While
                ' E1, E2 and AlCorr shown here are the values from the last pass.
                mRepMan.WriteValue("ReportText", "E<sub>1</sub> = A<sub>vf</sub> · L<sub>Duct</sub>/V = " + System.Math.Round(E1, 4).ToString + "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "E<sub>2</sub> = 10<sup>4</sup> · A<sub>vf</sub> / ((1 + 1.54 · P<sub>stat</sub><sup>(4 / 3)</sup>) · K<sub>St</sub> · V<sup>(3 / 4)</sup>) = " + System.Math.Round(E2, 4).ToString + "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "A<sub>vf</sub> =  A<sub>v4</sub> * (1 + 1.18 · E<sub>1</sub><sup>0.8</sup> · E<sub>2</sub><sup>0.4</sup>) · (K/K<sub>0</sub>)<sup>&frac12;</sup> = " + System.Math.Round(AlCorr, 4).ToString + "m²<br>%ReportText%")
            End If

            VentArea = Al
            mRepMan.WriteValue("ReportText", "A<sub>vf</sub> = " + System.Math.Round(VentArea, 2).ToString + "m²<br>%ReportText%")

        End If
        ' erg carries the result. The GoTo exits above jump past this assignment and return erg as
        ' 0.
        erg = VentArea
Weiter:
        Return erg
    End Function

    ''' <summary>
    ''' Finds predmax for a given area by stepping. A computed area above Ae raises predmax, one
    ''' below lowers it, and the 0.2 bar step is halved each time the direction reverses. It starts
    ''' at 1.25616 bar and stops when the area is within 0.0001 m² of Ae, when predmax would move
    ''' further beyond pStart or pEnd, or when the step no longer changes it. Report and error list
    ''' are off during the search. The result is checked against 0.1 to 2 bar only afterwards.
    ''' </summary>
    Public Function CalcPredFromAe(ByVal Ae As Double, ByVal Vessel As melnedorEnclosure, Optional ByVal pStart As Double = 0.1, Optional ByVal pEnd As Double = 2.0) As Double Implements ICalcMethod.CalcPredFromAe

        ' Example: if the area at 1.25616 is too large, the guess goes to 1.45616 and the step
        ' stays 0.2. If that area is then too small, the guess returns to 1.25616 and the step
        ' halves to 0.1.
        Dim GuessPred As Double = 1.25616
        Dim GuessDelta As Double = 0.2
        Dim ActArea As Double
        Dim Sign As Boolean = True
        Dim ListVal As Boolean = mErrMan.EnableList
        Dim RepVal As Boolean = RepMan.Enabled
        mErrMan.EnableList = False
        RepMan.Enabled = False

        Do
            ActArea = Me.CalcVentArea(GuessPred, Vessel)
            ' When a search bound ends the loop, the guess can lie up to one step beyond pStart or
            ' pEnd.
            If Math.Abs(ActArea - Ae) < 0.0001 Then Exit Do
            If ActArea > Ae Then
                If GuessPred > pEnd Then Exit Do
                GuessPred = GuessPred + GuessDelta
                ' Sign holds the previous direction, True meaning raised, so the step halves only
                ' when the direction flips.
                If Sign = False Then GuessDelta = GuessDelta / 2
                Sign = True
            Else
                If GuessPred < pStart Then Exit Do
                GuessPred = GuessPred - GuessDelta
                If Sign = True Then GuessDelta = GuessDelta / 2
                Sign = False
            End If
        Loop Until GuessPred + GuessDelta = GuessPred And GuessPred - GuessDelta = GuessPred
        mErrMan.EnableList = ListVal
        RepMan.Enabled = RepVal
        ' The check runs after the caller's list is restored, so only the final pressure is
        ' judged, not the probes made during the search.
        mErrMan.IsRangeOK(0.1, "<=", GuessPred, "<=", 2.0)
        Return GuessPred
    End Function

    ''' <summary>
    ''' t_f = 0.0043 · √(pmax/pred) · V / A_v, in s. Example: pmax 9, pred 0.5, V 10 m³ and A_v 0.5
    ''' m² give 0.0043 · 4.24 · 20 ≈ 0.36 s.
    ''' </summary>
    Public Function CalcRecoilDuration(ByVal pred As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilDuration
        Dim erg As Double
        ' The duct check runs before the list is switched off, so it reaches the caller's list
        ' directly.
        mErrMan.IsRangeOK(Vessel.Reliefs(0).VentDuct.Length, "=", 0, , , My.NFPA68_13Resources.cmNFPA68_13.sCRD_NoVentDuct)

        Dim listState, repState As Boolean
        Dim Av As Double
        'Errorhandling aus
        listState = mErrMan.EnableList
        repState = RepMan.Enabled
        mErrMan.Pred = pred
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False
        'Report aus
        RepMan.Enabled = False

        '/////////////////////////////////////////////////////////////////////////////
        Av = Me.CalcVentArea(pred, Vessel)
        If Av > 0 Then 'Division durch 0 vermeiden
            erg = 0.0043 * (Vessel.Dust.Pmax / pred) ^ 0.5 * (Vessel.Volume / Av)
        End If
        ' When the area is 0 or negative, erg keeps its default 0 and the report shows 0 s.
        mErrMan.EnableList = listState
        RepMan.Enabled = repState

        'Bericht schreiben
        mRepMan.WriteValue("ReportText", My.NFPA68_13Resources.cmNFPA68_13.sReportF5_4 + "<br>%ReportText%")
        mRepMan.WriteValue("ReportText", " t<sub>f</sub> = " + System.Math.Round(erg, 2).ToString + " s <br>%ReportText%")
        Return erg
    End Function

    ''' <summary>
    ''' I = 0.52 · F_r · t_f. Example: 30 kN and 0.36 s give about 5.6 kN·s.
    ''' </summary>
    Public Function CalcRecoilImpulse(ByVal pred As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilImpulse
        Dim erg, Fr, tf As Double
        Dim listState, repState As Boolean
        'Errorhandling aus
        listState = mErrMan.EnableList
        repState = RepMan.Enabled
        mErrMan.Pred = pred
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False
        'Report aus
        RepMan.Enabled = False

        ' CalcRecoilForce saves and restores the flags as it finds them, which are off here, so
        ' the whole chain stays silent.
        Fr = Me.CalcRecoilForce(pred, Vessel)
        If Not mErrMan.LastCalkOk Then mErrMan.IsRangeOK(1, "=", 0, , , My.NFPA68_13Resources.cmNFPA68_13.sCRI_FrNotValid)
        ' Reset between the two calls so that a failure in the force is not counted against the
        ' duration.
        mErrMan.LastCalkOk = True
        tf = Me.CalcRecoilDuration(pred, Vessel)
        If Not mErrMan.LastCalkOk Then mErrMan.IsRangeOK(1, "=", 0, , , My.NFPA68_13Resources.cmNFPA68_13.sCRI_tfNotValid)
        mErrMan.EnableList = listState
        RepMan.Enabled = repState
        'Bericht schreiben
        mRepMan.WriteValue("ReportText", "I = 0,52 · F<sub>r</sub> · t<sub>f</sub><br>%ReportText%")
        erg = 0.52 * Fr * tf

        mRepMan.WriteValue("ReportText", " I = " + System.Math.Round(erg, 2).ToString + " kN·s <br>%ReportText%")
        Return erg
    End Function

    ''' <summary>
    ''' Returns the pred whose tabulated pbar is closest to pbar, and counts sign changes of pbar −
    ''' y(i) along the table to judge whether that match is unique. Example: gas with a short duct
    ''' and pbar 0.6825 finds pred ≈ 0.5 bar.
    ''' </summary>
    Public Function CalcVentDuctPred(ByVal pbar As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentDuctPred
        Dim prevGap As Double
        Dim gap As Double
        Dim minEntry As Double
        Dim Anzahlsprung As Double
        Dim entry As Double


        ' The table is built on first use from this vessel; later calls reuse it, whatever vessel
        ' is passed.
        GetPPbar(vessel, x, y)
        ' Starting prevGap equal to the first difference makes the first product a square, never
        ' negative. Index 0 therefore counts only on an exact hit.
        prevGap = pbar - y(0)
        gap = 100
        ' Starts at 100 so the first table row sets entry. If every |pbar - y(i)| is 100 or more,
        ' entry keeps its default 0.
        minEntry = 100

        Anzahlsprung = 0
        For i = 0 To x.Length - 1
            gap = pbar - y(i)
            ' An exact hit gives a product of 0 on both sides, so it is counted once, by the gap
            ' = 0 test.
            If gap * prevGap < 0 Then Anzahlsprung += 1
            If gap = 0 Then Anzahlsprung += 1
            If Abs(gap) < minEntry Then
                minEntry = Abs(gap)
                entry = x(i)
            End If
            prevGap = gap
        Next
        ' More than one crossing, or none, each report a message. With none, 0.09 bar is returned,
        ' which is below the table's start of 0.1.
        If Anzahlsprung > 1 Then mErrMan.IsRangeOK(0, "=", 1, , , My.VDI02Resources.cmVDI02.sCVDP_MorePPSolutions)
        If Anzahlsprung = 0 Then mErrMan.IsRangeOK(0, "=", 1, , , My.VDI02Resources.cmVDI02.sCVDP_NoPPSolution)
        If Anzahlsprung = 0 Then entry = 0.09
        Return entry
    End Function

    ''' <summary>
    ''' Gives pbar from pred for gas, by duct length class. Example: pred 0.5 gives 0.6825 for a
    ''' short duct and about 1.735 for a medium one.
    ''' </summary>
    Public Function CalcVentDuctPbar(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentDuctPbar
        'NFPA68 Gas ---------------------------------------------------------
        Dim VDexag = False
        If vessel.Dust.IsGas Then
            ' A duct is short when L < 3 m and L < 4 · D; any other duct up to 6 m is medium.
            If vessel.Reliefs(0).VentDuct.Length < 3 And vessel.Reliefs(0).VentDuct.Length < 4 * vessel.Reliefs(0).VentDuct.Diameter Then
                CalcVentDuctPbar = (predmax / 0.779) ^ (1 / 1.161)
                VDexag = True
            ElseIf vessel.Reliefs(0).VentDuct.Length <= 6 Then
                CalcVentDuctPbar = (predmax / 0.172) ^ (1 / 1.936)
                VDexag = True
            End If
        End If

        ' Dust and ducts over 6 m give 0 for every pred, so the whole table is 0 and
        ' CalcVentDuctPred finds no crossing unless pbar is 0.
        If Not VDexag Then
            CalcVentDuctPbar = 0   'Sonst Rekursionsfehler wegen Div by 0
        End If

    End Function

    ''' <summary>
    ''' Fills the table on the first call and afterwards hands back the cached arrays. p and pbar
    ''' receive the field arrays themselves, not copies, so writes by the caller change the cache.
    ''' </summary>
    Public Sub GetPPbar(ByVal vessel As melnedorEnclosure, ByRef p() As Double, ByRef pbar() As Double) Implements ICalcMethod.GetPPbar
        'Zweck: Delivers Pressure Librarys for Max Pressures out of VentDuct Lengh and Diameter
        Dim i As Integer = 0
        Dim stepper = 0.0001
        If x Is Nothing Then
            ' Round(1.9 / 0.0001) is 19000, so each array has 19001 entries covering pred from 0.1
            ' to 2.0 bar.
            ReDim x(CInt(Math.Round(1.9 / stepper)))
            ReDim y(CInt(Math.Round(1.9 / stepper)))
            Do
                Dim PrMax As Double = 0.1 + (i * stepper)
                Dim PbarVal As Double = Me.CalcVentDuctPbar(PrMax, vessel)
                x(i) = PrMax
                y(i) = PbarVal
                i += 1
            Loop Until i = CInt(Math.Round(1.9 / stepper)) + 1
        End If
        p = x
        pbar = y
    End Sub

    ''' <summary>
    ''' Fills r and pextr with up to 101 points from α · D to 5 · D, using pext(r) = Pextmax · α · D
    ''' / r, so the pressure starts at Pextmax and falls as 1/r. The return value is 1.
    ''' </summary>
    Public Function CalcPextR(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure, ByRef r() As Double, ByRef pextr() As Double) As Double Implements ICalcMethod.CalcPextR
        Dim Idx As Integer

        Dim Alpha As Double
        If Vessel.Reliefs(0).VentingDirection = enVentingDirection.horizontal Then
            Alpha = 0.2
        End If
        If Vessel.Reliefs(0).VentingDirection = enVentingDirection.vertical Then
            Alpha = 0.25
        End If

        ' Nothing is switched off here, so both nested calls write their own report lines under
        ' the caller's report setting.
        Dim D As Double = Me.CalcFlameLength(predmax, Vessel)
        Dim Pextmax As Double = Me.CalcPextMax(predmax, Vessel)
        Dim RVmax As Double = 5 * D

        ReDim r(100)
        ReDim pextr(100)

        Idx = 0
        ' At the last point pext is Pextmax · α / 5, which is 0.04 · Pextmax for horizontal
        ' venting and 0.05 · Pextmax for vertical.
        For rr = Alpha * D To RVmax Step (RVmax - Alpha * D) / 100
            r(Idx) = rr
            pextr(Idx) = Pextmax * ((Alpha * D / rr))
            Idx += 1
        Next


        '/////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
        'Bereichsprüfung nach VDI 3673/NFPA 68
        mErrMan.IsRangeOK(0.3, "<=", Vessel.Volume, "<=", 10000, My.NFPA68_13Resources.cmNFPA68_13.sCPE_V)
        'Erlaubte Max. Druck 0.1 bar.
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, , , My.NFPA68_13Resources.cmNFPA68_13.sCPE_pstat)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1, My.NFPA68_13Resources.cmNFPA68_13.sCPE_pred)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, , , My.NFPA68_13Resources.cmNFPA68_13.sCPE_KSt)
        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9, , , My.NFPA68_13Resources.cmNFPA68_13.sCPE_pmax)
        Return 1
    End Function
    ''' <summary>
    ''' −1 marks that no wind-dependent profile is computed; r and pextr are left as they were.
    ''' </summary>
    Public Function CalcPextRW(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure, ByVal w As Double, ByRef r() As Double, ByRef pextr() As Double) As Double Implements ICalcMethod.CalcPextRW
        Return -1
    End Function
#End Region

End Class
