' Implements ICalcMethod with a set of explosion-venting formulas. The central CalcVentArea
' chooses a gas-room, gas-vessel or dust path and applies a chain of area corrections. The other
' Calc methods derive pressures, distances, forces, durations and impulses from that area or from
' the flame length. Each method writes formula and result lines to the report manager and range
' checks to the error manager. Methods that call another method first save the EnableList and
' Enabled flags, switch them off for the nested call and then restore them, and they reset
' LastCalkOk to True beforehand so that a False afterwards points to the nested call. A p/pbar
' lookup table is built once into x and y by GetPPbar and kept until DelPPbar clears it.
Imports System.Math
Public Class NFPA68_07
    Implements ICalcMethod
    ''' <summary>
    ''' Filled once by GetPPbar with pred values from 0.1 to 2.0 in steps of 0.0001, and reset to
    ''' Nothing by DelPPbar.
    ''' </summary>
    Private x() As Double 'Array of p
    ''' <summary>
    ''' Holds the CalcVentDuctPbar result for the same index in x, so the pair forms the lookup
    ''' table that CalcVentDuctPred searches.
    ''' </summary>
    Private y() As Double 'Array of pbar
    Private sMethodName As String = My.NFPA68_07Resources.cmNFPA68_07.sMethodName 'Name of the calc method
    Private mErrMan As New melnedorErrorManager
    Private mRepMan As New melnedorReportManager

    Private mMaxArea As Double

    'Correct Method to Enable PPbar Function
    Public Sub DelPPbar() Implements ICalcMethod.DelPPbar
        ' Clearing the cache makes the next GetPPbar call rebuild the table. The table depends on
        ' the vessel's gas flag and duct length, so it has to be cleared when those change.
        x = Nothing
        y = Nothing
    End Sub

