Imports System.Math

''' <summary>
''' Calculation methods according VDI 3673 (Juli 1995).
''' </summary>
''' <remarks></remarks>
Public Class VDI3673_Juli1995
    Implements dortaRa.ICalcMethod

    Private x() As Double
    Private y() As Double
    Private sMethodName As String = My.VDI95Resources.cmVDI95.sMethodName
    Private mErrMan As New melnedorErrorManager
    Private mRepMan As New melnedorReportManager
    Private mMaxArea As Double

    ''' <summary>
    ''' Deletes pressure-pressure-redution and pressure-mass flow data from arrays.
    ''' </summary>
    ''' <remarks></remarks>
    Sub DelPPbar() Implements ICalcMethod.DelPPbar
        ' Clearing the arrays forces GetPPbar to rebuild the p/p-bar grid on its next call.
        x = Nothing
        y = Nothing
    End Sub

    ''' <summary>
    ''' Error-manager for calulation methode (same as melnedorClass.melnedorErrorManager).
    ''' </summary>
    Public Property ErrMan() As melnedorErrorManager Implements ICalcMethod.ErrMan
        Get
            ' Internal code uses mErrMan directly, so Method is set only when this property is
            ' read.
            mErrMan.Method = sMethodName
            Return mErrMan
        End Get
        Set(ByVal value As melnedorErrorManager)
            mErrMan = value
        End Set
    End Property
    ''' <summary>
    ''' Report-manager for calulation methode (same as melnedorClass.melnedorReportManager).
    ''' </summary>
    Public Property RepMan() As melnedorReportManager Implements ICalcMethod.RepMan
        Get
            Return mRepMan
        End Get
        Set(ByVal value As melnedorReportManager)
            mRepMan = value
        End Set
    End Property
    ''' <summary>
    ''' Not implemented in VDI 3673 (Juli 1995).
    ''' </summary>
    Property MaxArea() As Double Implements ICalcMethod.MaxArea
        Get
            ' The value is only stored, and no calculation in this class reads it.
            Return mMaxArea
        End Get
        Set(ByVal value As Double)
            mMaxArea = value
        End Set
    End Property
    ''' <summary>
    ''' Calculates vent area according VDI 3673 (Juli 1995).
    ''' </summary>
    ''' <param name="predmax">Maximum (uncontrolled) explosion pressure normalized to 0,1 MPa.</param>
    ''' <param name="vessel">A1 ... General of Enclosure
    ''' <para>Dim vessel As New melnedorEnclosure</para>
    ''' <para>vessel.EnclosureType = The type of enclosure: Vessel or Room.</para>
    ''' <para>vessel.Dust = The dust properties of the material used in enclosure. Dust.KSt must be between 10 and 800</para>
    ''' <para>vessel.Dust.DustCloudType = The type of dust cloud: homogenous, inhomogenous.</para>
    ''' <para>vessel.Dust.Pmax =  Maximum (uncontrolled) explosion pressure (bar, abs.). For KSt &lt;= 300 bar: 5 to 10.</para>
    ''' <para>-                            For KSt &gt; 300 bar: 5 to 12.</para>
    ''' <para>vessel.Volume = Volume of enclosure.</para>
    ''' <para>                    Homogeneous mixtures 0.3 &lt;= V &lt;= 10000 m³.</para>
    ''' <para>vessel.Reliefs(0).Pstat = Relief static activation overpressure in bar (gauge).</para>
    ''' <para>             - Homogeneous mixtures 0.1 &lt;= pstat &lt;= 1 bar</para>
    ''' <para>             - Rooms 0 &lt;=  pstat &lt;= 0.1 bar</para>
    ''' <para>vessel.Reliefs(0).Ef = Regarding F5: minmum value: 4, maximum value: 5</para>
    ''' <para>vessel.Reliefs(0).VentDuct.Length = The length of vent duct. Must be 0 if nothing else is given.</para>
    ''' </param>
    ''' <returns>vent area in m² (mA). Returns Error-Value: = 0 in case of any failure.</returns>
    ''' <remarks></remarks>
    Public Function CalcVentArea(ByVal predmax As Double, ByVal vessel As dortaRa.melnedorEnclosure) As Double Implements ICalcMethod.CalcVentArea
        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True
        Dim pAe As Double
        ' An enclosure type other than Vessel or Room leaves the area at 0.
        If vessel.EnclosureType = enEnclosureType.Vessel Then
            If vessel.Reliefs(0).VentDuct.Length > 0 Then
                Dim pPredOrg As Double = predmax
                mErrMan.Pred = pPredOrg
                ' With a vent duct, the given pressure is treated as p-bar and mapped back to the
                ' predmax of an unducted vent by inverting the CalcVentDuctPbar curve. Every
                ' formula below then uses that converted value.
                predmax = CalcVentDuctPred(pPredOrg, vessel)
                mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2, My.VDI95Resources.cmVDI95.sCVA_DuctPredNotValid)
                mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportVentDuctPbarP & "<br>%ReportText%")
                mRepMan.WriteValue("PredmaxOrg", predmax, 2)
                mRepMan.WriteValue("P'redmax", pPredOrg, 2)
            End If
            If vessel.Dust.DustCloudType = enDustCloudType.homogeneous Then

                mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportHomogenCalc & "<br>%ReportText%")
                ' Both cubic vessels and elongated vessels with predmax above 1.5 use the plain
                ' formula. The elongation correction below is applied only for HzuD ≥ 2 and
                ' predmax ≤ 1.5.
                If vessel.HzuD < 2 Or predmax > 1.5 Then 'Cubic or Elongated Vessel

                    mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportCubicVessel & "<br>%ReportText%")
                    mErrMan.IsRangeOK(0.1, "<=", vessel.Volume, "<=", 10000, My.VDI95Resources.cmVDI95.sCVA_V)
                    mErrMan.IsRangeOK(0.1, "<=", vessel.Reliefs(0).Pstat, "<=", 1, My.VDI95Resources.cmVDI95.sCVA_Pstat)

                    mErrMan.IsRangeOK(vessel.Reliefs(0).Pstat, "<=", predmax, "<=", 2, My.VDI95Resources.cmVDI95.sCVA_PredMax)
                    mErrMan.IsRangeOK(10, "<=", vessel.Dust.KSt, "<=", 800, My.VDI95Resources.cmVDI95.sCVA_KSt)
                    If vessel.Dust.KSt <= 300 Then
                        mErrMan.IsRangeOK(5, "<=", vessel.Dust.Pmax, "<=", 10, My.VDI95Resources.cmVDI95.sCVA_Pmax1)
                    ElseIf vessel.Dust.KSt > 300 Then
                        mErrMan.IsRangeOK(5, "<=", vessel.Dust.Pmax, "<=", 12, My.VDI95Resources.cmVDI95.sCVA_Pmax2)
                    End If

                    ' Example: Pmax = 9, KSt = 200, predmax = 0.5, Pstat = 0.1 and V = 10 give
                    ' 0.0587 · 1.484 · 5.662 ≈ 0.49 m². The Pstat term vanishes at the lower bound
                    ' of 0.1 bar.
                    pAe = (3.264 * (10 ^ -5) * vessel.Dust.Pmax * vessel.Dust.KSt * (predmax ^ -0.569) + 0.27 * (vessel.Reliefs(0).Pstat - 0.1) * (predmax ^ -0.5)) * (vessel.Volume ^ 0.753)
                    mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF3 & "<br>%ReportText%")
                    mRepMan.WriteValue("ReportText", "A = " & Round(pAe, 2).ToString & " m²<br>%ReportText%")

                Else 'Elongated Vessel

                    mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportElongVessel & "<br>%ReportText%")
                    mErrMan.IsRangeOK(0.1, "<=", vessel.Volume, "<=", 10000, My.VDI95Resources.cmVDI95.sCVA_V)
                    mErrMan.IsRangeOK(0.1, "<=", vessel.Reliefs(0).Pstat, "<=", 1, My.VDI95Resources.cmVDI95.sCVA_Pstat)

                    mErrMan.IsRangeOK(vessel.Reliefs(0).Pstat, "<=", predmax, "<=", 2, My.VDI95Resources.cmVDI95.sCVA_PredMax)
                    mErrMan.IsRangeOK(10, "<=", vessel.Dust.KSt, "<=", 800, My.VDI95Resources.cmVDI95.sCVA_KSt)
                    If vessel.Dust.KSt <= 300 Then
                        mErrMan.IsRangeOK(5, "<=", vessel.Dust.Pmax, "<=", 10, My.VDI95Resources.cmVDI95.sCVA_Pmax1)
                    ElseIf vessel.Dust.KSt > 300 Then
                        mErrMan.IsRangeOK(5, "<=", vessel.Dust.Pmax, "<=", 12, My.VDI95Resources.cmVDI95.sCVA_Pmax2)
                    End If

                    mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF3 & "<br>%ReportText%")
                    mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF7 & "<br>%ReportText%")
                    mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF6 & "<br>%ReportText%")
                    mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportVesHomElongResult & "<br>%ReportText%")

                    pAe = (3.264 * (10 ^ -5) * vessel.Dust.Pmax * vessel.Dust.KSt * (predmax ^ -0.569) + 0.27 * (vessel.Reliefs(0).Pstat - 0.1) * (predmax ^ -0.5)) * (vessel.Volume ^ 0.753)

                    mRepMan.WriteValue("A ", pAe, 2)
                    Dim dAe As Double = pAe * (-4.305 * Log10(predmax) + 0.758) * Log10(vessel.HzuD)
                    mRepMan.WriteValue("dAh", dAe, 2)
                    pAe += dAe
                    mRepMan.WriteValue("Al", pAe, 2)
                End If
            Else 'inhomogeneous or free-falling

                Dim Q As Double 'Flow in m³/h
                If vessel.Dust.DustCloudType = enDustCloudType.pneumAxial Then
                    ' This is pipe cross-section times air speed, converted from per second to per
                    ' hour. Example: D = 0.2 m and 20 m/s give ≈ 2262 m³/h.
                    Q = (vessel.PipeDiameter ^ 2) / 4 * Math.PI * vessel.AirSpeed * 3600
                    mErrMan.IsRangeOK(0, "<", Q, "<=", 2500, My.VDI95Resources.cmVDI95.sCVA_Q)
                    mErrMan.IsRangeOK(0, "<", vessel.AirSpeed, "<=", 40, My.VDI95Resources.cmVDI95.sCVA_Vf)
                ElseIf vessel.Dust.DustCloudType = enDustCloudType.freeFalling Then
                    mErrMan.IsRangeOK(vessel.ProductDischarge, "<=", 8000, "", 0, My.VDI95Resources.cmVDI95.sCVA_M)
                End If

                ' Inhomogeneous clouds switch to the cubic formula only at predmax ≥ 2, a
                ' different threshold from the homogeneous 1.5.
                If vessel.HzuD < 2 Or predmax >= 2 Then 'Cubic or Elongated Vessel

                    mErrMan.IsRangeOK(5, "<=", vessel.Volume, "<=", 10000, My.VDI95Resources.cmVDI95.sCVA_inV)
                    mErrMan.IsRangeOK(0, "<", vessel.Reliefs(0).Pstat, "<=", 0.1, My.VDI95Resources.cmVDI95.sCVAin_Pstat)
                    mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2, My.VDI95Resources.cmVDI95.sCVA_inPredMax)
                    mErrMan.IsRangeOK(8, "<=", vessel.Dust.Pmax, "<=", 9, My.VDI95Resources.cmVDI95.sCVA_inPmax)
                    mErrMan.IsRangeOK(50, "<=", vessel.Dust.KSt, "<=", 300, My.VDI95Resources.cmVDI95.sCVA_inKSt)

                    ' An elongated vessel forced onto the cubic formula by predmax ≥ 2 gets a note
                    ' in the report.
                    If vessel.HzuD >= 2 And predmax >= 2 Then
                        mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sCVA_ElongatedButCubic & "<br>%ReportText%")
                    End If
                    mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF5 & "<br>%ReportText%")
                    ' This is the diameter of a cylinder with H = D and volume V, from V = π·D³/4.
                    ' Example: V = 10 m³ gives D ≈ 2.335 m.
                    Dim pDE As Double = (4 * vessel.Volume / Math.PI) ^ (1 / 3)
                    mRepMan.WriteValue("ReportText", "D<sub>Z</sub> = " & CStr(Round(pDE, 2)) & " m <br>%ReportText%")
                    ' Example: KSt = 200, PipeDiameter = 0.2, D = 2.335 and predmax = 0.5 make the
                    ' bracket ≈ 1.678, so A ≈ 0.74 m².
                    pAe = (0.011) * vessel.Dust.KSt * vessel.PipeDiameter * ((1 / pDE) * (8.6 * Log10(predmax) - 6) - 5.5 * Log10(predmax) + 3.7)
                    mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF4 & "<br>%ReportText%")
                    mRepMan.WriteValue("ReportText", "A = " & Round(pAe, 2).ToString & " m²<br>%ReportText%")

                Else 'Elongated Vessel

                    ' The prompt repeats until L3 is positive. Cancel or an empty entry ends it
                    ' with L3 not positive, which is recorded as an error; other text that CDec
                    ' cannot convert throws and is discarded.
                    Do
                        If Not vessel.L3 > 0 Then
                            Dim sL3 As String = InputBox(My.VDI95Resources.cmVDI95.sCVA_L3Missing, My.VDI95Resources.cmVDI95.sCVA_L3MissingTitle)
                            If sL3 = "" Then Exit Do
                            Try
                                vessel.L3 = CDec(sL3)
                            Catch
                            End Try
                        End If
                    Loop Until vessel.L3 > 0
                    mErrMan.IsRangeOK(0, "<", vessel.L3, "", 0, My.VDI95Resources.cmVDI95.sCVA_L3Missing)
                    mErrMan.IsRangeOK(5, "<=", vessel.Volume, "<=", 10000, My.VDI95Resources.cmVDI95.sCVA_inV)
                    mErrMan.IsRangeOK(0, "<", vessel.Reliefs(0).Pstat, "<=", 0.1, My.VDI95Resources.cmVDI95.sCVAin_Pstat)
                    mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2, My.VDI95Resources.cmVDI95.sCVA_inPredMax)
                    mErrMan.IsRangeOK(8, "<=", vessel.Dust.Pmax, "<=", 9, My.VDI95Resources.cmVDI95.sCVA_inPmax)
                    mErrMan.IsRangeOK(50, "<=", vessel.Dust.KSt, "<=", 300, My.VDI95Resources.cmVDI95.sCVA_inKSt)

                    If vessel.L3 <= 10 Then

                        mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF5 & "<br>%ReportText%")
                        Dim pDE As Double = (4 * vessel.Volume / Math.PI) ^ (1 / 3)
                        mRepMan.WriteValue("ReportText", "D<sub>Z</sub> = " & CStr(Round(pDE, 2)) & " m <br>%ReportText%")
                        pAe = (0.011) * vessel.Dust.KSt * vessel.PipeDiameter * ((1 / pDE) * (8.6 * Log10(predmax) - 6) - 5.5 * Log10(predmax) + 3.7)
                        mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportHsmaller10 & "<br>%ReportText%")
                        mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF4 & "<br>%ReportText%")
                        mRepMan.WriteValue("ReportText", "A = " & Round(pAe, 2).ToString & " m² <br>%ReportText%")
                        ' Example: predmax = 0.5 gives 1.0715 · 0.5^-1.27 ≈ 2.584, and HzuD = 3
                        ' then adds about 1.23 times the base area.
                        Dim dAe As Double = pAe * 1.0715 * (predmax) ^ (-1.27) * Log10(vessel.HzuD)
                        pAe += dAe
                        mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF9 & "<br>%ReportText%")
                        mRepMan.WriteValue("ReportText", "&Delta;A<sub>I</sub> = " & Round(dAe, 2).ToString & " m² <br>%ReportText%")
                        mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF6 & "<br>%ReportText%")
                        mRepMan.WriteValue("ReportText", "A<sub>L</sub> = " & Round(pAe, 2).ToString & " m² <br>%ReportText%")

                    Else 'Very Elongated Vessel

                        mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF5 & "<br>%ReportText%")
                        Dim pDE As Double = (4 * vessel.Volume / Math.PI) ^ (1 / 3)
                        mRepMan.WriteValue("ReportText", "D<sub>Z</sub> = " & CStr(Round(pDE, 2)) & "m <br>%ReportText%")
                        pAe = (0.0011) * vessel.Dust.KSt * vessel.L3 * vessel.PipeDiameter * ((1 / pDE) * (8.6 * Log10(predmax) - 6) - 5.5 * Log10(predmax) + 3.7)
                        mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportHgreater10 & "<br>%ReportText%")
                        mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF8 & "<br>%ReportText%")
                        mRepMan.WriteValue("ReportText", "A = " & Round(pAe, 2).ToString & " m² <br>%ReportText%")
                        Dim dAe As Double = pAe * 1.0715 * (predmax) ^ (-1.27) * Log10(vessel.HzuD)
                        pAe += dAe
                        mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF9 & "<br>%ReportText%")
                        mRepMan.WriteValue("ReportText", "&Delta;A<sub>I</sub> = " & Round(dAe, 2).ToString & " m²<br>%ReportText%")
                        mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF6 & "<br>%ReportText%")
                        mRepMan.WriteValue("ReportText", "A<sub>L</sub> = " & Round(pAe, 2).ToString & " m² <br>%ReportText%")

                    End If


                End If

            End If

        ElseIf vessel.EnclosureType = enEnclosureType.Room Then
            mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportRoomCalc & "<br>%ReportText%")

            mErrMan.IsRangeOK(vessel.L1 * vessel.L2 * vessel.L3, "<>", 0, "", 0, My.VDI95Resources.cmVDI95.sCVA_L123NotExist)
            ' Requiring L1 ≤ L2 ≤ L3 makes L3 the longest side, so DE is formed from the two
            ' shorter ones.
            mErrMan.IsRangeOK(vessel.L1, "<=", vessel.L2, "<=", vessel.L3, My.VDI95Resources.cmVDI95.sCVA_L123)
            mErrMan.IsRangeOK(vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, My.VDI95Resources.cmVDI95.sCVA_RoomPstat)

            Dim pDE As Double
            mRepMan.WriteValue("ReportText", "D<sub>E</sub> = 2·(L<sub>1</sub>·L<sub>2</sub>/&pi;)<sup>&frac12;</sup><br>%ReportText%")

            ' This is the diameter of a circle with area L1·L2. Example: 4 m × 5 m gives DE ≈ 5.05
            ' m, so L3 = 12 m gives L3/DE ≈ 2.38 and the correction below applies.
            pDE = 2 * Sqrt(vessel.L1 * vessel.L2 / PI)
            mRepMan.WriteValue("ReportText", "D<sub>E</sub> = " & CStr(Round(pDE, 2)) & " m <br>%ReportText%")
            mRepMan.WriteValue("ReportText", "L<sub>3</sub>/D<sub>E</sub> =" & CStr(Round(vessel.L3 / pDE, 2)) & "<br>%ReportText%")
            mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF10 & "<br>%ReportText%")
            pAe = (3.264 * ((10) ^ -5)) * vessel.Dust.Pmax * vessel.Dust.KSt * ((predmax) ^ (-0.569)) * (vessel.Volume ^ 0.753)
            mRepMan.WriteValue("ReportText", "A = " & Round(pAe, 2).ToString & " m²<br>%ReportText%")

            If vessel.L3 / pDE >= 2 Then
                mRepMan.WriteValue("ReportText", "L<sub>3</sub>/D<sub>E</sub> &ge; 2 <br>%ReportText%")
                mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF11 & "<br>%ReportText%")

                Dim dAe As Double = pAe * (-4.305 * Log10(predmax) + 0.758) * Log10(vessel.L3 / pDE)
                mRepMan.WriteValue("ReportText", "&Delta;A<sub>H</sub> = " & CStr(Round(dAe, 2)) & " m <br>%ReportText%")
                pAe += dAe
                mRepMan.WriteValue("ReportText", "A = A + &Delta;A<sub>H</sub> = " & Round(pAe, 2).ToString & " m²<br>%ReportText%")
            End If

        End If
        ' The efficiency divisor applies after every branch, vessel and room alike. For a Double,
        ' Ef = 0 gives infinity or NaN, not an exception.
        If vessel.Reliefs(0).Ef <> 1 Then
            pAe /= vessel.Reliefs(0).Ef
            mRepMan.WriteValue("ReportText", "E<sub>f</sub> = " & Round(vessel.Reliefs(0).Ef, 2).ToString & "<br>%ReportText%")
            mRepMan.WriteValue("ReportText", "A = A/E<sub>f</sub> = " & Round(pAe, 2).ToString & " m²<br>%ReportText%")
        End If

        Return pAe
    End Function
    ''' <summary>
    ''' Calculates Flame-length in m according VDI 3673 (Juli 1995).
    ''' </summary>
    ''' <param name="predmax">Error-Value: -1.</param>
    ''' <param name="Vessel">A1 ... General of Enclosure.
    ''' <para>Error-Value: 0 in case of any failure.</para>
    ''' </param>
    ''' <returns>Flame-length in m.</returns>
    ''' <remarks>Presumes that CalcVentArea has proven Volume of Vessel (Vessel.Volume) before!</remarks>
    Public Function CalcFlameLength(ByVal predmax As Double, ByVal Vessel As dortaRa.melnedorEnclosure) As Double Implements ICalcMethod.CalcFlameLength
        Dim LF As Double = 0
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Ef, "=", 1, "", 0, My.VDI95Resources.cmVDI95.sCFL_Ef)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, My.VDI95Resources.cmVDI95.sCFL_Pstat)
        mErrMan.IsRangeOK(predmax, "<=", 1, "", 0, My.VDI95Resources.cmVDI95.sCFL_Predmax)
        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9, "", 0, My.VDI95Resources.cmVDI95.sCFL_Pmax)
        mErrMan.IsRangeOK(200, "<=", Vessel.Dust.KSt, "<=", 300, My.VDI95Resources.cmVDI95.sCFL_KSt)

        If Vessel.Dust.DustCloudType = enDustCloudType.homogeneous Then
            mErrMan.IsRangeOK(0.3, "<=", Vessel.Volume, "<=", 10000, My.VDI95Resources.cmVDI95.sCFL_Vhom)
            ' Example: V = 10 m³ gives ≈ 17.2 m, and CalcPextMaxDistance then gives a quarter of
            ' that, ≈ 4.3 m.
            LF = 8 * (Vessel.Volume ^ (1 / 3))
            mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF12 & "<br>%ReportText%")
            mRepMan.WriteValue("ReportText", " L<sub>F,H</sub> = " & CStr(Round(LF, 2)) & " m <br>%ReportText%")
        Else ' enDustCloudType.inhomogeneous 

            mErrMan.IsRangeOK(0.3, "<=", Vessel.Volume, "<=", 10000, My.VDI95Resources.cmVDI95.sCFL_Vinhom)
            ' The negative exponent makes this length shrink as volume grows. Example: V = 10 m³
            ' gives ≈ 8.4 m.
            LF = 15 * (Vessel.Volume ^ -0.25)
            mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF13 & "<br>%ReportText%")
            mRepMan.WriteValue("ReportText", " L<sub>F,I</sub> = " & CStr(Round(LF, 2)) & " m <br>%ReportText%")
        End If

        Return LF
    End Function
    ''' <summary>
    ''' Calculates Flame with in m, Not implement in VDI 3673 (Juli 1995).
    ''' </summary>
    ''' <param name="predmax">RError-Value: -1.</param>
    ''' <param name="Vessel">A1 ... General of Enclosure.
    ''' </param>
    ''' <returns>Flame in m.</returns>
    ''' <remarks>Presumes that CalcVentArea has proven Volume of Vessel (Vessel.Volume) before!</remarks>
    Public Function CalcFlameWidth(ByVal predmax As Double, ByVal Vessel As dortaRa.melnedorEnclosure) As Double Implements ICalcMethod.CalcFlameWidth
        ' This returns -1 for every input.
        Return -1
    End Function

    ''' <summary>
    ''' Calculates Pext,max in bar according VDI 3673 (Juli 1995).
    ''' </summary>
    ''' <param name="predmax">Max reduced explosion pressure normalized to 1 bar.
    ''' <para>0.1 &lt;= predmax &lt;= 2 bar.</para></param>
    ''' <param name="Vessel">A1 ... General of Enclosure.
    ''' <para>0.3 &lt;= Vessel.Volume &lt;= 10000 m³.</para>
    ''' <para>Vessel.Reliefs(0).Pstat &lt;= 0.1 bar.</para>
    ''' <para>Vessel.Dust.Pmax &lt;= 9 bar.</para>
    ''' <para>Vessel.Dust.KSt &lt;= 200 bar m/s.</para>
    ''' </param>
    ''' <returns>Pext,max in bar. Error-Value: = 0 in case of any failure.</returns>
    ''' <remarks></remarks>
    Public Function CalcPextMax(ByVal predmax As Double, ByVal Vessel As dortaRa.melnedorEnclosure) As Double Implements ICalcMethod.CalcPextMax
        Dim pPeMax As Double = 0

        mErrMan.IsRangeOK(0.3, "<=", Vessel.Volume, "<=", 10000, My.VDI95Resources.cmVDI95.sCPE_V)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, My.VDI95Resources.cmVDI95.sCPE_pstat)
        mErrMan.IsRangeOK(predmax, "<=", 1, "", 0, My.VDI95Resources.cmVDI95.sCPE_pred)
        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9, "", 0, My.VDI95Resources.cmVDI95.sCPE_pmax)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, "", 0, My.VDI95Resources.cmVDI95.sCPE_KSt)
        ' The nested CalcVentArea call runs with error listing and report output switched off and
        ' restored afterwards. Without that it would add its own range messages and formula lines
        ' to the report.
        Dim pListEnabled As Boolean = mErrMan.EnableList
        Dim pRepEnabled As Boolean = RepMan.Enabled
        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False
        RepMan.Enabled = False
        ' Exponentiation binds before multiplication, so only A and V are raised. Example: predmax
        ' = 0.5, A = 0.49 and V = 10 give ≈ 0.14 bar.
        pPeMax = 0.2 * predmax * CalcVentArea(predmax, Vessel) ^ 0.1 * Vessel.Volume ^ 0.18
        ' Both flags must be restored before the lines below, or this method's own report lines
        ' would be dropped as well.
        mErrMan.EnableList = pListEnabled
        RepMan.Enabled = pRepEnabled
        mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF14 & "<br>%ReportText%")

        mRepMan.WriteValue("ReportText", " p<sub>max,a</sub> = " & CStr(Round(pPeMax, 2)) & " bar <br>%ReportText%")

        If Not mErrMan.LastCalkOk Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, My.VDI95Resources.cmVDI95.sCPE_AeNotValid, predmax)
        End If
        Return pPeMax

    End Function
    ''' <summary>
    ''' Calculates Pext,lig in bar.
    ''' </summary>
    ''' <param name="predmax">Max reduced explosion pressure normalized to 0,1 MPa. 0.1 &lt;= predmax &lt;= 2.</param>
    ''' <param name="Vessel">A1 ... General of Enclosure.
    ''' <para>0.3 &lt;= Vessel.Volume &lt;= 10000 m³.</para>
    ''' <para>Vessel.Reliefs(0).Pstat &lt;= 0.1 bar.</para>
    ''' <para>Vessel.Dust.Pmax &lt;= 9 bar.</para>
    ''' <para>Vessel.Dust.KSt &lt;= 200 bar m/s.</para>
    ''' </param>
    ''' <returns>Pext,lig in bar. Error-Value: = 0 in case of any failure.</returns>
    ''' <remarks></remarks>
    Public Function CalcPextMaxDistance(ByVal predmax As Double, ByVal Vessel As dortaRa.melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcPextMaxDistance
        mErrMan.IsRangeOK(0.3, "<=", Vessel.Volume, "<=", 10000, My.VDI95Resources.cmVDI95.sCPE_V)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, My.VDI95Resources.cmVDI95.sCPE_pstat)
        mErrMan.IsRangeOK(predmax, "<=", 1, "", 0, My.VDI95Resources.cmVDI95.sCPE_pred)
        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9, "", 0, My.VDI95Resources.cmVDI95.sCPE_pmax)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, "", 0, My.VDI95Resources.cmVDI95.sCPE_KSt)
        Dim pListEnabled As Boolean = mErrMan.EnableList
        Dim pRepEnabled As Boolean = RepMan.Enabled
        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False
        RepMan.Enabled = False
        Dim pPeMaxDistance As Double = 0.25 * CalcFlameLength(predmax, Vessel)
        mErrMan.EnableList = pListEnabled
        RepMan.Enabled = pRepEnabled
        mRepMan.WriteValue("ReportText", "R<sub>S</sub> = &frac14·L<sub>F,H</sub> <br>%ReportText%")
        mRepMan.WriteValue("ReportText", " R<sub>S</sub> = " & CStr(Round(pPeMaxDistance, 2)) & " m <br>%ReportText%")
        If Not mErrMan.LastCalkOk Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, My.VDI95Resources.cmVDI95.sCPMD_FLNotValid, predmax)
        End If
        Return pPeMaxDistance
    End Function
    ''' <summary>
    ''' Calculates maximum recoil force in kN according VDI 3673 (Juli 1995).
    ''' </summary>
    ''' <param name="predmax">Max reduced explosion pressure normalized to 0,1 MPa. 0.1 &lt;= predmax &lt;= 2.</param>
    ''' <param name="vessel">A1 ... General of Enclosure.
    ''' <para>0.3 &lt;= Vessel.Volume &lt;= 10000 m³.</para>
    ''' <para>Vessel.Reliefs(0).Pstat &lt;= 0.1 bar.</para>
    ''' <para>Vessel.Dust.Pmax &lt;= 9 bar.</para>
    ''' <para>Vessel.Dust.KSt &lt;= 200 bar m/s.</para>
    ''' </param>
    ''' <returns>Maximum recoil-force in kN. Error-Value: = 0 in case of any failure.</returns>
    ''' <remarks></remarks>
    Public Function CalcRecoilForce(ByVal predmax As Double, ByVal vessel As dortaRa.melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcRecoilForce

        Dim pListEnabled As Boolean = mErrMan.EnableList
        Dim pRepEnabled As Boolean = RepMan.Enabled
        mErrMan.LastCalkOk = True
        Dim pAlpha As Double = 119
        mErrMan.EnableList = False
        RepMan.Enabled = False
        ' Example: predmax = 0.5 and A = 0.49 m² give ≈ 29.4 kN.
        Dim pFReMax As Double = pAlpha * predmax * CalcVentArea(predmax, vessel)
        mErrMan.EnableList = pListEnabled
        RepMan.Enabled = pRepEnabled
        mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF16 & "<br>%ReportText%")
        mRepMan.WriteValue("ReportText", "&alpha; = 119<br>%ReportText%")
        mRepMan.WriteValue("ReportText", " F<sub>R,max</sub> = " & CStr(Round(pFReMax, 2)) & " kN <br>%ReportText%")
        If Not mErrMan.LastCalkOk Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, My.VDI95Resources.cmVDI95.sCRF_AeNotValid, predmax)
        End If
        Return pFReMax
    End Function
    ''' <summary>
    ''' Calculates recoil duration in s according to VDI 3673 (Juli 1995).
    ''' </summary>
    ''' <param name="predmax">Max reduced explosion pressure normalized to 0,1 MPa. 0.1 &lt;= predmax &lt;= 2.</param>
    ''' <param name="Vessel">A1 ... General of Enclosure.
    ''' <para>0.3 &lt;= Vessel.Volume &lt;= 10000 m³.</para>
    ''' <para>Vessel.Reliefs(0).Pstat &lt;= 0.1 bar.</para>
    ''' <para>Vessel.Dust.Pmax &lt;= 9 bar.</para>
    ''' <para>Vessel.Dust.KSt &lt;= 200 bar m/s.</para>
    ''' </param>
    ''' <returns>Recoil duration in s. Error-Value: = 0 in case of any failure.</returns>
    ''' <remarks></remarks>
    Public Function CalcRecoilDuration(ByVal predmax As Double, ByVal Vessel As dortaRa.melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcRecoilDuration
        Dim pListEnabled As Boolean = mErrMan.EnableList
        Dim pRepEnabled As Boolean = RepMan.Enabled
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False
        RepMan.Enabled = False
        ' A zero vent area makes this division return infinity. Example: KSt = 200, V = 10,
        ' predmax = 0.5 and A = 0.49 give ≈ 0.81 s.
        Dim ptD As Double = 0.0001 * Vessel.Dust.KSt * Vessel.Volume / predmax / CalcVentArea(predmax, Vessel)
        mErrMan.EnableList = pListEnabled
        RepMan.Enabled = pRepEnabled
        mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF17 & "<br>%ReportText%")
        mRepMan.WriteValue("ReportText", " t<sub>D</sub> = " & CStr(Round(ptD, 2)) & " s <br>%ReportText%")

        If Not mErrMan.LastCalkOk Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, My.VDI95Resources.cmVDI95.sCRD_AeNotValid, predmax)
        End If
        Return ptD
    End Function
    ''' <summary>
    ''' Calculates maximum recoil impulse in kN·s according VDI 3673 (Juli 1995).
    ''' </summary>
    ''' <param name="predmax">Max reduced explosion pressure normalized to 0,1 MPa. 0.1 &lt;= predmax &lt;= 2.</param>
    ''' <param name="Vessel">A1 ... General of Enclosure.
    ''' <para>0.3 &lt;= Vessel.Volume &lt;= 10000 m³.</para>
    ''' <para>Vessel.Reliefs(0).Pstat &lt;= 0.1 bar.</para>
    ''' <para>Vessel.Dust.Pmax &lt;= 9 bar.</para>
    ''' <para>Vessel.Dust.KSt &lt;= 200 bar m/s.</para>
    ''' </param>
    ''' <returns>Maximum recoil impulse in kN·s. Error-Value: = 0 in case of any failure.</returns>
    ''' <remarks></remarks>
    Public Function CalcRecoilImpulse(ByVal predmax As Double, ByVal Vessel As dortaRa.melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcRecoilImpulse

        Dim pListEnabled As Boolean = mErrMan.EnableList
        Dim pRepEnabled As Boolean = RepMan.Enabled
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False
        RepMan.Enabled = False
        ' Both nested calls save and restore the flags already set to False here, so their own
        ' report lines and error listing stay suppressed.
        Dim ptD As Double = CalcRecoilDuration(predmax, Vessel)
        Dim pFReMax As Double = CalcRecoilForce(predmax, Vessel)
        ' Example: 29.4 kN and 0.81 s give ≈ 12.4 kN·s.
        Dim pIReMax As Double = 0.52 * pFReMax * ptD
        mErrMan.EnableList = pListEnabled
        RepMan.Enabled = pRepEnabled

        mRepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportF18 & "<br>%ReportText%")
        mRepMan.WriteValue("ReportText", " I = " & CStr(Round(pIReMax, 2)) & " kN·s <br>%ReportText%")

        If Not mErrMan.LastCalkOk Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, My.VDI95Resources.cmVDI95.sCRI_NotValid, predmax)
        End If

        Return pIReMax
    End Function
    ''' <summary>
    ''' Calculates pmax,a,Red in bar.
    ''' </summary>
    ''' <param name="pbar">p-bar in bar.</param>
    ''' <param name="vessel">A1 ... General of Enclosure.
    ''' <para>0.3 &lt;= Vessel.Volume &lt;= 10000 m³.</para>
    ''' <para>Vessel.Reliefs(0).Pstat &lt;= 0.1 bar.</para>
    ''' <para>Vessel.Dust.Pmax &lt;= 9 bar.</para>
    ''' <para>Vessel.Dust.KSt &lt;= 200 bar m/s.</para>
    ''' </param>
    ''' <returns>pmax,a,Red in bar. Error-Value: = 0 in case of any failure.</returns>
    ''' <remarks></remarks>
    Public Function CalcVentDuctPred(ByVal pbar As Double, ByVal vessel As dortaRa.melnedorEnclosure) As Double Implements ICalcMethod.CalcVentDuctPred
        ' The grid is built only while x is Nothing. After that it is reused whatever vessel is
        ' passed, so DelPPbar must run whenever duct length, cloud type or HzuD change.
        GetPPbar(vessel, x, y)
        ' Starting with element 0 pairs it with itself in the first iteration. A value times
        ' itself is never negative, so that point only counts when it is an exact zero.
        Dim pValuel As Double = pbar - y(0)
        Dim pValuer As Double = 100
        Dim pVentP As Double
        Dim pVentPDiff As Double = 100
        Dim pCounter As Double = 0
        For i As Integer = 0 To x.Length - 1
            pValuer = pbar - y(i)
            ' A sign change of pbar - y between neighbours marks one crossing of the curve. More
            ' than one crossing means several predmax values give the same p-bar.
            If pValuer * pValuel < 0 Then
                pCounter += 1
            End If
            If pValuer = 0 Then
                pCounter += 1
            End If
            ' This keeps the grid point whose p-bar is closest, so the result has the grid's
            ' 0.0001 bar resolution. Example: a 3 m duct on a homogeneous cubic vessel with p-bar
            ' = 1.17 bar maps back to predmax ≈ 0.5.
            If System.Math.Abs(pValuer) < pVentPDiff Then
                pVentPDiff = System.Math.Abs(pValuer)
                pVentP = x(i)
            End If
            pValuel = pValuer
        Next
        If pCounter > 1 Then
            mErrMan.IsRangeOK(0, "=", 1, "", 0, My.VDI95Resources.cmVDI95.sCVDP_MorePPSolutions)
        End If
        If pCounter = 0 Then
            mErrMan.IsRangeOK(0, "=", 1, "", 0, My.VDI95Resources.cmVDI95.sCVDP_NoPPSolution)
        End If
        If pCounter = 0 Then
            pVentP = 0.09
        End If
        Return pVentP
    End Function
    ''' <summary>
    ''' Calculates p-bar in bar.
    ''' </summary>
    ''' <param name="predmax">Maximum (uncontrolled) explosion pressure normalized to 0,1 MPa.</param>
    ''' <param name="vessel">A1 ... General of Enclosure.</param>
    ''' <returns>p-bar in bar. Error-Value: = 0 in case of any failure.</returns>
    ''' <remarks></remarks>
    Public Function CalcVentDuctPbar(ByVal predmax As Double, ByVal vessel As dortaRa.melnedorEnclosure) As Double Implements ICalcMethod.CalcVentDuctPbar
        If vessel.Reliefs(0).VentDuct.Length > 0 Then
            If vessel.Dust.DustCloudType = enDustCloudType.homogeneous Then
                If vessel.HzuD < 2 Then 'Cubic or Elongated Vessel
                    If vessel.Reliefs(0).VentDuct.Length <= 3 Then           'vent duct L<= 3 m
                        ' With no assignment, the function returns 0. Example: predmax = 0.5 gives
                        ' ≈ 1.17 bar, above predmax.
                        CalcVentDuctPbar = 1.84 * predmax ^ 0.654
                    ElseIf vessel.Reliefs(0).VentDuct.Length <= 6 Then       'vent duct 3 < Lr <= 6 m
                        CalcVentDuctPbar = 3 * predmax ^ 0.4776
                    Else                              'vent duct L > 6 m
                        ' The condition 1 < 0 cannot hold, so this check fails whenever it is
                        ' reached, and no value is assigned.
                        mErrMan.IsRangeOK(1, "<", 0, "", 0, My.VDI95Resources.cmVDI95.sCVDPb_DuctLen)
                    End If
                Else                                 'very elongated vessel
                    mErrMan.IsRangeOK(0, ">", 1, "", 0, My.VDI95Resources.cmVDI95.sCVDPb_DuctHzuD)
                End If
            Else '(enDustCloudType.inhomogeneous)
                If vessel.HzuD < 2 Then 'Cubic or Elongated Vessel
                    ' A predmax outside 0.1 to 2 matches neither band and returns 0.
                    If 0.1 <= predmax And predmax <= 0.7 Then 'redmax <= Pbar prov 0.1 <= predmax <= 0.7
                        If vessel.Reliefs(0).VentDuct.Length <= 3 Then
                            CalcVentDuctPbar = 1.4174 * predmax ^ 1.1515
                        ElseIf vessel.Reliefs(0).VentDuct.Length <= 6 Then
                            CalcVentDuctPbar = 1.9672 * predmax ^ 1.2938
                        ElseIf vessel.Reliefs(0).VentDuct.Length <= 10 Then
                            CalcVentDuctPbar = 2.2709 * predmax ^ 1.3562
                        Else                              'vent duct L > 10 m
                            mErrMan.IsRangeOK(1, "<", 0, "", 0, My.VDI95Resources.cmVDI95.sCVDPb_DuctLenInhom)
                        End If
                    ElseIf 0.7 < predmax And predmax <= 2 Then 'redmax <= Pbar prov 0.7 < predmax <= 2
                        If vessel.Reliefs(0).VentDuct.Length <= 3 Then
                            CalcVentDuctPbar = 1.2149 * predmax ^ 0.7129
                        ElseIf vessel.Reliefs(0).VentDuct.Length <= 6 Then
                            CalcVentDuctPbar = 1.4587 * predmax ^ 0.4553
                        ElseIf vessel.Reliefs(0).VentDuct.Length <= 10 Then
                            CalcVentDuctPbar = 1.5804 * predmax ^ 0.3397
                        Else                              'vent duct L > 10 m
                            mErrMan.IsRangeOK(1, "<", 0, "", 0, My.VDI95Resources.cmVDI95.sCVDPb_DuctLenInhom)
                        End If
                    End If
                Else 'very elongated vessel
                    mErrMan.IsRangeOK(0, ">", 1, "", 0, My.VDI95Resources.cmVDI95.sCVDPb_DuctHzuD)
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Prepares arrays for plotting pressure-pressure-reduction and pressure-mass flow of fan used as flow-diagram.
    ''' </summary>
    ''' <param name="vessel">A1 ... General of Enclosure.</param>
    ''' <param name="p">p-array in bar</param>
    ''' <param name="pbar">p-bar-array in bar</param>
    ''' <remarks></remarks>
    Public Sub GetPPbar(ByVal vessel As melnedorEnclosure, ByRef p As Double(), ByRef pbar As Double()) Implements ICalcMethod.GetPPbar
        Dim ppredmax, ppbar As Double
        Dim pIntervall As Double
        Dim pCounter As Integer
        pCounter = 0
        pIntervall = 0.0001
        If x Is Nothing Then
            ' CInt(1.9 / 0.0001 + 1) = 19001, so each array holds 19002 slots. That covers predmax
            ' 0.1, 0.1001, … up to the first value above 2.
            ReDim x(CInt(1.9 / pIntervall + 1))
            ReDim y(CInt(1.9 / pIntervall + 1))
            Do
                ppredmax = 0.1 + pCounter * pIntervall
                ppbar = CalcVentDuctPbar(ppredmax, vessel)
                x(pCounter) = ppredmax
                y(pCounter) = ppbar
                pCounter += 1
            Loop Until ppredmax > 2
        End If

        ' The caller receives the cached arrays themselves rather than copies, so changing them
        ' changes the data later used by CalcVentDuctPred.
        p = x
        pbar = y

    End Sub
    ''' <summary>
    ''' Calculates PredMax from Ae in plotting pressure-pressure-reduction and pressure-mass flow of fan used as flow-diagram.
    ''' </summary>
    ''' <param name="Ae">Ae in m²</param>
    ''' <param name="Vessel">A1 ... General of Enclosure.</param>
    ''' <returns>PredMax bar.</returns>
    ''' <remarks></remarks>
    Public Function CalcPredFromAe(ByVal Ae As Double, ByVal Vessel As dortaRa.melnedorEnclosure, Optional ByVal pStart As Double = 0.1, Optional ByVal pEnd As Double = 2) As Double Implements ICalcMethod.CalcPredFromAe
        ' This is a step search with no iteration cap. Because a larger area means a lower
        ' predmax, predmax is raised when the computed area is too big. The step halves on every
        ' change of direction, and the loop ends when the area matches within 0.0001 m², when
        ' predmax has left pStart to pEnd, or when the step no longer changes predmax.
        Dim pPredMax As Double = 1.25616
        Dim pInc As Double = 0.2
        Dim pAe As Double
        Dim pIncUp As Boolean = True
        Dim pListEnabled As Boolean = mErrMan.EnableList
        Dim pRepEnabled As Boolean = RepMan.Enabled
        ' The iterations write no range errors or report lines; only the result is checked below.
        mErrMan.EnableList = False
        RepMan.Enabled = False
        Do
            pAe = CalcVentArea(pPredMax, Vessel)
            If System.Math.Abs(pAe - Ae) < 0.0001 Then
                Exit Do
            ElseIf pAe > Ae Then
                If pPredMax > pEnd Or pPredMax + pInc = pPredMax Then Exit Do
                pPredMax += pInc
                If Not pIncUp Then
                    pInc = pInc / 2
                End If
                pIncUp = True
            Else
                If pPredMax < pStart Or pPredMax - pInc = pPredMax Then Exit Do
                pPredMax -= pInc
                If pIncUp Then
                    pInc = pInc / 2
                End If
                pIncUp = False
            End If
        Loop
        mErrMan.EnableList = pListEnabled
        RepMan.Enabled = pRepEnabled
        mErrMan.IsRangeOK(0.1, "<=", pPredMax, "<=", 2, "", 0, Nothing)
        Return pPredMax
    End Function
    ''' <summary>
    ''' Calculates pext(r) in bar according VDI 3673 (Juli 1995).
    ''' </summary>
    ''' <param name="predmax">Max reduced explosion pressure normalized to 0,1 MPa. 0.1 &lt;= predmax &lt;= 2.</param>
    ''' <param name="Vessel">A1 ... General of Enclosure.
    ''' <para>0.3 &lt;= Vessel.Volume &lt;= 10000 m³.</para>
    ''' <para>Vessel.Reliefs(0).Pstat &lt;= 0.1 bar.</para>
    ''' <para>Vessel.Dust.Pmax &lt;= 9 bar.</para>
    ''' <para>Vessel.Dust.KSt &lt;= 200 bar m/s.</para>
    ''' </param>
    ''' <param name="r">r-array in m</param>
    ''' <param name="pextr">pext(r)-array in bar</param>
    ''' <returns>Returns 1.</returns>
    ''' <remarks></remarks>
    Public Function CalcPextR(ByVal predmax As Double, ByVal Vessel As dortaRa.melnedorEnclosure, ByRef r() As Double, ByRef pextr() As Double) As Double Implements ICalcMethod.CalcPextR
        Dim dR, dRmax, dPextMax As Double
        Dim pCounter As Integer
        dR = CalcPextMaxDistance(predmax, Vessel)
        dPextMax = CalcPextMax(predmax, Vessel)
        ' The profile runs from the distance of the maximum pressure out to five times that
        ' distance.
        dRmax = 5 * dR
        ' The arrays have 101 slots for the points from dR to 5·dR in 100 steps.
        ReDim r(100)
        ReDim pextr(100)
        For pCounter = 0 To 100
            Dim r1 As Double = dR + pCounter * (dRmax - dR) / 100
            r(pCounter) = r1
            ' At r = dR the pressure equals Pext,max. At 5·dR it falls to (1/5)^1.5 ≈ 8.9 % of it.
            pextr(pCounter) = dPextMax * (dR / r1) ^ 1.5
        Next pCounter
        Return 1
    End Function
    ''' <summary>
    ''' Not implemented in VDI 3673 (Juli 1995).
    ''' </summary>
    ''' <param name="predmax">aa</param>
    ''' <param name="Vessel">A1 ... General of Enclosure.</param>
    ''' <param name="w">The width in m to which the pressure is measured.</param>
    ''' <param name="r">r-array</param>
    ''' <param name="pextr">pextr-array</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CalcPextRW(ByVal predmax As Double, ByVal Vessel As dortaRa.melnedorEnclosure, ByVal w As Double, ByRef r() As Double, ByRef pextr() As Double) As Double Implements ICalcMethod.CalcPextRW
        Return -1
    End Function
End Class
