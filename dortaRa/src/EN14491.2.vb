Imports System.Object
Imports System.Reflection

''' <remarks>
''' 13.05.2016
'''          - Dictionary p-pbar change to two dim arrays        
''' 03.04.2009
''' 	    - Calculation of venting at bursting disk with attached ventduct
'''          calculation moved from Form1.vb to cmEN14491.vb     
'''         - New method GetPPbar(vessel,ref primary, ref secondary) to get primary = pred, secondary = pbar VDI95 values
'''         - Method CalcVentDuctPred() 
'''         - Method CalcVentDuctPbar()
''' 08.05.2007
''' 	    - cmEN14491 and cmVDI95 implements now ICalcMEthod Interface
'''         - object now fills the ErrorList and ReportList
''' </remarks>
''' 
Public Class EN14491
    Implements ICalcMethod

    ''' <summary>
    ''' x holds the pred grid and y the matching p'red values for the duct lookup. GetPPbar fills
    ''' both and DelPPbar clears them.
    ''' </summary>
    Private x() As Double = Nothing
    Private y() As Double = Nothing
    ''' <summary>
    ''' this name is used as section name for saving report data into XML file
    ''' </summary>
    ''' <remarks></remarks>
    Private sMethodName As String = My.EN14491Resources.cmEN14491.sMethodName
    Private mErrMan As New melnedorErrorManager
    Private mRepMan As New melnedorReportManager
    Private mMaxArea As Double

