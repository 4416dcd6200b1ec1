' Computes a dust-explosion vent area for rooms and vessels behind the ICalcMethod interface. It
' picks one of three empirical formulas by enclosure type, dust cloud type and HF, checks inputs
' against validity ranges through the error manager, and writes each step to the report manager.
' When the first relief has a vent duct, CalcVentArea searches a cached curve of p'red against
' pred built by GetPPbar. GetPPbar fills that curve by calling CalcVentDuctPbar at 1901 pressures,
' and CalcVentDuctPbar calls CalcVentArea again with the duct length set to zero. The curve stays
' cached in x and y until DelPPbar clears it. The remaining interface members return -1.
Imports System.Math

Public Class Radandt
    Implements ICalcMethod

    ''' <summary>
    ''' Cached curve: x holds pred values from 0.1 to 2.0 bar in 0.001 steps (1901 entries), and y
    ''' holds the matching CalcVentDuctPbar results. Both stay Nothing until GetPPbar first fills
    ''' them.
    ''' </summary>
    Private x() As Double
    Private y() As Double

    ''' <summary>
    ''' The getter of ErrMan stamps this name onto the error manager on every read, so a manager
    ''' assigned through the setter also gets it.
    ''' </summary>
    Private sMethodName As String = My.RadandtResources.cmRadandt.sMethodName

    Private mErrMan As New melnedorErrorManager

    Private mRepMan As New melnedorReportManager

    ''' <summary>
    ''' Only stored and returned by MaxArea; no calculation in this class reads it.
    ''' </summary>
    Private mMaxArea As Double

    ''' <summary>
    ''' Clearing the cache makes the next GetPPbar rebuild the curve. The curve depends on the
    ''' vessel and dust data, so it stays stale after those change until this runs.
    ''' </summary>
    Public Sub DelPPbar() Implements ICalcMethod.DelPPbar
        x = Nothing
        y = Nothing
    End Sub

    Public Property ErrMan() As melnedorErrorManager Implements ICalcMethod.ErrMan
        Get
            mErrMan.Method = sMethodName
            Return mErrMan
        End Get
        Set(ByVal Value As melnedorErrorManager)
            mErrMan = Value
        End Set
    End Property

    Public Property RepMan() As melnedorReportManager Implements ICalcMethod.RepMan
        Get
            Return mRepMan
        End Get
        Set(ByVal Value As melnedorReportManager)
            mRepMan = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the vent area A in m². The branches are Room, Vessel with a homogeneous cloud and HF
    ''' = 0, and every other Vessel case, which uses the HF formula. Any other enclosure type
    ''' returns 0 because A is never assigned. The results of IsRangeOK are ignored, so the
    ''' calculation continues after a failed check and only the error manager records it.
    ''' </summary>
    Public Function CalcVentArea(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentArea
        Dim A As Double 'round vent area
        Dim B As Double
        Dim C As Double

        Dim KSt_tmp As Double

        ' Resetting LastCalkOk at entry makes it reflect only this call's checks. CalcVentDuctPbar
        ' saves and restores it around its nested call for this reason.
        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True

        If vessel.EnclosureType = enEnclosureType.Room Then
            mRepMan.WriteValue("ReportText", My.RadandtResources.cmRadandt.sReportRoomCalc + "<br>%ReportText%")

            'predmax 0.02 - 0.1 bar
            mErrMan.IsRangeOK(0.02, "<=", predmax, "<=", 0.1, My.RadandtResources.cmRadandt.sCVA_Room_pred, 0, Nothing)
            'predmax >= preliefstat
            mErrMan.IsRangeOK(predmax, ">=", vessel.Reliefs(0).Pstat, "", 0, My.RadandtResources.cmRadandt.sCVA_Room_predsmall, 0, Nothing)
            'Ef = 1
            mErrMan.IsRangeOK(vessel.Reliefs(0).Ef, "=", 1, "", 0, My.RadandtResources.cmRadandt.sCVA_Room_Ef, 0, Nothing)

            mRepMan.WriteValue("ReportText", My.RadandtResources.cmRadandt.sReportFRoom + "<br>%ReportText%")

            ' Worked example: Pmax = 9, KSt = 200, predmax = 0.05, Pstat = 0.1, V = 100. The first
            ' term is 0.058752 * 5.499 ≈ 0.323, the Pstat term is 0, and 100^0.753 ≈ 32.06, so A ≈
            ' 10.36 m².
            A = 0.03264e-3 * vessel.Dust.Pmax * vessel.Dust.KSt * Pow(predmax, -0.569)
            A += 0.27 * Pow(predmax, -0.5) * (vessel.Reliefs(0).Pstat - 0.1)
            A *= Pow(vessel.Volume, 0.753)

            mRepMan.WriteValue("ReportText", "A = " + Round(A, 2).ToString + " m²<br>%ReportText%")
        ElseIf vessel.EnclosureType = enEnclosureType.Vessel Then

            mRepMan.WriteValue("ReportText", My.RadandtResources.cmRadandt.sReportVesselCalc + "<br>%ReportText%")

            ' A homogeneous cloud with a nonzero HF does not take this branch; it falls to the HF
            ' formula below.
            If vessel.Dust.DustCloudType = enDustCloudType.homogeneous And vessel.Dust.HF = 0 Then

                mRepMan.WriteValue("ReportText", My.RadandtResources.cmRadandt.sReportHomogenCalc + "<br>%ReportText%")

                'predmax 0.1 - 2 bar
                mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2, My.RadandtResources.cmRadandt.sCVA_Vessel_pred, 0, Nothing)
                'pmax <= 9
                mErrMan.IsRangeOK(vessel.Dust.Pmax, "<=", 9.0#, "", 0, My.RadandtResources.cmRadandt.sCVA_Vessel_pmax, 0, Nothing)
                'preliefstat = 100
                mErrMan.IsRangeOK(vessel.Reliefs(0).Pstat, "=", 0.1, "", 0, My.RadandtResources.cmRadandt.sCVA_Vessel_pstat, 0, Nothing)
                'kst < 300
                mErrMan.IsRangeOK(vessel.Dust.KSt, "<", 300.0#, "", 0, My.RadandtResources.cmRadandt.sCVA_Vessel_Kst, 0, Nothing)
                'hzud < 2
                mErrMan.IsRangeOK(vessel.HzuD, "<", 2.0#, "", 0, My.RadandtResources.cmRadandt.sCVA_Vessel_HzuD, 0, Nothing)
                'Ef = 1
                mErrMan.IsRangeOK(vessel.Reliefs(0).Ef, "=", 1.0#, "", 0, My.RadandtResources.cmRadandt.sCVA_Vessel_Ef, 0, Nothing)
                'no ventduct
                mErrMan.IsRangeOK(vessel.Reliefs(0).VentDuct.Length, "=", 0.0#, "", 0, My.RadandtResources.cmRadandt.sCVA_Vessel_NoVentDuct, 0, Nothing)

                Dim aConst As Double
                Dim bConst As Double
                Dim cConst As Double

                ' KSt up to 200 uses a = 0.04 and b = 0.021, with c switching at predmax 0.5.
                ' Higher KSt uses 0.048 and 0.039, with the switch at 0.686. Example: KSt = 150,
                ' predmax = 0.5, V = 10 gives c = 0.766 and A = (0.04 + 0.042) * 5.834 ≈ 0.48 m².
                If vessel.Dust.KSt <= 200 Then
                    aConst = 0.04
                    bConst = 0.021
                    If predmax < 0.5 Then
                        cConst = 0.741
                    Else
                        cConst = 0.766
                    End If
                Else
                    aConst = 0.048
                    bConst = 0.039
                    If predmax < 0.686 Then
                        cConst = 0.722
                    Else
                        cConst = 0.766
                    End If
                End If

                mRepMan.WriteValue("ReportText", "a = " + aConst.ToString + "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "b = " + bConst.ToString + "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "c = " + cConst.ToString + "<br>%ReportText%")

                mRepMan.WriteValue("ReportText", My.RadandtResources.cmRadandt.sReportHomF + "<br>%ReportText%")

                A = (aConst + (bConst / predmax)) * Pow(vessel.Volume, cConst)

                mRepMan.WriteValue("ReportText", "A = " + Round(A, 2).ToString + " m²<br>%ReportText%")
            Else
                ' With a duct, the given predmax is taken as the allowed p'red. CalcVentDuctPred
                ' first solves for the pred that produces it, with report and error listing
                ' switched off, and the solved value replaces predmax for the HF formula. The two
                ' calls after that run with output on so the report shows the steps; by then the
                ' curve is already cached.
                If vessel.Reliefs(0).VentDuct.Length > 0.0# Then
                    Dim pTmp As Double = predmax
                    mErrMan.Pred = pTmp
                    Dim EnableL As Boolean = mErrMan.EnableList
                    Dim EnableRep As Boolean = RepMan.Enabled
                    mRepMan.Enabled = False
                    mErrMan.EnableList = False
                    predmax = CalcVentDuctPred(pTmp, vessel)
                    mErrMan.EnableList = EnableL
                    RepMan.Enabled = EnableRep

                    CalcVentDuctPbar(predmax, vessel)
                    CalcVentDuctPred(pTmp, vessel)

                    'predmax 0.1 - 2 bar
                    mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2, My.VDI95Resources.cmVDI95.sCVA_DuctPredNotValid, 0, Nothing)
                    mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportVentDuctPbarP + "<br>%ReportText%")
                    ' PredmaxOrg receives the solved pred and P'redmax receives the caller's
                    ' original value.
                    mRepMan.WriteValue("PredmaxOrg", predmax, 2)
                    mRepMan.WriteValue("P'redmax", pTmp, 2)
                End If

                mRepMan.WriteValue("ReportText", My.RadandtResources.cmRadandt.sReportHF + "<br>%ReportText%")

                ' HF values 1, 2, 5 and 10 get a descriptive report line; any other value gets
                ' only the "HF =" line written below.
                With vessel.Dust
                    If .HF = 1 Then
                        mRepMan.WriteValue("ReportText", My.RadandtResources.cmRadandt.sReportHomogenCalc + "<br>%ReportText%")
                    ElseIf .HF = 2 Then
                        mRepMan.WriteValue("ReportText", My.RadandtResources.cmRadandt.sReportHF2 + "<br>%ReportText%")
                    ElseIf .HF = 5 Then
                        mRepMan.WriteValue("ReportText", My.RadandtResources.cmRadandt.sReportHF5 + "<br>%ReportText%")
                    ElseIf .HF = 10 Then
                        mRepMan.WriteValue("ReportText", My.RadandtResources.cmRadandt.sReportHF10 + "<br>%ReportText%")
                    End If
                End With

                mRepMan.WriteValue("ReportText", "HF = " + vessel.Dust.HF.ToString + "<br>%ReportText%")
                'preliefstat <= 0.1 bar
                mErrMan.IsRangeOK(vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, My.RadandtResources.cmRadandt.sCVA_HF_pstat, 0, Nothing)
                'pmax <= 9.0 bar
                mErrMan.IsRangeOK(vessel.Dust.Pmax, "<=", 9.0, "", 0, My.RadandtResources.cmRadandt.sCVA_HF_pmax, 0, Nothing)
                'check the validity range
                If vessel.Dust.HF = 1 Then
                    'predmax 0.1 bar - 2.0 bar
                    mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2.0, My.RadandtResources.cmRadandt.sCVA_HF0_pred, 0, Nothing)
                    'v 0.1 - 10000 m3
                    mErrMan.IsRangeOK(0.1, "<=", vessel.Volume, "<=", 10000, My.RadandtResources.cmRadandt.sCVA_HF0_V, 0, Nothing)
                    'Kst >= 10bar*m/s <= 800 bar*m/s
                    mErrMan.IsRangeOK(10, "<=", vessel.Dust.KSt, "<=", 800, My.RadandtResources.cmRadandt.sCVA_HF0_Kst, 0, Nothing)
                    ' The Pmax upper limit depends on KSt: 10 bar up to KSt 300 and 12 bar up to
                    ' 800. Above 800 no Pmax check runs, but the KSt check above already records
                    ' that case.
                    If vessel.Dust.KSt <= 300.0# Then
                        'pmax 5 bar - 10 bar
                        mErrMan.IsRangeOK(5, "<=", vessel.Dust.Pmax, "<=", 10, My.RadandtResources.cmRadandt.sCVA_HF0_Pmax1, 0, Nothing)
                    ElseIf vessel.Dust.KSt <= 800 Then
                        'pmax 5 bar - 12 bar
                        mErrMan.IsRangeOK(5, "<=", vessel.Dust.Pmax, "<=", 12.0#, My.RadandtResources.cmRadandt.sCVA_HF0_Pmax2, 0, Nothing)
                    End If
                    'hzud 1 - 20
                    mErrMan.IsRangeOK(1.0#, "<=", vessel.HzuD, "<=", 20.0#, My.RadandtResources.cmRadandt.sCVA_HF0_HzuD, 0, Nothing)
                End If
                If vessel.Dust.HF = 2 Or vessel.Dust.HF = 5 Then
                    'predmax 0.1 - 1.5 bar
                    mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1.5, My.RadandtResources.cmRadandt.sCVA_HF_pred, 0, Nothing)
                    'volume 5 - 500 m3
                    mErrMan.IsRangeOK(5, "<=", vessel.Volume, "<=", 500, My.RadandtResources.cmRadandt.sCVA_HF25_V, 0, Nothing)
                    'KSt 50 - 300 bar*m/s
                    mErrMan.IsRangeOK(50, "<=", vessel.Dust.KSt, "<=", 300, My.RadandtResources.cmRadandt.sCVA_HF25_Kst, 0, Nothing)
                End If

                ' The HF = 10 branch may raise KSt to 100 in place on the caller's vessel object.
                ' The value saved here is written back once the area is computed, so the caller
                ' sees its original KSt.
                KSt_tmp = vessel.Dust.KSt

                If vessel.Dust.HF = 10 Then
                    'predmax 0.1 - 1.5 bar
                    mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1.5, My.RadandtResources.cmRadandt.sCVA_HF_pred, 0, Nothing)
                    'wenn Kst < 100 --> Kst=100 + hinweis
                    If vessel.Dust.KSt < 100.0# Then
                        'set kst = 100
                        vessel.Dust.KSt = 100.0#
                        mRepMan.WriteValue("ReportText", My.RadandtResources.cmRadandt.sReportFH_KSt100 + "<br>%ReportText%")
                    End If
                    'vol 6 - 120
                    mErrMan.IsRangeOK(6, "<=", vessel.Volume, "<=", 120, My.RadandtResources.cmRadandt.sCVA_HF10_V, 0, Nothing)
                    'Kst50 - 300
                    mErrMan.IsRangeOK(50, "<=", vessel.Dust.KSt, "<=", 300.0#, My.RadandtResources.cmRadandt.sCVA_HF10_Kst, 0, Nothing)
                End If

                mRepMan.WriteValue("ReportText", My.RadandtResources.cmRadandt.sReportFHF_B + "<br>%ReportText%")

                ' B has the same shape as the room formula, but with predmax * HF in place of
                ' predmax. Example: HF = 2 and predmax = 0.5 make that product 1, so both power
                ' factors equal 1 and B = (0.03264e-3 * Pmax * KSt + 0.27 * (Pstat - 0.1)) *
                ' V^0.753.
                B = 0.03264e-3 * vessel.Dust.Pmax * vessel.Dust.KSt * Pow(predmax * vessel.Dust.HF, -0.569)
                B += 0.27 * (vessel.Reliefs(0).Pstat - 0.1) * Pow(predmax * vessel.Dust.HF, -0.5)
                B *= Pow(vessel.Volume, 0.753)

                mRepMan.WriteValue("ReportText", My.RadandtResources.cmRadandt.sReportFHF_C + "<br>%ReportText%")

                ' Continuing that example, predmax * HF = 1 gives Log10 = 0, so C = 0.758.
                C = -4.305 * Log10(predmax * vessel.Dust.HF) + 0.758

                mRepMan.WriteValue("ReportText", My.RadandtResources.cmRadandt.sReportFHF_A + "<br>%ReportText%")

                ' HzuD = 1 makes the log term 0, so A = B / Ef. HzuD = 10 with C = 0.758
                ' multiplies B by 1.758.
                A = B * (1 + C * Log10(vessel.HzuD)) / vessel.Reliefs(0).Ef

                mRepMan.WriteValue("ReportText", "B = " + Round(B, 2).ToString + "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "C = " + Round(C, 2).ToString + "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "A = " + Round(A, 2).ToString + " m²<br>%ReportText%")

                ' Restores the KSt saved before the HF = 10 adjustment.
                vessel.Dust.KSt = KSt_tmp
            End If
        End If

        Return A

    End Function

    ''' <summary>
    ''' Returns the pred at which the cached curve crosses pbar. It counts sign changes of pbar - y
    ''' and exact hits, and keeps the x of the last one found. More than one crossing, or none, is
    ''' recorded through the check 0 = 1, which always fails. With no crossing it returns 0.090.
    ''' Example: if y(200) &lt; pbar &lt; y(201), the sign flips at i = 201 and the result is x(201)
    ''' = 0.301.
    ''' </summary>
    Public Function CalcVentDuctPred(ByVal pbar As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentDuctPred
        Dim s As Double
        Dim p_min As Double
        Dim sign As Double
        Dim sign_zeros As Double
        Dim pPred As Double
        GetPPbar(vessel, x, y)


        ' Seeding s with the first difference means index 0 can never count as a sign change. An
        ' exact hit gives a product of 0 at the next step, so it is counted only once.
        s = pbar - y(0)
        sign_zeros = 0.0#
        p_min = 0.0#
        For i As Integer = 0 To x.Length - 1
            sign = pbar - y(i)
            If sign * s < 0 Then
                sign_zeros += 1.0#
                p_min = x(i)
            End If
            If sign = 0.0# Then
                sign_zeros += 1.0#
                p_min = x(i)
            End If
            s = sign
        Next

        If sign_zeros > 1.0# Then
            mErrMan.IsRangeOK(0, "=", 1, "", 0, My.VDI02Resources.cmVDI02.sCVDP_MorePPSolutions, 0, Nothing)
        End If
        If sign_zeros = 0.0# Then
            mErrMan.IsRangeOK(0, "=", 1, "", 0, My.VDI02Resources.cmVDI02.sCVDP_NoPPSolution, 0, Nothing)
        End If

        If sign_zeros = 0.0# Then
            p_min = 0.090
        End If

        pPred = p_min

        Return pPred
    End Function

    ''' <summary>
    ''' Builds the curve only when x is Nothing; otherwise it hands back the cached arrays. p and
    ''' pbar receive references to x and y, not copies. Each point costs a full CalcVentDuctPbar
    ''' call, which includes a nested CalcVentArea. Those calls write report lines unless the caller
    ''' has switched reporting off, as CalcVentArea does before its first call.
    ''' </summary>
    Public Sub GetPPbar(ByVal vessel As melnedorEnclosure, ByRef p() As Double, ByRef pbar() As Double) Implements ICalcMethod.GetPPbar
        Dim pTmp As Double
        Dim pbarTmp As Double
        Dim i As Integer
        Dim STEP_DELTA As Double

        i = 0
        STEP_DELTA = 0.001
        If x Is Nothing Then
            ' CInt rounds 1.9 / 0.001 to 1900, so each array has upper bound 1900 (1901 elements).
            ' The loop fills index 0 at 0.1 bar through index 1900 at 2.0 bar.
            ReDim x(CInt(1.9 / STEP_DELTA))
            ReDim y(CInt(1.9 / STEP_DELTA))
            'find minimum
            Do
                pTmp = 0.1 + i * STEP_DELTA
                pbarTmp = CalcVentDuctPbar(pTmp, vessel)
                x(i) = pTmp
                y(i) = pbarTmp
                i += 1
            Loop Until i = CInt(1.9 / STEP_DELTA) + 1

        End If
        p = x
        pbar = y
    End Sub

    ''' <summary>
    ''' Returns p'red, the reduced pressure with the vent duct. F12 caps the effective duct length,
    ''' so l is the smaller of the duct length and F12. Example: predmax = 1 gives F12 = 4.564 m,
    ''' and predmax = 0.5 gives about 5.90 m.
    ''' </summary>
    Public Function CalcVentDuctPbar(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentDuctPbar
        Dim c1 As Double
        Dim c2 As Double
        Dim F12 As Double
        Dim l As Double
        Dim Res As Double
        Dim l_tmp As Double
        Dim list_enabled As Boolean
        Dim report_enabled As Boolean

        F12 = 4.564 * Pow(predmax, -0.37)
        mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF12 + " = " + Round(F12, 2).ToString + " m <br>%ReportText%")

        If vessel.Reliefs(0).VentDuct.Length > F12 Then
            l = F12
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sCVDP_lbigger + "<br>%ReportText%")
        Else
            l = vessel.Reliefs(0).VentDuct.Length
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sCVDP_lsmaller + "<br>%ReportText%")
        End If

        mRepMan.WriteValue("ReportText", "l = " + Round(l, 2).ToString + " m<br>%ReportText%")

        mErrMan.LastCalkOk = True
        'v 0.1 - 10000 m3
        mErrMan.IsRangeOK(0.1, "<=", vessel.Volume, "<=", 10000, My.VDI02Resources.cmVDI02.sCVDP_V, 0, Nothing)
        'pstat 0.1 - 1 bar
        mErrMan.IsRangeOK(0.1, "<=", vessel.Reliefs(0).Pstat, "<=", 1, My.VDI02Resources.cmVDI02.sCVDP_pstat, 0, Nothing)
        'KSt 10 - 800 bar*m/s
        mErrMan.IsRangeOK(10, "<=", vessel.Dust.KSt, "<=", 800, My.VDI02Resources.cmVDI02.sCVDP_KSt, 0, Nothing)
        'pmax 5 - 12 bar
        mErrMan.IsRangeOK(5, "<=", vessel.Dust.Pmax, "<=", 12, My.VDI02Resources.cmVDI02.sCVDP_pmax, 0, Nothing)
        'predmax 0.1 - 2 bar
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2, My.VDI02Resources.cmVDI02.sCVDP_predmax, 0, Nothing)

        ' Zeroing the duct length makes the nested CalcVentArea take the no-duct path instead of
        ' recursing into the duct search. The length is restored before returning.
        l_tmp = vessel.Reliefs(0).VentDuct.Length
        vessel.Reliefs(0).VentDuct.Length = 0.0#

        ' Both flags go back to their own settings after the nested call.
        list_enabled = mErrMan.EnableList
        report_enabled = RepMan.Enabled
        ' The nested CalcVentArea resets LastCalkOk at entry. Saving it here and ANDing the two
        ' afterwards keeps a failure from either set of checks.
        Dim ok_checks As Boolean = mErrMan.LastCalkOk

        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False
        RepMan.Enabled = False

        ' c1 scales the no-duct vent area by V^-0.753, while c2 depends only on l and predmax.
        ' With l = 0, c2 = 1.023 * predmax^0.981.
        c1 = predmax * (1.0# + 17.3 * (Pow(CalcVentArea(predmax, vessel) * Pow(vessel.Volume, -0.753), 1.6)) * l)
        c2 = (0.0586 * l + 1.023) * Pow(predmax, (0.981 - 0.01907 * l))

        mErrMan.EnableList = list_enabled
        RepMan.Enabled = report_enabled
        mErrMan.LastCalkOk = mErrMan.LastCalkOk AndAlso ok_checks


        'hzud 1-6
        If vessel.HzuD = 1.0# Then
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF13 + "<br>%ReportText%")
            Res = c1
        ElseIf vessel.HzuD = 6.0# Then
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF14 + "<br>%ReportText%")
            Res = c2
        ElseIf vessel.HzuD > 1.0# And vessel.HzuD < 6.0# Then
            mRepMan.WriteValue("ReportText", "C1 = " + My.VDI02Resources.cmVDI02.sReportF13 + "<br>%ReportText%")
            mRepMan.WriteValue("ReportText", "C2 = " + My.VDI02Resources.cmVDI02.sReportF14 + "<br>%ReportText%")
            mRepMan.WriteValue("ReportText", "C1 = " & Round(c1, 2) & " bar<br>%ReportText%")
            mRepMan.WriteValue("ReportText", "C2 = " & Round(c2, 2) & " bar<br>%ReportText%")
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF15 + "<br>%ReportText%")
            Res = 0.2 * (c1 - c2) * (1.0# - vessel.HzuD) + c1
        End If

        vessel.Reliefs(0).VentDuct.Length = l_tmp

        mRepMan.WriteValue("ReportText", "p'<sub>red,max</sub> = " & Round(Res, 2) & " bar<br>%ReportText%")

        Return Res

    End Function

    ''' <summary>
    ''' This member and the other calculation members below return -1 without computing anything.
    ''' </summary>
    Public Function CalcFlameLength(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcFlameLength
        Return -1.0#
    End Function


    Public Function CalcFlameWidth(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcFlameWidth
        Return -1.0#
    End Function

    Public Function CalcPextMax(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcPextMax
        Return -1.0#
    End Function

    Public Function CalcPextMaxDistance(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcPextMaxDistance
        Return -1.0#
    End Function

    Public Function CalcPredFromAe(ByVal Ae As Double, ByVal Vessel As melnedorEnclosure, Optional ByVal pStart As Double = 0.1, Optional ByVal pEnd As Double = 2) As Double Implements ICalcMethod.CalcPredFromAe
        Return -1.0#
    End Function

    Public Function CalcRecoilDuration(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilDuration
        Return -1.0#
    End Function

    Public Function CalcRecoilForce(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilForce
        Return -1.0#
    End Function

    Public Function CalcRecoilImpulse(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilImpulse
        Return -1.0#
    End Function


    Public Function CalcPextR(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure, ByRef r() As Double, ByRef pextr() As Double) As Double Implements ICalcMethod.CalcPextR
        Return -1.0#
    End Function

    Public Function CalcPextRW(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure, ByVal w As Double, ByRef r() As Double, ByRef pextr() As Double) As Double Implements ICalcMethod.CalcPextRW
        Return -1.0#
    End Function

    ''' <summary>
    ''' Stores the value in mMaxArea and returns it.
    ''' </summary>
    Public Property MaxArea() As Double Implements ICalcMethod.MaxArea
        Get
            Return mMaxArea
        End Get
        Set(ByVal Value As Double)
            mMaxArea = Value
        End Set
    End Property

End Class
