' Sizes explosion relief vents for gas and dust explosions in vessels and rooms. From the vent
' area it also derives flame length, safe distance, external pressure, recoil force, recoil
' duration and impulse, and it can search backwards for the reduced pressure that matches a given
' area. CalcVentArea is the core: several follow-up methods call it or CalcFlameLength with the
' error list and report switched off, restore both switches afterwards and then write only their
' own summary lines. Working steps go to the report manager as HTML fragments ending in a
' %ReportText% token. Range checks go to the error manager, and callers read its LastCalkOk flag
' after a silent inner call to add one summary message. The x and y fields hold a pred–pbar curve
' that GetPPbar fills on first use for vent-duct lookups, and it stays until DelPPbar clears it.
Imports System.Math
Imports dortaRa.My

Public Class NFPA68_07
    Implements ICalcMethod

    ''' <summary>
    ''' Cached pred–pbar curve for vent-duct lookups. After GetPPbar runs, x holds 19001 pred nodes
    ''' from 0.1 to 2.0 bar spaced 0.0001 apart, and y holds the pbar that CalcVentDuctPbar gives
    ''' for each node. The curve is built for the vessel passed on the first call and is reused for
    ''' every later vessel until DelPPbar sets both back to Nothing.
    ''' </summary>
    Private x() As Double
    Private y() As Double

    Private sMethodName As String = NFPA68_07Resources.cmNFPA68_07.sMethodName
    ''' <summary>
    ''' Each instance starts with its own error and report managers. The ErrMan and RepMan setters
    ''' can replace them, and every method writes to whichever instance is held at the time of the
    ''' call.
    ''' </summary>
    Private mErrMan As New dortaRa.melnedorErrorManager
    Private mRepMan As New dortaRa.melnedorReportManager
    Private mMaxArea As Double
    ''' <summary>
    ''' Clears the cache. GetPPbar tests only x, so after this call the next duct lookup rebuilds
    ''' both arrays from the vessel it is given.
    ''' </summary>
    Sub DelPPbar() Implements dortaRa.ICalcMethod.DelPPbar
        x = Nothing
        y = Nothing
    End Sub
    Public Property ErrMan() As dortaRa.melnedorErrorManager Implements dortaRa.ICalcMethod.ErrMan
        Get
            ' The method name is set on the manager only when it is read through this property;
            ' the methods below use mErrMan directly.
            mErrMan.Method = sMethodName
            Return mErrMan
        End Get
        Set(ByVal value As dortaRa.melnedorErrorManager)
            mErrMan = value
        End Set
    End Property
    Public Property RepMan() As dortaRa.melnedorReportManager Implements dortaRa.ICalcMethod.RepMan
        Get
            Return mRepMan
        End Get
        Set(ByVal value As dortaRa.melnedorReportManager)
            mRepMan = value
        End Set
    End Property
    Public Property MaxArea() As Double Implements dortaRa.ICalcMethod.MaxArea
        Get
            Return mMaxArea
        End Get
        Set(ByVal value As Double)
            mMaxArea = value
        End Set
    End Property

    ''' <summary>
    ''' D grows with volume per vent, V/n. Gas uses coefficient 3.1 with exponent 0.402; dust uses k
    ''' = 8 with a cube root. predmax enters neither formula. For a gas with V = 10 m³ and n = 1, D
    ''' = 3.1·10^0.402 ≈ 7.82 m.
    ''' </summary>
    Function CalcFlameLength(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcFlameLength
        Dim value As Double
        If Vessel.Dust.IsGas Then
            'Equation 6-7
            value = Pow(Vessel.Volume / Vessel.ReliefCount, 0.402) * 3.1
            mRepMan.WriteValue("ReportText", "D = 3.1·(V/n)<sup>0.402</sup> <br>%ReportText%")
            mRepMan.WriteValue("ReportText", "D = " & Round(value, 2).ToString & " m<br>%ReportText%")
        Else
            ' Dust example: V = 27 m³ and n = 1 give D = 8·27^(1/3) = 24 m. The report lists k and
            ' n before the result.
            Dim factor As Integer = 8
            'Eg. 6-6
            mRepMan.WriteValue("ReportText", "D = k·(V/n)<sup>1/3</sup> <br>%ReportText%")
            mRepMan.WriteValue("ReportText", "k = " & Round(factor, 2).ToString & " <br>%ReportText%")
            mRepMan.WriteValue("ReportText", "n = " & Round(Vessel.ReliefCount, 2).ToString & " <br>%ReportText%")
            value = factor * Pow(Vessel.Volume / Vessel.ReliefCount, 1 / 3)
            mRepMan.WriteValue("ReportText", "D = " & Round(value, 2).ToString & " m<br>%ReportText%")
        End If
        Return value
    End Function

    ''' <summary>
    ''' Always returns -1; no flame width is computed here.
    ''' </summary>
    Function CalcFlameWidth(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcFlameWidth
        Return -1
    End Function

    ''' <summary>
    ''' Runs CalcVentArea silently, restores the caller's switches, then writes the formula and
    ''' result. The validity checks come only after that, so the listed messages are this
    ''' correlation's range limits plus one summary if the area step cleared LastCalkOk.
    ''' </summary>
    Function CalcPextMax(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcPextMax
        'max pressure after combusion pext,max in closed vessel
        Dim value As Double = 0

        ' Both switches are saved so they can be restored after the inner call, and a caller who
        ' had them off keeps them off. Without the restore the shared managers would stay muted
        ' for every later calculation.
        Dim bSaveEnableList As Boolean = mErrMan.EnableList
        Dim saveRepMan As Boolean = RepMan.Enabled

        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True

        mErrMan.EnableList = False
        RepMan.Enabled = False

        ' pext,max = 0.2·pred·Av^0.1·V^0.18, with Av taken from CalcVentArea for the same pred and
        ' vessel. For pred 0.5 bar, Av 2 m² and V 10 m³: 0.1·1.072·1.514 ≈ 0.162 bar.
        value = 0.2 * predmax * CalcVentArea(predmax, Vessel) ^ 0.1 * (Vessel.Volume ^ 0.18)

        mErrMan.EnableList = bSaveEnableList
        RepMan.Enabled = saveRepMan

        mRepMan.WriteValue("ReportText", "p<sub>ext,max</sub> = 0.2·p<sub>red,max</sub>·A<sub>v</sub><sup>0.1</sup>·V<sup>0.18</sup><br>%ReportText%")
        mRepMan.WriteValue("ReportText", " p<sub>max,a</sub> = " & Round(value, 2) & " bar <br>%ReportText%")

        ' Comparing 1 with 0 for equality always fails, so this call simply records one fixed
        ' message, here when the silent area calculation cleared LastCalkOk.
        If Not mErrMan.LastCalkOk Then mErrMan.IsRangeOK(1.0, "=", 0, "", 0, EN14491Resources.cmEN14491.sCPE_AeNotValid, predmax, Nothing)
        ' Limits for this external-pressure correlation: V 0.3–10000 m³, first relief's Pstat ≤
        ' 0.1 bar, pred 0.1–1 bar, KSt ≤ 200 and pmax ≤ 9 bar. They are checked after the result
        ' is computed, so out-of-range input still returns a number.
        mErrMan.IsRangeOK(0.3, "<=", Vessel.Volume, "<=", 10000, NFPA68_07Resources.cmNFPA68_07.sCPE_V, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, NFPA68_07Resources.cmNFPA68_07.sCPE_pstat, 0, Nothing)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1, NFPA68_07Resources.cmNFPA68_07.sCPE_pred, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, "", 0, NFPA68_07Resources.cmNFPA68_07.sCPE_KSt, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9, "", 0, NFPA68_07Resources.cmNFPA68_07.sCPE_pmax, 0, Nothing)

        Return value
    End Function

    ''' <summary>
    ''' Safe distance R_S = 0.2·D, with D from CalcFlameLength. Unlike CalcPextMax, the range checks
    ''' run first while the error list is still enabled, and then the flame-length call runs
    ''' silently. Example: D = 24 m gives R_S = 4.8 m.
    ''' </summary>
    Function CalcPextMaxDistance(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcPextMaxDistance
        Dim value As Double = 0

        Dim bSaveEnableList As Boolean = mErrMan.EnableList
        Dim saveRepMan As Boolean = RepMan.Enabled

        'insert error and range checks
        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True
        mErrMan.IsRangeOK(0.3, "<=", Vessel.Volume, "<=", 10000, NFPA68_07Resources.cmNFPA68_07.sCPE_V, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, NFPA68_07Resources.cmNFPA68_07.sCPE_pstat, 0, Nothing)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1, NFPA68_07Resources.cmNFPA68_07.sCPE_pred, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, "", 0, NFPA68_07Resources.cmNFPA68_07.sCPE_KSt, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9, "", 0, NFPA68_07Resources.cmNFPA68_07.sCPE_pmax, 0, Nothing)

        mErrMan.EnableList = False
        RepMan.Enabled = False

        value = CalcFlameLength(predmax, Vessel) / 5

        mErrMan.EnableList = bSaveEnableList
        RepMan.Enabled = saveRepMan

        ' Records one entry, with empty message text, when LastCalkOk was cleared during the
        ' silent flame-length call.
        If Not mErrMan.LastCalkOk Then mErrMan.IsRangeOK(1.0, "=", 0, "", 0, "", 0, Nothing)

        mRepMan.WriteValue("ReportText", "R<sub>S</sub> = 0.2·D <br>%ReportText%")
        mRepMan.WriteValue("ReportText", " R<sub>S</sub> = " & Round(value, 2) & " m <br>%ReportText%")
        Return value
    End Function

    ''' <summary>
    ''' Recoil force in kN from α = 100, the first relief's dynamic load factor, pred and the vent
    ''' area from CalcVentArea. mErrMan.Pred is not set here; CalcVentArea sets it to the same pred.
    ''' </summary>
    Function CalcRecoilForce(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcRecoilForce
        Dim value, Alpha, DLF As Double

        Dim bSaveEnableList As Boolean = mErrMan.EnableList
        Dim saveRepMan As Boolean = RepMan.Enabled

        'insert error and range checks
        mErrMan.LastCalkOk = True

        Alpha = 100
        ' Only the first relief's DLF and Ef are used, whatever ReliefCount holds.
        DLF = vessel.Reliefs(0).DLF

        mErrMan.EnableList = False
        RepMan.Enabled = False

        ' F_R = α·DLF·pred·Av with α = 100; for example, DLF 1, pred 0.5 bar and Av 2 m² give 100 kN.
        value = Alpha * DLF * predmax * CalcVentArea(predmax, vessel)

        mErrMan.EnableList = bSaveEnableList
        RepMan.Enabled = saveRepMan

        mRepMan.WriteValue("ReportText", "F<sub>R</sub> = &alpha; · DLF ·  A<sub>v</sub> · p<sub>red,max</sub><br>%ReportText%")
        mRepMan.WriteValue("ReportText", "&alpha; = " & Alpha & "<br>%ReportText%")
        ' The formula line carries a %DLF% token, and the next write supplies the DLF value under
        ' that key.
        mRepMan.WriteValue("ReportText", "DLF = %DLF%<br>%ReportText%")
        mRepMan.WriteValue("DLF", DLF, 2)

        mRepMan.WriteValue("ReportText", " F<sub>R</sub> = " & Round(value, 2) & " kN <br>%ReportText%")

        If Not mErrMan.LastCalkOk Then mErrMan.IsRangeOK(1.0, "=", 0, "", 0, VDI95Resources.cmVDI95.sCRF_AeNotValid, predmax, Nothing)
        ' The first relief's Ef must equal 1; this check passes no message text of its own.
        mErrMan.IsRangeOK(vessel.Reliefs(0).Ef, "=", 1, "", 0, "", 0, Nothing)

        Return value
    End Function

    ' ''' <summary>
    ' ''' Determines minimal relief vent area.
    ' ''' </summary>
    ' ''' <param name="predmax">The predmax.
    ' ''' 0.05 &lt;= predmax &lt;= 2.0
    ' ''' Please set Pred = 0 for Pred-Pbar-Curv.
    ' ''' </param>
    ' ''' <param name="vessel">the vessel.
    ' ''' <para>Gasexplosion:</para>
    ' ''' <para>1.0 &lt;= hzu/D &lt;= 5.0</para>
    ' ''' <para>Dustexplosion:</para>
    ' ''' <para>1 &lt;= LängeD &lt;= 6 </para>
    ' ''' </param>
    ' ''' <returns>Minimal relief vent area in [m2] </returns>
    ' ''' <remarks>The calculation method is described in the standard <see cref="cmStd"/>.
    ' ''' Intermediatelly steps are written in the global ReportManager mRepMan. </remarks>
    Function CalcVentArea(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcVentArea
        ' Chooses one of three paths, first by gas or dust and then by enclosure type. A gas room
        ' uses Equation 6-17 (Av = C·Ai/√pred plus a panel-inertia correction). A gas vessel uses
        ' Equation 6-18 with optional vent-duct and elongation corrections. Dust builds Av0
        ' through Av4 and Avf step by step. A gas enclosure of any other type leaves value at 0.
        ' Range checks only record messages; the calculation carries on and returns a number
        ' either way.
        Dim value, Av0, Av1, Av2, Av3, Av4, dAi As Double

        ' Pred and LastCalkOk are reset for this call; wrappers such as CalcPextMax read
        ' LastCalkOk after it returns.
        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True

        If vessel.Dust.IsGas Then
            'gaseous explosion
            mErrMan.IsRangeOK(vessel.HzuD, "<=", 5.0, "", 0, NFPA68_07Resources.cmNFPA68_07.sCVA_GasHzuDError, 0, Nothing)

            mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sCVA_Gas & "<br>%ReportText%")

            Dim C As Double
            Dim sMsg As String

            ' Room path: pred must lie in (0, 0.1] bar and exceed Pstat + 0.02, and the internal
            ' surface Ai must be positive. A vent duct on a room is only noted in the report and
            ' not used.
            If vessel.EnclosureType = enEnclosureType.Room Then
                'Equation 6-17 room
                If vessel.Reliefs(0).VentDuct.Length > 0 Then mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sCVA_GasRoomNoVentDuct & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sReportCalcRoom & "<br>%ReportText%")
                mErrMan.IsRangeOK(0, "<", predmax, "<=", 0.1, NFPA68_07Resources.cmNFPA68_07.sCVA_RoomPred, 0, Nothing)
                mErrMan.IsRangeOK(predmax, ">", 0.02 + vessel.Reliefs(0).Pstat, "", 0, NFPA68_07Resources.cmNFPA68_07.sCVA_RoomPredpstat, 0, Nothing)
                mErrMan.IsRangeOK(vessel.Ai, ">", 0, "", 0, NFPA68_07Resources.cmNFPA68_07.sCVA_Ai, 0, Nothing)
                mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sReportF6_1 & "<br>%ReportText%")

                ' C depends only on the burning velocity Su in cm/s. For Su = 46: 0.0332 + 0.0072
                ' + 0.0109 ≈ 0.0513 bar^½. The result is stored on vessel.Dust.C, so it stays on
                ' the dust object after this call.
                If vessel.Dust.BurnVelocity > 0 Then
                    vessel.Dust.C = 0.0000157 * vessel.Dust.BurnVelocity ^ 2 + 0.000157 * vessel.Dust.BurnVelocity + 0.0109
                    sMsg = NFPA68_07Resources.cmNFPA68_07.sCVA_C
                    sMsg = sMsg.Replace("%GasName%", vessel.Dust.Name.ToString)
                    sMsg = sMsg.Replace("%BurnVelocity%", vessel.Dust.BurnVelocity.ToString)
                    sMsg = sMsg.Replace("%C%", vessel.Dust.C.ToString)
                Else
                    sMsg = NFPA68_07Resources.cmNFPA68_07.sCVA_C2
                    sMsg = sMsg.Replace("%GasName%", vessel.Dust.Name)
                    ' Blocks on a modal prompt until a positive Su is entered; an empty answer or
                    ' Cancel stops asking and records an error. The value is
                    ' written into vessel.Dust.BurnVelocity, so later calls take the other
                    ' branch and do not ask again.
                    Do
                        Dim sSu As String = InputBox(sMsg & vbNewLine & " Su / (cm/s) = ", NFPA68_07Resources.cmNFPA68_07.sCVA_CTitle)
                        If sSu = "" Then Exit Do
                        Dim dSu As Decimal
                        ' Decimal.TryParse follows the current culture's number format, so the
                        ' decimal separator typed must match it. Text that does not parse leaves
                        ' BurnVelocity as it was.
                        If Decimal.TryParse(sSu, dSu) Then vessel.Dust.BurnVelocity = dSu

                    Loop Until vessel.Dust.BurnVelocity > 0
                    ' This check fails only when the prompt was left without a positive value. C
                    ' is computed anyway; with Su = 0 the formula gives 0.0109.
                    mErrMan.IsRangeOK(vessel.Dust.BurnVelocity, ">", 0, "", 0, sMsg, 0, Nothing)

                    vessel.Dust.C = 0.0000157 * vessel.Dust.BurnVelocity ^ 2 + 0.000157 * vessel.Dust.BurnVelocity + 0.0109
                    sMsg = NFPA68_07Resources.cmNFPA68_07.sCVA_C
                    sMsg = sMsg.Replace("%GasName%", vessel.Dust.Name.ToString)
                    sMsg = sMsg.Replace("%BurnVelocity%", vessel.Dust.BurnVelocity.ToString)
                    sMsg = sMsg.Replace("%C%", vessel.Dust.C.ToString)
                End If

                C = vessel.Dust.C

                mRepMan.WriteValue("ReportText", "C = 1.57·10<sup>-5</sup>·S<sub>u</sub><sup>2</sup> + 1.57·10<sup>-4</sup>·S<sub>u</sub> + 0.0109 <br>%ReportText%")
                mRepMan.WriteValue("ReportText", "C = " & Round(C, 4).ToString & " bar<sup>½</sup> <br>%ReportText%")

                Try
                    ' Av = C·Ai/√pred. Example: C = 0.0513, Ai = 100 m² and pred = 0.05 bar give
                    ' 5.13/0.2236 ≈ 22.9 m².
                    value = (C * vessel.Ai / predmax ^ 0.5)
                Catch

                End Try

                mRepMan.WriteValue("ReportText", " A<sub>v</sub> = " & Round(value, 2) & " m² <br>%ReportText%")

                ' The room correction applies only when panel mass M ≤ 40 kg/m² and KSt ≤ 130.
                ' Otherwise a note is written, and for heavy panels an error is recorded, with Av
                ' left uncorrected.
                If vessel.Reliefs(0).Inertia <= 40 Then
                    If vessel.Dust.KSt <= 130 Then
                        ' panel inertia less than 40kg/m² and KSt <= 130bar m/s 
                        mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sCVA_PanelInertiaTestInfo & "<br>%ReportText%")

                        ' MT is the panel mass up to which no correction is made. Example: pred
                        ' 0.1, n 1, V 100 and KSt 100 give (6.67·0.631·100/10)^1.67 ≈ 42.1^1.67 ≈
                        ' 515 kg/m², so a 20 kg/m² panel needs none.
                        Dim MT As Double = (6.67 * predmax ^ 0.2 * vessel.ReliefCount ^ 0.3 * (vessel.Volume / Sqrt(vessel.Dust.KSt))) ^ 1.67

                        mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sCVA_PanelInertiaMTInfo & "[6.67 · p<sub>red</sub><sup>0.2</sup> · n<sup>0.3</sup> · V · K<sub>G</sub><sup>-0.5</sup> ]<sup>1.67</sup> <br>%ReportText%")
                        mRepMan.WriteValue("ReportText", " M<sub>T</sub> = " & Round(MT, 2) & " kg/m² <br>%ReportText%")


                        If vessel.Reliefs(0).Inertia <= MT Then
                            mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sCVA_PanelInertiaNoCorr & "<br>%ReportText%")
                        Else
                            Dim dAv As Double
                            mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sCVA_PanelInertiaCorr & "<br>%ReportText%")
                            If vessel.Dust.KSt < 75 Then
                                mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sCVA_KStLowInfo & "<br>%ReportText%")
                                ' ΔA = Av·0.0075·M^0.6·√KSt·n^-0.3/(V·pred^0.2), with KSt below 75
                                ' taken as 75. Example: Av 10, M 30, KSt 100, n 1, V 5 and pred
                                ' 0.1 give 10·0.0075·7.70·10/(5·0.631) ≈ 1.83 m². Here MT is only
                                ' about 3.5 kg/m², so the correction applies.
                                dAv = value * 0.0075 * vessel.Reliefs(0).Inertia ^ 0.6 * Sqrt(75) / vessel.ReliefCount ^ 0.3 * (1 / (vessel.Volume * predmax ^ 0.2))
                            Else
                                dAv = value * 0.0075 * vessel.Reliefs(0).Inertia ^ 0.6 * Sqrt(vessel.Dust.KSt) / vessel.ReliefCount ^ 0.3 * (1 / (vessel.Volume * predmax ^ 0.2))
                            End If
                            mRepMan.WriteValue("ReportText", "&Delta;A<sub>i</sub> = A<sub>v</sub> · 0.0075 · M<sup>0.6</sup> · K<sub>G</sub><sup>0.5</sup> · n<sup>-0.3</sup> · V<sup>-1</sup> · p<sub>red</sub><sup>-0.2</sup><br>%ReportText%")
                            mRepMan.WriteValue("ReportText", " &Delta;A<sub>i</sub> = " & Round(dAv, 2) & " m² <br>%ReportText%")
                            mRepMan.WriteValue("ReportText", "A<sub>v</sub> = &Delta;A<sub>i</sub> + A<sub>v</sub> <br>%ReportText%")
                            value += dAv

                        End If
                    Else
                        ' KSt > 130 bar m/s
                        mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sCVA_PanelInertiaKStToHighInfoRoom & "<br>%ReportText%")
                    End If
                Else
                    ' panel inertia more than 40kg/m² 
                    mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sCVA_PanelInertiaToHighInfoRoom & "<br>%ReportText%")
                    ' 1 < 0 always fails, so this records the heavy-panel message whenever this
                    ' branch is reached.
                    mErrMan.IsRangeOK(1, "<", 0, "", 0, NFPA68_07Resources.cmNFPA68_07.sCVA_PanelInertiaToHighInfoRoom, 0, Nothing)

                End If

                mRepMan.WriteValue("ReportText", " A<sub>v</sub> = " & Round(value, 2) & " m² <br>%ReportText%")

            ElseIf vessel.EnclosureType = enEnclosureType.Vessel Then
                ' With a vent duct, the incoming predmax is treated as a pbar value.
                ' CalcVentDuctPred finds the curve node whose pbar matches it, and that node's
                ' pred replaces predmax for the rest of Equation 6-18. For a duct under 3 m,
                ' (0.5/0.779)^(1/1.161) ≈ 0.68, so passing 0.68 bar yields pred ≈ 0.5 bar.
                If vessel.Reliefs(0).VentDuct.Length > 0 Then
                    Dim pn As Double = predmax
                    mErrMan.Pred = pn

                    Dim saveEnable As Boolean = mErrMan.EnableList
                    Dim saveRepMan As Boolean = RepMan.Enabled

                    mRepMan.Enabled = False
                    mErrMan.EnableList = False
                    ' Runs silently. On first use, GetPPbar builds the 19001-node curve here with
                    ' one CalcVentDuctPbar call per node. predmax is a ByVal copy, so only this
                    ' call sees the new value.
                    predmax = CalcVentDuctPred(pn, vessel)

                    mErrMan.EnableList = saveEnable
                    RepMan.Enabled = saveRepMan

                    mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sReportVentDuct & "<br>%ReportText%")
                    mRepMan.WriteValue("VentDuctLen", vessel.Reliefs(0).VentDuct.Length, 2)

                    ' The converted pred must lie within 0.1–2 bar.
                    mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2.0, VDI95Resources.cmVDI95.sCVA_DuctPredNotValid, 0, Nothing)


                    ' Report text only: ducts under 3 m and from 3 to 6 m cite different
                    ' correlations, and longer ducts get no line here.
                    If vessel.Reliefs(0).VentDuct.Length < 3 Then
                        mRepMan.WriteValue("ReportText", "L < 3m <br>%ReportText%")
                        mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sReportF6_8 & "<br>%ReportText%")
                    ElseIf vessel.Reliefs(0).VentDuct.Length <= 6 Then
                        mRepMan.WriteValue("ReportText", "L &ge; 3m <br>%ReportText%")
                        mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sReportF6_9 & "<br>%ReportText%")
                    End If

                    mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sReportVentDuctPbarP & "<br>%ReportText%")
                    ' PredOrg receives the converted pred and P'red receives the value passed in,
                    ' for the duct report text written just above.
                    mRepMan.WriteValue("PredOrg", predmax, 2)
                    mRepMan.WriteValue("P'red", pn, 2)
                End If

                'Equation 6-18 vessel
                mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sReportCalcVessel & "<br>%ReportText%")
                ' Equation 6-18 limits: KSt ≤ 550, pred 0.05–2 bar, first relief's Pstat ≤ 0.5 bar
                ' and V ≤ 1000 m³.
                mErrMan.IsRangeOK(vessel.Dust.KSt, "<=", 550, "", 0, NFPA68_07Resources.cmNFPA68_07.sCVA_Kst, 0, Nothing)
                mErrMan.IsRangeOK(0.05, "<=", predmax, "<=", 2, NFPA68_07Resources.cmNFPA68_07.sCVA_Pred, 0, Nothing)
                mErrMan.IsRangeOK(vessel.Reliefs(0).Pstat, "<=", 0.5, "", 0, NFPA68_07Resources.cmNFPA68_07.sCVA_Pstat, 0, Nothing)
                mErrMan.IsRangeOK(vessel.Volume, "<=", 1000, "", 0, NFPA68_07Resources.cmNFPA68_07.sCVA_Vol, 0, Nothing)

                mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sReportF6_5 & "<br>%ReportText%")
                ' Av = [(0.127·log10 KG − 0.0567)·pred^-0.582 + 0.175·pred^-0.572·(Pstat −
                ' 0.1)]·V^(2/3). Example: KG 100, pred 0.5, Pstat 0.1 and V 8 give (0.1973·1.497 +
                ' 0)·4 ≈ 1.18 m². A Pstat below 0.1 makes the second term negative.
                value = (0.127 * Log10(vessel.Dust.KSt) - 0.0567) * predmax ^ (-0.582) + 0.175 * predmax ^ (-0.572) * (vessel.Reliefs(0).Pstat - 0.1)
                value *= vessel.Volume ^ (2 / 3)

                ' Elongation correction for 2 ≤ L/D ≤ 5: ΔA = Av·KG·(L/D − 2)²/750, which is zero
                ' at L/D = 2. With Av 1.18, KG 100 and L/D 3.5: 1.18·100·2.25/750 ≈ 0.35 m².
                If 2 <= vessel.HzuD And vessel.HzuD <= 5 Then
                    'equation 6-16
                    mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sReportF6_6 & "<br>%ReportText%")

                    Dim da As Double
                    da = value * vessel.Dust.KSt * (vessel.HzuD - 2) ^ 2 / 750

                    mRepMan.WriteValue("ReportText", " &Delta;A = " & Round(da, 2) & " m² <br>%ReportText%")
                    value += da
                End If

                mRepMan.WriteValue("ReportText", " A<sub>v</sub> = " & Round(value, 2) & " m² <br>%ReportText%")
            End If
        Else
            'dust

            mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sCVA_Dust & "<br>%ReportText%")
            ' Dust limits: pmax 5–12 bar, KSt 10–800, V 0.1–10000 m³, L/D 1–6, and the first
            ' relief's Pstat ≤ 0.75 bar.
            mErrMan.IsRangeOK(5, "<=", vessel.Dust.Pmax, "<=", 12, NFPA68_07Resources.cmNFPA68_07.sCVA_DustPmax, 0, Nothing)
            mErrMan.IsRangeOK(10, "<=", vessel.Dust.KSt, "<=", 800, NFPA68_07Resources.cmNFPA68_07.sCVA_DustKSt, 0, Nothing)
            mErrMan.IsRangeOK(0.1, "<=", vessel.Volume, "<=", 10000, NFPA68_07Resources.cmNFPA68_07.sCVA_DustV, 0, Nothing)
            mErrMan.IsRangeOK(1, "<=", vessel.HzuD, "<=", 6, NFPA68_07Resources.cmNFPA68_07.sCVA_DustHzuD, 0, Nothing)

            '6.3.2.5
            mErrMan.IsRangeOK(vessel.Reliefs(0).Pstat, "<=", 0.75, "", 0, NFPA68_07Resources.cmNFPA68_07.sCVA_DustPstat, 0, Nothing)

            mRepMan.WriteValue("ReportText", "A<sub>v0</sub> = 1·10<sup>-4</sup>·(1 + 1.54·P<sub>stat</sub><sup>4/3</sup>)·K<sub>St</sub>·V<sup>3/4</sup>·(p<sub>max</sub>/p<sub>red</sub>-1)<sup>&frac12;</sup><br>%ReportText%")
            ' Example: Pstat 0.1, KSt 200, V 10, pmax 9 and pred 0.5 give
            ' 1e-4·1.0715·200·5.623·√17 ≈ 0.50 m². A pred equal to pmax makes Av0 zero, and a pred
            ' above pmax makes the square root NaN.
            Av0 = 0.0001 * (1 + (1.54 * vessel.Reliefs(0).Pstat ^ (4 / 3))) * vessel.Dust.Kst * vessel.Volume ^ (0.75) * Sqrt(vessel.Dust.Pmax / predmax - 1)
            mRepMan.WriteValue("ReportText", " A<sub>v0</sub> = " & Round(Av0, 2) & " m² <br>%ReportText%")

            dAi = 0
            If vessel.HzuD >= 1 And vessel.HzuD <= 2 Then
                mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sCVA_NoElongCorr & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "A<sub>v1</sub> = A<sub>v0</sub><br>%ReportText%")
                Av1 = Av0


            ElseIf vessel.HzuD > 2 And vessel.HzuD <= 6 Then
                mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sCVA_ElongCorr & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "A<sub>v1</sub> = A<sub>v0</sub>·[1 + 0.6·(L/D-2)<sup>3/4</sup>·exp(-0.95·p<sub>red</sub><sup>2</sup>)]<br>%ReportText%")
                ' Example: L/D 4 and pred 0.5 give 1 + 0.6·2^0.75·exp(−0.2375) ≈ 1.80, so an Av0
                ' of 0.50 m² becomes about 0.89 m². The exponential shrinks the correction as pred
                ' rises.
                Av1 = Av0 * (1 + (0.6 * (vessel.HzuD - 2) ^ (3 / 4) * (Exp(-0.95 * predmax ^ (2)))))
            End If

            mRepMan.WriteValue("ReportText", " A<sub>v1</sub> = " & Round(Av1, 2) & " m² <br>%ReportText%")

            mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sCVA_ProcessSpeedInfo & "<br>%ReportText%")
            ' process speed

            If vessel.EnclosureType = enEnclosureType.Vessel Then

                mRepMan.WriteValue("ReportText", "v<sub>tan</sub> = " & Round(vessel.Vtan, 2) & " m/s <br>%ReportText%")
                mRepMan.WriteValue("ReportText", "v<sub>axial</sub> = " & Round(vessel.Vaxial, 2) & " m/s <br>%ReportText%")

                ' Process-flow correction for vessels applies only when either speed exceeds 20
                ' m/s: Av2 = Av1·[1 + 0.7·(vmax − 20)/36]. vmax = 56 m/s gives a factor of 1.7.
                If vessel.Vtan <= 20 And vessel.Vaxial <= 20 Then
                    mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sCVA_NoProcessSpeedCorr & "<br>%ReportText%")
                    Av2 = Av1
                    mRepMan.WriteValue("ReportText", "A<sub>v2</sub> = A<sub>v1</sub><br>%ReportText%")
                Else
                    mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sCVA_ProcessSpeedCorr & "<br>%ReportText%")
                    Av2 = (1 + ((Math.Max(vessel.Vaxial, vessel.Vtan) - 20) / 36 * 0.7)) * Av1
                    mRepMan.WriteValue("ReportText", "A<sub>v2</sub> = A<sub>v1</sub>·[1 + 0.7/36·(max(v<sub>axial</sub>,v<sub>tan</sub>)-20)]<br>%ReportText%")
                End If
                mRepMan.WriteValue("ReportText", " A<sub>v2</sub> = " & Round(Av2, 2) & " m² <br>%ReportText%")
            Else
                mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sCVA_RoomCorr & "<br>%ReportText%")
                ' Rooms always take a fixed factor of 1.7 instead of the flow correction.
                Av2 = Av1 * 1.7
                mRepMan.WriteValue("ReportText", "A<sub>v2</sub> = 1.7 · A<sub>v1</sub><br>%ReportText%")
                mRepMan.WriteValue("ReportText", " A<sub>v2</sub> = " & Round(Av2, 2) & " m² <br>%ReportText%")
            End If



            'Panel inertia
            mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sCVA_PanelInertiaMInfo & Round(vessel.Reliefs(0).Inertia, 2) & If(vessel.Reliefs(0).Inertia <= 40, " kg/m² &le; 40 kg/m² <br>%ReportText%", " kg/m² &gt; 40 kg/m² <br>%ReportText%"))
            ' Same MT test as the gas-room path, but here it is not limited to KSt ≤ 130. A panel
            ' heavier than 40 kg/m² records an error and passes Av2 through unchanged.
            If vessel.Reliefs(0).Inertia <= 40 Then
                mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sCVA_PanelInertiaTestInfo & "<br>%ReportText%")

                Dim MT As Double = (6.67 * predmax ^ 0.2 * vessel.ReliefCount ^ 0.3 * (vessel.Volume / Sqrt(vessel.Dust.KSt))) ^ 1.67

                mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sCVA_PanelInertiaMTInfo & "[6.67 · p<sub>red</sub><sup>0.2</sup> · n<sup>0.3</sup> · V · K<sub>St</sub><sup>-0.5</sup> ]<sup>1.67</sup> <br>%ReportText%")
                mRepMan.WriteValue("ReportText", " M<sub>T</sub> = " & Round(MT, 2) & " kg/m² <br>%ReportText%")


                If vessel.Reliefs(0).Inertia <= MT Then
                    mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sCVA_PanelInertiaNoCorr & "<br>%ReportText%")
                    mRepMan.WriteValue("ReportText", "A<sub>v3</sub> = A<sub>v2</sub><br>%ReportText%")
                    Av3 = Av2

                Else
                    mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sCVA_PanelInertiaCorr & "<br>%ReportText%")
                    mRepMan.WriteValue("ReportText", "A<sub>v3</sub> = A<sub>v2</sub> ·[ 1 + 0.0075 · M<sup>0.6</sup> · K<sub>St</sub><sup>0.5</sup> · n<sup>-0.3</sup> · V<sup>-1</sup> · p<sub>red</sub><sup>-0.2</sup> ]<br>%ReportText%")
                    If vessel.Dust.KSt < 75 Then
                        mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sCVA_KStLowInfo & "<br>%ReportText%")
                        ' Av3 = Av2·(1 + 0.0075·M^0.6·√KSt·n^-0.3/(V·pred^0.2)), with KSt below 75
                        ' taken as 75; this is the same increment as the room case.
                        Av3 = Av2 + Av2 * 0.0075 * vessel.Reliefs(0).Inertia ^ 0.6 * Sqrt(75) / vessel.ReliefCount ^ 0.3 * (1 / (vessel.Volume * predmax ^ 0.2))
                    Else
                        Av3 = Av2 + Av2 * 0.0075 * vessel.Reliefs(0).Inertia ^ 0.6 * Sqrt(vessel.Dust.KSt) / vessel.ReliefCount ^ 0.3 * (1 / (vessel.Volume * predmax ^ 0.2))
                    End If
                End If

            Else
                mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sCVA_PanelInertiaToHighInfo & "<br> A<sub>v3</sub> = A<sub>v2</sub> <br>%ReportText%")
                mErrMan.IsRangeOK(1, "<", 0, "", 0, NFPA68_07Resources.cmNFPA68_07.sCVA_PanelInertiaToHighInfo, 0, Nothing)

                Av3 = Av2

            End If
            mRepMan.WriteValue("ReportText", " A<sub>v3</sub> = " & Round(Av3, 2) & " m² <br>%ReportText%")

            ' partial venting 
            Dim Xcr As Double = predmax / vessel.Dust.Pmax

            ' The partial-volume correction uses Xcr = pred/pmax. A fill fraction Xr below Xcr
            ' needs no vent (Av4 = 0). Between Xcr and 1, Av4 = Av3·Xr^(-1/3)·√((Xr − Xcr)/(1 −
            ' Xcr)), and 1 or more leaves Av3. Example: pred 0.5 and pmax 9 give Xcr ≈ 0.056, and
            ' Xr 0.5 scales Av3 by 1.26·√(0.444/0.944) ≈ 0.86.
            mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sCVA_PartialVInfo & "<br>%ReportText%")
            mRepMan.WriteValue("ReportText", "X<sub>r</sub> = " & Round(vessel.FillFraction, 2) & "<br>%ReportText%")
            If vessel.FillFraction < Xcr Then
                mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sCVA_PartialVNoVenting & "<br>%ReportText%")
                Av4 = 0
            ElseIf vessel.FillFraction < 1 Then
                ' equation 6-14
                Av4 = Av3 * vessel.FillFraction ^ (-1 / 3) * Sqrt((vessel.FillFraction - Xcr) / (1 - Xcr))
            Else
                mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sCVA_PartialVNoCorr & "<br> A<sub>v4</sub> = A<sub>v3</sub> <br>%ReportText%")
                Av4 = Av3
            End If

            mRepMan.WriteValue("ReportText", " A<sub>v4</sub> = " & Round(Av4, 2) & " m² <br>%ReportText%")

            Dim Avf As Double

            Dim E1 As Double
            Dim E2 As Double


            ' An Av4 of 0 needs no vent, so the duct leaves it as it is.
            If vessel.Reliefs(0).VentDuct.Length = 0 Or Av4 <= 0 Then
                mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sCVA_VentDuctNoCorr & "<br> A<sub>vf</sub> = A<sub>v4</sub> <br>%ReportText%")
                Avf = Av4
            Else
                mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sCVA_VentDuctCorr & "<br>%ReportText%")

                ' Duct resistance K is compared with K0 = 1.5. A smaller value is recorded, but
                ' the iteration still runs with it.
                mErrMan.IsRangeOK(vessel.Reliefs(0).VentDuct.K, ">=", 1.5, "", 0, "K darf nicht kleiner als K<sub>0</sub> = 1.5 sein", 0, Nothing)

                ' Solves Avf = Av4·(1 + 1.18·E1^0.8·E2^0.4)·√(K/K0) for Avf. E1 = Avf·L/V and E2 =
                ' 10⁴·Avf/((1 + 1.54·Pstat^(4/3))·KSt·V^0.75) both depend on Avf, so it is found
                ' by stepping, starting at Avf = Av4 with a 0.1 m² step.
                Dim dStep As Double = 0.1
                Dim bPlus As Boolean = True
                Dim K As Double = 0 ' additional vol.
                Dim K0 As Double = 1.5 'min. value for K

                Avf = Av4
                E1 = Avf * vessel.Reliefs(0).VentDuct.Length / vessel.Volume
                E2 = 10 ^ 4 * Avf / ((1 + 1.54 * vessel.Reliefs(0).Pstat ^ (4 / 3)) * vessel.Dust.Kst * vessel.Volume ^ (0.75))

                dAi = Av4 * (1 + 1.18 * E1 ^ (0.8) * E2 ^ (0.4)) * Sqrt(vessel.Reliefs(0).VentDuct.K / K0)

                ' bPlus records whether the right-hand side starts above Avf, that is, whether Avf
                ' has to grow. It is set once and never changed inside the loop.
                bPlus = (dAi > Avf) 'notwendig

                ' Each pass adds dStep to Avf and recomputes the right-hand side dAi. When dAi
                ' crosses Avf, the step is halved and Avf moves back by twice the new step, one
                ' old step, to the last point before the crossing. The search then continues in
                ' the finer step. From Av4 = 1 this runs 1.1, 1.2, … until the crossing, then in
                ' steps of 0.05, 0.025, …
                While True
                    Avf += dStep

                    E1 = Avf * vessel.Reliefs(0).VentDuct.Length / vessel.Volume
                    E2 = 10 ^ 4 * Avf / ((1 + 1.54 * vessel.Reliefs(0).Pstat ^ (4 / 3)) * vessel.Dust.Kst * vessel.Volume ^ (0.75))
                    dAi = Av4 * (1 + 1.18 * E1 ^ (0.8) * E2 ^ (0.4)) * Sqrt(vessel.Reliefs(0).VentDuct.K / K0)

                    If bPlus And dAi < Avf Then
                        dStep /= 2
                        Avf -= 2 * dStep
                    End If
                    If Not bPlus And dAi > Avf Then
                        dStep /= 2
                        Avf -= 2 * dStep
                    End If

                    ' Repeated halving eventually underflows dStep to 0, which ends the search if
                    ' nothing else has.
                    If dStep = 0 Then Exit While

                    ' Normal exit: Avf and the right-hand side agree to four decimal places.
                    If Round(Avf, 4) = Round(dAi, 4) Then Exit While

                    ' If the right-hand side exceeds 50·Av4, the search is abandoned, a message is
                    ' recorded and Avf is set to 0, so the method returns 0.
                    If dAi > 50 * Av4 Then
                        mErrMan.IsRangeOK(1, "<=", 0, "", 0, NFPA68_07Resources.cmNFPA68_07.sCVA_VentDuctIterationStopped, 0, Nothing)
                        Avf = 0
                        Exit While
                    End If
                End While

                ' E1, E2 and dAi written here come from the final pass, so on a normal exit dAi
                ' matches Avf to four decimals.
                mRepMan.WriteValue("ReportText", "A<sub>vf</sub> = " & Round(Avf, 4) & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "E<sub>1</sub> = A<sub>vf</sub> · L<sub>Duct</sub>/V = " & Round(E1, 4) & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "E<sub>2</sub> = 10<sup>4</sup> · A<sub>vf</sub> / ((1 + 1.54 · P<sub>stat</sub><sup>(4 / 3)</sup>) · K<sub>St</sub> · V<sup>(3 / 4)</sup>) = " & Round(E2, 4) & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "A<sub>vf</sub> =  A<sub>v4</sub> * (1 + 1.18 · E<sub>1</sub><sup>0.8</sup> · E<sub>2</sub><sup>0.4</sup>) · (K/K<sub>0</sub>)<sup>&frac12;</sup> = " & Round(dAi, 4) & "m²<br>%ReportText%")
            End If

            ' Avf is the dust path's result: Av4 without a duct, the iterated value with one, or 0
            ' if the iteration was abandoned.
            value = Avf


            'the result
            mRepMan.WriteValue("ReportText", "A<sub>vf</sub> = " & Round(value, 2) & "m²<br>%ReportText%")

        End If

        Return value
    End Function

    ' ''' <summary>
    ' ''' Adds an error message if p-Pbar-Curv is not defined.
    ' ''' </summary>
    ' ''' <param name="pbar">Old v-duct pressure.</param>
    ' ''' <returns>New v-duct pressure.</returns>
    ' ''' <remarks>New pbar-p-curv will be defined if pbar or sealed leave don't match.</remarks>
    Function CalcVentDuctPred(ByVal pbar As Double, ByVal vessel As melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcVentDuctPred
        '= get x, y from pred-pbar-curv 

        Call GetPPbar(vessel, x, y)

        ' DeltaPbar starts equal to the first node's difference, so node 0 cannot count as a
        ' crossing against itself.
        Dim DeltaPbar As Double = pbar - y(0) 'dp1
        Dim DeltaPbar2 As Double 'dp2
        Dim nullstellen As Double
        nullstellen = 0
        Dim minX As Double = 100
        Dim minPred As Double
        ' Scans the whole cached curve once. Each crossing of y through pbar counts as a solution,
        ' and the node with the smallest |pbar − y| is kept and returned whatever the count. With
        ' no solution the return is fixed at 0.09, after a message has been recorded.
        For i As Integer = 0 To x.Length - 1
            DeltaPbar2 = (pbar - y(i))

            ' Opposite signs on neighbouring nodes mean y crossed pbar between them. An exact zero
            ' is counted by the next test instead, and the following node's product is then zero,
            ' so it is not counted twice.
            If DeltaPbar * DeltaPbar2 < 0 Then nullstellen += 1
            If DeltaPbar2 = 0 Then nullstellen += 1

            'nearst pbar if no solution is found
            If Abs(DeltaPbar2) < minX Then
                minX = Abs(DeltaPbar2)
                minPred = x(i)
            End If

            DeltaPbar = DeltaPbar2
        Next

        ' With several crossings the nearest node over the whole curve is still returned,
        ' whichever crossing it belongs to.
        If nullstellen > 1 Then
            mErrMan.IsRangeOK(0, "=", 1, "", 0, VDI02Resources.cmVDI02.sCVDP_MorePPSolutions, 0, Nothing)
        End If
        If nullstellen = 0 Then
            mErrMan.IsRangeOK(0, "=", 1, "", 0, VDI02Resources.cmVDI02.sCVDP_NoPPSolution, 0, Nothing)
        End If


        If nullstellen = 0 Then minPred = 0.09


        Return minPred
    End Function

    ''' <summary>
    ''' Calculates the pred von Pbar using VDI researches (fits).
    ''' </summary>
    ''' <param name="predmax">The predmax.</param>
    ''' <param name="vessel">The vessel.</param>
    ''' <returns> the pressure after pressure vent Pbar with pred
    ''' <paramref name="predmax"/>(0.05 &lt;= predmax &lt;= 2.0).</returns>
    Function CalcVentDuctPbar(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcVentDuctPbar
        ' Gas only: pbar = (pred/0.779)^(1/1.161) for ducts shorter than 3 m, and
        ' (pred/0.172)^(1/1.936) from 3 to 6 m. Example: pred 0.5 gives about 0.68 bar for a short
        ' duct and about 1.73 bar for a 3–6 m duct.
        Dim value As Double 'temporary pred value
        If vessel.Dust.IsGas Then
            'gaseous explosion

            If vessel.Reliefs(0).VentDuct.Length < 3 Then
                'VDI Kap 2 Gl. 17
                value = ((predmax / 0.779) ^ (1 / 1.161))

            ElseIf vessel.Reliefs(0).VentDuct.Length <= 6 Then
                'VDI Kap 2 Gl. 18
                value = ((predmax / 0.172) ^ (1 / 1.936))

            End If
        Else
            'dust explosion

        End If

        Return value
    End Function

    ''' <summary>
    ''' Loads the supporting nodes of scientific citations.
    ''' </summary>
    ''' <param name="vessel">The vessel.</param>
    ''' <param name="p">The p array.</param>
    ''' <param name="pbar">The pbar array.</param>
    ''' <remarks>The global variable x and y will be used as referenze.</remarks>
    Sub GetPPbar(ByVal vessel As melnedorEnclosure, ByRef p() As Double, ByRef pbar() As Double) Implements dortaRa.ICalcMethod.GetPPbar

        ' dStep is the node spacing. 1.9/0.0001 gives index 19000, so the arrays hold 19001 nodes
        ' and the last pred is 0.1 + 19000·0.0001 = 2.0 bar.
        Dim i As Integer = 0
        Dim dStep As Double = 0.0001 'min distanz nodes

        'read only once
        If x Is Nothing Then
            ' The curve is rebuilt only while x is Nothing; DelPPbar and this block always set x
            ' and y together.
            ReDim x(1.9 / dStep)
            ReDim y(1.9 / dStep)
            Do
                Dim pTmp As Double = 0.1 + i * dStep
                Dim pbarTmp As Double = CalcVentDuctPbar(pTmp, vessel)

                x(i) = pTmp
                y(i) = pbarTmp

                i += 1

            Loop Until i = CInt(1.9 / dStep) + 1

        End If

        ' The ByRef parameters receive the cached arrays themselves, not copies, since arrays are
        ' reference types. CalcVentDuctPred passes x and y here, so they keep pointing at the same
        ' arrays.
        p = x
        pbar = y
    End Sub

    ''' <summary>
    ''' Calculates the max pressure after relief Pext on the distance r
    ''' </summary>
    ''' <param name="predmax">The predmax.
    ''' Please set Pred = 0 for Pred-Pbar-Curv or others. </param>
    ''' <param name="Vessel">The Vessel.</param>
    ''' <param name="r">The r[].</param>
    ''' <param name="pextr">The max pressure after relief on distance r</param>
    ''' <returns>1 if 0.2*ReliefLength&lt;=r&lt;=5*ReliefLength</returns>
    ''' <remarks>The calculation method is described in the standard <see cref="cmStd"/>. </remarks>
    Function CalcPextR(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure, ByRef r() As Double, ByRef pextr() As Double) As Double Implements dortaRa.ICalcMethod.CalcPextR


        ' Fills r and pextr, arrays of 101 elements, from 0.2·D to 5·D, where D is the flame
        ' length. pextr = pext,max·0.2·D/r, so the pressure is pext,max at 0.2·D and a 25th of it
        ' at 5·D. The inner calls run with the report and error list as the caller left them. The
        ' return value is always 1.
        Dim value As Double

        Dim Rs As Double 'Strahllaenge
        Dim Rext As Double 'Ausblasviel

        Rs = CalcFlameLength(predmax, Vessel)
        Rext = CalcPextMax(predmax, Vessel)

        value = 1

        Dim rMax As Double = 5 * Rs
        ReDim r(100)
        ReDim pextr(100)


        Dim i As Integer = 0
        ' Example: D = 24 m gives r from 4.8 m to 120 m in steps of (120 − 4.8)/100 = 1.152 m.
        For Rr As Double = 0.2 * Rs To rMax Step (rMax - 0.2 * Rs) / 100
            r(i) = Rr
            pextr(i) = Rext * (0.2 * Rs / Rr)
            i += 1

        Next

        ' Same limits as CalcPextMax, checked again after the arrays are filled.
        mErrMan.IsRangeOK(0.3, "<=", Vessel.Volume, "<=", 10000, NFPA68_07Resources.cmNFPA68_07.sCPE_V, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, NFPA68_07Resources.cmNFPA68_07.sCPE_pstat, 0, Nothing)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1, NFPA68_07Resources.cmNFPA68_07.sCPE_pred, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, "", 0, NFPA68_07Resources.cmNFPA68_07.sCPE_KSt, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9, "", 0, NFPA68_07Resources.cmNFPA68_07.sCPE_pmax, 0, Nothing)

        Return value
    End Function

    ''' <summary>
    ''' Calculates the pext,red=w
    ''' </summary>
    ''' <param name="predmax">The predmax.
    ''' Please set Pred = 0 for Pred-Pbar-Curv or others. </param>
    ''' <param name="Vessel">The Vessel.</param>
    ''' <param name="w">The reduced pressure.</param>
    ''' <param name="r">The r array.</param>
    ''' <param name="pextr">The pext,red array.</param>
    ''' <returns>The distance where Pext,red=w</returns>
    ''' <remarks>The calculation method is described in the standard <see cref="cmStd"/>. </remarks>
    Function CalcPextRW(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure, ByVal w As Double, ByRef r() As Double, ByRef pextr() As Double) As Double Implements dortaRa.ICalcMethod.CalcPextRW
        ' Always returns -1 and leaves r and pextr untouched.
        Return -1
    End Function

    ''' <summary>
    ''' tf = 0.0043·√(pmax/pred)·V/Av, with Av from a silent CalcVentArea call. Example: pmax 9,
    ''' pred 0.5, V 10 and Av 0.5 give 0.0043·4.243·20 ≈ 0.365 s.
    ''' </summary>
    Function CalcRecoilDuration(ByVal pred As Double, ByVal Vessel As melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcRecoilDuration
        ' Records a message whenever the first relief has a vent duct; the duration is still
        ' computed.
        mErrMan.IsRangeOK(Vessel.Reliefs(0).VentDuct.Length, "=", 0, "", 0, NFPA68_07Resources.cmNFPA68_07.sCRD_NoVentDuct, 0, Nothing)

        Dim value As Double

        Dim bSaveEnableList As Boolean
        Dim saveRepMan As Boolean

        bSaveEnableList = mErrMan.EnableList
        saveRepMan = RepMan.Enabled

        mErrMan.Pred = pred
        mErrMan.LastCalkOk = True

        mErrMan.EnableList = False
        RepMan.Enabled = False

        value = 0.0043 * (Vessel.Dust.Pmax / pred) ^ 0.5 * _
                (Vessel.Volume / (CalcVentArea(pred, Vessel))) 'Dauer Entlastungsstoss

        mErrMan.EnableList = bSaveEnableList
        RepMan.Enabled = saveRepMan

        mRepMan.WriteValue("ReportText", NFPA68_07Resources.cmNFPA68_07.sReportF5_4 & "<br>%ReportText%")

        mRepMan.WriteValue("ReportText", " t<sub>f</sub> = " & Round(value, 2) & " s <br>%ReportText%")
        Return value
    End Function

    ''' <summary>
    ''' I = 0.52·Fr·tf, with Fr and tf from CalcRecoilForce and CalcRecoilDuration run silently.
    ''' Those methods save and restore the switches themselves; because the switches are already off
    ''' here, they come back off, and the caller's values are restored after both calls. Example: Fr
    ''' 100 kN and tf 0.365 s give about 19 kN·s.
    ''' </summary>
    Function CalcRecoilImpulse(ByVal pred As Double, ByVal Vessel As melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcRecoilImpulse
        'Impuls einer Explosion

        Dim Fr, tf, value As Double

        Dim bSaveEnableList As Boolean = mErrMan.EnableList
        Dim saveRepMan As Boolean = RepMan.Enabled

        'insert error and range checks
        mErrMan.Pred = pred
        mErrMan.LastCalkOk = True

        mErrMan.EnableList = False
        RepMan.Enabled = False

        Fr = CalcRecoilForce(pred, Vessel)
        If Not mErrMan.LastCalkOk Then mErrMan.IsRangeOK(1.0, "=", 0, "", 0, NFPA68_07Resources.cmNFPA68_07.sCRI_FrNotValid, 0, Nothing)
        mErrMan.LastCalkOk = True

        tf = CalcRecoilDuration(pred, Vessel)
        If Not mErrMan.LastCalkOk Then mErrMan.IsRangeOK(1.0, "=", 0, "", 0, NFPA68_07Resources.cmNFPA68_07.sCRI_tfNotValid, 0, Nothing)

        mErrMan.EnableList = bSaveEnableList
        RepMan.Enabled = saveRepMan

        mRepMan.WriteValue("ReportText", "I = 0,52 · F<sub>r</sub> · t<sub>f</sub><br>%ReportText%")
        value = 0.52 * Fr * tf

        mRepMan.WriteValue("ReportText", " I = " & Round(value, 2) & " kN·s <br>%ReportText%")
        Return value
    End Function


    'pred bei pbar
    Function CalcPredFromAe(ByVal Ae As Double, ByVal Vessel As melnedorEnclosure, Optional ByVal pStart As Double = 0.1, Optional ByVal pEnd As Double = 2.0) As Double Implements dortaRa.ICalcMethod.CalcPredFromAe
        'pred vom Pbar bei Ae
        Dim Pred As Double = 1.25616

        ' Searches for the pred at which CalcVentArea(pred) equals Ae within 0.0001 m², starting
        ' at 1.25616 bar with a 0.2 bar step. An area above Ae moves pred up, one below moves it
        ' down, and each change of direction halves the step.
        Dim mStep As Double = 0.2

        Dim Ai As Double
        Dim up As Boolean = True

        Dim bSaveEnableList As Boolean = mErrMan.EnableList
        Dim saveRepMan As Boolean = RepMan.Enabled
        mErrMan.EnableList = False
        RepMan.Enabled = False

        'search the solution
        While True
            ' Each pass runs the full area calculation silently. For a gas room without a burning
            ' velocity, the first pass opens the input prompt, and a positive answer is kept on
            ' the dust object for later passes.
            Ai = CalcVentArea(Pred, Vessel)

            'solution found (0.0001 difference)
            If Abs(Ai - Ae) < 0.0001 Then
                Exit While
            End If

            ' pStart and pEnd stop the search only when pred is already beyond them; they do not
            ' clamp the result. Trace from 1.25616 with Ai below Ae: pred becomes 1.05616 and the
            ' step halves to 0.1, because the direction changed from the initial up. A later Ai
            ' above Ae gives 1.15616 and halves the step to 0.05.
            If Ai > Ae Then
                If Pred > pEnd Then Exit While
                Pred += mStep
                If Not up Then mStep = mStep / 2
                up = True
            Else
                If Pred < pStart Then Exit While
                Pred -= mStep
                If up Then mStep = mStep / 2
                up = False
            End If

            'the step no longer changes Pred
            If Pred + mStep = Pred And Pred - mStep = Pred Then Exit While
        End While

        ' The switches are restored before the final range check, so that check reaches the
        ' caller's error list.
        mErrMan.EnableList = bSaveEnableList
        RepMan.Enabled = saveRepMan

        'Check the range
        mErrMan.IsRangeOK(0.1, "<=", Pred, "<=", 2, "", 0, Nothing)

        ' Pred is returned even when the range check above fails or a bound ended the search
        ' early.
        Return Pred

    End Function

End Class