#Region "Public methods"
    ''' <summary>
    ''' delete pust pbar param
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DelPPbar() Implements ICalcMethod.DelPPbar
        ' Clearing x makes the next GetPPbar call rebuild the whole table.
        x = Nothing
        y = Nothing
    End Sub

    ''' <summary>
    ''' Error manager to write error messages
    ''' </summary>
    ''' <value>melnedorErrorManager object</value>
    ''' <remarks>
    ''' </remarks>
    Public Property ErrMan() As melnedorErrorManager Implements ICalcMethod.ErrMan
        Get
            ' Each read of ErrMan stamps the method name, so messages raised through this property
            ' carry this section name. Calls on mErrMan directly are not stamped here.
            mErrMan.Method = sMethodName
            Return mErrMan
        End Get
        Set(ByVal value As melnedorErrorManager)
            mErrMan = value
        End Set
    End Property

    ''' <summary>
    ''' Report manager to write report messages
    ''' </summary>
    ''' <value>melnedorReportManager object</value>
    ''' <remarks>
    ''' </remarks>
    Property RepMan() As melnedorReportManager Implements ICalcMethod.RepMan
        Get
            Return mRepMan
        End Get
        Set(ByVal value As melnedorReportManager)
            mRepMan = value
        End Set
    End Property
    Public Property MaxArea() As Double Implements ICalcMethod.MaxArea
        Get
            Return mMaxArea
        End Get
        Set(ByVal value As Double)
            mMaxArea = value
        End Set
    End Property

    ''' <summary>
    ''' Explosion venting for (equi)dimensional vessel with low strength given by vessel.
    ''' Reference: Richtlinie VDI 3673 Part 1, April 1995 - Annex A.5a  
    ''' </summary>
    ''' <param name="predmax">reduced explosion pressure (bar)</param>
    ''' <param name="Vessel">vessel parameters melnedorEncosure</param>
    ''' <returns>(m²)</returns>
    ''' <remarks>
    ''' </remarks>
    Public Function CalcVentArea(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentArea
        Dim pbar As Double
        Dim Av As Double
        Dim Avv As Double
        Dim A_normal As Double
        Dim X_val As Double
        Dim Y_val As Double
        Dim D_z As Double
        Dim Efstar As Double
        Dim K_Z As Double

        ' In the duct branch this is overwritten with the pressure passed in, so general range
        ' messages refer to that value.
        mErrMan.Pred = predmax

        ' last calculation was ok flag, set false if error happend
        mErrMan.LastCalkOk = True

        If Vessel.EnclosureType = enEnclosureType.Vessel Then
            ' With a vent duct, the predmax passed in is taken as p'red, the pressure with the
            ' duct. The lookup below turns it into the duct-free pred that the formulas further
            ' down need.
            If Vessel.Reliefs(0).VentDuct.Length > 0.0 Then
                pbar = predmax
                ' make pred to általános hiba ellenörzés miatt átmeneteileg pred-re másolás
                mErrMan.Pred = pbar
                ' The list and report states are saved and switched off so the lookup, which may
                ' build the roughly 19,000-point table, writes nothing. Both states are restored
                ' right after.
                Dim EnableListLastState As Boolean
                EnableListLastState = mErrMan.EnableList()
                Dim EnableReportLastState As Boolean
                EnableReportLastState = RepMan.Enabled

                RepMan.Enabled = False
                mErrMan.EnableList = False

                predmax = CalcVentDuctPred(pbar, Vessel)
                mErrMan.EnableList = EnableListLastState
                RepMan.Enabled = EnableReportLastState

                ' This also catches the 0.09 that CalcVentDuctPred returns when no p'red in the
                ' table matches.
                If predmax < 0.1 Then   ' Pred < 0.1 bar, the vent duct calculation is skipped
                    ' The comparison 1 < 0 cannot hold, so this call serves to log the message
                    ' together with pbar.
                    mErrMan.IsRangeOK(1, "<", 0, "", 0, My.EN14491Resources.cmEN14491.sCVA_PbarToSmall, pbar, Nothing)
                    RepMan.WriteValue("ReportText", My.EN14491Resources.cmEN14491.sCVA_PbarToSmall + "<br>%ReportText%")
                Else
                    ' calculation of pbar from predmax contains error checking too
                    CalcVentDuctPbar(predmax, Vessel)

                    ' recalculate pred from p'red
                    CalcVentDuctPred(pbar, Vessel)

                    ' additional check for pred must be in some interal                
                    mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2.0, My.VDI95Resources.cmVDI95.sCVA_DuctPredNotValid, 0, Nothing)
                    RepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sReportVentDuctPbarP + "<br>%ReportText%")
                    ' PredmaxOrg is the duct-free pred found by the lookup; P'redmax is the value
                    ' that was passed in.
                    RepMan.WriteValue("PredmaxOrg", predmax, 2)
                    RepMan.WriteValue("P'redmax", pbar, 2)
                End If
            End If

            If Vessel.Dust.DustCloudType = enDustCloudType.homogeneous Then
                'A=3,264.10ˉ5p redmax ˉ0,569 K f0,753 (1 - 4,305log10p redmax +0,758 log10 HzJD)+0,27(p stat -0,1)p redmax ˉ0,5  null
                'Annex F.2
                RepMan.WriteValue("ReportText", My.EN14491Resources.cmEN14491.sReportHomogenCalc + "<br>%ReportText%")
                RepMan.WriteValue("ReportText", My.EN14491Resources.cmEN14491.sReportVesselHom_Conditions + "<br>%ReportText%")


                If Vessel.Reliefs(0).Pstat < 0.1 Then
                    RepMan.WriteValue("ReportText", My.EN14491Resources.cmEN14491.sReportHomPstatSmall + "<br>%ReportText%")
                    ' 0.1 is written back to the relief object itself, so the raised Pstat stays
                    ' for later calls. It also keeps the 0.27·(Pstat − 0.1) term from going
                    ' negative.
                    Vessel.Reliefs(0).Pstat = 0.1
                End If

                mErrMan.IsRangeOK(0.1, "<=", Vessel.Volume, "<=", 10000, My.EN14491Resources.cmEN14491.sCVA_V, 0, Nothing)
                mErrMan.IsRangeOK(10, "<=", Vessel.Dust.KSt, "<=", 800, My.EN14491Resources.cmEN14491.sCVA_KSt, 0, Nothing)

                ' The Pmax limit widens from 10 to 12 bar above KSt 300. For KSt over 800 no Pmax
                ' check runs, because the KSt check has already flagged it.
                If Vessel.Dust.KSt <= 300 Then
                    mErrMan.IsRangeOK(5, "<=", Vessel.Dust.Pmax, "<=", 10, My.EN14491Resources.cmEN14491.sCVA_Pmax1, 0, Nothing)
                ElseIf Vessel.Dust.KSt <= 800 Then
                    mErrMan.IsRangeOK(5, "<=", Vessel.Dust.Pmax, "<=", 12, My.EN14491Resources.cmEN14491.sCVA_Pmax2, 0, Nothing)
                End If

                mErrMan.IsRangeOK(0.1, "<=", Vessel.Reliefs(0).Pstat, "<=", 1, My.EN14491Resources.cmEN14491.sCVA_Pstat, 0, Nothing)
                mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", predmax, "<=", 2.0, My.EN14491Resources.cmEN14491.sCVA_PredMax, 0, Nothing)

                mErrMan.IsRangeOK(1, "<=", Vessel.HzuD, "<=", 20, My.EN14491Resources.cmEN14491.sCVA_HzuD, 0, Nothing)
                ' A = (3.264e-5·Pmax·KSt·pred^-0.569 + 0.27·(Pstat − 0.1)·pred^-0.5)·V^0.753.
                ' Example: Pmax 9 bar, KSt 200, pred 0.5 bar, Pstat 0.1 bar and V 10 m³ give
                ' 0.0588·1.484·5.66 ≈ 0.49 m².
                RepMan.WriteValue("ReportText", My.EN14491Resources.cmEN14491.sReportF2 + "<br>%ReportText%")

                'Av Vent area is calculated from:
                Avv = (3.264E-05 * Vessel.Dust.Pmax * Vessel.Dust.KSt * predmax ^ (-0.569) + 0.27 * (Vessel.Reliefs(0).Pstat - 0.1) * predmax ^ (-0.5)) * Vessel.Volume ^ (0.753)

                'Y = -4.305 * Log(predmax) + 0.758 (F.3)

                Y_val = -4.305 * Math.Log10(predmax) + 0.758

                ' Below 1.5 bar the slenderness term applies. At pred 0.5 bar, Y ≈ 2.05; with HzuD
                ' 2 the area is multiplied by 1 + 2.05·0.301 ≈ 1.62, so 0.49 m² becomes 0.80 m².
                ' From 1.5 bar up the base area is used as it is and Y_val plays no part.
                If predmax < 1.5 Then
                    RepMan.WriteValue("ReportText", My.EN14491Resources.cmEN14491.sReportF3 + "<br>%ReportText%")
                    RepMan.WriteValue("ReportText", My.EN14491Resources.cmEN14491.sReportF1 + "<br>%ReportText%")

                    ' check if result must be corrected by Ef factor in main part below
                    Av = Avv * (1 + Y_val * Math.Log10(Vessel.HzuD))
                Else
                    RepMan.WriteValue("ReportText", My.EN14491Resources.cmEN14491.sReportF4 + "<br>%ReportText%")
                    Av = Avv
                End If

                RepMan.WriteValue("ReportText", "A = " + Math.Round(Av, 2).ToString + " m²<br>%ReportText%")

            ElseIf Vessel.Dust.DustCloudType = enDustCloudType.pneumAxial Or Vessel.Dust.DustCloudType = enDustCloudType.freeFalling Then
                If Vessel.Dust.DustCloudType = enDustCloudType.freeFalling Then
                    ' Annex E.4 Free falling dischargeing
                    RepMan.WriteValue("ReportText", My.EN14491Resources.cmEN14491.sReportFreeFallCalc + "<br>%ReportText%")

                    ' The discharge limit applies only to free falling. The volumetric flow check
                    ' further down applies only to axial filling.
                    mErrMan.IsRangeOK(Vessel.ProductDischarge, "<=", 8000, "", 0, My.EN14491Resources.cmEN14491.sCVAfree_M, 0, Nothing)
                Else
                    ' Annex E.3  Axial filling
                    RepMan.WriteValue("ReportText", My.EN14491Resources.cmEN14491.sReportPneumAxialCalc + "<br>%ReportText%")
                End If


                mErrMan.IsRangeOK(10, "<=", Vessel.Volume, "<=", 250, My.EN14491Resources.cmEN14491.sCVAax_V, 0, Nothing)
                mErrMan.IsRangeOK(Vessel.AirSpeed, "<=", 30.0, "", 0, My.EN14491Resources.cmEN14491.sCVAax_vL, 0, Nothing)
                If Vessel.Dust.DustCloudType <> enDustCloudType.freeFalling Then
                    Dim Q As Double
                    ' Q is in m³/h, from pipe diameter in m and air speed in m/s. Example: D 0.1 m
                    ' at 20 m/s gives 0.00785·20·3600 ≈ 565 m³/h, checked against the 2500 limit.
                    Q = Math.PI * (Vessel.PipeDiameter ^ 2) / 4 * Vessel.AirSpeed * 3600
                    mErrMan.IsRangeOK(Q, "<=", 2500, "", 0, My.EN14491Resources.cmEN14491.sCVAax_Q, 0, Nothing)
                End If

                mErrMan.IsRangeOK(Vessel.PipeDiameter, "<=", 0.3, "", 0, My.EN14491Resources.cmEN14491.sCVAax_DF, 0, Nothing)
                mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, My.EN14491Resources.cmEN14491.sCVAax_pstat, 0, Nothing)
                mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2.0, My.EN14491Resources.cmEN14491.sCVAax_pred, 0, Nothing)
                mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9.0, "", 0, My.EN14491Resources.cmEN14491.sCVAax_pmax, 0, Nothing)
                mErrMan.IsRangeOK(50, "<=", Vessel.Dust.KSt, "<=", 300, My.EN14491Resources.cmEN14491.sCVAax_KSt, 0, Nothing)

                '       4.V   13
                'Dz = 3 /      -
                '        π     
                D_z = (4 * Vessel.Volume / Math.PI) ^ (1 / 3)

                'X = (1/Dz.(8,6.log10p red,max − 6) - 5,5.log10p red,max + 3,7).0,011.K F·D F

                X_val = (1 / D_z * (8.6 * Math.Log10(predmax) - 6) - 5.5 * Math.Log10(predmax) + 3.7) * 0.011 * Vessel.Dust.KSt * Vessel.PipeDiameter

                'Y = 1,0715·predmax-1,27

                Y_val = 1.0715 * predmax ^ -1.27

                RepMan.WriteValue("ReportText", My.EN14491Resources.cmEN14491.sReportF7 + "<br>%ReportText%")
                RepMan.WriteValue("ReportText", My.EN14491Resources.cmEN14491.sReportF8 + "<br>%ReportText%")
                RepMan.WriteValue("ReportText", My.EN14491Resources.cmEN14491.sReportF10 + "<br>%ReportText%")

                ' D_Z = (4V/π)^(1/3) is the diameter of a cylinder of volume V whose height equals
                ' its diameter. Example: V 100 m³ gives about 5.03 m.
                RepMan.WriteValue("ReportText", "D<sub>Z</sub> = " + Math.Round(D_z, 2).ToString + " m<br>%ReportText%")


                ' Without a positive L3 only the error is logged. Av keeps its initial 0, so 0 is
                ' returned.
                If Vessel.L3 <= 0 Then
                    mErrMan.IsRangeOK(0.0, "<", Vessel.L3, "", 0, My.EN14491Resources.cmEN14491.sReportAxialFillingNoL3, 0, Nothing)
                    RepMan.WriteValue("ReportText", My.EN14491Resources.cmEN14491.sReportAxialFillingNoL3 + "<br>%ReportText%")

                ElseIf Vessel.L3 <= 10 Then
                    'A = X.(1 + Y.log10(HzJD))
                    RepMan.WriteValue("ReportText", My.EN14491Resources.cmEN14491.sReportAxialFillingL3LessTen + "<br>%ReportText%")
                    RepMan.WriteValue("ReportText", My.EN14491Resources.cmEN14491.sReportF5 + "<br>%ReportText%")
                    Av = X_val * (1 + Y_val * Math.Log10(Vessel.HzuD))
                Else
                    ' A = 0,1.L 3.X.(1 + Y.log10(HzJD))
                    RepMan.WriteValue("ReportText", My.EN14491Resources.cmEN14491.sReportAxialFillingL3OverTen + "<br>%ReportText%")
                    RepMan.WriteValue("ReportText", My.EN14491Resources.cmEN14491.sReportF6 + "<br>%ReportText%")
                    ' At L3 = 10 the factor 0.1·L3 is 1, so both branches give the same area at
                    ' the boundary.
                    Av = 0.1 * Vessel.L3 * X_val * (1 + Y_val * Math.Log10(Vessel.HzuD))
                End If
                RepMan.WriteValue("ReportText", "X = " + Math.Round(X_val, 2).ToString + " m²<br>%ReportText%")
                RepMan.WriteValue("ReportText", "Y = " + Math.Round(Y_val, 2).ToString + " m²<br>%ReportText%")
                RepMan.WriteValue("ReportText", "A = " + Math.Round(Av, 2).ToString + " m²<br>%ReportText%")

                ' Annex E.5 Pneumatic Filling tangentially into the Side of a Vessel
            ElseIf Vessel.Dust.DustCloudType = enDustCloudType.pneumTangent Then
                RepMan.WriteValue("ReportText", My.EN14491Resources.cmEN14491.sReportPneumTangentCalc + "<br>%ReportText%")
                mErrMan.IsRangeOK(Vessel.PipeDiameter, "<=", 0.2, "", 0, My.EN14491Resources.cmEN14491.sCVAtng_DF, 0, Nothing)
                mErrMan.IsRangeOK(10, "<=", Vessel.Volume, "<=", 120, My.EN14491Resources.cmEN14491.sCVAtng_V, 0, Nothing)
                mErrMan.IsRangeOK(1, "<=", Vessel.HzuD, "<=", 5, My.EN14491Resources.cmEN14491.sCVAtng_LDe, 0, Nothing)
                mErrMan.IsRangeOK(Vessel.AirSpeed, "<=", 30, "", 0, My.EN14491Resources.cmEN14491.sCVAtng_vL, 0, Nothing)
                Dim Qtng As Double
                Qtng = Math.PI * (Vessel.PipeDiameter ^ 2) / 4 * Vessel.AirSpeed * 3600
                mErrMan.IsRangeOK(Qtng, "<=", 2500, "", 0, My.EN14491Resources.cmEN14491.sCVAtng_Q, 0, Nothing)
                mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, My.EN14491Resources.cmEN14491.sCVAtng_pstat, 0, Nothing)
                mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1.7, My.EN14491Resources.cmEN14491.sCVAtng_pred, 0, Nothing)
                mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9.0, "", 0, My.EN14491Resources.cmEN14491.sCVAtng_pmax, 0, Nothing)
                mErrMan.IsRangeOK(100, "<=", Vessel.Dust.KSt, "<=", 220, My.EN14491Resources.cmEN14491.sCVAtng_KSt, 0, Nothing)


                '       4.V   13
                'Dz = 3 /      -
                '        π     
                RepMan.WriteValue("ReportText", My.EN14491Resources.cmEN14491.sReportF10 + "<br>%ReportText%")

                D_z = (4 * Vessel.Volume / Math.PI) ^ (1 / 3)
                RepMan.WriteValue("ReportText", "D<sub>Z</sub> = " + Math.Round(D_z, 2).ToString + " m<br>%ReportText%")

                ' F.J
                'Efstar = 1  if predmax <= 1
                'Efstar = 2  if predmax > 1 

                RepMan.WriteValue("ReportText", My.EN14491Resources.cmEN14491.sReportF11 + "<br>%ReportText%")
                RepMan.WriteValue("ReportText", My.EN14491Resources.cmEN14491.sReportF12 + "<br>%ReportText%")
                RepMan.WriteValue("ReportText", My.EN14491Resources.cmEN14491.sReportF13 + "<br>%ReportText%")

                ' Above 1 bar, Efstar 2 halves the pred exponent in Y and the log10(pred) weights
                ' in X.
                If predmax <= 1 Then
                    Efstar = 1
                Else
                    Efstar = 2
                End If

                X_val = (1 / D_z * (8.6 / Efstar * Math.Log10(predmax) - Vessel.Dust.KSt / 44 - 0.513) - 5.5 / Efstar * Math.Log10(predmax) + Vessel.Dust.KSt / 69 + 0.191) * 0.011 * Vessel.Dust.KSt * Vessel.PipeDiameter

                'Y = 0,166.e^(kst/129).p red,max^(-1,27/Efstar)

                Y_val = 0.166 * Math.Exp(Vessel.Dust.KSt / 129) * predmax ^ (-1.27 / Efstar)

                Av = X_val * (1 + Y_val * Math.Log10(Vessel.HzuD))

                RepMan.WriteValue("ReportText", "X = " + Math.Round(X_val, 2).ToString + "<br>%ReportText%")
                RepMan.WriteValue("ReportText", "Y = " + Math.Round(Y_val, 2).ToString + "<br>%ReportText%")
                RepMan.WriteValue("ReportText", "A = " + Math.Round(Av, 2).ToString + " m² <br>%ReportText%")
            End If

            ' Reduction of the venting area by Ef
            If Vessel.Reliefs(0).Ef <> 1.0 And Vessel.Reliefs(0).Ef <> 0 Then
                ' Ef values of 0 and 1 skip this block, so there is no division by zero. Any other
                ' Ef divides the area: Ef 0.5 turns 0.80 m² into 1.60 m², and an Ef above 1
                ' shrinks the area.
                A_normal = Av / Vessel.Reliefs(0).Ef
                Av = A_normal

                RepMan.WriteValue("ReportText", "E<sub>f</sub> = " + Math.Round(Vessel.Reliefs(0).Ef, 2).ToString + "<br>%ReportText%")
                RepMan.WriteValue("ReportText", "A<sub>v</sub> = A/E<sub>f</sub> = " + Math.Round(A_normal, 2).ToString + " m²<br>%ReportText%")
            End If

        ElseIf Vessel.EnclosureType = enEnclosureType.Room Then

            ' Predmax range must be between 0.02 and 0.1 bar (chapter 7.4 first part )
            ErrMan.IsRangeOK(0.02, "<=", predmax, "<=", 0.1, My.EN14491Resources.cmEN14491.sCVARoom_PredMax, 0, Nothing)
            ErrMan.IsRangeOK(0, "<", Vessel.Dust.KSt, "<=", 300, My.EN14491Resources.cmEN14491.sCVARoom_KSt, 0, Nothing)
            ErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat + 0.02, "<", predmax, "", 0, My.EN14491Resources.cmEN14491.sCVARoom_Pstat, 0, Nothing)
            ErrMan.IsRangeOK(Vessel.Ai, ">", 0, "", 0, My.EN14491Resources.cmEN14491.sCVARoom_Ae, 0, Nothing)

            ' A KSt of 0 or less, or above 300, matches no band. K_Z then stays 0 and the room
            ' area comes out as 0, after the KSt range check has logged it.
            If 0 < Vessel.Dust.KSt And Vessel.Dust.KSt <= 100 Then
                K_Z = 0.018
                RepMan.WriteValue("ReportText", "K<sub>St</sub> <= 100 -> C = 0.018 <br>%ReportText%")
            ElseIf 100 < Vessel.Dust.KSt And Vessel.Dust.KSt <= 200 Then
                K_Z = 0.026
                RepMan.WriteValue("ReportText", "100 < K<sub>St</sub> <= 200 -> C = 0.026 <br>%ReportText%")
            ElseIf 200 < Vessel.Dust.KSt And Vessel.Dust.KSt <= 300 Then
                K_Z = 0.03
                RepMan.WriteValue("ReportText", "200 < K<sub>St</sub> <= 300 -> C = 0.03 <br>%ReportText%")
            End If

            'A = Cd.Asperr.predmax^-0.5
            RepMan.WriteValue("ReportText", "A = C·A<sub>s</sub> · p<sub>red,max</sub><sup>-0.5</sup> <br>%ReportText%")

            ' Example: Ai 200 m², KSt 150 (C 0.026) and predmax 0.05 bar give 0.026·200·4.47 ≈
            ' 23.3 m².
            A_normal = K_Z * Vessel.Ai * predmax ^ -0.5
            RepMan.WriteValue("ReportText", "A = " + Math.Round(A_normal, 2).ToString + " m² <br>%ReportText%")

            ' Only an Ef below 1 enlarges the room area; an Ef of 0 is skipped, as for a vessel. It
            ' is reported as a percentage, so Ef 0.8 shows as 80%.
            If Vessel.Reliefs(0).Ef < 1.0 And Vessel.Reliefs(0).Ef <> 0 Then
                Dim ef As String
                ef = "E<sub>f</sub> = %EF%%"
                ef = ef.Replace("%EF%", (Vessel.Reliefs(0).Ef * 100).ToString)
                RepMan.WriteValue("ReportText", ef + "<br>%ReportText%")
                A_normal = A_normal / Vessel.Reliefs(0).Ef
                RepMan.WriteValue("ReportText", "A = " + Math.Round(A_normal, 2).ToString + " m² <br>%ReportText%")
            End If
            Av = A_normal
        End If
        ' Enclosure types other than Vessel and Room return 0, as do vessel cloud types not
        ' handled above.
        Return Av
    End Function

    ''' <summary>
    ''' Calculate flame length 
    ''' </summary>
    ''' <param name="predmax">reduced explosion pressure (bar)</param>
    ''' <param name="Vessel">vessel parameters</param>
    ''' <returns>flame length (m)</returns>
    ''' <remarks>
    ''' </remarks>
    Public Function CalcFlameLength(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcFlameLength

        mErrMan.Pred = predmax
        ' last calculation was ok flag, set false if error happend
        mErrMan.LastCalkOk = True

        Dim L_F As Double = 0
        mErrMan.IsRangeOK(0.1, "<=", Vessel.Volume, "<=", 10000, My.EN14491Resources.cmEN14491.sCFL_V, 0, Nothing)
        mErrMan.IsRangeOK(0.1, "<=", Vessel.Reliefs(0).Pstat, "<=", 0.2, My.EN14491Resources.cmEN14491.sCFL_pstat, 0, Nothing)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2.0, My.EN14491Resources.cmEN14491.sCFL_pred, 0, Nothing)
        mErrMan.IsRangeOK(5.0, "<=", Vessel.Dust.Pmax, "<=", 10.0, My.EN14491Resources.cmEN14491.sCFL_pmax, 0, Nothing)
        mErrMan.IsRangeOK(10, "<=", Vessel.Dust.KSt, "<=", 300, My.EN14491Resources.cmEN14491.sCFL_KSt, 0, Nothing)
        mErrMan.IsRangeOK(1, "<=", Vessel.HzuD, "<", 2, My.EN14491Resources.cmEN14491.sCFL_HzuD, 0, Nothing)

        ' A venting direction other than horizontal or vertical leaves L_F at 0.
        If (Vessel.Reliefs(0).VentingDirection = enVentingDirection.horizontal) Then
            RepMan.WriteValue("ReportText", My.EN14491Resources.cmEN14491.sReportHorizVent + "<br>%ReportText%")
            RepMan.WriteValue("ReportText", "L<sub>F</sub> = 10·V<sup>1/3</sup><br>%ReportText%")
            ' Example: V 27 m³ gives 30 m horizontally and 24 m vertically. V 250 m³ gives 63 m
            ' horizontally, which the 60 m cap below cuts back.
            L_F = 10 * Vessel.Volume ^ (1.0 / 3.0)
        ElseIf (Vessel.Reliefs(0).VentingDirection = enVentingDirection.vertical) Then
            RepMan.WriteValue("ReportText", My.EN14491Resources.cmEN14491.sReportVertVent + "<br>%ReportText%")
            RepMan.WriteValue("ReportText", "L<sub>F</sub> = 8·V<sup>1/3</sup><br>%ReportText%")
            L_F = 8 * Vessel.Volume ^ (1.0 / 3.0)
        End If
        If (L_F > 60) Then
            L_F = 60
            RepMan.WriteValue("ReportText", My.EN14491Resources.cmEN14491.sReport_LF60 + "<br>%ReportText%")
        End If
        RepMan.WriteValue("ReportText", "L<sub>F</sub> = " + Math.Round(L_F, 2).ToString + " m<br>%ReportText%")
        Return L_F
    End Function


    ''' <summary>
    ''' Flame width for a circular cross-section area of the pneumatic explosion venting device     
    ''' </summary>
    ''' <param name="predmax">reduced explosion pressure (bar)</param>
    ''' <param name="vessel">fsaenclosure vessel object</param>
    ''' <returns>flame width (m)</returns>
    Public Function CalcFlameWidth(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcFlameWidth
        Dim w_F As Double = 0

        mErrMan.Pred = predmax
        ' last calculation was ok flag, set false if error happend
        mErrMan.LastCalkOk = True
        ErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, "", 0, My.EN14491Resources.cmEN14491.sCFW_KSt, 0, Nothing)
        RepMan.WriteValue("ReportText", "W<sub>F</sub> = 2.8·V<sup>1/3</sup><br>%ReportText%")

        ' Example: V 27 m³ gives 8.4 m. Only KSt is range-checked here; predmax is not used.
        w_F = 2.8 * Vessel.Volume ^ (1.0 / 3.0)

        RepMan.WriteValue("ReportText", "W<sub>F</sub> = " + Math.Round(w_F, 2).ToString + " m<br>%ReportText%")

        Return w_F
    End Function

    ''' <summary>
    ''' Maximum pressure behind a venting device during an explosion   
    ''' </summary>
    ''' <param name="predmax">reduced explosion pressure (bar)</param>
    ''' <param name="Vessel">the vessel settings</param>
    ''' <returns>pextmax (bar)</returns>
    ''' <remarks></remarks>
    Public Function CalcPextMax(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcPextMax
        ' can not enabel error report in sub calculationas becasue all error messages writes to upper level error list
        ' The same applies for the RepMan.
        Dim P_extmax As Double = 0
        Dim EnableListLastState As Boolean
        EnableListLastState = mErrMan.EnableList()
        Dim EnableReportLastState As Boolean
        EnableReportLastState = RepMan.Enabled

        mErrMan.Pred = predmax
        ' last calculation was ok flag, set false if error happend
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False
        RepMan.Enabled = False
        ' Example: predmax 0.5 bar, Av 1 m² and V 10 m³ give 0.2·0.5·1·1.514 ≈ 0.15 bar. The vent
        ' area is computed silently, so any failure inside it shows up only as the single message
        ' logged below.
        P_extmax = 0.2 * predmax * CalcVentArea(predmax, Vessel) ^ (0.1) * Vessel.Volume ^ (0.18)
        mErrMan.EnableList = EnableListLastState
        RepMan.Enabled = EnableReportLastState

        ' This test comes before this method's own range checks, so it reflects the vent area
        ' calculation only.
        If mErrMan.LastCalkOk = False Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, My.EN14491Resources.cmEN14491.sCPE_AeNotValid, predmax, Nothing)
        End If

        mErrMan.IsRangeOK(0.1, "<=", Vessel.Volume, "<=", 250, My.EN14491Resources.cmEN14491.sCPE_V, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, My.EN14491Resources.cmEN14491.sCPE_pstat, 0, Nothing)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1.0, My.EN14491Resources.cmEN14491.sCPE_pred, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9.0, "", 0, My.EN14491Resources.cmEN14491.sCPE_pmax, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, "", 0, My.EN14491Resources.cmEN14491.sCPE_KSt, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.HzuD, "<", 2.0, "", 0, My.EN14491Resources.cmEN14491.sCPE_LDe, 0, Nothing)

        RepMan.WriteValue("ReportText", "p<sub>ext,max</sub> = 0.2·p<sub>red,max</sub>·A<sub>v</sub><sup>0.1</sup>·V<sup>0.18</sup><br>%ReportText%")
        RepMan.WriteValue("ReportText", " p<sub>max,a</sub> = " & Math.Round(P_extmax, 2) & " bar <br>%ReportText%")

        Return P_extmax
    End Function

    ''' <summary>
    ''' Maximum recoil force produced during a dust explosion            
    ''' </summary>
    ''' <param name="predmax">reduced explosion pressure (bar)</param>
    ''' <param name="Vessel">the vessel settings</param>
    ''' 
    ''' <returns>recoil force (kN)</returns>
    ''' <remarks></remarks>
    Public Function CalcRecoilForce(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilForce
        Dim F_Rmax As Double = 0
        ' can not enabel error report in sub calculationas becasue all error messages writes to upper level error list
        ' The same applies for the RepMan.
        Dim EnableListLastState As Boolean
        EnableListLastState = mErrMan.EnableList()
        Dim EnableReportLastState As Boolean
        EnableReportLastState = RepMan.Enabled

        mErrMan.Pred = predmax
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False
        RepMan.Enabled = False
        'Fr,max=119.Av.predmax
        F_Rmax = 119 * CalcVentArea(predmax, vessel) * predmax
        mErrMan.EnableList = EnableListLastState
        RepMan.Enabled = EnableReportLastState

        ' F = 119·Av·pred in kN. Example: Av 1 m² and pred 0.5 bar give 59.5 kN.
        RepMan.WriteValue("ReportText", "F<sub>Rmax</sub> = 119·A<sub>v</sub>·p<sub>red,max</sub> <br>%ReportText%")
        RepMan.WriteValue("ReportText", " F<sub>R,max</sub> = " & Math.Round(F_Rmax, 2) & " kN <br>%ReportText%")

        If mErrMan.LastCalkOk = False Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, My.EN14491Resources.cmEN14491.sCRF_AeNotValid, predmax, Nothing)
        End If

        Return F_Rmax
    End Function


    ''' <summary>
    ''' Reference distance from the vent as defined in 
    ''' </summary>
    ''' <param name="predmax">reduced explosion pressure (bar)</param>
    ''' <param name="Vessel">fsaenclosure vessel object</param>
    ''' <returns>distance (m)</returns>
    Public Function CalcPextMaxDistance(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcPextMaxDistance
        Dim R_S As Double = 0

        ' can not enabel error report in sub calculationas becasue all error messages writes to upper level error list
        ' The same applies for the RepMan.
        Dim EnableListLastState As Boolean
        EnableListLastState = mErrMan.EnableList()
        Dim EnableReportLastState As Boolean
        EnableReportLastState = RepMan.Enabled

        mErrMan.Pred = predmax
        ' last calculation was ok flag, set false if error happend
        mErrMan.LastCalkOk = True

        mErrMan.IsRangeOK(0.1, "<=", Vessel.Volume, "<=", 250, My.EN14491Resources.cmEN14491.sCPE_V, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, My.EN14491Resources.cmEN14491.sCPE_pstat, 0, Nothing)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1.0, My.EN14491Resources.cmEN14491.sCPE_pred, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9.0, "", 0, My.EN14491Resources.cmEN14491.sCPE_pmax, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, "", 0, My.EN14491Resources.cmEN14491.sCPE_KSt, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.HzuD, "<", 2.0, "", 0, My.EN14491Resources.cmEN14491.sCPE_LDe, 0, Nothing)

        ' CalcFlameLength sets LastCalkOk to True on entry, so the test below reflects the flame
        ' length checks, not the range checks just above. Rs is a quarter of the flame length: L_F
        ' 30 m gives 7.5 m.
        RepMan.Enabled = False
        mErrMan.EnableList = False
        ' 1-041  flame length  / 4
        R_S = CalcFlameLength(predmax, Vessel) / 4
        mErrMan.EnableList = EnableListLastState
        RepMan.Enabled = EnableReportLastState

        RepMan.WriteValue("ReportText", "R<sub>S</sub> = &frac14·L<sub>F</sub> <br>%ReportText%")
        RepMan.WriteValue("ReportText", " R<sub>S</sub> = " & Math.Round(R_S, 2) & " m <br>%ReportText%")
        If mErrMan.LastCalkOk = False Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, My.EN14491Resources.cmEN14491.sCPE_NotValidFWnv, 0, Nothing)
        End If
        Return R_S
    End Function

    ''' <summary>
    ''' This function calculates several Pext values and R-values, which represent the distance 
    ''' from the vent at which a certain value of pext is reached and corrects the values using 
    ''' the pext_max -value and R_s-value which have been determined previously in the functions Pext_max and Rs.
    ''' </summary>
    ''' <param name="predmax">reduced explosion pressure (bar)</param>
    ''' <param name="Vessel">fsaenclosure vessel object</param>
    ''' <param name="r">R double array, the method will fill this array with the appropriate values</param>
    ''' <param name="pextr">Pextr pressure double array, the method will fill this array with the appropriate values</param>
    ''' The value of the 101 items in the array is calculated as CalcPextMaxDistance/CalcPextMax
    ''' <returns>fixed value always 1</returns>
    ''' <remarks> 
    ''' P'ext(1)=a.Pext,max.(Rs/R(1))^1.5     
    ''' with the previously determined pext_max -value and R_s-value. 
    ''' In order to plot a curve showing the dependency of the pressure on the distance the following 
    ''' procedure is used: R(1) has to be equal to Rs (as set before) and the last R -value (R(100)) 
    ''' has to be equal to 50 times R(1). 
    ''' All other values, i.e. R(2) to R(99), are equally distributed between R(1) and R(100). 
    ''' R(2), for example, would have the value R(2)=R(1)+1*(R(100)-R(1))/100. 
    ''' There should be 101 R -values calculated according to this procedure. The last step is to determine 
    ''' the corresponding pext -values, designated by P'ext(2) to P'ext(100), 
    ''' which finally complete the trend of pressure vs. distance from the vent.
    ''' </remarks>
    Public Function CalcPextR(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure, ByRef r() As Double, ByRef pextr() As Double) As Double Implements ICalcMethod.CalcPextR

        mErrMan.IsRangeOK(0.1, "<=", Vessel.Volume, "<=", 250, My.EN14491Resources.cmEN14491.sCPE_V, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, My.EN14491Resources.cmEN14491.sCPE_pstat, 0, Nothing)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1.0, My.EN14491Resources.cmEN14491.sCPE_pred, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9.0, "", 0, My.EN14491Resources.cmEN14491.sCPE_pmax, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, "", 0, My.EN14491Resources.cmEN14491.sCPE_KSt, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.HzuD, "<", 2.0, "", 0, My.EN14491Resources.cmEN14491.sCPE_LDe, 0, Nothing)

        Dim R_s As Double
        Dim temp As Double
        Dim R_e As Double
        Dim P_extmax As Double

        ' Both helper calls write their own report lines and range checks, because the lists are
        ' not switched off here.
        R_s = CalcPextMaxDistance(predmax, Vessel)

        P_extmax = CalcPextMax(predmax, Vessel)

        ' The curve runs from Rs to 50·Rs in 100 steps of 0.49·Rs, giving 101 points. pext falls
        ' as (Rs/R)^1.5, from P_extmax at Rs to about 0.0028·P_extmax at 50·Rs. At R = 2·Rs it is
        ' 0.354·P_extmax.
        R_e = 50 * R_s

        ReDim r(100)
        ReDim pextr(100)

        For i As Integer = 0 To 100
            temp = R_s + i * (R_e - R_s) / 100
            r(i) = temp
            pextr(i) = P_extmax * (R_s / temp) ^ 1.5
        Next

        mErrMan.IsRangeOK(0.1, "<=", Vessel.Volume, "<=", 250, My.EN14491Resources.cmEN14491.sCPE_V, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, My.EN14491Resources.cmEN14491.sCPE_pstat, 0, Nothing)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1.0, My.EN14491Resources.cmEN14491.sCPE_pred, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9.0, "", 0, My.EN14491Resources.cmEN14491.sCPE_pmax, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, "", 0, My.EN14491Resources.cmEN14491.sCPE_KSt, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.HzuD, "<", 2.0, "", 0, My.EN14491Resources.cmEN14491.sCPE_LDe, 0, Nothing)
        CalcPextR = 1
    End Function

    ''' <summary>
    ''' This function calculates several Pext values and R-values, which represent the distance
    ''' from the vent at which a certain value of pext is reached, if the flow velocity is non-uniformly
    ''' distributed over the vent opening.
    ''' </summary>
    ''' <param name="predmax">reduced explosion pressure (bar)</param>
    ''' <param name="Vessel">fsaenclosure vessel object</param>
    ''' <param name="w">is the flow velocity behind the vent, non-uniformly distributed over the vent opening (m/s)</param>
    ''' <param name="r">R double array, the method will fill this array with the appropriate values</param>
    ''' <param name="pextr">Pextr pressure double array, the method will fill this array with the appropriate values</param>
    ''' <returns>fixed value always 1</returns>
    ''' <remarks>
    ''' 5.            
    ''' </remarks>
    Public Function CalcPextRW(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure, ByVal w As Double, ByRef r() As Double, ByRef pextr() As Double) As Double Implements ICalcMethod.CalcPextRW
        Dim A_v As Double
        Dim R_k As Double
        Dim R_dist As Double
        Dim R_dist_s As Double
        Dim R_dist_e As Double
        Dim i As Integer

        ' The vent area is computed with the caller's report and list states, so its lines appear
        ' in the output.
        A_v = CalcVentArea(predmax, Vessel)

        ' Side lengths and perimeter are written into the relief object. Example: A 2 m² with
        ' SideRatio 2 gives sides of 2 m and 1 m and a perimeter of 6 m.
        If Vessel.Reliefs(0).ReliefType = enReliefType.rectDoor Then
            Vessel.Reliefs(0).SideA = Math.Sqrt(A_v * Vessel.Reliefs(0).SideRatio)
            Vessel.Reliefs(0).SideB = Math.Sqrt(A_v / Vessel.Reliefs(0).SideRatio)
            Vessel.Reliefs(0).Perimeter = 2 * (Vessel.Reliefs(0).SideA + Vessel.Reliefs(0).SideB)
        ElseIf Vessel.Reliefs(0).ReliefType = enReliefType.roundDoor Then
            ' sqrt(4πA) is the circumference of a circle of area A. Relief types other than
            ' rectangular and round doors keep the Perimeter already stored.
            Vessel.Reliefs(0).Perimeter = Math.Sqrt(4 * Math.PI * A_v)
        End If

        ' R_k = 4A/perimeter. This gives 1.33 m for the 2 × 1 m door, and the diameter for a round
        ' vent.
        R_k = 4 * A_v / Vessel.Reliefs(0).Perimeter
        R_dist_s = CalcPextMaxDistance(predmax, Vessel)

        ' This curve spans Rs to 5·Rs, a tenth of the span CalcPextR uses.
        R_dist_e = 5 * R_dist_s
        ReDim r(100)
        ReDim pextr(100)

        i = 0
        For i = 0 To 100
            ' p'ext = 1.24·pred·(Rk/R)^1.35/(1 + (w/56)²). A velocity w of 56 m/s halves the
            ' pressure compared with w = 0.
            R_dist = R_dist_s + i * (R_dist_e - R_dist_s) / 100
            r(i) = R_dist
            'p'ext(i) = 1,24.predmax.(Rk/R).1,35.1/(1+(w/56)Ë2)
            pextr(i) = 1.24 * predmax * (R_k / R_dist) ^ 1.35 / (1 + (w / 56) ^ 2)
        Next

        mErrMan.IsRangeOK(0.1, "<=", Vessel.Volume, "<=", 250, My.EN14491Resources.cmEN14491.sCPE_V, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Reliefs(0).Pstat, "<=", 0.1, "", 0, My.EN14491Resources.cmEN14491.sCPE_pstat, 0, Nothing)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 1.0, My.EN14491Resources.cmEN14491.sCPE_pred, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Dust.Pmax, "<=", 9.0, "", 0, My.EN14491Resources.cmEN14491.sCPE_pmax, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.Dust.KSt, "<=", 200, "", 0, My.EN14491Resources.cmEN14491.sCPE_KSt, 0, Nothing)
        mErrMan.IsRangeOK(Vessel.HzuD, "<", 2.0, "", 0, My.EN14491Resources.cmEN14491.sCPE_LDe, 0, Nothing)

        CalcPextRW = 1
    End Function

    ''' <summary>
    ''' To find the predred from the vent area and buring disc area which are known
    ''' here we do a trial and error procedure to do the calculation that what predred will result in this area.
    ''' </summary>
    ''' <param name="Ae">vent area (m²)</param>
    ''' <param name="Vessel">vessel</param>
    ''' <param name="pStart">start threshould for range check</param>
    ''' <param name="pEnd">end threshould for range check</param>
    ''' <returns>pred in bar</returns>
    ''' <remarks>this is something sick, it is just a freakin look up for the inverse value from another function
    ''' but the other function is returning some arbitrary values that are not monotonic
    ''' if you place a finer grid of the lets say (pred from 1 to 2 sbar) you will gt a little bit or a bigger 
    ''' jump 
    ''' At the end, I might recoded the whole function to create a lookup table once, because of speed reasons
    ''' and flag it, that the same vent-diffuser-dischargepipe puts a limit on the function at some predred limit
    ''' is there should a lookup by ventdiffuser-pipe done
    '''
    ''' just because the math functions are not monotonic I need to calculate the value for each pressure from 1 bar to 2 bar
    ''' then I need to search for the nearest pred that matches the vent area ( not even a return via a function would be
    ''' possible, because the function might return two values (one before and one after the peak) and find the one closer to the value
    ''' again, I need a lookup to find the pred of this value
    ''' 
    ''' I am afraid, I need to build 3 lookup tables and find the predred to a given vent area in the middle
    ''' 
    '''
    ''' 
    ''' useless math, because I can not express the function like this :-(
    ''' </remarks>
    Public Function CalcPredFromAe(ByVal Ae As Double, ByVal Vessel As melnedorEnclosure, Optional ByVal pStart As Double = 0.1, Optional ByVal pEnd As Double = 2.0) As Double Implements ICalcMethod.CalcPredFromAe
        ' pred goes up while the computed area exceeds Ae and down otherwise, and the step halves
        ' at each reversal; this relies on the area falling as pred rises. The loop ends when the
        ' area is within 0.0001 m² of Ae, when pred has left pStart to pEnd, or when the step no
        ' longer changes pred. The trials write neither report lines nor errors; only the range
        ' check of the result does.
        Dim pPred As Double = 1.25616
        Dim pStep As Double = 0.2
        Dim pArea As Double
        Dim bUp As Boolean = True
        Dim EnableListLastState As Boolean
        EnableListLastState = mErrMan.EnableList()
        Dim EnableReportLastState As Boolean
        EnableReportLastState = RepMan.Enabled

        mErrMan.EnableList = False
        RepMan.Enabled = False
        Do
            pArea = CalcVentArea(pPred, Vessel)
            If (Math.Abs(pArea - Ae) < 0.0001) Then
                Exit Do
            Else
                If (pArea > Ae) Then
                    If pPred > pEnd Or pPred + pStep = pPred Then Exit Do
                    pPred += pStep
                    If bUp = False Then
                        pStep = pStep / 2
                    End If
                    bUp = True
                Else
                    If pPred < pStart Or pPred - pStep = pPred Then Exit Do
                    pPred -= pStep
                    If bUp = True Then
                        pStep = pStep / 2
                    End If
                    bUp = False
                End If
            End If
        Loop
        mErrMan.EnableList = EnableListLastState
        RepMan.Enabled = EnableReportLastState
        mErrMan.IsRangeOK(0.1, "<=", pPred, "<=", 2.0, "", 0, Nothing)
        Return pPred
    End Function

    ''' <summary>
    ''' The duration of the force produced during a dust explosion    
    ''' </summary>
    ''' <param name="predmax">reduced explosion pressure (bar)</param>
    ''' <param name="Vessel">vessel</param>
    ''' <returns>duration in seconds (s)</returns>
    ''' <remarks>
    ''' can not enabel error report in sub calculationas becasue all error messages writes to upper level error list
    ''' </remarks>
    Public Function CalcRecoilDuration(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilDuration
        Dim EnableListLastState As Boolean
        EnableListLastState = mErrMan.EnableList()
        Dim EnableReportLastState As Boolean
        EnableReportLastState = RepMan.Enabled

        Dim A_v As Double
        Dim t_R As Double
        mErrMan.Pred = predmax
        ' last calculation was ok flag, set false if error happend
        mErrMan.LastCalkOk = True
        mErrMan.EnableList = False
        RepMan.Enabled = False
        A_v = CalcVentArea(predmax, Vessel)
        mErrMan.EnableList = EnableListLastState
        RepMan.Enabled = EnableReportLastState

        ' Example: KSt 200, V 10 m³, Av 1 m² and pred 0.5 bar give 0.2/0.5 = 0.4 s.
        t_R = ((Vessel.Dust.KSt * Vessel.Volume * 10 ^ -4) / (A_v * predmax))
        RepMan.WriteValue("ReportText", "t<sub>R</sub> = (K<sub>St</sub>·V·10<sup>-4</sup>)/(A<sub>v</sub>·p<sub>red,max</sub>)<br>%ReportText%")
        RepMan.WriteValue("ReportText", " t<sub>R</sub> = " & Math.Round(t_R, 2) & " s <br>%ReportText%")

        If mErrMan.LastCalkOk = False Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, My.EN14491Resources.cmEN14491.sCRD_AeNotValid, predmax, Nothing)
        End If

        Return t_R

    End Function

    ''' <summary>
    ''' The recoil impulse produced during a dust explosion    
    ''' </summary>
    ''' <param name="predmax">reduced explosion pressure (bar)</param>
    ''' <param name="Vessel">the vessel settings</param>
    ''' <returns>I (kN.s)</returns>
    ''' <remarks></remarks>
    Public Function CalcRecoilImpulse(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcRecoilImpulse
        Dim I_R As Double
        Dim F_Rmax As Double
        Dim t_R As Double
        Dim err_t_R As Boolean
        Dim err_F_Rmax As Boolean

        Dim EnableListLastState As Boolean
        EnableListLastState = mErrMan.EnableList()
        Dim EnableReportLastState As Boolean
        EnableReportLastState = RepMan.Enabled

        mErrMan.Pred = predmax
        ' last calculation was ok flag, set false if error happend
        mErrMan.LastCalkOk = True
        ' The inner calls save and restore these states themselves. Because both are off here, the
        ' inner restores leave them off until the restore below.
        mErrMan.EnableList = False
        RepMan.Enabled = False

        t_R = CalcRecoilDuration(predmax, Vessel)
        If mErrMan.LastCalkOk = False Then
            err_t_R = True
        End If

        ' LastCalkOk is reset between the two calls so that each failure flag belongs to one call
        ' only.
        mErrMan.LastCalkOk = True
        F_Rmax = CalcRecoilForce(predmax, Vessel)
        If mErrMan.LastCalkOk = False Then
            err_F_Rmax = True
        End If
        mErrMan.EnableList = EnableListLastState
        RepMan.Enabled = EnableReportLastState

        'IR=0,52.FRmax.tR     kN.s
        I_R = 0.52 * F_Rmax * t_R


        ' Example: 0.52·59.5 kN·0.4 s ≈ 12.4 kN·s. Each of the two inner calls computes the vent
        ' area separately.
        RepMan.WriteValue("ReportText", "I<sub>R</sub> = 0,52·F<sub>Rmax</sub>·t<sub>R</sub><br>%ReportText%")
        RepMan.WriteValue("ReportText", " I<sub>R</sub> = " & Math.Round(I_R, 2) & " kN·s <br>%ReportText%")

        If (err_t_R) Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, My.EN14491Resources.cmEN14491.sCRI_tRNotValid, predmax, Nothing)
        End If
        If (err_F_Rmax) Then
            mErrMan.IsRangeOK(1, "=", 0, "", 0, My.EN14491Resources.cmEN14491.sCRI_FrmaxNotValid, predmax, Nothing)
        End If

        Return I_R

    End Function


    ''' <summary>
    ''' Evaluate pred from pbar for the specified vessel form PresPbarVDI95_XX.txt file    
    ''' </summary>
    ''' <param name="pbar">reduced explosion pressure (bar)</param>
    ''' <param name="vessel">vessel (melnedor enclosure vessel object)</param>
    ''' <returns>(bar)</returns>
    ''' <remarks></remarks>
    Public Function CalcVentDuctPred(ByVal pbar As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentDuctPred
        Dim no_null As Double
        Dim foundNulls As Double
        Dim foundPred As Double
        Dim same_sgn As Double
        Dim i As Integer

        GetPPbar(vessel, x, y)

        ' same_sgn holds the previous difference. Starting it at the first difference makes the
        ' product at i = 0 a square, which is never negative, so y(i - 1) is never read at i = 0.
        same_sgn = pbar - y(0)       'the sign of the first temp value
        no_null = 100
        foundNulls = 0

        For i = 0 To x.Length - 1

            no_null = pbar - y(i)   'temp difference from the former calculated temp

            ' A sign change between two neighbouring grid points brackets a solution. Of those two
            ' points, the one with the smaller squared difference is taken, so the result always
            ' lies on the 0.0001 bar grid. When there are several crossings, the last one in the
            ' table wins.
            If no_null * same_sgn < 0 Then       'temp difference * sign of the former value <0 means
                foundNulls += 1                  'sign of the temp value changed from the forme calculated value, 
                'first off all interpolation:

                If ((pbar - y(i - 1)) ^ 2 < (pbar - y(i)) ^ 2) Then
                    foundPred = x(i - 1)
                Else
                    foundPred = x(i)
                End If
            End If
        
            ' An exact hit is counted here. The next step then sees a zero product and does not
            ' count it a second time.
            If no_null = 0 Then                  'if the temp difference =0 no interpolation
                foundNulls += 1                  'is necessary
                foundPred = x(i)
            End If

            same_sgn = no_null
        Next

        'if there is more than 1 temp=0, the programm writes a message.

        If foundNulls > 1 Then
            RepMan.WriteValue("ReportText", My.VDI95Resources.cmVDI95.sCVDP_MorePPSolutions + "<br>%ReportText%")
        End If

        'if there is no temp=0, pnew is unknown and the programm calls a message.
        If foundNulls = 0 Then
            mErrMan.IsRangeOK(0, "=", 1, "", 0, My.VDI95Resources.cmVDI95.sCVDP_NoPPSolution, 0, Nothing)
        End If

        ' 0.09 lies below the 0.1 bar limit, so the predmax < 0.1 test in CalcVentArea also picks
        ' up the no-solution case.
        If foundNulls = 0 Then
            foundPred = 0.09
        End If

        Return foundPred
    End Function

    ''' <summary>
    ''' Calculate Pbar an Pred for vent + duct
    ''' </summary>
    ''' <param name="predmax">maximum reduced explosion pressure (bar)</param>
    ''' <param name="vessel">vessel (melnedor enclosure vessel object)</param>
    ''' <returns>(bar)</returns>
    ''' <remarks></remarks>
    Public Function CalcVentDuctPbar(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double Implements ICalcMethod.CalcVentDuctPbar
        Dim l_s As Double
        Dim l As Double
        Dim p_bar As Double

        RepMan.WriteValue("ReportText", "l<sub>s</sub> = 4.564·p<sub>red,max</sub><sup>-0.37</sup><br>%ReportText%")

        l_s = 4.564 * predmax ^ -0.37
        RepMan.WriteValue("ReportText", "l<sub>s</sub> = " & Math.Round(l_s, 2) & " m<br>%ReportText%")

        If (vessel.Reliefs(0).VentDuct.Length > l_s) Then
            l = l_s
            RepMan.WriteValue("ReportText", My.EN14491Resources.cmEN14491.sCVDP_lbigger & "<br>%ReportText%")
        Else
            l = vessel.Reliefs(0).VentDuct.Length
            RepMan.WriteValue("ReportText", My.EN14491Resources.cmEN14491.sCVDP_lsmaller & "<br>%ReportText%")
        End If
        RepMan.WriteValue("ReportText", "l = " & Math.Round(l, 2) & " m<br>%ReportText%")

        mErrMan.LastCalkOk = True
        mErrMan.IsRangeOK(0.1, "<=", vessel.Volume, "<=", 10000, My.EN14491Resources.cmEN14491.sCVDP_V, 0, Nothing)
        mErrMan.IsRangeOK(0.1, "<=", vessel.Reliefs(0).Pstat, "<=", 1, My.EN14491Resources.cmEN14491.sCVDP_pstat, 0, Nothing)
        mErrMan.IsRangeOK(10, "<=", vessel.Dust.KSt, "<=", 400, My.EN14491Resources.cmEN14491.sCVDP_KSt, 0, Nothing)
        mErrMan.IsRangeOK(5, "<=", vessel.Dust.Pmax, "<=", 12, My.EN14491Resources.cmEN14491.sCVDP_pmax, 0, Nothing)
        mErrMan.IsRangeOK(0.1, "<=", predmax, "<=", 2, My.EN14491Resources.cmEN14491.sCVDP_predmax, 0, Nothing)
        mErrMan.IsRangeOK(vessel.Reliefs(0).VentDuct.Length, "<", 10, "", 0, My.EN14491Resources.cmEN14491.sCVDP_VentDuctLen, 0, Nothing)

        Dim tempDuctLen As Double = vessel.Reliefs(0).VentDuct.Length
        ' do maxpbar calc without ventduct
        vessel.Reliefs(0).VentDuct.Length = 0
        Dim EnableListLastState As Boolean
        EnableListLastState = mErrMan.EnableList()
        Dim EnableReportLastState As Boolean
        EnableReportLastState = RepMan.Enabled
        Dim CalkOkLastState As Boolean = mErrMan.LastCalkOk
        mErrMan.EnableList = False
        RepMan.Enabled = False
        p_bar = predmax * (1 + 17.3 * (CalcVentArea(predmax, vessel) * vessel.Volume ^ (-0.753)) ^ 1.6 * l)
        mErrMan.EnableList = EnableListLastState
        RepMan.Enabled = EnableReportLastState
        mErrMan.LastCalkOk = mErrMan.LastCalkOk And CalkOkLastState
        ' vent duct len can be set before this function is called
        vessel.Reliefs(0).VentDuct.Length = tempDuctLen

        RepMan.WriteValue("ReportText", "p'<sub>red,max</sub> = " & Math.Round(p_bar, 2) & " bar<br>%ReportText%")
        Return p_bar
    End Function

    ''' <summary>
    ''' Return array x and y pointers to the arrays inside the class, if vessel parameters were not changed
    ''' you can return the ppbar array if the pointer is 0 if the arry already exists, function is filling
    ''' this arrayn with pointer you gave, so it must exists!
    ''' </summary>
    ''' <param name="vessel">vessel (melnedor enclosure vessel object)</param>
    ''' <param name="p">double array with values</param>
    ''' <param name="pbar">double array</param>
    ''' <remarks></remarks>
    Public Sub GetPPbar(ByVal vessel As melnedorEnclosure, ByRef p() As Double, ByRef pbar() As Double) Implements ICalcMethod.GetPPbar
        Dim i As Integer = 0
        Dim pstart As Double
        Dim result As Double
        Dim PStep As Double
        PStep = 0.0001

        ' The table is built only while x is Nothing. Later calls return it unchanged whatever
        ' vessel is passed, so DelPPbar has to run before a changed vessel is looked up.
        If Me.x Is Nothing Then
            ' This gives room for about 19,000 grid points, pred from 0.1 bar in steps of 0.0001
            ' bar. The loop below ends on the first value above 2.0 bar.
            ReDim Me.x(CInt((1.9 / PStep + 1)))
            ReDim Me.y(CInt((1.9 / PStep + 1)))

            'For initial value of the next procedure:
            'pstart = 0.1: The calculation is schedulet based on the initial 
            'value and is carried out in a simple, repetition loop.
            Do
                pstart = 0.1 + i * PStep
                ' Every grid point runs CalcVentDuctPbar once, so a first build costs about 19,000
                ' vent area evaluations. Whether these write report or error lines depends on the
                ' caller's enabled states; CalcVentArea switches both off before it gets here.
                result = CalcVentDuctPbar(pstart, vessel)

                Me.x(i) = pstart
                Me.y(i) = result

                i += 1

            Loop Until pstart > 2.0
        End If

        ' Arrays are reference types, so p and pbar receive the class's own arrays. Writing into
        ' them changes the cache.
        p = Me.x
        pbar = Me.y
    End Sub
#End Region

End Class
