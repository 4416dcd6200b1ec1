''' <summary>
''' Computes the vent relief area for dust explosions in a room or a vessel and, for a vessel with a
''' vent duct, converts between reduced pressure with and without the duct. CalcVentArea picks one
''' of three empirical formulas from the enclosure type, dust cloud type and HF, checks the inputs
''' through the error manager and writes each step to the report manager. With a duct, it asks
''' CalcVentDuctPred for the matching duct-free pressure. CalcVentDuctPred searches a table that
''' GetPPbar fills once by calling CalcVentDuctPbar for 1901 pressures. CalcVentDuctPbar in turn
''' calls CalcVentArea with the duct length set to zero. The table is kept in x and y until DelPPbar
''' clears it.
''' </summary>
Public Class Radandt
    Implements ICalcMethod

    ''' <summary>
    ''' Pressure grid of the cached table, 0.1 to 2.0 in steps of 0.001, filled by GetPPbar; Nothing
    ''' means the table has not been built yet.
    ''' </summary>
    Private x() As Double
    ''' <summary>
    ''' Duct pressure from CalcVentDuctPbar for the entry of x at the same index.
    ''' </summary>
    Private y() As Double
    Private sMethodName As String = My.RadandtResources.cmRadandt.sMethodName
    ''' <summary>
    ''' Shared by all methods: every range check lands here, and CalcVentArea and CalcVentDuctPbar
    ''' both reset its LastCalkOk flag.
    ''' </summary>
    Private mErrMan As New melnedorErrorManager
    Private mRepMan As New melnedorReportManager
    Private mMaxArea As Double

    Sub New()

        MyBase.New()

    End Sub

    ''' <summary>
    ''' GetPPbar rebuilds the table only while x is Nothing and otherwise returns the old values for
    ''' any vessel, so this must run whenever the vessel data change.
    ''' </summary>
    Public Sub DelPPbar() Implements ICalcMethod.DelPPbar
        '-------------------------------------------------
        ' löscht die vorhandenen Werte um Speicher freizugeben
        '-------------------------------------------------

        x = Nothing
        y = Nothing

    End Sub

    Public Property ErrMan() As dortaRa.melnedorErrorManager Implements dortaRa.ICalcMethod.ErrMan
        Get
            ' The method name is set on every read, so messages collected through this property
            ' carry sMethodName.
            Me.mErrMan.Method = sMethodName
            Return Me.mErrMan
        End Get
        Set(value As dortaRa.melnedorErrorManager)
            Me.mErrMan = value
        End Set
    End Property

    Public Property RepMan() As dortaRa.melnedorReportManager Implements dortaRa.ICalcMethod.RepMan
        Get
            Return Me.mRepMan
        End Get
        Set(value As dortaRa.melnedorReportManager)
            Me.mRepMan = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the area in m²; Apar stays 0 when the enclosure type is neither Room nor Vessel.
    ''' Results of IsRangeOK are not tested here, so the formula still runs after a failed check.
    ''' </summary>
    Public Function CalcVentArea(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcVentArea

        Dim Apar As Double
        mErrMan.Pred = predmax
        ' Set to True on each call; CalcVentDuctPbar saves and combines this flag around its
        ' nested call to this method.
        mErrMan.LastCalkOk = True

        If vessel.EnclosureType = dortaRa.enEnclosureType.Room Then

            mRepMan.WriteValue("ReportText", My.RadandtResources.cmRadandt.sReportRoomCalc & "<br>%ReportText%")
            'predmax checken
            mErrMan.IsRangeOK(0.02, "<=", predmax, "<=", 0.1, My.RadandtResources.cmRadandt.sCVA_Room_pred, 0, Nothing)
            ' The reduced pressure must not be below the opening pressure of the first relief;
            ' only Reliefs(0) is used throughout.
            mErrMan.IsRangeOK(predmax, ">=", vessel.Reliefs(0).Pstat, "", 0, My.RadandtResources.cmRadandt.sCVA_Room_predsmall, 0, Nothing)
            'check Ef
            mErrMan.IsRangeOK(vessel.Reliefs(0).Ef, "=", 1, "", 0, My.RadandtResources.cmRadandt.sCVA_Room_Ef, 0, Nothing)

            mRepMan.WriteValue("ReportText", My.RadandtResources.cmRadandt.sReportFRoom & "<br>%ReportText%")

            ' With Pstat 0.1 the second term vanishes. Example: Pmax 8, KSt 100, predmax 0.05 and
            ' V 100 give 0.026112 × 5.499 = 0.1436, times 100^0.753 = 32.06, so A ≈ 4.60 m².
            Apar = 0.00003264 * vessel.Dust.Pmax * vessel.Dust.KSt * predmax ^ -0.569
            Apar += 0.27 * predmax ^ -0.5 * (vessel.Reliefs(0).Pstat - 0.1)
            Apar = Apar * vessel.Volume ^ 0.753

            mRepMan.WriteValue("ReportText", "A = " & Math.Round(Apar, 2).ToString & " m²<br>%ReportText%")


        ElseIf vessel.EnclosureType = dortaRa.enEnclosureType.Vessel Then

            mRepMan.WriteValue("ReportText", My.RadandtResources.cmRadandt.sReportVesselCalc & "<br>%ReportText%")

            ' Only a homogeneous cloud with HF 0 takes the coefficient formula; every other
            ' combination, including homogeneous with HF 1, falls to the HF formula below.
            If vessel.Dust.DustCloudType = dortaRa.enDustCloudType.homogeneous And vessel.Dust.HF = 0 Then

                mRepMan.WriteValue("ReportText", My.RadandtResources.cmRadandt.sReportHomogenCalc & "<br>%ReportText%")
                mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2, My.RadandtResources.cmRadandt.sCVA_Vessel_pred, 0, Nothing)
                mErrMan.IsRangeOK(vessel.Dust.Pmax, "<=", 9, "", 0, My.RadandtResources.cmRadandt.sCVA_Vessel_pmax, 0, Nothing)
                mErrMan.IsRangeOK(vessel.Reliefs(0).Pstat, "=", 0.1, "", 0, My.RadandtResources.cmRadandt.sCVA_Vessel_pstat, 0, Nothing)
                mErrMan.IsRangeOK(vessel.Dust.KSt, "<", 300, "", 0, My.RadandtResources.cmRadandt.sCVA_Vessel_Kst, 0, Nothing)
                mErrMan.IsRangeOK(vessel.HzuD, "<", 2, "", 0, My.RadandtResources.cmRadandt.sCVA_Vessel_HzuD, 0, Nothing)
                mErrMan.IsRangeOK(vessel.Reliefs(0).Ef, "=", 1, "", 0, My.RadandtResources.cmRadandt.sCVA_Vessel_Ef, 0, Nothing)
                mErrMan.IsRangeOK(vessel.Reliefs(0).VentDuct.Length, "=", 0, "", 0, My.RadandtResources.cmRadandt.sCVA_Vessel_NoVentDuct, 0, Nothing)

                Dim a As Double, b As Double, c As Double
                ' KSt up to 200 and above 200 use different a and b, and c switches at predmax 0.5
                ' or 0.686 respectively.
                If vessel.Dust.KSt <= 200 Then
                    a = 0.04
                    b = 0.021
                    If predmax < 0.5 Then
                        c = 0.741
                    Else
                        c = 0.766
                    End If
                Else
                    a = 0.048
                    b = 0.039
                    If predmax < 0.686 Then
                        c = 0.722
                    Else
                        c = 0.766
                    End If
                End If
                mRepMan.WriteValue("ReportText", "a = " & a.ToString() & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "b = " & b.ToString() & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "c = " & c.ToString() & "<br>%ReportText%")

                mRepMan.WriteValue("ReportText", My.RadandtResources.cmRadandt.sReportHomF & "<br>%ReportText%")

                ' Example: KSt 150, predmax 0.4 and V 10 give a 0.04, b 0.021, c 0.741, so (0.04 +
                ' 0.0525) × 10^0.741 = 0.0925 × 5.508 ≈ 0.51 m².
                Apar = (a + b / predmax) * vessel.Volume ^ c
                mRepMan.WriteValue("ReportText", "A = " & Math.Round(Apar, 2).ToString & " m²<br>%ReportText%")

            Else 'HC 1, 2, 5, 10

                Dim SavePredMax As Double, vessel_store As Double

                ' With a duct, predmax is replaced by the duct-free pressure whose duct pressure
                ' from CalcVentDuctPbar equals the requested value, and the area is computed for
                ' that pressure.
                If vessel.Reliefs(0).VentDuct.Length > 0 Then
                    SavePredMax = predmax
                    mErrMan.Pred = SavePredMax
                    Dim Save1 As Boolean = mErrMan.EnableList
                    Dim Save2 As Boolean = RepMan.Enabled
                    ' Reports and error listing are off during the search, because building an
                    ' uncached table calls CalcVentDuctPbar, and through it CalcVentArea, for each
                    ' grid pressure.
                    mRepMan.Enabled = False
                    mErrMan.EnableList = False
                    'bestimme den gesuchten Pred bei gegebenem Pstat und pbar (pbar an pred anpassen...!
                    predmax = CalcVentDuctPred(SavePredMax, vessel) 'bestimmt den maximalen Druck ohne Volumen und Fläche
                    mErrMan.EnableList = Save1
                    RepMan.Enabled = Save2
                    ' With reporting back on, both calls run again and write their report lines
                    ' and range messages; their return values are discarded and predmax keeps the
                    ' result of the silent search.
                    CalcVentDuctPbar(predmax, vessel) 'muss laufen um pbar eindeutig zu machen
                    CalcVentDuctPred(SavePredMax, vessel)

                    ' A failed search yields 0.09 from CalcVentDuctPred, which lies below this
                    ' range and is flagged here.
                    mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2, My.VDI95Resources.cmVDI95.sCVA_DuctPredNotValid, 0, Nothing)

                    mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportVentDuctPbarP & "<br>%ReportText%")

                    ' Reports the duct-free pressure used for the area next to the requested
                    ' pressure with duct.
                    mRepMan.WriteValue("PredmaxOrg", predmax, 2)
                    mRepMan.WriteValue("P'redmax", SavePredMax, 2)

                End If

                mRepMan.WriteValue("ReportText", My.RadandtResources.cmRadandt.sReportHF & "<br>%ReportText%")

                With vessel.Dust
                    If .HF = 1 Then
                        mRepMan.WriteValue("ReportText", My.RadandtResources.cmRadandt.sReportHomogenCalc & "<br>%ReportText%")
                    ElseIf .HF = 2 Then
                        mRepMan.WriteValue("ReportText", My.RadandtResources.cmRadandt.sReportHF2 & "<br>%ReportText%")
                    ElseIf .HF = 5 Then
                        mRepMan.WriteValue("ReportText", My.RadandtResources.cmRadandt.sReportHF5 & "<br>%ReportText%")
                    ElseIf .HF = 10 Then
                        mRepMan.WriteValue("ReportText", My.RadandtResources.cmRadandt.sReportHF10 & "<br>%ReportText%")
                    End If
                End With

                mRepMan.WriteValue("ReportText", "HF = " & vessel.Dust.HF.ToString & "<br>%ReportText%")

                ' Limits shared by all HF values. HF values other than 1, 2, 5 or 10 get only
                ' these two checks and no HF report text.
                mErrMan.IsRangeOK(vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, My.RadandtResources.cmRadandt.sCVA_HF_pstat, 0, Nothing)
                mErrMan.IsRangeOK(vessel.Dust.Pmax, "<=", 9, "", 0, My.RadandtResources.cmRadandt.sCVA_HF_pmax, 0, Nothing)

                If vessel.Dust.HF = 1 Then
                    mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2, My.RadandtResources.cmRadandt.sCVA_HF0_pred, 0, Nothing)
                    mErrMan.IsRangeOK(0.1, "<=", vessel.Volume, "<=", 10000, My.RadandtResources.cmRadandt.sCVA_HF0_V, 0, Nothing)
                    mErrMan.IsRangeOK(10, "<=", vessel.Dust.KSt, "<=", 800, My.RadandtResources.cmRadandt.sCVA_HF0_Kst, 0, Nothing)
                    ' KSt up to 300 allows Pmax 5 to 10, and KSt up to 800 allows 5 to 12; KSt
                    ' above 800 is caught by the check just above.
                    If vessel.Dust.KSt <= 300 Then
                        'braucht nur eine seite (Kst oder Pmax) überprüft zu werden, da die andere seite automatisch abgedeckt wird
                        mErrMan.IsRangeOK(5, "<=", vessel.Dust.Pmax, "<=", 10, My.RadandtResources.cmRadandt.sCVA_HF0_Pmax1, 0, Nothing)
                    ElseIf vessel.Dust.KSt <= 800 Then
                        mErrMan.IsRangeOK(5, "<=", vessel.Dust.Pmax, "<=", 12, My.RadandtResources.cmRadandt.sCVA_HF0_Pmax2, 0, Nothing)
                    End If
                    mErrMan.IsRangeOK(1, "<=", vessel.HzuD, "<=", 20, My.RadandtResources.cmRadandt.sCVA_HF0_HzuD, 0, Nothing)
                End If

                If vessel.Dust.HF = 2 Or vessel.Dust.HF = 5 Then
                    mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1.5, My.RadandtResources.cmRadandt.sCVA_HF_pred, 0, Nothing)
                    mErrMan.IsRangeOK(5, "<=", vessel.Volume, "<=", 500, My.RadandtResources.cmRadandt.sCVA_HF25_V, 0, Nothing)
                    mErrMan.IsRangeOK(50, "<=", vessel.Dust.KSt, "<=", 300, My.RadandtResources.cmRadandt.sCVA_HF25_Kst, 0, Nothing)
                End If

                'below, ein hack um mit dem Kst umgehen zu koennen
                vessel_store = vessel.Dust.KSt

                If vessel.Dust.HF = 10 Then
                    mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1.5, My.RadandtResources.cmRadandt.sCVA_HF_pred, 0, Nothing)
                    ' For HF 10, a KSt below 100 is raised to 100 on the shared Dust object for
                    ' the formula; the saved value is written back after the area is computed.
                    If vessel.Dust.KSt < 100 Then
                        'nur wenn die Bedingung nicht erfuellt ist, braucht der Wert geaendert zu werden
                        vessel.Dust.KSt = 100
                        mRepMan.WriteValue("ReportText", My.RadandtResources.cmRadandt.sReportFH_KSt100 & "<br>%ReportText%")
                    End If
                    mErrMan.IsRangeOK(6, "<=", vessel.Volume, "<=", 120, My.RadandtResources.cmRadandt.sCVA_HF10_V, 0, Nothing)
                    mErrMan.IsRangeOK(50, "<=", vessel.Dust.KSt, "<=", 300, My.RadandtResources.cmRadandt.sCVA_HF10_Kst, 0, Nothing)
                End If

                Dim B As Double, C As Double

                mRepMan.WriteValue("ReportText", My.RadandtResources.cmRadandt.sReportFHF_B & "<br>%ReportText%")
                ' Evaluates the room expression at the scaled pressure predmax × HF instead of
                ' predmax.
                B = 0.00003264 * vessel.Dust.Pmax * vessel.Dust.KSt * (predmax * vessel.Dust.HF) ^ -0.569
                B = B + 0.27 * (vessel.Reliefs(0).Pstat - 0.1) * (predmax * vessel.Dust.HF) ^ -0.5
                B = B * vessel.Volume ^ 0.753

                mRepMan.WriteValue("ReportText", My.RadandtResources.cmRadandt.sReportFHF_C & "<br>%ReportText%")
                ' Example: predmax 0.5 and HF 2 give predmax × HF = 1, so log10 is 0 and C =
                ' 0.758.
                C = (-4.305) * Math.Log10(predmax * vessel.Dust.HF) + 0.758

                mRepMan.WriteValue("ReportText", My.RadandtResources.cmRadandt.sReportFHF_A & "<br>%ReportText%")
                ' At H/D 1 the log term is 0 and A = B / Ef; other H/D values scale B by 1 + C ×
                ' log10(H/D), where C turns negative once predmax × HF exceeds about 1.5.
                Apar = (B * (1 + C * Math.Log10(vessel.HzuD))) / vessel.Reliefs(0).Ef

                mRepMan.WriteValue("ReportText", "B = " & Math.Round(B, 2).ToString & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "C = " & Math.Round(C, 2).ToString & "<br>%ReportText%")
                mRepMan.WriteValue("ReportText", "A = " & Math.Round(Apar, 2).ToString & " m²<br>%ReportText%")

                ' Returns KSt to the caller's value after the HF 10 adjustment.
                vessel.Dust.KSt = vessel_store

            End If

        End If

        Return Apar

    End Function

    Public Function CalcFlameLength(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcFlameLength

        Return -1

    End Function

    Public Function CalcFlameWidth(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcFlameWidth

        Return -1

    End Function

    Public Function CalcPextMax(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcPextMax

        Return -1

    End Function

    Public Function CalcPextMaxDistance(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcPextMaxDistance

        Return -1

    End Function

    Public Function CalcPredFromAe(ByVal Ae As Double, ByVal Vessel As melnedorEnclosure, Optional ByVal pStart As Double = 0.1, Optional ByVal pEnd As Double = 2) As Double Implements dortaRa.ICalcMethod.CalcPredFromAe
        Return -1
    End Function

    Public Function CalcRecoilDuration(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcRecoilDuration
        Return -1
    End Function

    Public Function CalcRecoilForce(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcRecoilForce
        Return -1
    End Function

    Public Function CalcRecoilImpulse(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcRecoilImpulse
        Return -1
    End Function

    ''' <summary>
    ''' Returns the reduced pressure with duct for a duct-free reduced pressure predmax by combining
    ''' two correlations according to H/D. Duct length counts only up to l0.
    ''' </summary>
    Public Function CalcVentDuctPbar(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcVentDuctPbar
        'rechnet unter Berücksichtigung der Kanallänge den später wirksamen Druck aus

        Dim PbarApar As Double, PbarFshH10 As Double, Pbar As Double, FactorCorrectionl As Double
        Dim l0 As Double
        ' Example: predmax 1 gives l0 = 4.564 m; predmax 0.5 gives 4.564 × 1.292 ≈ 5.90 m.
        l0 = 4.564 * predmax ^ (-0.37)

        mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF12 & " = " & Math.Round(l0, 2).ToString() & " m <br>%ReportText%")

        'Case: B1 bei HC1
        'B1, das freie Volumen befindet sich zwischen Entlastungsfläche und Ende der Verlängerung
        If vessel.Reliefs(0).VentDuct.Length > l0 Then
            ' Ducts longer than l0 count as length l0, so extra length beyond it does not raise
            ' the result.
            FactorCorrectionl = l0
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sCVDP_lbigger & "<br>%ReportText%")
        Else
            FactorCorrectionl = vessel.Reliefs(0).VentDuct.Length
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sCVDP_lsmaller & "<br>%ReportText%")
        End If

        mRepMan.WriteValue("ReportText", "l = " & Math.Round(FactorCorrectionl, 2).ToString() & " m<br>%ReportText%")

        ' Set before these checks; the outcome is later combined with the flag left by the nested
        ' CalcVentArea.
        mErrMan.LastCalkOk = True
        mErrMan.IsRangeOK(0.1, "<=", vessel.Volume, "<=", 10000, My.VDI02Resources.cmVDI02.sCVDP_V, 0, Nothing)
        mErrMan.IsRangeOK(0.1, "<=", vessel.Reliefs(0).Pstat, "<=", 1, My.VDI02Resources.cmVDI02.sCVDP_pstat, 0, Nothing)
        mErrMan.IsRangeOK(10, "<=", vessel.Dust.KSt, "<=", 800, My.VDI02Resources.cmVDI02.sCVDP_KSt, 0, Nothing)
        mErrMan.IsRangeOK(5, "<=", vessel.Dust.Pmax, "<=", 12, My.VDI02Resources.cmVDI02.sCVDP_pmax, 0, Nothing)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2, My.VDI02Resources.cmVDI02.sCVDP_predmax, 0, Nothing)

        Dim SaveLength As Double
        SaveLength = vessel.Reliefs(0).VentDuct.Length
        ' Zero length makes CalcVentArea skip its duct branch, which would call CalcVentDuctPred
        ' and GetPPbar and come back here; the length is restored just before the result is
        ' reported.
        vessel.Reliefs(0).VentDuct.Length = 0

        Dim Save1 As Boolean = mErrMan.EnableList
        Dim Save2 As Boolean = RepMan.Enabled
        ' CalcVentArea sets LastCalkOk to True on entry, which would erase failures from the
        ' checks above, so the flag is saved here and combined with And afterwards.
        Dim SaveOk As Boolean = mErrMan.LastCalkOk
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False
        RepMan.Enabled = False

        ' The duct-free area is divided by V^0.753, raised to 1.6 and scaled by the effective
        ' length l; with l = 0 the result is predmax itself.
        PbarApar = predmax * (1 + 17.3 * (CalcVentArea(predmax, vessel) * vessel.Volume ^ -0.753) ^ 1.6 * FactorCorrectionl)

        ' At l = 0 this reduces to 1.023 × predmax^0.981.
        PbarFshH10 = (0.0586 * FactorCorrectionl + 1.023) * predmax ^ (0.981 - 0.01907 * FactorCorrectionl)

        mErrMan.EnableList = Save1
        RepMan.Enabled = Save2
        mErrMan.LastCalkOk = mErrMan.LastCalkOk AndAlso SaveOk

        'Case frei in der Halle, Kanallänge maximal 6 m.

        If vessel.HzuD = 1 Then
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF13 & "<br>%ReportText%")
            Pbar = PbarApar
        ElseIf vessel.HzuD = 6 Then
            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF14 & "<br>%ReportText%")
            Pbar = PbarFshH10
        ElseIf vessel.HzuD > 1 And vessel.HzuD < 6 Then
            mRepMan.WriteValue("ReportText", "C1 = " & My.VDI02Resources.cmVDI02.sReportF13 & "<br>%ReportText%")
            mRepMan.WriteValue("ReportText", "C2 = " & My.VDI02Resources.cmVDI02.sReportF14 & "<br>%ReportText%")
            mRepMan.WriteValue("ReportText", "C1 = " & Math.Round(PbarApar, 2) & " bar<br>%ReportText%")
            mRepMan.WriteValue("ReportText", "C2 = " & Math.Round(PbarFshH10, 2) & " bar<br>%ReportText%")

            mRepMan.WriteValue("ReportText", My.VDI02Resources.cmVDI02.sReportF15 & "<br>%ReportText%")
            ' Linear in H/D between the two results: H/D 1 gives PbarApar, and H/D 6 gives 0.2 ×
            ' (PbarApar − PbarFshH10) × (−5) + PbarApar = PbarFshH10. For H/D below 1 or above 6
            ' no branch runs and Pbar stays 0.
            Pbar = 0.2 * (PbarApar - PbarFshH10) * (1 - vessel.HzuD) + PbarApar
        End If

        vessel.Reliefs(0).VentDuct.Length = SaveLength
        'Punkt 9, das virtuelle Volumen entspricht dem realen Volumen.

        mRepMan.WriteValue("ReportText", "p'<sub>red,max</sub> = " & Math.Round(Pbar, 2) & " bar<br>%ReportText%")

        Return Pbar

    End Function

    ''' <summary>
    ''' Inverts CalcVentDuctPbar by scanning the cached table for the grid pressure x(I) whose value
    ''' y(I) equals pbar. It counts a hit when pbar − y changes sign between neighbours or is
    ''' exactly 0, and it returns the last hit.
    ''' </summary>
    Public Function CalcVentDuctPred(ByVal pbar As Double, ByVal vessel As melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcVentDuctPred
        'nur die beiden Funktionen "GetPPbar" oder "CalcVentDuctPred" verwenden!!!!

        Dim pbarhilf As Double, pbar_vor As Double, treffer As Double
        Dim predFound As Double

        GetPPbar(vessel, x, y) 'P/P' Werte bereitstellen

        ' Starting from the first entry's own difference makes the product at I = 0 a square, so
        ' no sign change is counted there.
        pbar_vor = pbar - y(0)
        pbarhilf = 100 'startwert mit garantiert unerlaubtem Ergebnis.

        predFound = 100

        treffer = 0
        For I As Integer = 0 To x.Length - 1
            pbarhilf = pbar - y(I)
            'Bedingung um den vorzeichenwechsel zu erkennen
            If (pbarhilf * pbar_vor) < 0 Then
                treffer += 1
                predFound = x(I)
            End If
            ' An exact zero is counted only here; the next step multiplies by 0 and cannot count
            ' it again.
            If pbarhilf = 0 Then
                treffer += 1
                predFound = x(I)
            End If
            pbar_vor = pbarhilf
        Next

        ' Several hits mean the table is not monotone for this vessel; the message is recorded,
        ' but the highest matching pressure is still returned.
        If treffer > 1 Then
            ' The comparison 0 = 1 cannot hold, so the call records the message.
            mErrMan.IsRangeOK(0, "=", 1, "", 0, My.VDI02Resources.cmVDI02.sCVDP_MorePPSolutions, 0, Nothing)
        End If
        If treffer = 0 Then
            mErrMan.IsRangeOK(0, "=", 1, "", 0, My.VDI02Resources.cmVDI02.sCVDP_NoPPSolution, 0, Nothing)
        End If

        ' Without a hit, pbar lies above or below every table value, and 0.09, under the 0.1 start
        ' of the grid, is returned.
        If treffer = 0 Then predFound = 0.09

        Return predFound

    End Function

    ''' <summary>
    ''' Builds the table on first use and returns it; p and pbar receive references to the arrays x
    ''' and y, so changes through them alter the cache.
    ''' </summary>
    Public Sub GetPPbar(ByVal vessel As melnedorEnclosure, ByRef p() As Double, ByRef pbar() As Double) Implements dortaRa.ICalcMethod.GetPPbar

        Dim PredRange As Double, resvar As Double
        Dim i As Integer = 0
        PredRange = 0.001
        Dim Pred As Double

        If x Is Nothing Then
            ' CInt rounds 1.9 / 0.001 to 1900, so both arrays hold 1901 elements, indices 0 to
            ' 1900.
            ReDim x(CInt(1.9 / PredRange))
            ReDim y(CInt(1.9 / PredRange))

            Do
                ' Pressures run from 0.1 at i = 0 to 0.1 + 1900 × 0.001 = 2.0 at the last index,
                ' the predmax range checked in CalcVentDuctPbar.
                Pred = 0.1 + i * PredRange
                resvar = CalcVentDuctPbar(Pred, vessel)
                x(i) = Pred
                y(i) = resvar
                i += 1
            Loop Until i = CInt(1.9 / PredRange) + 1

        End If

        p = x
        pbar = y

    End Sub

    Public Function CalcPextR(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure, ByRef r() As Double, ByRef pextr() As Double) As Double Implements dortaRa.ICalcMethod.CalcPextR
        Return -1
    End Function

    Public Function CalcPextRW(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure, ByVal w As Double, ByRef r() As Double, ByRef pextr() As Double) As Double Implements dortaRa.ICalcMethod.CalcPextRW
        Return -1
    End Function

    Public Property MaxArea() As Double Implements ICalcMethod.MaxArea
        Get
            Return mMaxArea
        End Get
        Set(ByVal value As Double)
            mMaxArea = value
        End Set
    End Property
End Class