#Region "ICalcMethods"
    'Errormanager
    Public Property ErrMan() As melnedorErrorManager Implements ICalcMethod.ErrMan
        Get
            ' The method name is stamped on the manager on every read, which also covers a manager
            ' that was set from outside through the setter.
            mErrMan.Method = sMethodName
            Return mErrMan
        End Get
        Set(ByVal vNewValue As melnedorErrorManager)
            mErrMan = vNewValue
        End Set
    End Property

    'Reportmanager
    Public Property RepMan() As melnedorReportManager Implements ICalcMethod.RepMan
        Get
            Return mRepMan
        End Get
        Set(ByVal vNewValue As melnedorReportManager)
            mRepMan = vNewValue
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

    'Calculates the flame length behind the relief device
    Public Function CalcFlameLength(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcFlameLength
        Dim Flamelength As Double
        If Vessel.Dust.IsGas Then
            ' Gas path. For V = 100 and one relief, 100^0.402 ≈ 6.37, so D ≈ 3.1 · 6.37 ≈ 19.7 m.
            ' A ReliefCount of 0 makes the Double division give infinity.
            Flamelength = 3.1 * (Vessel.Volume / Vessel.ReliefCount) ^ 0.402
            mRepMan.WriteValue("ReportText", "D = 3.1·(V/n)<sup>0.402</sup> <br>%ReportText%")
            mRepMan.WriteValue("ReportText", "D = " & Math.Round(Flamelength, 2).ToString & " m<br>%ReportText%")
        Else
            ' Dust path. With k = 8, V = 27 and n = 1, the cube root is 3, so D = 24 m.
            Dim k As Integer = 8
            Flamelength = k * (Vessel.Volume / Vessel.ReliefCount) ^ (1 / 3)
            mRepMan.WriteValue("ReportText", "D = k·(V/n)<sup>1/3</sup> <br>%ReportText%")
            mRepMan.WriteValue("ReportText", "k = " & Math.Round(k, 2).ToString & " <br>%ReportText%")
            mRepMan.WriteValue("ReportText", "n = " & Math.Round(Vessel.ReliefCount, 2).ToString & " <br>%ReportText%")
            mRepMan.WriteValue("ReportText", "D = " & Math.Round(Flamelength, 2).ToString & " m<br>%ReportText%")
        End If
        Return Flamelength       'Flame length
    End Function

    'Calculates the flame width at vent
    Public Function CalcFlameWidth(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcFlameWidth
        Return -1
    End Function

    'Calculates the externally venting Pressure
    Public Function CalcPextMax(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcPextMax
        Dim PextMax As Double = 0 'Externally Venting Pressure

        ' The flags are saved so they can be restored after the nested CalcVentArea call, which
        ' would otherwise add its own report lines and checks to this method's output.
        Dim listState As Boolean = mErrMan.EnableList
        Dim repState As Boolean = Me.RepMan.Enabled
        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False 'Disable the error list
        Me.RepMan.Enabled = False  'Disable the reportlist
        'Calculate
        PextMax = 0.2 * predmax * CalcVentArea(predmax, Vessel) ^ 0.1 * Vessel.Volume ^ 0.18

        mErrMan.EnableList = listState
        Me.RepMan.Enabled = repState

        mRepMan.WriteValue("ReportText", "p<sub>ext,max</sub> = 0.2·p<sub>red,max</sub>·A<sub>v</sub><sup>0.1</sup>·V<sup>0.18</sup><br>%ReportText%")
        mRepMan.WriteValue("ReportText", " p<sub>max,a</sub> = " & Math.Round(PextMax, 2) & " bar <br>%ReportText%")

        ' LastCalkOk was set to True just before the nested area call, so False here means
        ' something during that call cleared it. The comparison 1 = 0 does not hold, so the given
        ' message goes through the error manager.
        If Not mErrMan.LastCalkOk Then mErrMan.IsRangeOK(1, "=", 0, "", 0, My.EN14491Resources.cmEN14491.sCPE_AeNotValid, predmax)

        'The following Data are extremly important for the ability of the Calculation. Out of this range 
        'NO statement can be given for the correctness of the calculation!
        mErrMan.IsRangeOK(0.3, "<=", Vessel.Volume, "<=", 10.0 ^ 4, My.NFPA68_07Resources.cmNFPA68_07.sCPE_V)

        ' Only the first relief's Pstat is checked, here and in the other methods that read
        ' Reliefs(0). An enclosure with an empty Reliefs collection fails at this index.
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, , , My.NFPA68_07Resources.cmNFPA68_07.sCPE_pstat)

        'All not fulfilled Criteria are now listet in the Errormanager

        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1.0, My.NFPA68_07Resources.cmNFPA68_07.sCPE_pred)

        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, , , My.NFPA68_07Resources.cmNFPA68_07.sCPE_KSt)

        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9, , , My.NFPA68_07Resources.cmNFPA68_07.sCPE_pmax)

        Return PextMax
    End Function

    'Calculates the distance where the PextMax occour
    Public Function CalcPextMaxDistance(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcPextMaxDistance
        Dim Distance As Double = 0 'Distance of the externally venting pressure

        Dim listState As Boolean = mErrMan.EnableList
        Dim repState As Boolean = Me.RepMan.Enabled
        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True

        ' Unlike CalcPextMax, the range checks run before the calculation, while the error list is
        ' still in its caller's state.
        mErrMan.IsRangeOK(0.3, "<=", Vessel.Volume, "<=", 10.0 ^ 4, My.NFPA68_07Resources.cmNFPA68_07.sCPE_V)

        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, , , My.NFPA68_07Resources.cmNFPA68_07.sCPE_pstat)

        'All not fulfilled Criteria are now listet in the Errormanager

        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1.0, My.NFPA68_07Resources.cmNFPA68_07.sCPE_pred)

        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, , , My.NFPA68_07Resources.cmNFPA68_07.sCPE_KSt)

        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9, , , My.NFPA68_07Resources.cmNFPA68_07.sCPE_pmax)

        mErrMan.EnableList = False 'Disable the error list
        Me.RepMan.Enabled = False  'Disable the reportlist
        'Calculate
        Distance = CalcFlameLength(predmax, Vessel) / 5
        mErrMan.EnableList = listState
        Me.RepMan.Enabled = repState
        ' Reached only when the nested flame-length call cleared LastCalkOk. Unlike the other
        ' methods, this check carries an empty message.
        If Not mErrMan.LastCalkOk Then mErrMan.IsRangeOK(1, "=", 0, "", 0, "")

        mRepMan.WriteValue("ReportText", "R<sub>S</sub> = 0.2·D <br>%ReportText%")
        mRepMan.WriteValue("ReportText", " R<sub>S</sub> = " & Math.Round(Distance, 2) & " m <br>%ReportText%")

        Return Distance
    End Function
    'Calculates the maximum reaction force
    Public Function CalcRecoilForce(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilForce
        Dim RecoilForce As Double 'Reaction force
        Dim n As Double 'Dynamic load factor

        Dim listState As Boolean = mErrMan.EnableList
        Dim repState As Boolean = Me.RepMan.Enabled
        mErrMan.LastCalkOk = True
        ' A fixed factor. The report line below writes it as alpha = 100.
        Dim a As Double = 100
        ' n is written to the report as DLF.
        n = vessel.Reliefs(0).DLF

        mErrMan.EnableList = False 'Disable the error list
        Me.RepMan.Enabled = False  'Disable the reportlist
        'Calculate
        RecoilForce = a * n * predmax * CalcVentArea(predmax, vessel) 'bar in N/m2, multiply by area to get newton
        'NOTE: Dynamic load factor equaut to 2 only for positive reaction
        mErrMan.EnableList = listState
        Me.RepMan.Enabled = repState

        mRepMan.WriteValue("ReportText", "F<sub>R</sub> = &alpha; · DLF ·  A<sub>v</sub> · p<sub>red,max</sub><br>%ReportText%")
        mRepMan.WriteValue("ReportText", "&alpha; = 100<br>%ReportText%")
        mRepMan.WriteValue("ReportText", "DLF = %DLF%<br>%ReportText%")
        ' Fills the %DLF% placeholder written into the report text just above, rounded to 2
        ' decimals.
        mRepMan.WriteValue("DLF", n, 2)


        mRepMan.WriteValue("ReportText", " F<sub>R</sub> = " & Math.Round(RecoilForce, 2) & " kN <br>%ReportText%")

        If Not mErrMan.LastCalkOk Then mErrMan.IsRangeOK(1, "=", 0, "", 0, My.VDI95Resources.cmVDI95.sCRF_AeNotValid, predmax)

        ' Checks the first relief's Ef against 1, with no message text given.
        mErrMan.IsRangeOK(vessel.Reliefs(0).Ef, "=", 1)

        Return RecoilForce
    End Function

    Public Function CalcVentArea(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentArea
        ' Every branch below fills Av. The gas path leaves Av at 0 when EnclosureType is neither
        ' Room nor Vessel, and that 0 is what the method returns.
        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True

        'Variables
        Dim Av As Double 'Safety vent Area
        Dim Av1 As Double 'V - Level 1%
        Dim Av2 As Double 'V - Level 2%
        Dim Av3 As Double 'V - Level 3%
        Dim Av4 As Double 'V - Level 4%
        Dim Avf As Double 'Final vent area
        Dim dAi As Double 'increment for panel inertia
        Dim dA As Double 'delta-area
        Dim c As Double 'Constant
        Dim E1 As Double
        Dim E2 As Double
        Dim AvfTemp As Double

        ' The gas path splits by enclosure type. The else branch at the end handles dust, applying
        ' corrections in sequence from Av0 to Av1, Av2, Av3, Av4 and the final duct-corrected
        ' area.
        If vessel.Dust.IsGas Then
            'Check for Gasmix in the enclosure
            mErrMan.IsRangeOK(vessel.HzuD, "<=", 5, "", 0, My.NFPA68_07Resources.cmNFPA68_07.sCVA_GasHzuDError)

            mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sCVA_Gas & "<br>%ReportText%")

            If vessel.EnclosureType = enEnclosureType.Room Then
                'Calculation as Room
                If vessel.Reliefs(0).VentDuct.Length > 0 Then mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sCVA_GasRoomNoVentDuct & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sReportCalcRoom & "<br>%ReportText%")

                mErrMan.IsRangeOK(0.0, "<", predmax, "<=", 0.1, My.NFPA68_07Resources.cmNFPA68_07.sCVA_RoomPred)
                ' Requires pred to exceed the first relief's Pstat by more than 0.02 bar. For
                ' example, Pstat = 0.05 needs pred > 0.07.
                mErrMan.IsRangeOK(predmax, ">", 0.02 + vessel.Reliefs(0).Pstat, , , My.NFPA68_07Resources.cmNFPA68_07.sCVA_RoomPredpstat)

                'Check Ai and Aa
                mErrMan.IsRangeOK(vessel.Ai, ">", 0.0, , , My.NFPA68_07Resources.cmNFPA68_07.sCVA_Ai)

                'Calculate with Eq. 6.1
                mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sReportF6_1 & "<br>%ReportText%")
                Dim S As String
                If vessel.Dust.BurnVelocity > 0 Then
                    'Calculate C from the burning velocity
                    vessel.Dust.C = 0.0000157 * vessel.Dust.BurnVelocity ^ 2 + 0.000157 * vessel.Dust.BurnVelocity + 0.0109

                    S = My.NFPA68_07Resources.cmNFPA68_07.sCVA_C
                    S = S.Replace("%GasName%", vessel.Dust.Name.ToString)
                    S = S.Replace("%BurnVelocity%", vessel.Dust.BurnVelocity.ToString)
                    S = S.Replace("%C%", vessel.Dust.C.ToString)
                Else
                    S = My.NFPA68_07Resources.cmNFPA68_07.sCVA_C2
                    S = S.Replace("%GasName%", vessel.Dust.Name)
                    Do
                        ' Asks again until a positive burning velocity is entered; an empty answer
                        ' or Cancel stops asking and records an error. It is stored on
                        ' the dust, so later calls take the branch above without asking.
                        Dim sSu As String = InputBox(S & vbCrLf & " Su / (cm/s) = ", My.NFPA68_07Resources.cmNFPA68_07.sCVA_CTitle)
                        If sSu = "" Then Exit Do
                        Dim dSu As Decimal
                        ' Decimal.TryParse follows the current culture. Text that is not a number,
                        ' or a value of 0 or less, leaves BurnVelocity at or below 0, so the
                        ' prompt appears again.
                        If Decimal.TryParse(sSu, dSu) Then vessel.Dust.BurnVelocity = dSu
                    Loop Until vessel.Dust.BurnVelocity > 0
                    ' This check is reached both after a valid entry and after an empty answer.
                    ' Only in the second case is BurnVelocity still not above 0.
                    mErrMan.IsRangeOK(vessel.Dust.BurnVelocity, ">", 0.0, , , S)
                    vessel.Dust.C = 0.0000157 * vessel.Dust.BurnVelocity ^ 2 + 0.000157 * vessel.Dust.BurnVelocity + 0.0109

                    S = My.NFPA68_07Resources.cmNFPA68_07.sCVA_C
                    S = S.Replace("%GasName%", vessel.Dust.Name.ToString)
                    S = S.Replace("%BurnVelocity%", vessel.Dust.BurnVelocity.ToString)
                    S = S.Replace("%C%", vessel.Dust.C.ToString)
                End If

                c = vessel.Dust.C
                mRepMan.WriteValue("ReportText", "C = 1.57·10<sup>-5</sup>·S<sub>u</sub><sup>2</sup> + 1.57·10<sup>-4</sup>·S<sub>u</sub> + 0.0109 <br>%ReportText%")
                mRepMan.WriteValue("ReportText", "C = " & Math.Round(c, 4).ToString & " bar<sup>½</sup> <br>%ReportText%")
                Try
                    ' With C ≈ 0.0422, Ai = 100 m² and pred = 0.04 bar, Av = 0.0422 · 100 / 0.2 ≈
                    ' 21.1 m².
                    Av = c * vessel.Ai / predmax ^ 0.5
                Catch
                End Try
                mRepMan.WriteValue("ReportText", " A<sub>v</sub> = " & Math.Round(Av, 2) & " m² <br>%ReportText%")

                'Panel Inertia
                'Case 1: Panel inertia higher than 40
                'Case 2: Panel Inertia lower or equal than 40
                If vessel.Reliefs(0).Inertia <= 40 Then    'M limitation in kg/m2
                    ' The panel-inertia correction is worked out only when the inertia is at most
                    ' 40 kg/m² and KSt is at most 130. Otherwise only an info line is written, and
                    ' Av keeps the Eq. 6.1 value.
                    If vessel.Dust.KSt <= 130 Then      'Kst per BarxM/s
                        mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sCVA_PanelInertiaTestInfo & "<br>%ReportText%")

                        'Calculate M2
                        Dim M0 As Double = (6.67 * predmax ^ 0.2 * vessel.ReliefCount ^ 0.3 * (vessel.Volume / Math.Sqrt(vessel.Dust.KSt))) ^ 1.67
                        mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sCVA_PanelInertiaMTInfo & "[6.67 · p<sub>red</sub><sup>0.2</sup> · n<sup>0.3</sup> · V · K<sub>G</sub><sup>-0.5</sup> ]<sup>1.67</sup> <br>%ReportText%")
                        mRepMan.WriteValue("ReportText", " M<sub>T</sub> = " & Math.Round(M0, 2) & " kg/m² <br>%ReportText%")

                        ' A KSt of 0 makes M_T infinite, so this comparison then always takes the
                        ' no-correction branch.
                        If vessel.Reliefs(0).Inertia <= M0 Then
                            '-- Case 1a: M<M0 ; use A_v0 beim Klappendeckel
                            mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sCVA_PanelInertiaNoCorr & "<br>%ReportText%")

                        Else
                            '-- Case 1b: M>M0             -- correct vent area for panel inertia --
                            mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sCVA_PanelInertiaCorr & "<br>%ReportText%")
                            If vessel.Dust.KSt < 75 Then
                                mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sCVA_KStLowInfo & "<br>%ReportText%")
                                ' KSt values below 75 are replaced by 75 in the square root, which
                                ' gives a floor of about 8.66 on that factor.
                                dAi = Av * 0.0075 * vessel.Reliefs(0).Inertia ^ 0.6 * Math.Sqrt(75) / vessel.ReliefCount ^ 0.3 * (1 / (vessel.Volume * predmax ^ 0.2))
                            Else
                                dAi = Av * 0.0075 * vessel.Reliefs(0).Inertia ^ 0.6 * Math.Sqrt(vessel.Dust.KSt) / vessel.ReliefCount ^ 0.3 * (1 / (vessel.Volume * predmax ^ 0.2))
                            End If
                            mRepMan.WriteValue("ReportText", "&Delta;A<sub>i</sub> = A<sub>v</sub> · 0.0075 · M<sup>0.6</sup> · K<sub>G</sub><sup>0.5</sup> · n<sup>-0.3</sup> · V<sup>-1</sup> · p<sub>red</sub><sup>-0.2</sup><br>%ReportText%")

                            mRepMan.WriteValue("ReportText", " &Delta;A<sub>i</sub> = " & Math.Round(dAi, 2) & " m² <br>%ReportText%")
                            mRepMan.WriteValue("ReportText", "A<sub>v</sub> = &Delta;A<sub>i</sub> + A<sub>v</sub> <br>%ReportText%")
                            ' The increment is proportional to Av, so in effect Av is multiplied
                            ' by (1 + 0.0075·M^0.6·K^0.5·n^-0.3/(V·pred^0.2)).
                            Av = Av + dAi
                        End If

                    Else
                        mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sCVA_PanelInertiaKStToHighInfoRoom & "<br>%ReportText%")
                    End If
                Else
                    'The intended Option is a Round Panel than proceed
                    mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sCVA_PanelInertiaToHighInfoRoom & "<br>%ReportText%")
                    ' The comparison 1 < 0 does not hold, so the too-high-inertia message is
                    ' always recorded on this path. Av is not changed.
                    mErrMan.IsRangeOK(1.0, "<", 0, , , My.NFPA68_07Resources.cmNFPA68_07.sCVA_PanelInertiaToHighInfoRoom)
                End If

                mRepMan.WriteValue("ReportText", " A<sub>v</sub> = " & Math.Round(Av, 2) & " m² <br>%ReportText%")
            ElseIf vessel.EnclosureType = enEnclosureType.Vessel Then
                'Calculate as Vessel
                If vessel.Reliefs(0).VentDuct.Length > 0 Then
                    'Vent Duct is installed, Calculate the predmax from Vent Duct Pbar
                    Dim ppred As Double = predmax
                    ' The given predmax is treated as the pressure with the duct in place. It is
                    ' kept as ppred and replaced below by the pred read back from the p/pbar
                    ' table.
                    mErrMan.Pred = ppred

                    Dim listState As Boolean = mErrMan.EnableList
                    Dim repState As Boolean = Me.RepMan.Enabled
                    Me.RepMan.Enabled = False
                    mErrMan.EnableList = False
                    ' The lookup runs with reporting and the error list off. When the table has no
                    ' crossing, CalcVentDuctPred returns 0.09, which then fails the 0.1 to 2.0
                    ' check just below.
                    predmax = CalcVentDuctPred(ppred, vessel)
                    mErrMan.EnableList = listState
                    Me.RepMan.Enabled = repState

                    mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sReportVentDuct & "<br>%ReportText%")
                    mRepMan.WriteValue("VentDuctLen", vessel.Reliefs(0).VentDuct.Length, 2)

                    ' From here on predmax is the value from the table. The range check and all
                    ' later formulas use it, not the caller's value.
                    mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2.0, My.VDI95Resources.cmVDI95.sCVA_DuctPredNotValid)

                    'Error List
                    If vessel.Reliefs(0).VentDuct.Length < 3.0 Then
                        ' Duct lengths above 6 m write neither equation line. CalcVentDuctPbar
                        ' also returns 0 for such lengths.
                        mRepMan.WriteValue("ReportText", "L < 3m <br>%ReportText%")
                        mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sReportF6_8 & "<br>%ReportText%")
                    ElseIf vessel.Reliefs(0).VentDuct.Length <= 6.0 Then
                        mRepMan.WriteValue("ReportText", "L &ge; 3m <br>%ReportText%")
                        mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sReportF6_9 & "<br>%ReportText%")
                    End If
                    mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sReportVentDuctPbarP & "<br>%ReportText%")
                    ' PredOrg receives the value from the table, and P'red receives the caller's
                    ' original pressure.
                    mRepMan.WriteValue("PredOrg", predmax, 2)
                    mRepMan.WriteValue("P'red", ppred, 2)
                End If
                mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sReportCalcVessel & "<br>%ReportText%")

                'Check for Pred, V and KSt
                mErrMan.IsRangeOK(vessel.Dust.KSt, "<=", 550, , , My.NFPA68_07Resources.cmNFPA68_07.sCVA_Kst)
                mErrMan.IsRangeOK(0.05, "<=", predmax, "<=", 2, My.NFPA68_07Resources.cmNFPA68_07.sCVA_Pred)
                mErrMan.IsRangeOK(vessel.Reliefs(0).Pstat, "<=", 0.5, , , My.NFPA68_07Resources.cmNFPA68_07.sCVA_Pstat)
                mErrMan.IsRangeOK(vessel.Volume, "<=", 1000, , , My.NFPA68_07Resources.cmNFPA68_07.sCVA_Vol)

                'Calculate A0 as start Value
                mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sReportF6_5 & "<br>%ReportText%")

                ' Example with KSt = 100, pred = 1 bar, Pstat = 0.1 and V = 27 m³: log10 gives 2,
                ' so 0.127·2 − 0.0567 = 0.1973. The Pstat term is 0 and 27^(2/3) = 9, so Av ≈
                ' 1.776 m². A Pstat below 0.1 makes the second term negative.
                Av = ((0.127 * Math.Log10(vessel.Dust.KSt) - 0.0567) * predmax ^ -0.582 + 0.175 * predmax ^ -0.572 * (vessel.Reliefs(0).Pstat - 0.1)) * vessel.Volume ^ (2.0 / 3.0)

                'Elongated enclosure correction
                If 2 <= vessel.HzuD And vessel.HzuD <= 5 Then
                    mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sReportF6_6 & "<br>%ReportText%")
                    dA = Av * vessel.Dust.KSt * (vessel.HzuD - 2) ^ 2 / 750
                    mRepMan.WriteValue("ReportText", " &Delta;A = " & Math.Round(dA, 2) & " m² <br>%ReportText%")
                    Av = Av + dA
                End If

                mRepMan.WriteValue("ReportText", " A<sub>v</sub> = " & Math.Round(Av, 2) & " m² <br>%ReportText%")
            End If   'Room or vessel
        Else    'All other calculations then Gasmix
            mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sCVA_Dust & "<br>%ReportText%")

            'Check Kst,Pmax, V, L
            mErrMan.IsRangeOK(5.0, "<=", vessel.Dust.Pmax, "<=", 12.0, My.NFPA68_07Resources.cmNFPA68_07.sCVA_DustPmax)
            mErrMan.IsRangeOK(10.0, "<=", vessel.Dust.KSt, "<=", 800.0, My.NFPA68_07Resources.cmNFPA68_07.sCVA_DustKSt)
            mErrMan.IsRangeOK(0.1, "<=", vessel.Volume, "<=", 10000.0, My.NFPA68_07Resources.cmNFPA68_07.sCVA_DustV)
            mErrMan.IsRangeOK(1.0, "<=", vessel.HzuD, "<=", 6.0, My.NFPA68_07Resources.cmNFPA68_07.sCVA_DustHzuD)

            mErrMan.IsRangeOK(vessel.Reliefs(0).Pstat, "<=", 0.75, , , My.NFPA68_07Resources.cmNFPA68_07.sCVA_DustPstat)

            mRepMan.WriteValue("ReportText", "A<sub>v0</sub> = 1·10<sup>-4</sup>·(1 + 1.54·P<sub>stat</sub><sup>4/3</sup>)·K<sub>St</sub>·V<sup>3/4</sup>·(p<sub>max</sub>/p<sub>red</sub>-1)<sup>&frac12;</sup><br>%ReportText%")
            'Calculation
            Dim Av0Temp As Double = 0.0001 * (1 + 1.54 * vessel.Reliefs(0).Pstat ^ (4 / 3)) * vessel.Dust.KSt * vessel.Volume ^ (3 / 4) * Math.Sqrt(vessel.Dust.Pmax / predmax - 1)  'Eq. 6.2
            mRepMan.WriteValue("ReportText", " A<sub>v0</sub> = " & Math.Round(Av0Temp, 2) & " m² <br>%ReportText%")

            'Elongated Enclosure Corr. = Av0 * (1 + 0.6 * (L/D–2)^0.75)
            '1 to 2
            dA = 0
            ' An HzuD below 1 or above 6 matches neither branch. Av1 then stays 0, and every later
            ' area derived from it is 0 too.
            If vessel.HzuD >= 1 And vessel.HzuD <= 2 Then
                mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sCVA_NoElongCorr & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "A<sub>v1</sub> = A<sub>v0</sub><br>%ReportText%")
                Av1 = Av0Temp
                '2 to six
            ElseIf vessel.HzuD > 2 And vessel.HzuD <= 6 Then
                mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sCVA_ElongCorr & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "A<sub>v1</sub> = A<sub>v0</sub>·[1 + 0.6·(L/D-2)<sup>3/4</sup>·exp(-0.95·p<sub>red</sub><sup>2</sup>)]<br>%ReportText%")
                ' The exp term fades as pred rises. For HzuD = 3 and pred = 0.5, the factor is 1 +
                ' 0.6 · 1 · e^(−0.2375) ≈ 1.47.
                Av1 = Av0Temp * (1 + 0.6 * (vessel.HzuD - 2) ^ (3 / 4) * Math.Exp(-0.95 * predmax ^ 2))
            End If
            mRepMan.WriteValue("ReportText", " A<sub>v1</sub> = " & Math.Round(Av1, 2) & " m² <br>%ReportText%")

            'process speed only for enclosures
            mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sCVA_ProcessSpeedInfo & "<br>%ReportText%")
            If vessel.EnclosureType = enEnclosureType.Vessel Then
                mRepMan.WriteValue("ReportText", "v<sub>tan</sub> = " & Math.Round(vessel.Vtan, 2) & " m/s <br>%ReportText%")
                mRepMan.WriteValue("ReportText", "v<sub>axial</sub> = " & Math.Round(vessel.Vaxial, 2) & " m/s <br>%ReportText%")

                If vessel.Vtan <= 20 And vessel.Vaxial <= 20 Then
                    mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sCVA_NoProcessSpeedCorr & "<br>%ReportText%")
                    Av2 = Av1
                    mRepMan.WriteValue("ReportText", "A<sub>v2</sub> = A<sub>v1</sub><br>%ReportText%")
                Else
                    mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sCVA_ProcessSpeedCorr & "<br>%ReportText%")
                    ' The larger of the two speeds above 20 m/s raises the area linearly. At 56
                    ' m/s the factor is 1 + 36/36 · 0.7 = 1.7.
                    Av2 = (1 + (Math.Max(vessel.Vaxial, vessel.Vtan) - 20) / 36 * 0.7) * Av1 'Eq. 6.4
                    mRepMan.WriteValue("ReportText", "A<sub>v2</sub> = A<sub>v1</sub>·[1 + 0.7/36·(max(v<sub>axial</sub>,v<sub>tan</sub>)-20)]<br>%ReportText%")
                End If

                mRepMan.WriteValue("ReportText", " A<sub>v2</sub> = " & Math.Round(Av2, 2) & " m² <br>%ReportText%")

            Else 'It is a room
                mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sCVA_RoomCorr & "<br>%ReportText%")
                ' Rooms always get the factor 1.7, whatever the Vtan and Vaxial values are.
                Av2 = Av1 * 1.7
                mRepMan.WriteValue("ReportText", "A<sub>v2</sub> = 1.7 · A<sub>v1</sub><br>%ReportText%")
                mRepMan.WriteValue("ReportText", " A<sub>v2</sub> = " & Math.Round(Av2, 2) & " m² <br>%ReportText%")
            End If

            'Panel Inertia
            'Case 1: Panel inertia higher than 40
            'Case 2: Panel Inertia lower or equal than 40

            '6.5.4 Panel Inertia
            mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sCVA_PanelInertiaMInfo & Math.Round(vessel.Reliefs(0).Inertia, 2) & If(vessel.Reliefs(0).Inertia <= 40, " kg/m² &le; 40 kg/m² <br>%ReportText%", " kg/m² &gt; 40 kg/m² <br>%ReportText%"))
            ' The inertia limit and M_T test mirror the gas-room path, but here the result goes to
            ' Av3 and the KSt limit of 130 is not applied.
            If vessel.Reliefs(0).Inertia <= 40 Then    'M limitation in kg/m2
                mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sCVA_PanelInertiaTestInfo & "<br>%ReportText%")
                Dim M0 As Double = (6.67 * predmax ^ 0.2 * vessel.ReliefCount ^ 0.3 * (vessel.Volume / Math.Sqrt(vessel.Dust.KSt))) ^ 1.67
                mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sCVA_PanelInertiaMTInfo & "[6.67 · p<sub>red</sub><sup>0.2</sup> · n<sup>0.3</sup> · V · K<sub>St</sub><sup>-0.5</sup> ]<sup>1.67</sup> <br>%ReportText%")
                mRepMan.WriteValue("ReportText", " M<sub>T</sub> = " & Math.Round(M0, 2) & " kg/m² <br>%ReportText%")
                If vessel.Reliefs(0).Inertia <= M0 Then
                    '-- Case 1a: M<M0 ; use A_v2 beim Round Panel --
                    mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sCVA_PanelInertiaNoCorr & "<br>%ReportText%")
                    mRepMan.WriteValue("ReportText", "A<sub>v3</sub> = A<sub>v2</sub><br>%ReportText%")
                    Av3 = Av2
                Else
                    '-- Case 1b: M>M0             -- correct vent area for panel inertia --
                    'Den Wert A_v3 -> A_v2 (1 + 0.0075(...) )
                    mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sCVA_PanelInertiaCorr & "<br>%ReportText%")
                    mRepMan.WriteValue("ReportText", "A<sub>v3</sub> = A<sub>v2</sub> ·[ 1 + 0.0075 · M<sup>0.6</sup> · K<sub>St</sub><sup>0.5</sup> · n<sup>-0.3</sup> · V<sup>-1</sup> · p<sub>red</sub><sup>-0.2</sup> ]<br>%ReportText%")
                    If vessel.Dust.KSt < 75 Then
                        mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sCVA_KStLowInfo & "<br>%ReportText%")
                        ' Same 75 floor as in the gas-room branch. Av3 is Av2 multiplied by one
                        ' plus the inertia term.
                        Av3 = Av2 + Av2 * 0.0075 * vessel.Reliefs(0).Inertia ^ 0.6 * Math.Sqrt(75) / vessel.ReliefCount ^ 0.3 * (1 / (vessel.Volume * predmax ^ 0.2))
                    Else
                        Av3 = Av2 + Av2 * 0.0075 * vessel.Reliefs(0).Inertia ^ 0.6 * Math.Sqrt(vessel.Dust.KSt) / vessel.ReliefCount ^ 0.3 * (1 / (vessel.Volume * predmax ^ 0.2))
                    End If
                End If  'M < M0; Eq. 6.7
            Else
                mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sCVA_PanelInertiaToHighInfo & "<br> A<sub>v3</sub> = A<sub>v2</sub> <br>%ReportText%")
                ' The comparison 1 < 0 does not hold, so the message is always recorded. Av3 still
                ' takes Av2.
                mErrMan.IsRangeOK(1.0, "<", 0, , , My.NFPA68_07Resources.cmNFPA68_07.sCVA_PanelInertiaToHighInfo)
                Av3 = Av2
            End If
            mRepMan.WriteValue("ReportText", " A<sub>v3</sub> = " & Math.Round(Av3, 2) & " m² <br>%ReportText%")

            ' The ratio of pred to Pmax is the lower bound on fill fraction. With pred = 0.5 and
            ' Pmax = 9, Ptrans ≈ 0.0556.
            Dim Ptrans As Double = predmax / vessel.Dust.Pmax
            'Und die Warscheinlichkeit von Staubverwirblung

            '6.5.5 Partial Enclosure Filling
            mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sCVA_PartialVInfo & "<br>%ReportText%")
            mRepMan.WriteValue("ReportText", "X<sub>r</sub> = " & Math.Round(vessel.FillFraction, 2) & "<br>%ReportText%")
            ' Fill fractions below Ptrans set Av4 to 0, those from Ptrans up to just below 1 are
            ' reduced by Eq. 6.8, and 1 or more keep Av3.
            If vessel.FillFraction < Ptrans Then
                mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sCVA_PartialVNoVenting & "<br>%ReportText%")
                Av4 = 0.0
            ElseIf vessel.FillFraction < 1 Then
                'Eq. 6.8
                Av4 = Av3 * (vessel.FillFraction ^ (-1 / 3)) * Math.Sqrt((vessel.FillFraction - Ptrans) / (1 - Ptrans))
            Else
                mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sCVA_PartialVNoCorr & "<br> A<sub>v4</sub> = A<sub>v3</sub> <br>%ReportText%")
                Av4 = Av3
            End If
            mRepMan.WriteValue("ReportText", " A<sub>v4</sub> = " & Math.Round(Av4, 2) & " m² <br>%ReportText%")

            '6.5.6 Vent duct
            ' An Av4 of 0 needs no vent, so the duct leaves it as it is.
            If vessel.Reliefs(0).VentDuct.Length = 0 Or Av4 <= 0 Then
                mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sCVA_VentDuctNoCorr & "<br> A<sub>vf</sub> = A<sub>v4</sub> <br>%ReportText%")
                AvfTemp = Av4
            Else
                mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sCVA_VentDuctCorr & "<br>%ReportText%")

                'Verify mData.ventduct.K
                mErrMan.IsRangeOK(vessel.Reliefs(0).VentDuct.K, ">=", 1.5, , , "K darf nicht kleiner als K<sub>0</sub> = 1.5 sein")

                'increment or decrement
                dA = 0.1
                Dim increment As Boolean = True
                'we asume bursting diaphragm
                Dim K0 As Double = 1.5
                AvfTemp = Av4
                E1 = AvfTemp * vessel.Reliefs(0).VentDuct.Length / vessel.Volume
                E2 = 10 ^ 4 * AvfTemp / ((1 + 1.54 * vessel.Reliefs(0).Pstat ^ (4 / 3)) * vessel.Dust.KSt * vessel.Volume ^ (3 / 4))
                ' A first evaluation at the starting guess Av4 decides the search direction. The
                ' iteration then looks for an AvfTemp equal to the Avf computed from it.
                Avf = Av4 * (1 + 1.18 * E1 ^ 0.8 * E2 ^ 0.4) * Math.Sqrt(vessel.Reliefs(0).VentDuct.K / K0)

                ' increment / decrement the vent area
                increment = Avf > AvfTemp
                Do
                    ' Each pass adds dA. When the computed Avf falls on the far side of AvfTemp
                    ' for the chosen direction, dA is halved and AvfTemp is moved back by twice
                    ' the new dA, which is one old step, so the next pass retries with the smaller
                    ' step.
                    AvfTemp += dA
                    E1 = AvfTemp * vessel.Reliefs(0).VentDuct.Length / vessel.Volume
                    E2 = 10 ^ 4 * AvfTemp / ((1 + 1.54 * vessel.Reliefs(0).Pstat ^ (4 / 3)) * vessel.Dust.KSt * vessel.Volume ^ (3 / 4))
                    Avf = Av4 * (1 + 1.18 * E1 ^ 0.8 * E2 ^ 0.4) * Math.Sqrt(vessel.Reliefs(0).VentDuct.K / K0)
                    If increment And Avf < AvfTemp Then
                        dA = dA / 2
                        AvfTemp -= 2 * dA
                    End If
                    If (Not increment) And Avf > AvfTemp Then
                        dA = dA / 2
                        AvfTemp -= 2 * dA
                    End If
                    ' Repeated halving eventually underflows dA to exactly 0, which stops the loop
                    ' without converging.
                    If dA = 0 Then Exit Do


                    ' Values that still differ at 4 decimals continue the search unless Avf has
                    ' grown past 50 · Av4. In that case an error is recorded and the area is set
                    ' to 0. Values that agree at 4 decimals end the loop.
                    If Math.Round(AvfTemp, 4) <> Math.Round(Avf, 4) Then
                        If Not (Avf > 50 * Av4) Then Continue Do
                        mErrMan.IsRangeOK(1, "<=", 0, , , My.NFPA68_07Resources.cmNFPA68_07.sCVA_VentDuctIterationStopped)
                        AvfTemp = 0
                    End If
                    Exit Do
                Loop
                mRepMan.WriteValue("ReportText", "A<sub>vf</sub> = " & Math.Round(AvfTemp, 4) & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "E<sub>1</sub> = A<sub>vf</sub> · L<sub>Duct</sub>/V = " & Math.Round(E1, 4) & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "E<sub>2</sub> = 10<sup>4</sup> · A<sub>vf</sub> / ((1 + 1.54 · P<sub>stat</sub><sup>(4 / 3)</sup>) · K<sub>St</sub> · V<sup>(3 / 4)</sup>) = " & Math.Round(E2, 4) & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "A<sub>vf</sub> =  A<sub>v4</sub> * (1 + 1.18 · E<sub>1</sub><sup>0.8</sup> · E<sub>2</sub><sup>0.4</sup>) · (K/K<sub>0</sub>)<sup>&frac12;</sup> = " & Math.Round(Avf, 4) & "m²<br>%ReportText%")
            End If
            ' The returned dust area is AvfTemp. It is 0 when partial filling needs no venting or
            ' when the duct iteration stopped.
            Av = AvfTemp
            mRepMan.WriteValue("ReportText", "A<sub>vf</sub> = " & Math.Round(Av, 2) & "m²<br>%ReportText%")
        End If

        Return Av
    End Function
    'Reports the current safety vent area (avt) for a given Pred
    Public Function CalcPredFromAe(ByVal Ae As Double, ByVal Vessel As melnedorEnclosure, Optional ByVal pStart As Double = 0.1, Optional ByVal pEnd As Double = 2.0) As Double Implements ICalcMethod.CalcPredFromAe
        'Get the predmax from environment, Valid only between 0.1 and 2
        Dim pred As Double = 1.25616
        ' Starts at pred = 1.25616 with a step of 0.2. Since the area falls as pred rises, a
        ' too-large area moves pred up and a too-small one moves it down.
        Dim dA As Double = 0.2
        Dim Av As Double
        Dim Increment As Boolean = True
        Dim listState As Boolean = mErrMan.EnableList
        Dim repState As Boolean = Me.RepMan.Enabled
        ' Turned off so that the many CalcVentArea calls in the loop add no report lines or
        ' checks. Only the final range check on pred is recorded.
        mErrMan.EnableList = False 'Disable the error list
        Me.RepMan.Enabled = False  'Disable the reportlist
        Do
            Av = CalcVentArea(pred, Vessel)
            ' The loop ends when the area matches Ae within 0.0001, when pred has passed pStart
            ' or pEnd, or when the step no longer changes pred.
            If Math.Abs(Av - Ae) < 0.0001 Then Exit Do 'Endbedingung hohe Anzahl an Iterationen verhindert große Rechenzeiten
            If Av > Ae Then
                If pred > pEnd Then Exit Do
                pred += dA
                ' The step is halved each time the direction reverses, so the search narrows
                ' around the crossing like a bisection.
                If Increment = False Then dA = dA / 2
                Increment = True
            Else
                If pred < pStart Then Exit Do
                pred -= dA
                If Increment = True Then dA = dA / 2
                Increment = False
            End If
        Loop Until pred + dA = pred And pred - dA = pred
        mErrMan.EnableList = listState
        Me.RepMan.Enabled = repState
        ' The pred returned may lie just outside pStart to pEnd, because the bound exits above
        ' happen only after pred has already passed a limit.
        mErrMan.IsRangeOK(0.1, "<=", pred, "<=", 2, "")
        Return pred
    End Function

    'Calculates the Recoil/reversed impulse duration
    Public Function CalcRecoilDuration(ByVal pred As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilDuration
        ' This check runs before the flags are saved, so it is recorded with the caller's list
        ' state.
        mErrMan.IsRangeOK(Vessel.Reliefs(0).VentDuct.Length, "=", 0, "", 0, My.NFPA68_07Resources.cmNFPA68_07.sCRD_NoVentDuct)
        Dim Duration As Double

        Dim listState As Boolean = mErrMan.EnableList
        Dim repState As Boolean = Me.RepMan.Enabled
        mErrMan.Pred = pred
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False 'Disable the error list
        Me.RepMan.Enabled = False  'Disable the reportlist
        'Calculate
        Duration = 0.0043 * (Vessel.Dust.Pmax / pred) ^ 0.5 * (Vessel.Volume / CalcVentArea(pred, Vessel))
        mErrMan.EnableList = listState
        Me.RepMan.Enabled = repState

        mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sReportF5_4 & "<br>%ReportText%")
        mRepMan.WriteValue("ReportText", " t<sub>f</sub> = " & Math.Round(Duration, 2) & " s <br>%ReportText%")

        Return Duration
    End Function
    ' The recoil or reversed impulse
    Public Function CalcRecoilImpulse(ByVal pred As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilImpulse
        Dim Impulse As Double
        Dim rf As Double
        Dim dt As Double

        Dim listState As Boolean = mErrMan.EnableList
        Dim repState As Boolean = Me.RepMan.Enabled

        mErrMan.Pred = pred
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False 'Disable the error list
        Me.RepMan.Enabled = False  'Disable the reportlist
        rf = CalcRecoilForce(pred, Vessel)
        ' LastCalkOk was set to True just above, so a False here comes from the recoil-force call.
        ' It is reset before the duration call so each follow-up message refers to its own step.
        If Not mErrMan.LastCalkOk Then mErrMan.IsRangeOK(1, "=", 0, "", 0, My.NFPA68_07Resources.cmNFPA68_07.sCRI_FrNotValid)
        mErrMan.LastCalkOk = True
        dt = CalcRecoilDuration(pred, Vessel)
        If Not mErrMan.LastCalkOk Then mErrMan.IsRangeOK(1, "=", 0, "", 0, My.NFPA68_07Resources.cmNFPA68_07.sCRI_tfNotValid)
        'Calculate
        mErrMan.EnableList = listState
        Me.RepMan.Enabled = repState
        mRepMan.WriteValue("ReportText", "I = 0,52 · F<sub>r</sub> · t<sub>f</sub><br>%ReportText%")

        ' With Fr = 120 and tf = 0.129 s, I = 0.52 · 120 · 0.129 ≈ 8.05.
        Impulse = 0.52 * rf * dt
        mRepMan.WriteValue("ReportText", " I = " & Math.Round(Impulse, 2) & " kN·s <br>%ReportText%")
        Return Impulse
    End Function
    'Calculates pred for a given pbar from the p/pbar table
    Public Function CalcVentDuctPred(ByVal pbar As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentDuctPred
        ' Builds the table on first use. The call passes the x and y fields ByRef to GetPPbar,
        ' which reads and fills those same fields.
        GetPPbar(vessel, x, y)
        ' Seeding du with the first difference makes the first product non-negative, so a crossing
        ' is counted only between neighbouring entries, plus exact hits.
        Dim du As Double = pbar - y(0) 'Temp value
        Dim dpred As Double = 100
        Dim minEntry As Double = 100
        Dim entryFound As Double = 0
        Dim entry As Double
        For i As Integer = 0 To x.Length - 1
            dpred = pbar - y(i)
            ' A sign change between neighbours counts as one crossing, and an exact match counts
            ' as another. More than one means several pred values fit this pbar.
            If dpred * du < 0 Then entryFound += 1
            If dpred = 0 Then entryFound += 1

            ' Independent of the crossing count, the x whose y lies nearest to pbar is kept. The
            ' first of equally near entries wins, since the test is strict.
            If Math.Abs(dpred) < minEntry Then
                minEntry = Math.Abs(dpred)
                entry = x(i)
            End If
            du = dpred
        Next
        If entryFound > 1 Then mErrMan.IsRangeOK(0, "=", 1, , , My.VDI02Resources.cmVDI02.sCVDP_MorePPSolutions)
        If entryFound = 0 Then mErrMan.IsRangeOK(0, "=", 1, , , My.VDI02Resources.cmVDI02.sCVDP_NoPPSolution)

        'if the pbar value is not found -> insert 0.09
        If entryFound = 0 Then entry = 0.09
        Return entry
    End Function
    'Calculates the pbar of the vent duct for a given pred
    Public Function CalcVentDuctPbar(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentDuctPbar
        Dim pbm As Double
        If vessel.Dust.IsGas Then
            ' Only gas with a duct of at most 6 m gets a value. Dust and longer ducts return 0,
            ' which makes those table entries 0.
            If vessel.Reliefs(0).VentDuct.Length < 3 Then
                pbm = (predmax / 0.779) ^ 0.8613264427217915
            ElseIf vessel.Reliefs(0).VentDuct.Length <= 6 Then
                pbm = (predmax / 0.172) ^ 0.5165289256198348
            End If
        End If
        Return pbm
    End Function
    'Special Method for calculation purpose
    Public Sub GetPPbar(ByVal vessel As melnedorEnclosure, ByRef p() As Double, ByRef pbar() As Double) Implements ICalcMethod.GetPPbar
        Dim pred As Double
        Dim entry As Double
        Dim count As Integer = 0
        Dim steps As Double = 0.0001
        If x Is Nothing Then
            ' 1.9 / 0.0001 rounds to 19000, so each array has indices 0 to 19000 and holds pred
            ' from 0.1 to 2.0.
            ReDim x(CInt(1.9 / steps))
            ReDim y(CInt(1.9 / steps))
            Do
                pred = 0.1 + count * steps
                ' Each entry comes from CalcVentDuctPbar for the vessel passed in the first call.
                ' Later calls reuse the table even for a different vessel until DelPPbar clears
                ' it.
                entry = CalcVentDuctPbar(pred, vessel)
                x(count) = pred
                y(count) = entry
                count += 1
            Loop Until count = CInt(1.9 / steps) + 1
        End If

        ' .NET arrays are reference types, so the caller receives the cached arrays themselves,
        ' and writing into p or pbar changes the cache.
        p = x
        pbar = y
    End Sub

    Public Function CalcPextR(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure, ByRef r() As Double, ByRef pextr() As Double) As Double Implements ICalcMethod.CalcPextR
        'Variables
        Dim rpara As Double 'distance for pext as function r
        Dim flameL As Double 'flame length
        flameL = CalcFlameLength(predmax, Vessel)
        Dim pextMax As Double 'pext,max
        pextMax = CalcPextMax(predmax, Vessel)
        Dim rMax As Double 'Distance to vent
        ' The profile runs from 0.2·D, the distance used in CalcPextMaxDistance, out to 5·D.
        rMax = 5 * flameL

        ReDim r(100)
        ReDim pextr(100)
        Dim i As Integer = 0
        ' A floating Step over 100 intervals fills up to 101 points, matching arrays with indices
        ' 0 to 100. A flame length of 0 makes the step 0.
        For rpara = 0.2 * flameL To rMax Step (rMax - 0.2 * flameL) / 100
            r(i) = rpara
            ' Pressure falls as 1/r from pext,max at 0.2·D. At 5·D it is pext,max / 25.
            pextr(i) = pextMax * (0.2 * flameL / rpara)
            i += 1
        Next
        ' These range checks run after the profile is built and do not change its values. The
        ' return value is always 1.
        mErrMan.IsRangeOK(0.3, "<=", Vessel.Volume, "<=", 10.0 ^ 4, My.NFPA68_07Resources.cmNFPA68_07.sCPE_V)

        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, , , My.NFPA68_07Resources.cmNFPA68_07.sCPE_pstat)

        'All not fulfilled Criteria are now listet in the Errormanager

        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1.0, My.NFPA68_07Resources.cmNFPA68_07.sCPE_pred)

        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, , , My.NFPA68_07Resources.cmNFPA68_07.sCPE_KSt)

        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9, , , My.NFPA68_07Resources.cmNFPA68_07.sCPE_pmax)
        Return 1
    End Function

    'Calculates the externally venting pressure depending on a distance and flamewidth
    Public Function CalcPextRW(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure, ByVal w As Double, ByRef r() As Double, ByRef pextr() As Double) As Double Implements ICalcMethod.CalcPextRW
        Return -1

    End Function
#End Region
End Class
