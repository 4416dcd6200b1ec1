' Computes the reduced explosion pressure for a vented vessel and shows it as a pressure-time
' curve, then simulates how a hinged relief door swings open and what load its hinge carries.
' Druckverlauf reads the dust, volume and first-relief data and derives the peak pressure Gi,
' refining it by a search when H/D is at least 1. It builds a Gaussian pressure curve, fills the
' labels and plotPressure, checks the inputs, then calls rungkutKlappe for door types and
' rungkutDeckel for lid types. rungkutKlappe takes its peak pressure from the form-level predmax
' that Druckverlauf sets, so Druckverlauf must run first. It writes its results into the
' form-level arrays time, w, Press and Kraft and into MaxLoad. Result tabs are removed at the
' start and added back as each stage finishes.
Imports dortaRa

Partial Public Class frmSellafen
    Inherits System.Windows.Forms.Form

    Private Sub Druckverlauf(ByVal Vessel As melnedorEnclosure)
        Dim Gi As Double
        Dim EFaktor As Double

        ' Clears the previous message. Later steps may set it again, and the last assignment wins:
        ' first the pstat message, then the Pred-too-big message, then the input-range message.
        lblPredError.Text = ""

        ' Removes the result tabs so that only the tabs this run produces come back. tabPressure
        ' is added at the end of this method, and tabGraphs and tabProtokoll are added by
        ' rungkutKlappe.
        tabSteps.TabPages.Remove(tabGraphs)
        tabSteps.TabPages.Remove(tabProtokoll)
        tabSteps.TabPages.Remove(tabFly)

        ' Only the first relief is used. pStat is floored at 0.1 so the (pStat - 0.1) term below
        ' is never negative; for example, an input of 0.05 becomes 0.1 and that term is zero.
        Dim pStat As Double = Vessel.Reliefs(0).Pstat
        If pStat < 0.1 Then pStat = 0.1

        Dim pmax As Double = Vessel.Dust.Pmax
        Dim KSt As Double = Vessel.Dust.KSt
        Dim v As Double = Vessel.Volume
        Dim Hval As Double = Vessel.HzuD
        Dim Ae As Double = Vessel.Ae
        Dim Ved As Double
        ' Ved caps the volume used in the exponential term at 60. For example, v = 100 gives Ved =
        ' 60, while v = 10 keeps 10.
        If v < 60 Then Ved = v Else Ved = 60
        ' EFaktor is read from Document.Enclosure, not from the Vessel parameter.
        EFaktor = Document.Enclosure.Reliefs(0).QValue
        ' Closed-form Gi without the H/D correction. Example with pmax 8, KSt 200, pStat 0.1, v
        ' 10, Ae 1 and EFaktor 1: the base is 0.052224 * 5.623 = 0.2937, and 0.2937^1.75 is about
        ' 0.1172. The exponential term is exp(0.47 / 3.981) = 1.1253, so Gi is about 0.132 bar.
        Gi = ((0.00003264 * pmax * KSt + 0.25 * (pStat - 0.1)) * (v ^ 0.75) / Ae) ^ 1.75 * Math.Exp(0.00235 * KSt / Ved ^ 0.6 * Math.Sqrt(EFaktor))

        Dim zeitpunkt, aeWirksam, pdruckMax, abweichungMin, aeBerechnet, giBest, tMax, breite As Double
        Dim predError As Boolean
        ' For H/D of at least 1, Gi is found by scanning rather than by formula. It steps from 0.1
        ' to 1.5 in increments of 0.0005 (about 2800 trials) and looks for the value whose
        ' H/D-corrected vent area matches the entered Ae.
        If Hval >= 1 And Gi < 1.5 Then
            abweichungMin = 1000
            Gi = 0.1
            Do
                'Berechnung der projizierten Fläche,dazu Gi ändern von 0.1 bis 1.5
                'kleinster Unterschied zum Eingabewert
                aeBerechnet = (0.00003264 * KSt * pmax + 0.25 * (pStat - 0.1)) * (v ^ 0.75) * (Math.Exp(0.00235 * KSt / (Ved ^ 0.6) * Math.Sqrt(EFaktor)) / Gi) ^ (1 / 1.75) * (1 + (-4.305 * Math.Log(Gi) / Math.Log(10) + 0.758) * Math.Log(Hval) / Math.Log(10))
                If Math.Abs(aeBerechnet - Ae) < abweichungMin Then
                    abweichungMin = Math.Abs(aeBerechnet - Ae)
                    giBest = Gi
                End If
                ' Stops as soon as the area is within 0.02 of Ae, leaving Gi at that trial value.
                If Math.Abs(aeBerechnet - Ae) < 0.02 Then Exit Do
                Gi += 0.0005
            Loop While Gi <= 1.5
            ' When the scan ran to the end without a close match, Gi has just passed 1.5, so the
            ' closest trial value is used instead.
            If Gi > 1.5 Then
                Gi = giBest
            End If
        End If
        'Berechnung des korrigierten dp/dt Wertes
        Dim Dpdt As Double = 1.72 * KSt / v ^ (1 / 3) * Gi / pmax
        ' These values set the Gaussian curve, which peaks at Gi at time 1.75*tMax with standard
        ' deviation breite. In the example, Dpdt = 1.72*200/2.154*0.132/8, about 2.63 bar/s. That
        ' gives tMax of about 0.075 s, breite of about 0.032 s, and a peak at about 0.131 s.
        tMax = 1.5 * Gi / Dpdt
        breite = 0.637 * Gi / Dpdt
        Dim pred, pdruck As Double
        ' topen is form-level and is reset to 0 so the loop below can catch the first time the
        ' curve reaches pStat.
        topen = Nothing
        zeitpunkt = 0
        Dim Pos As Double
        ' Scans 0 to 20 s in 1 ms steps. It records the peak time Pos and the peak value predmax,
        ' truncated to three decimals (for example 0.13187 becomes 0.131), together with the
        ' opening time topen. If the curve never reaches pStat, topen stays 0.
        Do
            zeitpunkt += 0.001
            pdruck = Gi * Math.Exp(-0.5 * ((Math.Abs(zeitpunkt - 1.75 * tMax) / breite) ^ 2))
            If pdruck > pdruckMax Then
                ' predmax is form-level, and rungkutKlappe uses it as its peak pressure.
                predmax = Int(1000 * pdruck) / 1000
                Pos = zeitpunkt
                pdruckMax = pdruck
            End If
            If topen = 0 And pdruck >= pStat Then
                topen = CDec(zeitpunkt)
            End If
        Loop Until zeitpunkt > 20
        ' The curve's peak equals Gi, so when Gi is not above pStat the relief never opens.
        If Gi <= pStat Then
            lblPredError.Text = My.Resources.Resources.sPressureCalcPstatNotReached
        End If
        ' The exponent argument is positive, so pred is a percentage below 100. aeWirksam equals
        ' Ae*pred/100 rounded to three decimals; for example, Ae = 1 and pred = 85.3 give 853/1000
        ' = 0.853.
        pred = ((Math.Exp(0.0078 * Gi ^ (-1.5) * Math.Sqrt(EFaktor) * (Dpdt ^ (4 / 3))) ^ (-1 / 6))) * 100
        aeWirksam = CLng(Ae * pred * 10) / 1000
        lblPred.Text = Math.Round(Gi, 2).ToString & " bar"
        lblEf.Text = Math.Round(pred, 0).ToString & " %"
        lblDpDt.Text = Math.Round(Dpdt, 2).ToString & " bar/s"
        lblTopen.Text = Math.Round(topen, 2).ToString & " s"

        plotPressure.Clear()
        plotPressure.NewCurve("")
        plotPressure.XLabel = "t"
        plotPressure.XUnit = "s"
        plotPressure.YLabel = "P"
        plotPressure.YUnit = "bar"
        plotPressure.AxesOutside = True
        plotPressure.AutoPrefix = True
        plotPressure.ConnectPoints = True
        plotPressure.ShowGrid = True
        plotPressure.XExponent = 1
        plotPressure.YExponent = 1
        Dim ab As Double
        Dim i As Integer
        ' Plots 151 points from time 0 up to the peak time Pos, so only the rising side of the
        ' curve is drawn. Any plotted value above 2 bar flags predError.
        For i = 0 To 150
            ab = Pos / 150 * i
            Dim NewPoint As New PlotPoint
            NewPoint.X = ab
            NewPoint.Color = Color.Black
            NewPoint.DrawSize = 1
            NewPoint.Y = Gi * Math.Exp(-0.5 * (Math.Abs(ab - 1.75 * tMax) / breite) ^ 2)
            If NewPoint.Y > 2 Then
                predError = True
            End If
            plotPressure.AddPoint(NewPoint)
        Next
        ' The second curve is a blue vertical line at the opening time, from 0 up to just above
        ' pStat.
        plotPressure.NewCurve("")
        Dim NewPoint1, NewPoint2 As New PlotPoint
        NewPoint1.X = CDbl(topen)
        NewPoint1.Y = 0
        NewPoint1.Color = Color.Blue
        NewPoint2.X = CDbl(topen)
        NewPoint2.Y = pStat + 0.1
        NewPoint2.Color = Color.Blue
        plotPressure.AddPoint(NewPoint1)
        plotPressure.AddPoint(NewPoint2)
        If predError = True Then
            lblPredError.Text = My.Resources.Resources.sPressureCalcPred2Big
        End If
        ' Checks the entered values in the text boxes rather than the Vessel. The ElseIf chain
        ' reports only the first rule that fails, and any message it produces replaces the earlier
        ' ones.
        Dim cheker As String
        cheker = ""
        If ptxPredmaxAe.Value > 2 Then
            cheker = "Pred,max muss kleiner als 2 bar sein."
        ElseIf ptxPredmaxAe.Value <= ptxPstat.Value And ptxPredmaxAe.Value > 0 Then
            cheker = "Pred,max muss pstat übersteigen."
        ElseIf ptxV.Value < 0.1 Or ptxV.Value > 10000 Then
            cheker = "Das Volumen muss zwischen 0.1 m³ und 10.000 m³ sein."
        ElseIf ptxKSt.Value < 10 Then
            cheker = "Der KSt-Wert muss größer als 10 kg·m/s sein."
        ElseIf ptxKSt.Value > 800 Then
            cheker = "Der KSt-Wert darf 800 kg·m/s nicht übersteigen."
        ElseIf ptxPmax.Value < 5 Then
            cheker = "Pmax muss mindestens 5 bar sein."
        ElseIf ptxPmax.Value > 10 And ptxKSt.Value < 300 Then
            cheker = "Pmax darf 10 nicht überschreiten wenn der KSt-Wert 300 bar·m/s nicht übersteigt."
        ElseIf ptxPmax.Value > 12 Then
            cheker = "Pmax darf 12 bar nicht übersteigen."
        ElseIf ptxHzuD.Value > 20 Then
            cheker = "Das H/D Verhältnis darf 20 nicht überschreiten."
        End If
        If cheker <> "" Then
            lblPredError.Text = cheker
        End If
        If Not tabSteps.Contains(tabPressure) Then tabSteps.TabPages.Add(tabPressure)
        ' The relief type is read from Document.Enclosure. Both door shapes use rungkutKlappe and
        ' both lid shapes use rungkutDeckel; any other type runs neither simulation.
        If Document.Enclosure.Reliefs(0).ReliefType = enReliefType.roundDoor Then
            rungkutKlappe(Vessel)
        ElseIf Document.Enclosure.Reliefs(0).ReliefType = enReliefType.rectDoor Then
            rungkutKlappe(Vessel)
        ElseIf Document.Enclosure.Reliefs(0).ReliefType = enReliefType.roundLid Then
            rungkutDeckel(Vessel)
        ElseIf Document.Enclosure.Reliefs(0).ReliefType = enReliefType.rectLid Then
            rungkutDeckel(Vessel)
        End If

        ShowFly(Me, Nothing)

    End Sub

    ''' <summary>
    ''' Integrates the door angle from the moment pressure reaches pStat until the door passes 89.5
    ''' degrees. It then resamples the angle, pressure and hinge force into 301 points. Only
    ''' roundDoor and rectDoor set the door geometry here.
    ''' </summary>
    Public Sub rungkutKlappe(ByVal vessel As melnedorEnclosure)
        Dim i, dt, lagerKraft, omegaMax, indexOmegaMax, indexBeschlMax, schwerpunktLaenge, massentraegheit, pRed, tmax, wTrim, beschlMax, hebelDruck, masse As Double
        Dim schritt As Integer
        Dim flaeche, projFl1, projFl2, projFl4, abstroemFl1, abstroemFl2, abstroemFl4, seitenVerhaeltnis, cZ, dEq, win, winkelGeschw, abstandKante, laengeDruck As Double
        Dim k1, k2, k3, k4, massenstrom1, massenstrom2, massenstrom4, spaltBreite, radius As Double
        Dim abbruch, geoeffnet As Boolean
        Dim kraftMax As Double
        ' These arrays hold 14001 steps, which is 0.7 s at dt = 0.00005. Going past that raises an
        ' exception, which the surrounding Try catches, and the integration ends there.
        Dim winkelGrad(14000) As Double
        Dim winkelBeschl(14000) As Double
        Dim dichte, staubKonz, maxKraft, kraftZentrifugal, kraftGesamt, kraftTangential, zeit, momDeckelMitKlappe, seitenA, seitenB, dpdtFlap, pdruck, pStat, erdbeschl As Double
        Dim sinus1, sinus2, sinus4, geschw1, geschw2, geschw3, geschw4, pmax, KSt, volumen, massenstromMittel, Auslaufmoment As Double
        Dim punkt As Integer
        Dim Ae, NAnz, momentWiderstand1, momentWiderstand2, momentWiderstand3, momentWiderstand4 As Double
        Dim beiwertAuftrieb1, beiwertAuftrieb2, beiwertAuftrieb4, beiwertWiderstand1, beiwertWiderstand2, beiwertWiderstand4 As Double
        Dim length, winkelKreis1, winkelKreis2, winkelKreis4, faktorWiderstand, faktorGewicht, faktorLuft, reibMoment, Diameter As Double
        Dim xZ1, xZ2, xZ4, xQ1, xQ2, xQ4, kMittel3, kMittel6 As Double
        Dim momentGewicht1, momentGewicht2, momentGewicht4, momentLuft1, momentLuft2, momentLuft3, momentLuft4 As Double
        Dim momentReib1, momentReib2, momentReib3, momentReib4 As Double
        Dim pdruck1, pdruck2, pdruck4, dichte1, dichte2, dichte4 As Double
        Try
            ' The peak pressure is the truncated predmax, so the curve here matches the plotted
            ' one only to three decimals.
            pRed = predmax
            pmax = vessel.Dust.Pmax
            KSt = vessel.Dust.KSt
            volumen = vessel.Volume
            staubKonz = vessel.Dust.DustConc
            pStat = vessel.Reliefs(0).Pstat
            momDeckelMitKlappe = vessel.Reliefs(0).Inertia
            masse = vessel.Reliefs(0).Mass
            schwerpunktLaenge = vessel.Reliefs(0).CenterOfGravity
            Diameter = vessel.Reliefs(0).Diameter
            length = vessel.Reliefs(0).Length
            Auslaufmoment = vessel.Reliefs(0).Lip
            'Erdbeschleunigung m/s2
            erdbeschl = 9.81
            Ae = vessel.Ae
            NAnz = Document.Enclosure.ReliefCount
            seitenA = vessel.Reliefs(0).SideA
            seitenB = vessel.Reliefs(0).SideB
            dpdtFlap = 1.72 * KSt / volumen ^ (1 / 3) * pRed / pmax
            tmax = 1.5 * pRed / dpdtFlap
            wTrim = 0.637 * pRed / dpdtFlap
            ' Each step is 0.05 ms. Each k below is an angle increment, equal to angular
            ' acceleration times dt²/2.
            dt = 0.00005
            ' The starting mixture density is the entered air density plus the dust concentration.
            dichte = ptbAirDensity.Value + staubKonz
            maxKraft = 0
            i = 0
            'Zeitpunkt suchen, an dem pstat erreicht wird
            Do
                zeit = i * dt
                pdruck = pRed * Math.Exp(-0.5 * ((Math.Abs(zeit - 1.75 * tmax) / wTrim) ^ 2))
                i += 1
                If zeit > 20 Then
                    Exit Sub
                End If
            Loop Until pdruck >= pStat
            schritt = 0
            punkt = 0
            winkelGeschw = 0
            If vessel.Reliefs(0).ReliefType = enReliefType.roundDoor Then
                ' The parallel-axis step: subtracting m·s² from the given moment of inertia leaves
                ' the inertia about the centre of gravity. The tangential force below uses this
                ' value.
                massentraegheit = momDeckelMitKlappe - masse * (schwerpunktLaenge ^ 2)
                cZ = 1.17
                flaeche = Math.PI * (Diameter / 2) ^ 2
                hebelDruck = length - Diameter / 2
                abstandKante = length - Diameter
                laengeDruck = length
                radius = Diameter / 2
                ' dEq is the diameter of a circle whose area is Ae.
                dEq = 2 * Math.Sqrt(Ae / Math.PI)
            End If
            If vessel.Reliefs(0).ReliefType = enReliefType.rectDoor Then
                massentraegheit = momDeckelMitKlappe - masse * (schwerpunktLaenge ^ 2)
                ' Orders the sides so the ratio is at least 1. With cZ's formula, a ratio of 1
                ' gives about 1.100 and a ratio of 2 gives about 1.148.
                If seitenA >= seitenB Then
                    seitenVerhaeltnis = seitenA / seitenB
                End If
                If seitenA < seitenB Then
                    seitenVerhaeltnis = seitenB / seitenA
                End If
                cZ = 1.1549 + 0.01389 * seitenVerhaeltnis - 0.06857 / seitenVerhaeltnis
                flaeche = seitenA * seitenB
                hebelDruck = length - seitenA / 2
                abstandKante = length - seitenA
                laengeDruck = length
            End If
            ' Every factor is divided by the given moment of inertia, so each moment term below is
            ' already an angular acceleration.
            faktorWiderstand = 1 / (2 * momDeckelMitKlappe)
            faktorGewicht = masse * erdbeschl * schwerpunktLaenge / momDeckelMitKlappe
            faktorLuft = cZ * ptbAirDensity.Value * flaeche / (2 * momDeckelMitKlappe) * hebelDruck
            reibMoment = 0
            Do  'Runge-Kutta-Verfahren
                If abbruch Then Exit Try
                zeit = (i + schritt) * dt
                ' Pressure is converted from bar to Pa. Time counts from the pStat crossing found
                ' above, through the offset i.
                pdruck1 = pRed * Math.Exp(-0.5 * ((Math.Abs(zeit - 1.75 * tmax) / wTrim) ^ 2)) * 100000
                ' geoeffnet latches once pressure exceeds pStat. Until then k1..k4 keep their
                ' earlier values (zero at the start), and the angle does not move.
                If pdruck1 > pStat * 100000 Then
                    geoeffnet = True
                End If
                If geoeffnet OrElse Not (pdruck1 <= pStat * 100000) Then
                    '1. Stufe
                    xZ1 = abstandKante / Math.Cos(win) - abstandKante
                    xQ1 = abstandKante / (2 * Math.Cos(win)) + laengeDruck / 2
                    If vessel.Reliefs(0).ReliefType = enReliefType.roundDoor Then
                        abstroemFl1 = dEq * Math.PI * ((dEq / 2 + abstandKante) * Math.Sin(win) - Auslaufmoment)
                        ' A non-positive root argument means there is no overlap, so the projected
                        ' area is set to zero. Atan(s/sqrt(1-s²)) is arcsin(s). The
                        ' circular-segment area r²θ - r²·sinθ·cosθ is subtracted and the rest is
                        ' projected by cos(win).
                        If 2 * xZ1 * radius - xZ1 ^ 2 <= 0 Then
                            projFl1 = 0
                        Else
                            sinus1 = Math.Sqrt(2 * xZ1 * radius - xZ1 ^ 2) / radius
                            winkelKreis1 = Math.Atan(sinus1 / Math.Sqrt(1 - sinus1 ^ 2))
                            projFl1 = (flaeche - (radius ^ 2 * winkelKreis1 - radius * sinus1 * radius * Math.Cos(winkelKreis1))) * Math.Cos(win)
                        End If
                    End If
                    If vessel.Reliefs(0).ReliefType = enReliefType.rectDoor Then
                        abstroemFl1 = 2 * seitenB * spaltBreite * Math.Sin(win / 2) + spaltBreite ^ 2 * Math.Sin(win) + 2 * (seitenA + seitenB) * (abstandKante * Math.Sin(win) - Auslaufmoment)
                        projFl1 = flaeche - xZ1 * seitenB
                    End If
                    ' Each relief's outflow area is capped at its share of Ae. The mass flow then
                    ' multiplies by NAnz to cover all reliefs.
                    If abstroemFl1 >= Ae / NAnz Then
                        abstroemFl1 = Ae / NAnz
                    End If
                    massenstrom1 = 0.95 * abstroemFl1 * Math.Sqrt(2 * dichte * pdruck1) * NAnz
                    dichte1 = dichte - massenstrom1 * dt / volumen
                    ' This is the gas velocity relative to the moving door at lever xQ1. The
                    ' door's own speed, winkelGeschw*xQ1, is subtracted from the outflow speed.
                    geschw1 = 0.95 * Math.Sqrt(2 * pdruck1 / dichte1) - winkelGeschw * xQ1
                    Dim momentDruck1 As Double = pdruck1 * Ae / NAnz * xQ1 * Math.Cos(win) ^ 2 / momDeckelMitKlappe
                    ' The factor (1 - win/1.57) shrinks the drag moment to zero as the angle
                    ' reaches 1.57 rad.
                    momentWiderstand1 = faktorWiderstand * cZ * (1 - win / 1.57) * dichte1 * projFl1 * geschw1 ^ 2 * xQ1 * Math.Cos(win)
                    momentGewicht1 = faktorGewicht * Math.Cos(win)
                    momentLuft1 = faktorLuft * (winkelGeschw * hebelDruck) ^ 2
                    momentReib1 = reibMoment
                    ' Logistic weights. The pressure-moment weight falls from 1 to 0 around 0.35
                    ' rad, and the drag weight rises around 0.47 rad. At win = 0 they are about
                    ' 0.997 and 0.005, so pressure drives the early opening and drag drives the
                    ' later swing.
                    beiwertAuftrieb1 = 1 / (1 + Math.Exp(-((win - 0.35) / -0.06)))
                    beiwertWiderstand1 = 1 / (1 + Math.Exp(-((win - 0.47) / 0.09)))
                    k1 = (momentDruck1 * beiwertAuftrieb1 + momentWiderstand1 * beiwertWiderstand1 - momentGewicht1 - momentLuft1 - momentReib1) * (dt ^ 2 / 2)

                    '2. Stufe
                    pdruck2 = pRed * Math.Exp(-0.5 * ((Math.Abs(zeit + dt / 2 - 1.75 * tmax) / wTrim) ^ 2)) * 100000
                    ' Stages 2 and 3 are evaluated at the mid-step angle win + 0.5·ω·dt + 0.25·k1.
                    ' The angular speed is estimated as ω + k1/dt.
                    xZ2 = abstandKante / Math.Cos(win + 0.5 * winkelGeschw * dt + 0.25 * k1) - abstandKante
                    xQ2 = abstandKante / (2 * Math.Cos(win + 0.5 * winkelGeschw * dt + 0.25 * k1)) + laengeDruck / 2
                    If vessel.Reliefs(0).ReliefType = enReliefType.roundDoor Then
                        abstroemFl2 = dEq * Math.PI * ((dEq / 2 + abstandKante) * Math.Sin(win + 0.5 * winkelGeschw * dt + 0.25 * k1) - Auslaufmoment)
                        If 2 * xZ2 * radius - xZ2 ^ 2 <= 0 Then
                            projFl2 = 0
                        Else
                            sinus2 = Math.Sqrt(2 * xZ2 * radius - xZ2 ^ 2) / radius
                            winkelKreis2 = Math.Atan(sinus2 / Math.Sqrt(1 - sinus2 ^ 2))
                            projFl2 = (flaeche - (radius ^ 2 * winkelKreis2 - radius * sinus2 * radius * Math.Cos(winkelKreis2))) * Math.Cos(win + 0.5 * winkelGeschw * dt + 0.25 * k1)
                        End If
                    End If
                    If vessel.Reliefs(0).ReliefType = enReliefType.rectDoor Then
                        abstroemFl2 = 2 * seitenB * spaltBreite * Math.Sin((win + 0.5 * winkelGeschw * dt + 0.25 * k1) / 2) + spaltBreite ^ 2 * Math.Sin(win + 0.5 * winkelGeschw * dt + 0.25 * k1) + 2 * (seitenA + seitenB) * (abstandKante * Math.Sin(win + 0.5 * winkelGeschw * dt + 0.25 * k1) - Auslaufmoment)
                        projFl2 = flaeche - xZ2 * seitenB
                    End If
                    If abstroemFl2 >= Ae / NAnz Then
                        abstroemFl2 = Ae / NAnz
                    End If
                    massenstrom2 = 0.95 * abstroemFl2 * Math.Sqrt(2 * dichte * pdruck2) * NAnz
                    dichte2 = dichte - massenstrom2 * dt / volumen
                    geschw2 = 0.95 * Math.Sqrt(2 * pdruck2 / dichte2) - (winkelGeschw + k1 / dt) * xQ2
                    Dim momentDruck2 As Double = pdruck2 * Ae / NAnz * xQ2 * Math.Cos(win + 0.5 * winkelGeschw * dt + 0.25 * k1) ^ 2 / momDeckelMitKlappe
                    momentWiderstand2 = faktorWiderstand * cZ * (1 - (win + 0.5 * winkelGeschw * dt + 0.25 * k1) / 1.57) * dichte2 * projFl2 * geschw2 ^ 2 * xQ2 * Math.Cos(win + 0.5 * winkelGeschw * dt + 0.25 * k1)
                    momentGewicht2 = faktorGewicht * Math.Cos(win + 0.5 * winkelGeschw * dt + 0.25 * k1)
                    momentLuft2 = faktorLuft * ((winkelGeschw + k1 / dt) * hebelDruck) ^ 2
                    momentReib2 = reibMoment
                    beiwertAuftrieb2 = 1 / (1 + Math.Exp(-((win + 0.5 * winkelGeschw * dt + 0.25 * k1 - 0.35) / -0.06)))
                    beiwertWiderstand2 = 1 / (1 + Math.Exp(-((win + 0.5 * winkelGeschw * dt + 0.25 * k1 - 0.47) / 0.09)))
                    k2 = (momentDruck2 * beiwertAuftrieb2 + momentWiderstand2 * beiwertWiderstand2 - momentGewicht2 - momentLuft2 - momentReib2) * (dt ^ 2 / 2)

                    '3. Stufe
                    geschw3 = 0.95 * Math.Sqrt(2 * pdruck2 / dichte2) - (winkelGeschw + k2 / dt) * xQ2
                    momentWiderstand3 = faktorWiderstand * cZ * (1 - (win + 0.5 * winkelGeschw * dt + 0.25 * k1) / 1.57) * dichte2 * projFl2 * geschw3 ^ 2 * xQ2 * Math.Cos(win + 0.5 * winkelGeschw * dt + 0.25 * k1)
                    momentLuft3 = faktorLuft * ((winkelGeschw + k2 / dt) * hebelDruck) ^ 2
                    momentReib3 = reibMoment
                    k3 = (momentDruck2 * beiwertAuftrieb2 + momentWiderstand3 * beiwertWiderstand2 - momentGewicht2 - momentLuft3 - momentReib3) * (dt ^ 2 / 2)

                    '4. Stufe
                    pdruck4 = pRed * Math.Exp(-0.5 * ((Math.Abs(zeit + dt - 1.75 * tmax) / wTrim) ^ 2)) * 100000
                    ' Stage 4 uses the full-step angle win + ω·dt + k3 and the pressure at zeit +
                    ' dt.
                    xZ4 = abstandKante / Math.Cos(win + winkelGeschw * dt + k3) - abstandKante
                    xQ4 = abstandKante / (2 * Math.Cos(win + winkelGeschw * dt + k3)) + laengeDruck / 2
                    If vessel.Reliefs(0).ReliefType = enReliefType.roundDoor Then
                        abstroemFl4 = dEq * Math.PI * ((dEq / 2 + abstandKante) * Math.Sin(win + winkelGeschw * dt + k3) - Auslaufmoment)
                        If 2 * xZ4 * radius - xZ4 ^ 2 <= 0 Then
                            projFl4 = 0
                        Else
                            sinus4 = Math.Sqrt(2 * xZ4 * radius - xZ4 ^ 2) / radius
                            winkelKreis4 = Math.Atan(sinus4 / Math.Sqrt(1 - sinus4 ^ 2))
                            projFl4 = (flaeche - (radius ^ 2 * winkelKreis4 - radius * sinus4 * radius * Math.Cos(winkelKreis4))) * Math.Cos(win + winkelGeschw * dt + k3)
                        End If
                    End If
                    If vessel.Reliefs(0).ReliefType = enReliefType.rectDoor Then
                        abstroemFl4 = 2 * seitenB * spaltBreite * Math.Sin((win + winkelGeschw * dt + k3) / 2) + spaltBreite ^ 2 * Math.Sin(win + winkelGeschw * dt + k3) + 2 * (seitenA + seitenB) * (abstandKante * Math.Sin(win + winkelGeschw * dt + k3) - Auslaufmoment)
                        projFl4 = flaeche - xZ4 * seitenB
                    End If
                    If abstroemFl4 >= Ae / NAnz Then
                        abstroemFl4 = Ae / NAnz
                    End If
                    massenstrom4 = 0.95 * abstroemFl4 * Math.Sqrt(2 * dichte * pdruck4) * NAnz
                    dichte4 = dichte - massenstrom4 * dt / volumen
                    geschw4 = 0.95 * Math.Sqrt(2 * pdruck4 / dichte4) - (winkelGeschw + 2 * k3 / dt) * xQ4
                    Dim momentDruck4 As Double = pdruck4 * Ae / NAnz * xQ4 * Math.Cos(win + winkelGeschw * dt + k3) ^ 2 / momDeckelMitKlappe
                    momentWiderstand4 = faktorWiderstand * cZ * (1 - (win + winkelGeschw * dt + k3) / 1.57) * dichte4 * projFl4 * geschw4 ^ 2 * xQ4 * Math.Cos(win + winkelGeschw * dt + k3)
                    momentGewicht4 = faktorGewicht * Math.Cos(win + winkelGeschw * dt + k3)
                    momentLuft4 = faktorLuft * ((winkelGeschw + 2 * k3 / dt) * hebelDruck) ^ 2
                    momentReib4 = reibMoment
                    beiwertAuftrieb4 = 1 / (1 + Math.Exp(-((win + winkelGeschw * dt + k3 - 0.35) / -0.06)))
                    beiwertWiderstand4 = 1 / (1 + Math.Exp(-((win + winkelGeschw * dt + k3 - 0.47) / 0.09)))
                    k4 = (momentDruck4 * beiwertAuftrieb4 + momentWiderstand4 * beiwertWiderstand4 - momentGewicht4 - momentLuft4 - momentReib4) * (dt ^ 2 / 2)
                End If
                ' The angle advances by the mean of k1..k3. The speed changes by 2·(k1 + 2k2 + 2k3
                ' + k4)/6 divided by dt, which turns the dt²/2-scaled increments back into a
                ' change of angular speed.
                kMittel3 = 1 / 3 * (k1 + k2 + k3)
                kMittel6 = 1 / 6 * (k1 + 2 * k2 + 2 * k3 + k4)
                ' win is advanced before winkelGeschw, so the angle step adds the angular
                ' velocity from the start of the step times dt.
                win = win + winkelGeschw * dt + kMittel3
                winkelGeschw += 2 * kMittel6 / dt
                ' Stores the angle in degrees (rad times 57.29578). The loop ends once the angle
                ' reaches 89.5 degrees.
                winkelGrad(schritt) = win * 57.29578
                omega(schritt) = winkelGeschw
                ' Angular acceleration is the difference between successive speeds divided by dt.
                ' beschlMax and omegaMax keep the value at the latest step where the quantity did
                ' not decrease.
                If schritt > 1 Then
                    winkelBeschl(schritt) = (omega(schritt) - omega(schritt - 1)) / dt
                    If winkelBeschl(schritt) >= winkelBeschl(schritt - 1) Then
                        beschlMax = winkelBeschl(schritt)
                        indexBeschlMax = schritt
                    End If
                    If omega(schritt) >= omega(schritt - 1) Then
                        omegaMax = omega(schritt)
                        indexOmegaMax = schritt
                    End If
                    ' The centrifugal force is m·s·ω², and the tangential force is the
                    ' centre-of-gravity inertia divided by s, times α. Their vector sum gives the
                    ' total.
                    kraftZentrifugal = masse * schwerpunktLaenge * omegaMax ^ 2
                    kraftTangential = massentraegheit / schwerpunktLaenge * beschlMax
                    kraftGesamt = Math.Sqrt(kraftZentrifugal ^ 2 + kraftTangential ^ 2)
                    If maxKraft < kraftGesamt Then
                        maxKraft = kraftGesamt
                    End If
                    If kraftZentrifugal > kraftTangential Then
                        lagerKraft = kraftZentrifugal + massentraegheit / schwerpunktLaenge * winkelBeschl(CInt(indexOmegaMax))
                    End If
                    If kraftZentrifugal < kraftTangential Then
                        lagerKraft = kraftTangential + masse * schwerpunktLaenge * omega(CInt(indexBeschlMax))
                    End If
                    lagerKraft = CLng(lagerKraft)
                End If
                ' Density falls by the mean of the stage 1, 2 and 4 mass flows. It is clamped at
                ' 0.001 so that sqrt(2p/ρ) stays finite.
                massenstromMittel = 1 / 3 * (massenstrom1 + massenstrom2 + massenstrom4)
                dichte -= massenstromMittel * dt / volumen
                If dichte <= 0.001 Then
                    dichte = 0.001
                End If
                pdruck = pRed * Math.Exp(-0.5 * ((Math.Abs(zeit - 1.75 * tmax) / wTrim) ^ 2))
                ' Lets the form process messages during the long integration.
                Application.DoEvents()
                schritt += 1
            Loop Until win * 57.29578 >= 89.5
        Catch ex As Exception
        End Try

        'Ergebnisse in 300 Punkte aufteilen
        Dim spacer As Double = (schritt - 1) / 300
        Try
            ' Spreads 301 samples over steps 0..schritt-1, rounded with CInt. For example, 3001
            ' steps give spacer = 10, so point 150 reads step 1500 at 0.075 s after the crossing.
            ' Press re-evaluates the curve in bar at that same absolute time.
            For punkt = 0 To 300
                time(punkt) = punkt * spacer * dt
                w(punkt) = winkelGrad(CInt(punkt * spacer))
                Press(punkt) = pRed * Math.Exp(-0.5 * ((Math.Abs((i + punkt * spacer) * dt - 1.75 * tmax) / wTrim) ^ 2))
                Dim fZentrifugal As Double = masse * schwerpunktLaenge * omega(CInt(punkt * spacer)) ^ 2
                Dim fTangential As Double = massentraegheit / schwerpunktLaenge * winkelBeschl(CInt(punkt * spacer))
                ' Force is recomputed from each sampled step's own speed and acceleration, and
                ' kraftMax is the largest of the 301 values.
                Kraft(punkt) = Math.Sqrt(fZentrifugal ^ 2 + fTangential ^ 2)
                If Kraft(punkt) >= kraftMax Then
                    kraftMax = Kraft(punkt)
                End If
            Next
        Catch ex As Exception
        End Try

        ' Graphs start with the angle and force views selected. The graphs tab is added only after
        ' the resampling.
        rbPosition.Text = My.Resources.Resources.srbPositionIsAngle
        If Not tabSteps.Contains(tabGraphs) Then tabSteps.TabPages.Add(tabGraphs)
        rbPosition.Checked = True
        rbForce.Checked = True
        My.Application.DoEvents()
        MaxLoad = kraftMax
        ' MaxLoad is shown divided by 1000 with a kN unit.
        ptxHingeLoad.Value = Math.Round(MaxLoad / 1000, 2)
        ' Replace binds before &, so it acts only on the " kN / --- kN" text and inserts the
        ' load-capacity text box value.
        lblHingeInfo.Text = Math.Round(MaxLoad / 1000, 2).ToString & " kN / --- kN".Replace("---", ptxLoadCapacity.TextValue)
        ' The protocol tab is added last, after the hinge values are set.
        If Not tabSteps.Contains(tabProtokoll) Then tabSteps.TabPages.Add(tabProtokoll)
        My.Application.DoEvents()
    End Sub

End Class
