' Sizes explosion vents for enclosures and derives related quantities: vent area for gas rooms,
' gas vessels and dusts with an optional vent-duct correction, flame length, external pressure and
' its safe distance, recoil force, duration and impulse, and the inverse search for pred from a
' given area. Each result method checks its inputs through mErrMan and writes formula and result
' lines into mRepMan. Every text it writes ends with %ReportText%, which keeps the placeholder for
' the next line. Methods that reuse other methods save the EnableList and Enabled flags, switch
' them off around the nested call and restore them afterwards, so only the outer formula is
' reported. The duct correction runs CalcVentArea, then CalcVentDuctPred, then GetPPbar, which
' fills the cached x/y table by calling CalcVentDuctPbar once for each pred.
Imports System.Math

Public Class NFPA68

    Implements ICalcMethod

    ''' <summary>
    ''' Cached table shared by GetPPbar and CalcVentDuctPred: x holds pred values from 0.1 to 2.0
    ''' bar and y holds the matching duct pressure. DelPPbar sets both to Nothing, which makes
    ''' GetPPbar rebuild them.
    ''' </summary>
    Private x() As Double = Nothing
    Private y() As Double = Nothing

    Private sMethodName As String = My.NFPA68Resources.cmNFPA68.sMethodName

    Private mErrMan As New melnedorErrorManager
    Private mRepMan As New melnedorReportManager
    ''' <summary>
    ''' Only stored and returned by the MaxArea property; no calculation in this class reads it.
    ''' </summary>
    Private mMaxArea As Double

    Public Sub DelPPbar() Implements ICalcMethod.DelPPbar
        x = Nothing : y = Nothing
    End Sub

    Public Property ErrMan() As melnedorErrorManager Implements ICalcMethod.ErrMan
        Get
            ' The method name is stamped on the error manager at every read, so messages raised
            ' through this property carry this method's name.
            mErrMan.Method = sMethodName
            Return mErrMan
        End Get
        Set(ByVal value As melnedorErrorManager)
            mErrMan = value
        End Set
    End Property

    Public Property RepMan() As melnedorReportManager Implements ICalcMethod.RepMan
        Get
            Return mRepMan
        End Get
        Set(ByVal value As melnedorReportManager)
            mRepMan = value
        End Set
    End Property

    Property MaxArea As Double Implements ICalcMethod.MaxArea
        Get
            Return mMaxArea
        End Get
        Set(value As Double)
            mMaxArea = value
        End Set
    End Property

    Public Function CalcFlameLength(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcFlameLength

        Dim l As Double
        ' Only the first relief is used. Upward venting gives 10·V^(1/3); for example, V = 8 m³
        ' gives 20 m. Any other direction gives 0 and raises sCFL_NoVertical through a 0 = 1
        ' comparison, which cannot hold.
        If Vessel.Reliefs(0).VentingDirection = dortaRa.enVentDirection.Up Then
            l = 10 * Vessel.Volume ^ (1 / 3)
        Else
            mErrMan.IsRangeOK(0, "=", 1, "", 0, My.NFPA68Resources.cmNFPA68.sCFL_NoVertical)
            l = 0
        End If
        ' The ranges for flame length are V from 0.3 to 10000 m³, Pstat up to 0.1 bar, pred from
        ' 0.1 to 1 bar and KSt up to 200. They are checked after l is computed, so the result is
        ' returned even when a check fails.
        mErrMan.IsRangeOK(0.3, "<=", Vessel.Volume, "<=", 10000, My.NFPA68Resources.cmNFPA68.sCFL_V)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, My.NFPA68Resources.cmNFPA68.sCFL_pstat)

        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1, My.NFPA68Resources.cmNFPA68.sCFL_pred)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, "", 0, My.NFPA68Resources.cmNFPA68.sCFL_KSt)

        mRepMan.WriteValue("ReportText", "D<sub>F</sub> = 10·(V)<sup>1/3</sup> <br>%ReportText%")

        mRepMan.WriteValue("ReportText", "D<sub>F</sub> = " & Round(l, 2).ToString & " m<br>%ReportText%")

        Return l

    End Function
    Public Function CalcFlameWidth(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcFlameWidth
        Return -1
    End Function

    Public Function CalcPextMax(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcPextMax
        Dim Pext As Double = 0 'EN14491
        ' The flags are saved before being switched off, so a caller that had already disabled
        ' them gets that state back, not a forced True.
        Dim oldEnable As Boolean = mErrMan.EnableList
        Dim oldEnableRepMan As Boolean = RepMan.Enabled
        ' LastCalkOk is reset to True here, so a False read at the check below reflects only what
        ' happened inside the nested CalcVentArea call.
        mErrMan.Pred = predmax : mErrMan.LastCalkOk = True
        mErrMan.EnableList = False : RepMan.Enabled = False
        ' Example: pred = 0.5 bar, Av = 1 m² and V = 1000 m³ give 0.2·0.5·1·1000^0.18 ≈ 0.1·3.47 ≈
        ' 0.35 bar.
        Pext = 0.2 * predmax * CalcVentArea(predmax, Vessel) ^ 0.1 * Vessel.Volume ^ 0.18

        ' Set back to reset values
        mErrMan.EnableList = oldEnable : RepMan.Enabled = oldEnableRepMan

        mRepMan.WriteValue("ReportText", "p<sub>ext,max</sub> = 0.2·p<sub>red,max</sub>·A<sub>v</sub><sup>0.1</sup>·V<sup>0.18</sup><br>%ReportText%")
        mRepMan.WriteValue("ReportText", " p<sub>max,a</sub> = " & Round(Pext, 2) & " bar <br>%ReportText%")

        If mErrMan.LastCalkOk = False Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, My.EN14491Resources.cmEN14491.sCPE_AeNotValid, predmax)
        End If

        mErrMan.IsRangeOK(0.3, "<=", Vessel.Volume, "<=", 10000, My.NFPA68Resources.cmNFPA68.sCPE_V)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, My.NFPA68Resources.cmNFPA68.sCPE_pstat)

        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1, My.NFPA68Resources.cmNFPA68.sCPE_pred)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, "", 0, My.NFPA68Resources.cmNFPA68.sCPE_KSt)


        Return Pext
    End Function

    Public Function CalcPextMaxDistance(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcPextMaxDistance
        Dim Dext As Double = 0
        Dim oldEnable As Boolean = mErrMan.EnableList
        Dim oldEnableRepMan As Boolean = RepMan.Enabled
        mErrMan.Pred = predmax : mErrMan.LastCalkOk = True
        ' Unlike CalcPextMax, the range checks run before the lists are disabled, so they are
        ' recorded; the same checks inside CalcFlameLength are then made silently.
        mErrMan.IsRangeOK(0.3, "<=", Vessel.Volume, "<=", 10000, My.NFPA68Resources.cmNFPA68.sCPE_V)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, My.NFPA68Resources.cmNFPA68.sCPE_pstat)

        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1, My.NFPA68Resources.cmNFPA68.sCPE_pred)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, "", 0, My.NFPA68Resources.cmNFPA68.sCPE_KSt)

        mErrMan.EnableList = False : RepMan.Enabled = False

        ' The safe distance is one fifth of the flame length; a 20 m flame gives 4 m.
        Dext = CalcFlameLength(predmax, Vessel) / 5

        ' Set back to reset values
        mErrMan.EnableList = oldEnable : RepMan.Enabled = oldEnableRepMan

        If mErrMan.LastCalkOk = False Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, My.EN14491Resources.cmEN14491.sCPE_FRNotValid)
        End If

        mRepMan.WriteValue("ReportText", "R<sub>S</sub> = 0.2·D<sub>F</sub> <br>%ReportText%")
        mRepMan.WriteValue("ReportText", " R<sub>S</sub> = " & Round(Dext, 2) & " m <br>%ReportText%")

        Return Dext
    End Function

    Public Function CalcRecoilForce(predmax As Double, vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilForce
        Dim res As Double, intervall As Double
        Dim oldEnable As Boolean = mErrMan.EnableList
        Dim oldEnableRepMan As Boolean = RepMan.Enabled
        mErrMan.LastCalkOk = True


        ' The constant α = 120 in F = α·A·pred; for example, pred = 0.5 bar and A = 2 m² give 120
        ' kN.
        intervall = 120
        mErrMan.EnableList = False : RepMan.Enabled = False

        res = intervall * predmax * CalcVentArea(predmax, vessel)

        ' Set back to reset values
        mErrMan.EnableList = oldEnable : RepMan.Enabled = oldEnableRepMan


        mRepMan.WriteValue("ReportText", "F<sub>R,max</sub> = &alpha; · A · p<sub>red,max</sub><br>%ReportText%")
        mRepMan.WriteValue("ReportText", "&alpha; = 120<br>%ReportText%")

        mRepMan.WriteValue("ReportText", " F<sub>R,max</sub> = " & Round(res, 2) & " kN <br>%ReportText%")

        If mErrMan.LastCalkOk = False Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, My.VDI95Resources.cmVDI95.sCRF_AeNotValid, predmax)
        End If
        ' Checks that the first relief's Ef equals 1.
        mErrMan.IsRangeOK(vessel.Reliefs(0).Ef, "=", 1)

        Return res
    End Function

    Function CalcVentArea(predmax As Double, vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentArea
        ' The local x here is a Double that hides the x() field, so the C values assigned below
        ' never touch the cached table.
        Dim Ar As Double, x As Double, Pz As Double, Dx As Double, Dv As Double

        mErrMan.Pred = predmax : mErrMan.LastCalkOk = True

        ' A duct of any positive length replaces predmax with the value CalcVentDuctPred finds on
        ' the duct curve for the entered pred. Pz keeps the entered value, and every area formula
        ' below uses the replaced predmax.
        If vessel.Reliefs(0).VentDuct.Length > 0 Then
            Pz = predmax
            mErrMan.Pred = Pz
            Dim oldEnable As Boolean = mErrMan.EnableList
            Dim oldEnableRepMan As Boolean = RepMan.Enabled
            ' Both report and error list are off while the table may be built, because GetPPbar
            ' evaluates CalcVentDuctPbar thousands of times.
            mRepMan.Enabled = False : mErrMan.EnableList = False
            predmax = CalcVentDuctPred(Pz, vessel)
            ' Set back to reset values
            mErrMan.EnableList = oldEnable : RepMan.Enabled = oldEnableRepMan
            mRepMan.WriteValue("ReportText", My.NFPA68Resources.cmNFPA68.sReportVentDuct & "<br>%ReportText%")
            mRepMan.WriteValue("VentDuctLen", vessel.Reliefs(0).VentDuct.Length, 2)
            mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2, My.VDI95Resources.cmVDI95.sCVA_DuctPredNotValid)

            ' This block only writes which duct formula applies; the adjusted pressure itself
            ' already came from the table lookup above.
            If vessel.Dust.IsGas Then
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

                ' Example: pred = 1 bar gives Ls = 3.764 m; a smaller pred gives a longer Ls,
                ' because the exponent is negative.
                Dim Ls As Double = 3.764 * predmax ^ -0.3724
                mRepMan.WriteValue("ReportText", "L<sub>s</sub> = " & Round(Ls, 2).ToString & " m<br>%ReportText%")

                If vessel.Reliefs(0).VentDuct.Length > Ls Then

                    mRepMan.WriteValue("ReportText", My.NFPA68Resources.cmNFPA68.sReportVentDuctLBigger & "<br>%ReportText%")
                    mRepMan.WriteValue("ReportText", "P'<sub>red</sub>=P<sub>red</sub> · (1 + 17.3[A<sub>v</sub>/ V<sup>0.753</sup>]<sup>1.6</sup>·L<sub>S</sub>/D<sub>v</sub>] <br>%ReportText%")

                Else
                    mRepMan.WriteValue("ReportText", "L<sub>D</sub> = " & Round(vessel.Reliefs(0).VentDuct.Length, 2) & " m <br>%ReportText%")
                    mRepMan.WriteValue("ReportText", "P'<sub>red</sub>=P<sub>red</sub> · (1 + 17.3[A<sub>v</sub>/ V<sup>0.753</sup>]<sup>1.6</sup>·L<sub>D</sub>/D<sub>v</sub> ]<br>%ReportText%")
                End If

            End If

            mRepMan.WriteValue("ReportText", My.NFPA68Resources.cmNFPA68.sReportVentDuctPbarP & "<br>%ReportText%")
            mRepMan.WriteValue("PredOrg", predmax, 2) : mRepMan.WriteValue("P'red", Pz, 2)


        End If

        If vessel.Dust.IsGas Then
            mRepMan.WriteValue("ReportText", My.NFPA68Resources.cmNFPA68.sCVA_Gas & "<br>%ReportText%")
            If vessel.EnclosureType = dortaRa.enEnclosureType.Room Then
                mRepMan.WriteValue("ReportText", My.NFPA68Resources.cmNFPA68.sReportCalcRoom & "<br>%ReportText%")

                mErrMan.IsRangeOK(0, "<", predmax, "<=", 0.1, My.NFPA68Resources.cmNFPA68.sCVA_RoomPred)
                ' A room requires pred to exceed Pstat by more than 0.02 bar, besides the 0 < pred
                ' ≤ 0.1 bar range checked above.
                mErrMan.IsRangeOK(predmax, ">", 0.02 + vessel.Reliefs(0).Pstat, "", 0, My.NFPA68Resources.cmNFPA68.sCVA_RoomPredpstat, 0)
                mErrMan.IsRangeOK(vessel.Ai, ">", 0, "", 0, My.NFPA68Resources.cmNFPA68.sCVA_Ai, 0)

                mRepMan.WriteValue("ReportText", "A<sub>v</sub> = C · A<sub>s</sub>·(P<sub>red</sub>)<sup>-½</sup><br>%ReportText%")
                ' C is stored on the dust object, so the user is asked once per dust. An empty or
                ' non-numeric entry leaves C at 0 and records an error.
                If vessel.Dust.C = 0 Then ' C not yet set
                    ' A burn velocity strictly between 0 and 0.598 gets a prompt that shows the
                    ' velocity and offers 0.045 as the default answer. Otherwise the prompt has no
                    ' default.
                    If vessel.Dust.BurnVelocity > 0 And vessel.Dust.BurnVelocity < 0.598 Then
                        x = ParseC(InputBox(My.NFPA68Resources.cmNFPA68.sCVA_C.Replace("%GasName%", vessel.Dust.Name).Replace("%BurnVelocity%", CStr(vessel.Dust.BurnVelocity)), My.NFPA68Resources.cmNFPA68.sCVA_CTitle, 0.045.ToString))
                    Else
                        x = ParseC(InputBox(My.NFPA68Resources.cmNFPA68.sCVA_C2.Replace("%GasName%", vessel.Dust.Name) + ControlChars.NewLine & " C = ", My.NFPA68Resources.cmNFPA68.sCVA_CTitle))
                    End If

                    vessel.Dust.C = x
                    mErrMan.IsRangeOK(x, "<>", 0, "", 0, My.NFPA68Resources.cmNFPA68.sCVA_C2.Replace("%GasName%", vessel.Dust.Name), 0)
                End If
                x = vessel.Dust.C
                mRepMan.WriteValue("ReportText", "C = " & x.ToString & " bar<sup>½</sup> <br>%ReportText%")
                Try
                    ' Example: C = 0.045, Ai = 100 m² and pred = 0.09 bar give 0.045·100/0.3 = 15
                    ' m².
                    Ar = x * vessel.Ai / predmax ^ 0.5
                Catch ex As Exception
                End Try

                mRepMan.WriteValue("ReportText", " A<sub>v</sub> = " & Round(Ar, 2) & " m² <br>%ReportText%")

            ElseIf vessel.EnclosureType = dortaRa.enEnclosureType.Vessel Then
                mRepMan.WriteValue("ReportText", My.NFPA68_07Resources.cmNFPA68_07.sReportCalcVessel & "<br>%ReportText%")

                '      kSt       predred   Pstst   Volume
                mErrMan.IsRangeOK(vessel.Dust.KSt, "<=", 550, "", 0, My.NFPA68Resources.cmNFPA68.sCVA_Kst)
                ' A gas vessel is limited to KSt up to 550, pred from 0.05 to 2 bar, Pstat up to
                ' 0.5 bar and V up to 1000 m³.
                mErrMan.IsRangeOK(0.05, "<=", predmax, "<=", 2, My.NFPA68Resources.cmNFPA68.sCVA_Pred)
                mErrMan.IsRangeOK(vessel.Reliefs(0).Pstat, "<=", 0.5, "", 0, My.NFPA68Resources.cmNFPA68.sCVA_Pstat)
                mErrMan.IsRangeOK(vessel.Volume, "<=", 1000, "", 0, My.NFPA68Resources.cmNFPA68.sCVA_Vol)

                mRepMan.WriteValue("ReportText", "A<sub>v</sub> = [(0.127·log(K<sub>G</sub>)-0.0567)P<sub>red</sub><sup>-0.582</sup> + 0.175·P<sub>red</sub><sup>-0.572</sup>·(P<sub>stat</sub>-0.1)]·V<sup>2/3</sup><br>%ReportText%")

                ' The term with Pstat − 0.1 lowers the area when Pstat is below 0.1 bar and adds
                ' area when it is above.
                Ar = ((0.127 * Log10(vessel.Dust.KSt) - 0.0567) * predmax ^ (-0.582) + 0.175 * predmax ^ (-0.572) * (vessel.Reliefs(0).Pstat - 0.1)) * vessel.Volume ^ (2 / 3)

                ' The length/diameter correction applies only for 2 ≤ HzuD ≤ 5. At HzuD = 2 it
                ' adds nothing; at HzuD = 3 with KSt = 100 and Ar = 1 m² it adds 100/750 ≈ 0.13
                ' m².
                If vessel.HzuD >= 2 And vessel.HzuD <= 5 Then
                    mRepMan.WriteValue("ReportText", My.NFPA68Resources.cmNFPA68.sReportF6_6 & "<br>%ReportText%")

                    Dx = Ar * vessel.Dust.KSt * (vessel.HzuD - 2) ^ 2 / 750

                    mRepMan.WriteValue("ReportText", " &Delta;A = " & Round(Dx, 2) & " m² <br>%ReportText%")
                    Ar = Ar + Dx
                End If

                mRepMan.WriteValue("ReportText", " A<sub>v</sub> = " & Round(Ar, 2) & " m² <br>%ReportText%")

            End If


        Else
            mRepMan.WriteValue("ReportText", My.NFPA68Resources.cmNFPA68.sCVA_Dust & "<br>%ReportText%")

            ' A dust is limited to Pmax from 5 to 12 bar, KSt from 10 to 800, V from 0.1 to 10000
            ' m³ and HzuD from 1 to 6.
            mErrMan.IsRangeOK(5, "<=", vessel.Dust.Pmax, "<=", 12, My.NFPA68Resources.cmNFPA68.sCVA_DustPmax)
            mErrMan.IsRangeOK(10, "<=", vessel.Dust.KSt, "<=", 800, My.NFPA68Resources.cmNFPA68.sCVA_DustKSt)
            mErrMan.IsRangeOK(0.1, "<=", vessel.Volume, "<=", 10000, My.NFPA68Resources.cmNFPA68.sCVA_DustV)
            mErrMan.IsRangeOK(1, "<=", vessel.HzuD, "<=", 6, My.NFPA68Resources.cmNFPA68.sCVA_DustHzuD)

            mRepMan.WriteValue("ReportText", "A<sub>v</sub> = 8.535·10<sup>-5</sup>(1 + 1.75·p<sub>stat</sub>)·K<sub>St</sub>·V<sup>0.75</sup>·(p<sub>max</sub>/p<sub>red</sub> - 1)<sup>1/2</sup><br>%ReportText%")
            ' Sqrt((1 − pred/Pmax)/(pred/Pmax)) equals (Pmax/pred − 1)^½ as reported. Example:
            ' Pstat = 0.1, KSt = 200, V = 16 m³, Pmax = 10 and pred = 0.5 give
            ' 8.535e-5·1.175·200·8·√19 ≈ 0.70 m².
            Ar = 8.535 * (10 ^ -5) * (1 + 1.75 * vessel.Reliefs(0).Pstat) * vessel.Dust.KSt * vessel.Volume ^ (3 / 4) * Sqrt((1 - predmax / vessel.Dust.Pmax) / (predmax / vessel.Dust.Pmax))
            mRepMan.WriteValue("ReportText", " A<sub>v</sub> = " & Round(Ar, 2) & " m² <br>%ReportText%")

            Dx = 0
            ' The correction is taken only for 2 < HzuD ≤ 6. Continuing the example with HzuD = 3:
            ' 1.56·0.70·1.9^0.65·log10(2) ≈ 0.50 m², so Av becomes about 1.20 m².
            If vessel.HzuD > 2 And vessel.HzuD <= 6 Then
                mRepMan.WriteValue("ReportText", "&Delta;A = 1.56·A<sub>v</sub> (1/p<sub>red</sub> - 1/p<sub>max</sub>)<sup>0.65</sup> · log(L/D -1)<br>%ReportText%")
                Dx = 1.56 * Ar * (1 / predmax - 1 / vessel.Dust.Pmax) ^ 0.65 * Log10(vessel.HzuD - 1)
                mRepMan.WriteValue("ReportText", " &Delta;A = " & Round(Dx, 2) & " m² <br>%ReportText%")
                Ar = Ar + Dx
                mRepMan.WriteValue("ReportText", " A<sub>v</sub> + &Delta;A = " & Round(Ar, 2) & " m² <br>%ReportText%")
            End If

        End If

        ' Dv is the diameter of a circle with area Ar; Ar = π m² gives 2 m. Its rounded value
        ' fills the %Dv% placeholder written in the duct branch.
        Dv = 2 * Sqrt(Ar / PI)

        mRepMan.WriteValue("Dv", Round(Dv, 2), 2)

        Return Ar


    End Function

    ''' <summary>
    ''' Steps pred by 0.2 bar from 1.25616 and halves the step at each change of direction, until
    ''' the area is within 0.0001 m² of Ae, the estimate moves further beyond pStart or pEnd, or the
    ''' step no longer changes it. Raising pred when the area is too large assumes the area
    ''' falls as pred rises. Report and error list are off during the search.
    ''' </summary>
    Public Function CalcPredFromAe(Ae As Double, Vessel As melnedorEnclosure, Optional pStart As Double = 0.1, Optional pEnd As Double = 2.0) As Double Implements ICalcMethod.CalcPredFromAe
        ' Set estimated pred value
        Dim predEst As Double = 1.25616
        ' The step is halved only when the search reverses direction. Moving on in the same
        ' direction keeps the step size.
        Dim predOffset As Double = 0.2
        Dim tmpAv As Double
        ' Records whether the last move raised pred. It starts True, so a first downward move
        ' already halves the step: 1.25616 becomes 1.05616, and the step becomes 0.1.
        Dim predGPVA As Boolean = True
        Dim oldEnable As Boolean = mErrMan.EnableList
        Dim oldEnableRepMan As Boolean = RepMan.Enabled
        mErrMan.EnableList = False : RepMan.Enabled = False

        ' Run interval halving by comparing the area
        Do
            ' Calculate new Area
            tmpAv = CalcVentArea(predEst, Vessel)

            'Check if pred creates the wanted area
            If Abs(tmpAv - Ae) < 0.0001 Then
                Exit Do
            ElseIf tmpAv > Ae Then
                'Elevate pred and calc new one
                If predEst > pEnd Then Exit Do
                ' The search stops before stepping when predEst is already above pEnd (or, on the
                ' other side, below pStart). It ends on its own once the step is too small to
                ' change predEst in floating point.
                predEst += predOffset
                If predGPVA = False Then predOffset = predOffset / 2.0
                predGPVA = True
            Else
                If predEst < pStart Then Exit Do
                predEst -= predOffset
                If predGPVA = True Then predOffset = predOffset / 2.0
                predGPVA = False
            End If
        Loop Until predEst + predOffset = predEst And predEst - predOffset = predEst
        ' Set back to reset values
        mErrMan.EnableList = oldEnable : RepMan.Enabled = oldEnableRepMan

        ' Only the final estimate is range-checked, against 0.1 to 2 bar, after the lists are
        ' re-enabled.
        mErrMan.IsRangeOK(0.1, "<=", predEst, "<=", 2)

        Return predEst
    End Function

    Public Function CalcRecoilDuration(pred As Double, Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilDuration
        ' Raises sCRD_NoVentDuct unless the first relief's duct length is 0.
        mErrMan.IsRangeOK(Vessel.Reliefs(0).VentDuct.Length, "=", 0, "", 0, My.NFPA68Resources.cmNFPA68.sCRD_NoVentDuct)

        Dim tfi As Double

        Dim oldEnable As Boolean = mErrMan.EnableList
        Dim oldEnableRepMan As Boolean = RepMan.Enabled

        mErrMan.Pred = pred : mErrMan.LastCalkOk = True

        mErrMan.EnableList = False : RepMan.Enabled = False
        ' Example: Pmax = 9 bar, pred = 1 bar, V = 10 m³ and Av = 1 m² give 0.0043·3·10 ≈ 0.13 s.
        tfi = 0.0043 * (Vessel.Dust.Pmax / pred) ^ 0.5 * (Vessel.Volume / CalcVentArea(pred, Vessel))

        ' Set back to reset values
        mErrMan.EnableList = oldEnable : RepMan.Enabled = oldEnableRepMan

        mRepMan.WriteValue("ReportText", "t<sub>f</sub> = 4.3·10<sup>-3</sup>·(p<sub>max</sub>/p<sub>red</sub>)<sup>&frac12;</sup>·(V/A<sub>v</sub>)<br>%ReportText%")
        mRepMan.WriteValue("ReportText", " t<sub>f</sub> = " & Round(tfi, 2) & " s <br>%ReportText%")
        Return tfi
    End Function

    Public Function CalcRecoilImpulse(pred As Double, Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilImpulse
        Dim I As Double, VentArea As Double, tfi As Double

        Dim oldEnable As Boolean = mErrMan.EnableList
        Dim oldEnableRepMan As Boolean = RepMan.Enabled

        mErrMan.Pred = pred : mErrMan.LastCalkOk = True

        mErrMan.EnableList = False : RepMan.Enabled = False
        VentArea = CalcVentArea(pred, Vessel)
        If mErrMan.LastCalkOk = False Then mErrMan.IsRangeOK(1, "=", 0, "", 0, My.NFPA68Resources.cmNFPA68.sCRI_AvNotValid)
        ' LastCalkOk is reset between the two nested calls, so a failure in the area and a failure
        ' in the duration each raise their own message.
        mErrMan.LastCalkOk = True
        ' CalcRecoilDuration saves the already disabled flags and restores them, so it stays
        ' silent here and computes the vent area a second time.
        tfi = CalcRecoilDuration(pred, Vessel)
        If mErrMan.LastCalkOk = False Then mErrMan.IsRangeOK(1, "=", 0, "", 0, My.NFPA68Resources.cmNFPA68.sCRI_tfNotValid)

        ' Set back to reset values
        mErrMan.EnableList = oldEnable : RepMan.Enabled = oldEnableRepMan

        mRepMan.WriteValue("ReportText", "I = 62 · A<sub>v</sub>·p<sub>red</sub>·t<sub>f</sub><br>%ReportText%")
        ' Example: Av = 1 m², pred = 1 bar and tf = 0.13 s give 62·0.13 ≈ 8 kN·s.
        I = 62 * VentArea * pred * tfi

        mRepMan.WriteValue("ReportText", " I = " & Round(I, 2) & " kN·s <br>%ReportText%")

        Return I
    End Function

    Public Function CalcVentDuctPred(pbar As Double, vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentDuctPred
        '  FindRootPP
        Dim p() As Double, pb() As Double
        Dim diff As Double
        Dim diffOld As Double, sum As Double, rootdif As Double, root As Double
        ' The lookup table is built on first use and reused on every later call, whatever vessel
        ' is passed, until DelPPbar clears it.
        GetPPbar(vessel, p, pb)

        ' diffOld starts as the first difference, so the first pass compares that entry with
        ' itself and cannot count a crossing.
        diffOld = pbar - pb(0) : diff = 100
        rootdif = 100 : sum = 0

        ' Counts sign changes of pbar − pb along the table and keeps the p whose pb is closest.
        ' Example: pb = 0.3, 0.5, 0.7 at p = 0.1, 0.2, 0.3 and pbar = 0.55 give diffs 0.25, 0.05
        ' and −0.15. That is one crossing, and the root is 0.2.
        For i As Integer = 0 To p.Length - 1
            diff = pbar - pb(i)
            If diff * diffOld < 0 Then sum = sum + 1
            If diff = 0 Then sum = sum + 1
            If Math.Abs(diff) < rootdif Then
                rootdif = Math.Abs(diff)
                root = p(i)
            End If
            diffOld = diff
        Next
        If sum > 1 Then mErrMan.IsRangeOK(0, "=", 1, "", 0, My.VDI02Resources.cmVDI02.sCVDP_MorePPSolutions)
        If sum = 0 Then mErrMan.IsRangeOK(0, "=", 1, "", 0, My.VDI02Resources.cmVDI02.sCVDP_NoPPSolution)

        ' With no crossing, 0.09 is returned in place of the closest table value.
        If sum = 0 Then root = 0.09
        Return root
    End Function

    Public Function CalcVentDuctPbar(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentDuctPbar
        Dim Av As Double
        Dim Dv As Double
        Dim LD As Double
        Dim LDSave As Double
        Dim res As Double

        If vessel.Dust.IsGas Then
            If vessel.Reliefs(0).VentDuct.Length < 3 Then
                ' These invert P' = 0.779·pred^1.161 for ducts shorter than 3 m and P' =
                ' 0.172·pred^1.936 otherwise. Example: predmax = 0.779 in the short case gives
                ' 1.0.
                Return ((1 / 0.779) * predmax) ^ (1 / 1.161)
            Else
                Return ((1 / 0.172) * predmax) ^ (1 / 1.936)
            End If
        Else
            LD = vessel.Reliefs(0).VentDuct.Length
            LDSave = vessel.Reliefs(0).VentDuct.Length
            ' The duct length is set to 0 for the area call, so CalcVentArea skips its duct
            ' branch, which would call back into CalcVentDuctPred. The length is put back after
            ' the result is formed.
            vessel.Reliefs(0).VentDuct.Length = 0
            Av = CalcVentArea(predmax, vessel)
            Dv = 2 * Sqrt(Av / PI)
            ' The duct length used is capped at Ls; at pred = 1 bar a 5 m duct counts as 3.764 m.
            If LDSave > 3.764 * predmax ^ -0.3724 Then
                LDSave = 3.764 * predmax ^ -0.3724
            End If

            res = predmax * (1 + 17.3 * (Av / (vessel.Volume ^ 0.753)) ^ 1.6 * LDSave / Dv)

            vessel.Reliefs(0).VentDuct.Length = LD

            Return res
        End If
    End Function

    Public Sub GetPPbar(ByVal vessel As melnedorEnclosure, ByRef p() As Double, ByRef pbar() As Double) Implements ICalcMethod.GetPPbar
        Dim i As Integer = 0
        Dim f As Double = 0.0001
        Dim t As Double

        If x Is Nothing Then
            ' CInt(1.9/0.0001) = 19000, so each array has 19001 entries, for pred from 0.1 to 2.0
            ' bar in steps of 0.0001.
            ReDim x(CInt(1.9 / f))
            ReDim y(CInt(1.9 / f))
            Do
                t = 0.1 + (i * f)
                Dim ppbar As Double = CalcVentDuctPbar(t, vessel)
                x(i) = t
                y(i) = ppbar
                i += 1
            Loop Until i = CInt(1.9 / f) + 1
        End If

        p = x
        pbar = y

    End Sub

    Public Function CalcPextR(predmax As Double, Vessel As melnedorEnclosure, ByRef r() As Double, ByRef pextr() As Double) As Double Implements ICalcMethod.CalcPextR

        Dim pext As Double
        Dim Ds As Double

        ' Get max pext
        Ds = CalcFlameLength(predmax, Vessel)
        ' CalcPextMax calls CalcVentArea with both lists off. CalcFlameLength, however, records
        ' its checks and report lines here as well.
        pext = CalcPextMax(predmax, Vessel)

        Dim dR As Double = 5 * Ds

        ' Setup areas
        ReDim r(100)
        ReDim pextr(100)

        Dim i As Integer = 0
        If Ds > 0 Then
            ' Radii run from the safe distance 0.2·Ds to 5·Ds in 100 steps, with pressure falling
            ' as 1/r from pext. Example: Ds = 20 m gives r from 4 to 100 m in steps of 0.96 m, and
            ' half of pext at r = 8 m.
            For rt As Double = (0.2 * Ds) To dR Step (dR - 0.2 * Ds) / 100
                r(i) = rt
                pextr(i) = pext * (0.2 * Ds / rt)
                i += 1
            Next
        End If

        mErrMan.IsRangeOK(0.3, "<=", Vessel.Volume, "<=", 10000, My.NFPA68Resources.cmNFPA68.sCPE_V)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, My.NFPA68Resources.cmNFPA68.sCPE_pstat)

        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1, My.NFPA68Resources.cmNFPA68.sCPE_pred)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, "", 0, My.NFPA68Resources.cmNFPA68.sCPE_KSt)


        ' The result is returned through the ByRef arrays; the return value is always 1. For Ds =
        ' 0, both arrays stay all zero.
        Return 1
    End Function

    Public Function CalcPextRW(predmax As Double, Vessel As melnedorEnclosure, w As Double, ByRef r() As Double, ByRef pextr() As Double) As Double Implements ICalcMethod.CalcPextRW
        Return -1
    End Function

    ''' <summary>
    ''' Decimal.TryParse uses the current culture's number format, and any text that fails to parse
    ''' gives 0.
    ''' </summary>
    Private Shared Function ParseC(ByVal s As String) As Double
        Dim d As Decimal
        If Decimal.TryParse(s, d) Then Return d
        Return 0
    End Function
End Class
