''' <summary>
''' Sizes explosion vents and derives the values that follow from a vent area: reduced pressure,
''' external pressure and its fall-off with distance, flame length, and recoil force, duration and
''' impulse. CalcVentArea is the hub. Most other calculations call it with the report manager and
''' the error list switched off, then restore both and test LastCalkOk to see whether a nested range
''' check failed. When the first relief has a vent duct, CalcVentArea replaces P_red by searching a
''' P_red/P_bar table that GetPPbar builds through CalcVentDuctPbar and caches in x and y. That
''' table is reused for any vessel until DelPPbar clears it, and only Reliefs(0) of the enclosure is
''' ever read.
''' </summary>
Public Class NFPA68
    Implements ICalcMethod


    ''' <summary>
    ''' Cached table filled by GetPPbar: x holds P_red from 0.1 to 2.0 in steps of 0.0001 and y the
    ''' matching P_bar; every call on this instance shares it until DelPPbar clears it.
    ''' </summary>
    Private x(), y() As Double
    ''' <summary>
    ''' Method name written into the error manager each time ErrMan is read.
    ''' </summary>
    Dim sMethodName As String = My.NFPA68Resources.cmNFPA68.sMethodName
    Private mErrMan As New melnedorErrorManager
    Private mRepMan As New melnedorReportManager
    ''' <summary>
    ''' Dropping both arrays makes the next GetPPbar call rebuild the table; without it GetPPbar
    ''' keeps returning the table of the vessel it was first built for.
    ''' </summary>
    Public Sub DelPPbar() Implements ICalcMethod.DelPPbar
        ' Tabelle zerstören
        x = Nothing
        y = Nothing
    End Sub
    Public Property ErrMan() As melnedorErrorManager Implements ICalcMethod.ErrMan
        Get
            ' Each read sets Method before handing out the manager, including a manager assigned
            ' through the setter.
            mErrMan.Method = sMethodName
            Return mErrMan
        End Get
        Set(ByVal Value As melnedorErrorManager)
            mErrMan = Value
        End Set
    End Property

    Public Property RepMan() As melnedorReportManager Implements ICalcMethod.RepMan
        Get

            ' RepMan and mRepMan are the same object, so the methods below switch Enabled through
            ' either name.
            Return mRepMan
        End Get
        Set(ByVal Value As melnedorReportManager)
            mRepMan = Value
        End Set
    End Property

    ' Maximale Explosionsfläche
    Private mMaxArea As Double

    Public Property MaxArea() As Double Implements ICalcMethod.MaxArea
        Get
            Return mMaxArea
        End Get
        Set(ByVal Value As Double)
            mMaxArea = Value
        End Set
    End Property

    'Flammenlänge nach NFPA68 Abschnitt 7.3.2.6
    Public Function CalcFlameLength(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcFlameLength
        Dim Lf As Double

        ' D_F = 10·V^(1/3) only for horizontal venting of the first relief; V = 10 m³ gives
        ' 10·2.154 = 21.54 m, V = 1000 m³ gives 100 m.
        If Vessel.Reliefs(0).VentingDirection = enVentingDirection.horizontal Then
            Lf = 10 * Vessel.Volume ^ (1 / 3)
        Else
            ' Checks 0 = 1, which never holds, so the no-vertical-venting message goes through the
            ' range check while the length stays 0.
            mErrMan.IsRangeOK(0, "=", 1, , 0, My.NFPA68Resources.cmNFPA68.sCFL_NoVertical)
            Lf = 0
        End If

        ' Limits of the correlation, checked after the result is known: V 0.3 to 10000 m³, P_stat
        ' at most 0.1, P_red 0.1 to 1 and K_St at most 200.
        mErrMan.IsRangeOK(0.3, "<=", Vessel.Volume, "<=", 10000, My.NFPA68Resources.cmNFPA68.sCFL_V)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, , 0, My.NFPA68Resources.cmNFPA68.sCFL_pstat)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1, My.NFPA68Resources.cmNFPA68.sCFL_pred)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, , 0, My.NFPA68Resources.cmNFPA68.sCFL_KSt)

        ' Every report text ends with %ReportText% again, keeping the placeholder for the next
        ' line.
        mRepMan.WriteValue("ReportText", "D<sub>F</sub> = 10·(V)<sup>1/3</sup> <br>%ReportText%")
        mRepMan.WriteValue("ReportText", "D<sub>F</sub> = " & Math.Round(Lf, 2).ToString & " m<br>%ReportText%")

        Return Lf
    End Function

    'Flammenbreite nicht verfügbar
    Public Function CalcFlameWidth(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcFlameWidth
        ' Returns -1 for every input; no flame-width correlation is applied.
        Return -1
    End Function

    'maximaler externer Explosionsdruck nach NFPA68 Abschnitt 7.3.2.6
    Public Function CalcPextMax(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcPextMax
        Dim p_max_a As Double = 0

        Dim org_enableState As Boolean
        Dim org_Enabled As Boolean

        ' States are saved so the nested vent-area calculation can run silently and then be
        ' restored; LastCalkOk is set True first so that afterwards it shows only whether that
        ' nested calculation passed its checks.
        org_enableState = mErrMan.EnableList
        org_Enabled = RepMan.Enabled
        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False
        RepMan.Enabled = False

        ' With A_v = 0.437 m², V = 10 m³ and P_red = 0.5: 0.2·0.5·0.920·1.514 ≈ 0.139 bar.
        p_max_a = 0.2 * predmax * CalcVentArea(predmax, Vessel) ^ 0.1 * Vessel.Volume ^ 0.18
        mErrMan.EnableList = org_enableState
        RepMan.Enabled = org_Enabled


        mRepMan.WriteValue("ReportText", "p<sub>ext,max</sub> = 0.2·p<sub>red,max</sub>·A<sub>v</sub><sup>0.1</sup>·V<sup>0.18</sup><br>%ReportText%")
        mRepMan.WriteValue("ReportText", " p<sub>max,a</sub> = " & CStr(Math.Round(p_max_a, 2)) & " bar <br>%ReportText%")

        ' A check that failed inside the silent vent-area calculation becomes one listed message
        ' here.
        If Not mErrMan.LastCalkOk Then
            mErrMan.IsRangeOK(1, "=", 0, , 0, My.EN14491Resources.cmEN14491.sCPE_AeNotValid, predmax)
        End If

        ' The input limits are checked after the list is enabled again, so they are listed.
        mErrMan.IsRangeOK(0.3, "<=", Vessel.Volume, "<=", 10000, My.NFPA68Resources.cmNFPA68.sCPE_V)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, , 0, My.NFPA68Resources.cmNFPA68.sCPE_pstat)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1, My.NFPA68Resources.cmNFPA68.sCPE_pred)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, , 0, My.NFPA68Resources.cmNFPA68.sCPE_KSt)
        Return p_max_a
    End Function

    'Abstand der Ausführung bei vorhandenem Reliefrohr nach NFPA68 Abschnitt 6.9.7.5
    Public Function CalcPextMaxDistance(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcPextMaxDistance
        Dim RS As Double = 0

        Dim org_EnableList As Boolean
        Dim org_Enabled As Boolean

        org_EnableList = mErrMan.EnableList
        org_Enabled = RepMan.Enabled

        mErrMan.Pred = predmax

        mErrMan.LastCalkOk = True
        ' These checks run before the list is switched off and are listed; the flame-length call's
        ' own checks then run silently and only affect LastCalkOk.
        mErrMan.IsRangeOK(0.3, "<=", Vessel.Volume, "<=", 10000, My.NFPA68Resources.cmNFPA68.sCPE_V)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, , 0, My.NFPA68Resources.cmNFPA68.sCPE_pstat)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1, My.NFPA68Resources.cmNFPA68.sCPE_pred)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, , 0, My.NFPA68Resources.cmNFPA68.sCPE_KSt)

        mErrMan.EnableList = False
        RepMan.Enabled = False
        ' R_S = D_F/5; V = 10 m³ gives 21.54/5 ≈ 4.31 m, and vertical venting gives 0.
        RS = CalcFlameLength(predmax, Vessel) / 5

        mErrMan.EnableList = org_EnableList
        RepMan.Enabled = org_Enabled


        If Not mErrMan.LastCalkOk Then
            mErrMan.IsRangeOK(1, "=", 0, , 0, My.EN14491Resources.cmEN14491.sCPE_FRNotValid)
        End If

        mRepMan.WriteValue("ReportText", "R<sub>S</sub> = 0.2·D<sub>F</sub> <br>%ReportText%")
        mRepMan.WriteValue("ReportText", " R<sub>S</sub> = " & CStr(Math.Round(RS, 2)) & " m <br>%ReportText%")
        Return RS
    End Function

    'Rückstoßkraft nach VDI2263/4 (1995), 
    Public Function CalcRecoilForce(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilForce
        Dim Fr, alpha As Double

        Dim org_EnableList As Boolean
        Dim org_Enabled As Boolean

        org_EnableList = mErrMan.EnableList
        org_Enabled = RepMan.Enabled
        mErrMan.LastCalkOk = True
        alpha = 120 'kPa Nach VDI2263/4 (1995), Gleich. (13),
        mErrMan.EnableList = False
        RepMan.Enabled = False

        ' F_R = 120·P_red·A_v; with P_red = 0.5 and A_v = 0.437 m² this gives ≈ 26.2 kN.
        Fr = alpha * predmax * CalcVentArea(predmax, vessel)
        mErrMan.EnableList = org_EnableList
        RepMan.Enabled = org_Enabled

        mRepMan.WriteValue("ReportText", "F<sub>R,max</sub> = &alpha; · A · p<sub>red,max</sub><br>%ReportText%")
        mRepMan.WriteValue("ReportText", "&alpha; = 120<br>%ReportText%")
        mRepMan.WriteValue("ReportText", " F<sub>R,max</sub> = " & CStr(Math.Round(Fr, 2)) & " kN <br>%ReportText%")

        If Not mErrMan.LastCalkOk Then
            mErrMan.IsRangeOK(1, "=", 0, , 0, My.VDI95Resources.cmVDI95.sCRF_AeNotValid, predmax)
        End If
        ' Also checks Ef = 1 on the first relief, with an empty message text.
        mErrMan.IsRangeOK(vessel.Reliefs(0).Ef, "=", 1, , 0, "")

        Return Fr
    End Function

    'Berechnung der Reliefgröße
    Public Function CalcVentArea(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentArea

        Dim Av, dP, Dv As Double

        Dim _predOrg As Double
        Dim tmp As Double
        Dim tmp_str As String
        Dim org_EnableList As Boolean
        Dim org_Enabled As Boolean

        mErrMan.Pred = predmax
        ' LastCalkOk starts True on each call, so after return it reflects the checks of this call
        ' and its nested ones.
        mErrMan.LastCalkOk = True

        'Sonderfall Reliefrohr
        If vessel.Reliefs(0).VentDuct.Length > 0 Then

            ' With a duct, the given pressure is treated as the reduced pressure with the duct and
            ' replaced by the duct-free P_red read from the table; the area below is then sized
            ' for that substituted value.
            _predOrg = predmax
            mErrMan.Pred = _predOrg
            org_EnableList = mErrMan.EnableList
            org_Enabled = RepMan.Enabled
            mRepMan.Enabled = False
            mErrMan.EnableList = False
            ' The table search, and the table build on first use, run with report and list off.
            predmax = CalcVentDuctPred(_predOrg, vessel)
            mErrMan.EnableList = org_EnableList
            RepMan.Enabled = org_Enabled
            mRepMan.WriteValue("ReportText", My.NFPA68Resources.cmNFPA68.sReportVentDuct + "<br>%ReportText%")
            mRepMan.WriteValue("VentDuctLen", vessel.Reliefs(0).VentDuct.Length, 2)

            ' Range check on the substituted duct-free P_red, not on the value passed in.
            mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2, My.VDI95Resources.cmVDI95.sCVA_DuctPredNotValid)

            If vessel.Dust.IsGas Then
                ' For gas only the report text depends on the duct length; above 6 m no formula
                ' line is written.
                If vessel.Reliefs(0).VentDuct.Length < 3 Then

                    mRepMan.WriteValue("ReportText", "L < 3m <br>%ReportText%")
                    mRepMan.WriteValue("ReportText", "P'<sub>red</sub>=1.24·P<sub>red</sub><sup>0.8613</sup><br>%ReportText%")
                ElseIf vessel.Reliefs(0).VentDuct.Length <= 6 Then
                    mRepMan.WriteValue("ReportText", "L &ge; 3m <br>%ReportText%")
                    mRepMan.WriteValue("ReportText", "P'<sub>red</sub>=2.4824·P<sub>red</sub><sup>0.5165</sup><br>%ReportText%")
                End If
            Else
                mRepMan.WriteValue("ReportText", "D<sub>v</sub>= 2(A<sub>v</sub>/&pi;)<sup>&frac12;</sup> = %Dv% m<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "L<sub>s</sub>=3.764 · P<sub>red</sub><sup>-0.3724</sup><br>%ReportText%")
                ' L_s from the substituted P_red: P_red = 1 gives 3.764 m, P_red = 0.5 gives ≈
                ' 4.87 m. It only chooses which formula is reported; the pressure itself came from
                ' CalcVentDuctPbar.
                tmp = 3.764 * predmax ^ (-0.3724)
                mRepMan.WriteValue("ReportText", "L<sub>s</sub> = " & Math.Round(tmp, 2).ToString & " m<br>%ReportText%")
                If vessel.Reliefs(0).VentDuct.Length > tmp Then
                    ' ls < L
                    mRepMan.WriteValue("ReportText", My.NFPA68Resources.cmNFPA68.sReportVentDuctLBigger + "<br>%ReportText%")
                    mRepMan.WriteValue("ReportText", "P'<sub>red</sub>=P<sub>red</sub> · (1 + 17.3[A<sub>v</sub>/ V<sup>0.753</sup>]<sup>1.6</sup>·L<sub>S</sub>/D<sub>v</sub>] <br>%ReportText%")

                Else
                    mRepMan.WriteValue("ReportText", "L<sub>D</sub> = " & Math.Round(vessel.Reliefs(0).VentDuct.Length, 2) & " m <br>%ReportText%")
                    mRepMan.WriteValue("ReportText", "P'<sub>red</sub>=P<sub>red</sub> · (1 + 17.3[A<sub>v</sub>/ V<sup>0.753</sup>]<sup>1.6</sup>·L<sub>D</sub>/D<sub>v</sub> ]<br>%ReportText%")

                End If

            End If
            mRepMan.WriteValue("ReportText", My.NFPA68Resources.cmNFPA68.sReportVentDuctPbarP + "<br>%ReportText%")
            mRepMan.WriteValue("PredOrg", predmax, 2)
            mRepMan.WriteValue("P'red", _predOrg, 2)
        End If
        If vessel.Dust.IsGas Then
            '% *********************************************************************
            '% Berechnung des Reliefs beim Entlasten von Gas/Dampf
            '% nach NFPA68-2007 Abschnitt 7.7
            '%**********************************************************************


            mRepMan.WriteValue("ReportText", My.NFPA68Resources.cmNFPA68.sCVA_Gas + "<br>%ReportText%")
            If vessel.EnclosureType = enEnclosureType.Room Then
                mRepMan.WriteValue("ReportText", My.NFPA68Resources.cmNFPA68.sReportCalcRoom + "<br>%ReportText%")
                ' Room limits: P_red above 0 and at most 0.1, P_red above P_stat + 0.02, and an
                ' internal surface Ai above 0.
                mErrMan.IsRangeOK(0, "<", predmax, "<=", 0.1, My.NFPA68Resources.cmNFPA68.sCVA_RoomPred)
                mErrMan.IsRangeOK(predmax, ">", 0.02 + vessel.Reliefs(0).Pstat, , 0, My.NFPA68Resources.cmNFPA68.sCVA_RoomPredpstat)
                mErrMan.IsRangeOK(vessel.Ai, ">", 0, , 0, My.NFPA68Resources.cmNFPA68.sCVA_Ai)
                'Gasklasse bestimmen

                mRepMan.WriteValue("ReportText", "A<sub>v</sub> = C · A<sub>s</sub>·(P<sub>red</sub>)<sup>-½</sup><br>%ReportText%")

                ' C = 0 means no gas constant has been chosen yet. The user is asked, with 0.045
                ' offered for burning velocities below 0.598. The answer is stored in
                ' vessel.Dust.C, so repeated calls, such as the search in CalcPredFromAe, do not
                ' ask again. An empty or non-numeric answer leaves C at 0 and records an error.
                If vessel.Dust.C = 0 Then
                    If vessel.Dust.BurnVelocity > 0 And vessel.Dust.BurnVelocity < 0.598 Then

                        tmp_str = My.NFPA68Resources.cmNFPA68.sCVA_C
                        tmp_str = tmp_str.Replace("%GasName%", vessel.Dust.Name)
                        tmp_str = tmp_str.Replace("%BurnVelocity%", CStr(vessel.Dust.BurnVelocity))
                        'Abfagen --> GasKlasse ----> Wert c wählen
                        Double.TryParse(InputBox(tmp_str, My.NFPA68Resources.cmNFPA68.sCVA_CTitle, 0.045.ToString), tmp)
                    Else
                        tmp_str = My.NFPA68Resources.cmNFPA68.sCVA_C2
                        tmp_str = tmp_str.Replace("%GasName%", vessel.Dust.Name)
                        Double.TryParse(InputBox(tmp_str + vbNewLine + " C = ", My.NFPA68Resources.cmNFPA68.sCVA_CTitle), tmp)
                    End If
                    vessel.Dust.C = tmp
                    mErrMan.IsRangeOK(tmp, "<>", 0, , 0, My.NFPA68Resources.cmNFPA68.sCVA_C2.Replace("%GasName%", vessel.Dust.Name))
                End If
                tmp = vessel.Dust.C
                mRepMan.WriteValue("ReportText", "C = " + tmp.ToString + " bar<sup>½</sup> <br>%ReportText%")

                Try
                    ' A_v = C·Ai/√P_red; C = 0.045, Ai = 100 m² and P_red = 0.05 give 4.5/0.2236 ≈
                    ' 20.1 m².
                    Av = tmp * vessel.Ai / (predmax ^ (1 / 2))
                Catch
                End Try


                mRepMan.WriteValue("ReportText", " A<sub>v</sub> = " & CStr(Math.Round(Av, 2)) & " m² <br>%ReportText%")

            ElseIf vessel.EnclosureType = enEnclosureType.Vessel Then
                mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sReportCalcVessel + "<br>%ReportText%")

                ' Vessel limits: K_G at most 550, P_red 0.05 to 2, P_stat at most 0.5, V at most
                ' 1000 m³.
                mErrMan.IsRangeOK(vessel.Dust.KSt, "<=", 550, , 0, My.NFPA68Resources.cmNFPA68.sCVA_Kst)
                mErrMan.IsRangeOK(0.05, "<=", predmax, "<=", 2, My.NFPA68Resources.cmNFPA68.sCVA_Pred)
                mErrMan.IsRangeOK(vessel.Reliefs(0).Pstat, "<=", 0.5, , 0, My.NFPA68Resources.cmNFPA68.sCVA_Pstat)
                mErrMan.IsRangeOK(vessel.Volume, "<=", 1000, , 0, My.NFPA68Resources.cmNFPA68.sCVA_Vol)

                mRepMan.WriteValue("ReportText", "A<sub>v</sub> = [(0.127·log(K<sub>G</sub>)-0.0567)P<sub>red</sub><sup>-0.582</sup> + 0.175·P<sub>red</sub><sup>-0.572</sup>·(P<sub>stat</sub>-0.1)]·V<sup>2/3</sup><br>%ReportText%")
                ' K_G = 100, P_red = 0.5, P_stat = 0.1 and V = 10 m³: (0.254 − 0.0567)·1.497 + 0 =
                ' 0.295, times 4.642 gives ≈ 1.37 m². P_stat = 0.1 cancels the second term.
                Av = ((0.127 * Math.Log10(vessel.Dust.KSt) - 0.0567) * predmax ^ (-0.582) + 0.175 * predmax ^ (-0.572) * (vessel.Reliefs(0).Pstat - 0.1)) * vessel.Volume ^ (2 / 3)

                ' Verlängerung des Abluftkanals
                If (2 <= vessel.HzuD) And (vessel.HzuD <= 5) Then
                    ' dP holds an area here: ΔA = A_v·K·(H/D − 2)²/750 for H/D from 2 to 5; A_v =
                    ' 1.37 m², K = 100, H/D = 4 give 1.37·100·4/750 ≈ 0.73 m², and H/D = 2 adds
                    ' nothing.
                    mRepMan.WriteValue("ReportText", My.NFPA68Resources.cmNFPA68.sReportF6_6 + "<br>%ReportText%")
                    dP = Av * vessel.Dust.KSt * (vessel.HzuD - 2) ^ 2 / 750
                    mRepMan.WriteValue("ReportText", " &Delta;A = " & CStr(Math.Round(dP, 2)) & " m² <br>%ReportText%")
                    Av = Av + dP
                End If

                mRepMan.WriteValue("ReportText", " A<sub>v</sub> = " & Math.Round(Av, 2) & " m² <br>%ReportText%")

            End If

            ' % *********************************************************************
            ' % Berechnung des Reliefs beim Entlasten von Staub-Luft-Gemischen
            ' % nach NFPA68-2007 Abschnitt 7.6.3
        Else
            mRepMan.WriteValue("ReportText", My.NFPA68Resources.cmNFPA68.sCVA_Dust + "<br>%ReportText%")

            ' Dust limits: P_max 5 to 12, K_St 10 to 800, V 0.1 to 10000 m³, H/D 1 to 6.
            mErrMan.IsRangeOK(5, "<=", vessel.Dust.Pmax, "<=", 12, My.NFPA68Resources.cmNFPA68.sCVA_DustPmax)
            mErrMan.IsRangeOK(10, "<=", vessel.Dust.KSt, "<=", 800, My.NFPA68Resources.cmNFPA68.sCVA_DustKSt)
            mErrMan.IsRangeOK(0.1, "<=", vessel.Volume, "<=", 10000, My.NFPA68Resources.cmNFPA68.sCVA_DustV)
            mErrMan.IsRangeOK(1, "<=", vessel.HzuD, "<=", 6, My.NFPA68Resources.cmNFPA68.sCVA_DustHzuD)

            mRepMan.WriteValue("ReportText", "A<sub>v</sub> = 8.535·10<sup>-5</sup>(1 + 1.75·p<sub>stat</sub>)·K<sub>St</sub>·V<sup>0.75</sup>·(p<sub>max</sub>/p<sub>red</sub> - 1)<sup>1/2</sup><br>%ReportText%")

            ' √((1 − r)/r) with r = P_red/P_max equals (P_max/P_red − 1)^½ as reported. P_stat
            ' 0.1, K_St 200, V 10 m³, P_max 8 and P_red 0.5 give 1.003e-4·200·5.623·3.873 ≈ 0.437
            ' m². P_red equal to P_max gives 0, and above P_max Math.Sqrt returns NaN.
            Av = 0.00008535 * (1 + 1.75 * vessel.Reliefs(0).Pstat) * vessel.Dust.KSt * vessel.Volume ^ 0.75 * Math.Sqrt((1 - predmax / vessel.Dust.Pmax) / (predmax / vessel.Dust.Pmax))

            mRepMan.WriteValue("ReportText", " A<sub>v</sub> = " & Math.Round(Av, 2) & " m² <br>%ReportText%")

            ' VENT DUCT, add L/D Correction Factor.
            dP = 0
            ' Applied only for 2 < H/D ≤ 6. Continuing the example with H/D = 3 gives
            ' 1.56·0.437·1.875^0.65·log10(2) ≈ 0.31 m², so A_v ≈ 0.75 m².
            If 2 < vessel.HzuD And vessel.HzuD <= 6 Then
                mRepMan.WriteValue("ReportText", "&Delta;A = 1.56·A<sub>v</sub> (1/p<sub>red</sub> - 1/p<sub>max</sub>)<sup>0.65</sup> · log(L/D -1)<br>%ReportText%")

                dP = 1.56 * Av * (1 / predmax - 1 / vessel.Dust.Pmax) ^ 0.65 * Math.Log10(vessel.HzuD - 1)
                mRepMan.WriteValue("ReportText", " &Delta;A = " & Math.Round(dP, 2) & " m² <br>%ReportText%")

                Av = Av + dP

                mRepMan.WriteValue("ReportText", " A<sub>v</sub> + &Delta;A = " & Math.Round(Av, 2) & " m² <br>%ReportText%")
            End If

        End If

        ' Diameter of a circle with area A_v (0.437 m² gives ≈ 0.75 m), written under the key that
        ' matches the %Dv% placeholder of the duct report line.
        Dv = 2 * Math.Sqrt(Av / Math.PI)
        mRepMan.WriteValue("Dv", Math.Round(Dv, 2), 2)

        Return Av

    End Function

    Function CalcPredFromAe(ByVal Ae As Double, ByVal Vessel As melnedorEnclosure, Optional ByVal pStart As Double = 0.1, Optional ByVal pEnd As Double = 2) As Double Implements ICalcMethod.CalcPredFromAe

        Dim f As Double = 1.25616
        Dim fs As Double = 0.2
        Dim dir As Boolean = True
        Dim ae0 As Double


        ' This is a step search for P_red. A computed area above Ae moves f up and one below moves
        ' it down, and each change of direction halves the step, which starts at 0.2 bar from
        ' 1.25616 bar. The search stops once the area is within 0.0001 m² of Ae, once f has passed
        ' pStart or pEnd, or once the step no longer changes f. Report and range list are off
        ' during the search, so its trial steps stay out of the report.
        Dim org_EnableList As Boolean = mErrMan.EnableList
        Dim org_Enabled As Boolean = RepMan.Enabled
        mErrMan.EnableList = False
        RepMan.Enabled = False
        Do
            ae0 = CalcVentArea(f, Vessel)

            If Math.Abs(ae0 - Ae) < 0.0001 Then
                Exit Do
            End If

            If ae0 > Ae Then
                ' The bound is tested before stepping, so a search that runs out leaves f already
                ' past pStart or pEnd, which the check after the loop then reports.
                If f > pEnd Then Exit Do
                f = f + fs
                If dir = False Then fs = fs / 2
                dir = True
            Else
                If f < pStart Then Exit Do
                f = f - fs
                If dir = True Then fs = fs / 2
                dir = False
            End If
        Loop Until f + fs = f And f - fs = f
        mErrMan.EnableList = org_EnableList
        RepMan.Enabled = org_Enabled

        ' Runs with the list enabled again, so only the final P_red is judged against 0.1 to 2.
        mErrMan.IsRangeOK(0.1, "<=", f, "<=", 2, "")
        Return f

    End Function


    'Berechnung der Rückstoßdauer nach VDI2263/4 (1995), Abschnitt 2.6.2 "Entlasten ohne Berstpl"
    Public Function CalcRecoilDuration(ByVal pred As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilDuration
        Dim tf As Double
        Dim org_EnableList As Boolean
        Dim org_Enabled As Boolean

        ' Checked before the list is switched off, so a duct on the first relief is listed.
        mErrMan.IsRangeOK(Vessel.Reliefs(0).VentDuct.Length, "=", 0, , 0, My.NFPA68Resources.cmNFPA68.sCRD_NoVentDuct)

        org_EnableList = mErrMan.EnableList
        org_Enabled = RepMan.Enabled
        mErrMan.Pred = pred
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False
        RepMan.Enabled = False

        ' t_f = 0.0043·√(P_max/P_red)·V/A_v; P_max 8, P_red 0.5, V 10 m³ and A_v 0.437 m² give
        ' 0.0043·4·22.9 ≈ 0.39 s.
        tf = 0.0043 * (Vessel.Dust.Pmax / pred) ^ (1 / 2) * (Vessel.Volume / CalcVentArea(pred, Vessel))

        mErrMan.EnableList = org_EnableList
        RepMan.Enabled = org_Enabled

        mRepMan.WriteValue("ReportText", "t<sub>f</sub> = 4.3·10<sup>-3</sup>·(p<sub>max</sub>/p<sub>red</sub>)<sup>&frac12;</sup>·(V/A<sub>v</sub>)<br>%ReportText%")
        mRepMan.WriteValue("ReportText", " t<sub>f</sub> = " & CStr(Math.Round(tf, 2)) & " s <br>%ReportText%")


        Return tf
    End Function

    'Berechnung des Rückstoßimpulses nach VDI2263/4 (1995), Abschnitt 2.6.2 "Entlasten ohne Berstpl"
    Public Function CalcRecoilImpulse(ByVal pred As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilImpulse
        Dim Av, tf, I As Double
        Dim org_EnableList As Boolean
        Dim org_Enabled As Boolean

        org_EnableList = mErrMan.EnableList
        org_Enabled = RepMan.Enabled
        mErrMan.Pred = pred
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False
        RepMan.Enabled = False
        'berechnete Größe stammt nicht aus Tabelle
        Av = CalcVentArea(pred, Vessel)
        If Not mErrMan.LastCalkOk Then
            mErrMan.IsRangeOK(1, "=", 0, , 0, My.NFPA68Resources.cmNFPA68.sCRI_AvNotValid)
        End If
        ' Reset so the next check reflects only the duration step. CalcRecoilDuration saves the
        ' already disabled states and restores those, so the report stays off until this method
        ' restores the originals.
        mErrMan.LastCalkOk = True
        tf = CalcRecoilDuration(pred, Vessel)
        If Not mErrMan.LastCalkOk Then
            mErrMan.IsRangeOK(1, "=", 0, , 0, My.NFPA68Resources.cmNFPA68.sCRI_tfNotValid)
        End If

        mErrMan.EnableList = org_EnableList
        RepMan.Enabled = org_Enabled

        mRepMan.WriteValue("ReportText", "I = 62 · A<sub>v</sub>·p<sub>red</sub>·t<sub>f</sub><br>%ReportText%")
        ' I = 62·A_v·P_red·t_f; 62·0.437·0.5·0.39 ≈ 5.3 kN·s.
        I = 62 * Av * pred * tf
        mRepMan.WriteValue("ReportText", " I = " & CStr(Math.Round(I, 2)) & " kN·s <br>%ReportText%")

        Return I
    End Function


    'Berechnung von P_red unter Berücksichtigung des VentDucts mit L/D
    Function CalcVentDuctPred(ByVal pbar As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentDuctPred
        Dim e, eo As Double
        Dim dmin As Double
        Dim midPbar, percH As Double

        ' x holds P_red and y the P_bar for it; a cached table is reused as it is.
        GetPPbar(vessel, x, y)
        'Relative fehler berechnen
        eo = pbar - y(0)
        e = 100
        percH = 100
        dmin = 0

        ' A sign change of pbar − y(i) between neighbours, or an exact hit, counts as one
        ' solution; the entry whose y is nearest pbar supplies the result, so a single crossing
        ' gives a unique answer.
        For i As Integer = 0 To x.Length - 1
            e = pbar - y(i)
            If e * eo < 0 Then
                dmin += 1
            End If
            If e = 0 Then
                dmin += 1
            End If
            If Math.Abs(e) < percH Then
                percH = Math.Abs(e)
                midPbar = x(i)
            End If
            eo = e
        Next

        ' With several crossings the nearest entry is still returned, together with a message;
        ' with none, 0.09 is returned instead.
        If dmin > 1 Then
            mErrMan.IsRangeOK(0, "=", 1, , 0, My.VDI02Resources.cmVDI02.sCVDP_MorePPSolutions)
        End If
        If dmin = 0 Then
            mErrMan.IsRangeOK(0, "=", 1, , 0, My.VDI02Resources.cmVDI02.sCVDP_NoPPSolution)
        End If
        If dmin = 0 Then
            midPbar = 0.09
        End If
        Return midPbar
    End Function

    'Berechnung von P_Bar nach VDI2263/4 (1995), Abschnitt 3.3.16
    Public Function CalcVentDuctPbar(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentDuctPbar

        Dim Pbar As Double


        If vessel.Dust.IsGas Then
            If vessel.Reliefs(0).VentDuct.Length < 3 Then
                ' Inverse form of the reported gas correlations: (P/0.779)^(1/1.161) equals
                ' 1.24·P^0.8613, and (P/0.172)^(1/1.936) equals 2.4824·P^0.5165.
                Pbar = ((1 / 0.779) * predmax) ^ (1 / 1.161)
            Else
                Pbar = ((1 / 0.172) * predmax) ^ (1 / 1.936)
            End If
        Else
            Dim Av, Lv, Lv2, Dv As Double

            ' The duct length is zeroed while the area is computed, so CalcVentArea takes the
            ' duct-free path instead of searching the table that GetPPbar is still filling; Lv
            ' restores it afterwards.
            Lv = vessel.Reliefs(0).VentDuct.Length

            'Lv berechnen
            Lv2 = vessel.Reliefs(0).VentDuct.Length
            vessel.Reliefs(0).VentDuct.Length = 0


            'Av, Dv berechnen
            Av = CalcVentArea(predmax, vessel)
            Dv = 2 * Math.Sqrt(Av / Math.PI)

            '4) Ls berechnen
            If Lv2 > 3.764 * (predmax ^ (-0.3724)) Then
                Lv2 = 3.764 * (predmax ^ (-0.3724))
            End If

            '5) Pbar berechnen
            Pbar = predmax * (1 + 17.3 * (Av / (vessel.Volume ^ 0.753)) ^ 1.6 * Lv2 / Dv)
            vessel.Reliefs(0).VentDuct.Length = Lv

        End If

        Return Pbar
    End Function


    'Berechnung von Tabelle von p.... und P_Bar.... nach VDI2263/4 (1995), Abschnitt 3.3.16
    Public Sub GetPPbar(ByVal vessel As melnedorEnclosure, ByRef p() As Double, ByRef pbar() As Double) Implements ICalcMethod.GetPPbar
        Dim pp, pbr, pi As Double
        Dim i As Integer
        i = 0
        ' pi is the step width, not π: CInt(1.9/0.0001) is 19000, giving 19001 entries from 0.1 to
        ' 2.0.
        pi = 0.0001
        ' The table is built only when none is cached; later calls return it unchanged whatever
        ' vessel is passed.
        If x Is Nothing Then
            ReDim x(CInt(1.9 / pi))
            ReDim y(CInt(1.9 / pi))

            Do
                pp = 0.1 + i * pi
                ' For dusts each entry runs a full vent-area calculation, so a build costs 19001
                ' of them.
                pbr = CalcVentDuctPbar(pp, vessel)

                x(i) = pp
                y(i) = pbr

                i = i + 1
            Loop While Not i = CInt(1.9 / pi) + 1
        End If
        ' Callers receive the cached arrays themselves, so both sides refer to the same data.
        p = x
        pbar = y
    End Sub

    Public Function CalcPextR(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure, ByRef r() As Double, ByRef pextr() As Double) As Double Implements ICalcMethod.CalcPextR
        Dim U As Double
        Dim EndEx As Double
        Dim ActEx As Double
        Dim Pex_max As Double

        ' U is the flame length; vertical venting gives 0, and both arrays then stay all zero.
        U = CalcFlameLength(predmax, Vessel)
        Pex_max = CalcPextMax(predmax, Vessel)


        EndEx = 5 * U


        ' 101 slots, indices 0 to 100, one for each point of the 100 steps.
        ReDim r(100)
        ReDim pextr(100)


        Dim index As Integer = 0

        If U > 0 Then
            ' r runs from 0.2·U to 5·U in steps of 0.048·U, and the pressure falls as 0.2·U/r: it
            ' equals P_ext,max at 0.2·U and a 25th of it at 5·U. V = 10 m³ spans 4.31 m to 107.7
            ' m.
            For ActEx = 0.2 * U To EndEx Step (EndEx - (0.2 * U)) / 100 ' (6.14)
                r(index) = ActEx
                pextr(index) = Pex_max * (0.2 * U / ActEx)
                index += 1
            Next
        End If

        mErrMan.IsRangeOK(0.3, "<=", Vessel.Volume, "<=", 10000, My.NFPA68Resources.cmNFPA68.sCPE_V)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, , 0, My.NFPA68Resources.cmNFPA68.sCPE_pstat)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1, My.NFPA68Resources.cmNFPA68.sCPE_pred)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, , 0, My.NFPA68Resources.cmNFPA68.sCPE_KSt)
        ' Returns 1 in every case; the results are in r and pextr.
        Return 1
    End Function

    Public Function CalcPextRW(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure, ByVal w As Double, ByRef r() As Double, ByRef pextr() As Double) As Double Implements ICalcMethod.CalcPextRW
        ' Returns -1 and leaves r and pextr as they were passed.
        Return -1
    End Function
End Class
