' Simulates a relief lid of an enclosure being thrown open by a pressure pulse and then caught by
' ropes, and runs the form pages for settings, report templates and documents. rungkutDeckel reads
' the enclosure, the rope data in Document.Rope and the air density on the settings page. It steps
' the lid's motion in fixed time steps and stores lift and velocity in the form's weg and
' geschwindigkeit arrays. It then samples 301 points for the graphs and colours the rope-load
' fields. LoadSettings fills the options controls from My.Settings and SaveSettings writes them
' back; ShowDocument copies a SellafenDocument into the input controls and sets Document.Rope.
' Because the simulation reads ptbAirDensity and Document.Rope, LoadSettings and ShowDocument must
' run before it for its inputs to be current.
Option Explicit On
Option Strict On

Imports dortaRa

Partial Public Class frmSellafen
    Inherits System.Windows.Forms.Form

#Region "Rungkut Deckel"
    ''' <summary>
    ''' Only the first relief of the enclosure is used. Only the roundLid and rectLid types set
    ''' mass, drag factor, area and rope values; for any other type these locals stay zero. The
    ''' method returns without output if the pressure curve never reaches the relief's static
    ''' pressure.
    ''' </summary>
    Public Sub rungkutDeckel(ByVal vessel As melnedorEnclosure)
        Dim Kraefte() As Double
        Dim i As Integer
        Dim Speicher As Long
        Dim Schritte As Long
        Dim StartWeg As Double
        Dim FallTiefe As Double
        Dim TotWeg, Geschwindigkeit1, Geschwindigkeit2 As Double
        Dim Druckmax, PAmbient, MassReliefTot As Double
        Dim DRope, LRope, RopesRmPerRope, EModRope, RopeSideA, _
            RopeSideB, RopeLip, KSt, Volume, Pmax, RStat, AreaEncl, NumReliefs, StutzenFl As Double
        Dim RopeCount As Double
        Dim q1, DmDeckel, RopeBreakingLoad As Double
        Dim mR, cWD, AD, rR, mRD, Rz, ErRope, A As Double
        Dim C1, C2, C3, C4, C5, C6, C7, C8, C9, C10, C11, C12, C13, C15, C16, C17, C18, C19, C20 As Double
        Dim hp, hp1, hp2, HFD, HFD1, HFD2, mp, mp1, mp2, mpSum, rop, rop1, rop2 As Double
        Dim VD, VD1, VD2, vD1It2, Pkr, Pkr1, Pkr2, FFD, FFD1, FFD2, FFD3 As Double
        Dim mD, mD1, mD1It2, mD2, mDSum As Double
        Dim kr As Boolean
        Dim br As Boolean
        Dim Umkehr As Double
        Dim cii As Double
        Dim c As Double

        ' The arrays start with 7001 slots, indices 0 to 7000, and are grown inside the loop if
        ' the lid needs more steps.
        Schritte = 7000
        ReDim weg(CType(Schritte, Integer))
        ReDim geschwindigkeit(CType(Schritte, Integer))
        ReDim Kraefte(CType(Schritte, Integer))
        Dim vStep As Double

        'Initialize
        TotWeg = 0
        FallTiefe = 0
        Geschwindigkeit1 = 0
        ' Predmax is the peak of the pressure curve; every later pressure is PAmbient times a
        ' Gaussian factor of at most 1.
        PAmbient = Predmax
        MassReliefTot = vessel.Reliefs(0).Mass
        DmDeckel = vessel.Reliefs(0).Diameter

        DRope = Document.Rope.Diameter / 1000
        RopeBreakingLoad = Document.Rope.Mass
        LRope = Document.Rope.Lenght
        RopeCount = Document.Rope.Count
        EModRope = Document.Rope.EModule

        RopeSideA = vessel.Reliefs(0).SideA
        RopeSideB = vessel.Reliefs(0).SideB
        RopeLip = vessel.Reliefs(0).Lip
        KSt = vessel.Dust.KSt
        Volume = vessel.Volume
        Pmax = vessel.Dust.Pmax
        RStat = vessel.Reliefs(0).Pstat
        AreaEncl = vessel.Ae
        NumReliefs = vessel.ReliefCount
        StutzenFl = vessel.Reliefs(0).Opening
        RopesRmPerRope = Document.Rope.Rm * 1000
        ' Equation according to VDI 3673 Appendix C2

        ' Initialization of variables (mass of air inside enclosure and expelled air)
        Dim Pd As Double = 1.72 * KSt / Volume ^ (1 / 3) * PAmbient / Pmax
        ' The curve PAmbient·exp(-½((t − 1.75·m0)/Sigma)²) peaks at PAmbient = Predmax when t =
        ' 1.75·m0. Example: KSt 200, Volume 8, PAmbient 0.5, Pmax 9 give Pd ≈ 9.56, m0 ≈ 0.078, a
        ' peak at ≈ 0.137 and Sigma ≈ 0.033.
        Dim m0 As Double = 1.5 * PAmbient / Pd
        Dim Sigma As Double = 0.637 * PAmbient / Pd

        ' Raten für Druckgradienten
        Dim Cdst As Double = 0.00005
        ' Rho starts as air density plus dust concentration and is lowered each step by the mass
        ' pushed out. Cdst, the fixed step of 0.00005, drives both the search loop and the
        ' integration.
        Dim Rho As Double = ptbAirDensity.Value + vessel.Dust.DustConc

        ' For a round lid, AD is the circle of diameter DmDeckel. mRD is rope mass divided by the
        ' volume π·rR²·LRope, so multiplying it later by cross-section and length gives the mass
        ' of that rope length.
        If vessel.Reliefs(0).ReliefType = enReliefType.roundLid Then
            mR = MassReliefTot
            cWD = 1.17
            AD = Math.PI * (DmDeckel / 2) ^ 2
            rR = DRope / 2
            mRD = RopeBreakingLoad / (rR ^ 2 * Math.PI * LRope)
            ' Gesamtzahl der Seile:
            Rz = RopeCount
            ' E Modul
            ErRope = EModRope
        End If
        If vessel.Reliefs(0).ReliefType = enReliefType.rectLid Then
            mR = MassReliefTot
            ' q1 is the long side over the short side, so it is at least 1. Example: sides 1 and
            ' 0.5 give q1 = 2 and cWD ≈ 1.148; a square gives q1 = 1 and cWD ≈ 1.100.
            If RopeSideA >= RopeSideB Then
                q1 = RopeSideA / RopeSideB
            End If
            If RopeSideA < RopeSideB Then
                q1 = RopeSideB / RopeSideA
            End If
            cWD = 1.1549 + 0.01389 * q1 - 0.06857 / q1
            AD = RopeSideA * RopeSideB
            rR = DRope / 2
            mRD = RopeBreakingLoad / (rR ^ 2 * Math.PI * LRope)
            ' Gesamtzahl der Seile:
            Rz = RopeCount
            ' E Modul
            ErRope = EModRope
        End If

        ' Searches forward in steps of Cdst for the first time the pressure curve reaches RStat;
        ' Speicher then holds that step count and the lid starts moving from there. With the
        ' example numbers above and RStat 0.1, the curve crosses at t ≈ 0.078, so Speicher is
        ' about 1556.
        Speicher = 0
        Do
            cii = Speicher * Cdst
            If PAmbient * Math.Exp(-1 / 2 * ((Math.Abs(cii - 7 / 4 * m0) / Sigma) ^ 2)) >= RStat Then
                Exit Do
            End If
            Speicher += 1
            ' If RStat is above the curve's peak, no crossing is found. After about 400,000 steps
            ' cii passes 20 and the method returns with no results and no change to the form.
            If cii > 20 Then Exit Sub
        Loop

        c = 0
        StartWeg = 0
        Geschwindigkeit1 = 0
        ' A is the cross-section of one rope, used for the rope stiffness and for the rope mass
        ' added to the lid.
        A = Math.PI * rR ^ 2
        'Equation according to VDI 3673 Appendix B25
        While kr = False
            ' C1 and C3 divide by the current mR, which changes while rope is lifted, so they are
            ' recomputed every step.
            C1 = 1 / (2 * mR)
            C2 = 9.81
            C3 = cWD * ptbAirDensity.Value * AD / (2 * mR)
            ' Time cii counts from the start of the pressure curve, so the integration begins at
            ' the crossing found by the search loop.
            cii = (Speicher + c) * Cdst
            hp = PAmbient * Math.Exp(-1 / 2 * ((Math.Abs(cii - 7 / 4 * m0) / Sigma) ^ 2)) * 10 ^ 5
            ' br latches: once the pressure has gone above RStat, the force block runs on every
            ' later step, even after the pressure falls back. On a step where it has not yet been
            ' exceeded, the block is skipped and the mD values keep their previous values, zero at
            ' the start.
            If hp > RStat * 10 ^ 5 Then br = True
            If br = True OrElse Not (hp <= RStat * 10 ^ 5) Then

                ' Open Area function of stroke and length of lip
                If vessel.Reliefs(0).ReliefType = enReliefType.roundLid Then
                    ' The free opening is the edge length times the lift above the lip. For a
                    ' round lid, sqrt(4π·area) is the circumference of a circle of area
                    ' AreaEncl/NumReliefs; for a rectangular lid it is the perimeter of a
                    ' rectangle with one side StutzenFl and that area.
                    HFD = Math.Sqrt(4 * Math.PI * AreaEncl / NumReliefs) * (StartWeg - RopeLip)
                End If
                If vessel.Reliefs(0).ReliefType = enReliefType.rectLid Then
                    HFD = (2 * StutzenFl + 2 * AreaEncl / (StutzenFl * NumReliefs)) * (StartWeg - RopeLip)
                End If
                ' The opening is clamped between zero, while the lid is still within the lip, and
                ' the vent area per relief. Example, round lid: AreaEncl 1, one relief, lip 0.02.
                ' At StartWeg 0.1, HFD ≈ 3.545·0.08 ≈ 0.28; at 0.5 it would be 1.70 and is cut to
                ' 1.
                If HFD >= AreaEncl / NumReliefs Then
                    HFD = AreaEncl / NumReliefs
                End If
                If HFD < 0 Then
                    HFD = 0
                End If

                ' Mass flows and velocity downstream the relief
                mp = 0.95 * Math.Sqrt(2 * hp * Rho) * HFD * NumReliefs
                ' rop is the inner density after this step's outflow, and VD is the flow speed
                ' minus the lid's current speed.
                rop = Rho - mp * Cdst / Volume
                VD = 0.95 * Math.Sqrt(2 * hp / rop) - Geschwindigkeit1

                ' Dynamic pressure in the opening
                Pkr = hp * AreaEncl / NumReliefs / mR

                ' Fluid force acting on the lid
                FFD = C1 * cWD * rop * AD * VD ^ 2
                ' All force terms are per unit of lid mass: Pkr is pressure times vent area over
                ' mR, FFD and C5 carry 1/(2·mR), C6 is rope stiffness over mR, and C4 is the
                ' constant 9.81.
                C4 = C2
                C5 = C3 * Geschwindigkeit1 ^ 2
                ' The drag term uses squared speed, so its sign is set from the velocity to make
                ' it oppose the motion. The half-step and full-step drag terms below also take
                ' their sign from Geschwindigkeit1.
                If Geschwindigkeit1 < 0 Then
                    C5 = -C5
                End If
                ' Ropes pull only once the lift passes LRope, linearly with the stretch at
                ' Rz·ErRope·A/(mR·LRope) per unit of stretch.
                If StartWeg >= LRope Then
                    C6 = Rz * ErRope * A / (mR * LRope) * (StartWeg - LRope)
                Else
                    C6 = 0
                End If
                ' C7 and C8 are logistic weights on lift. C7 falls from 1 to 0 around 0.2 (≈0.97
                ' at 0, ≈0.03 at 0.4), so the pressure term fades as the lid rises. C8 rises
                ' around 0.3 and falls again around 2 (≈0.03 at 0, ≈0.97 at 1), weighting the
                ' fluid force in between.
                C7 = 1 / (1 + Math.Exp(-((StartWeg - 0.2) / (-0.06))))
                C8 = 1 / (1 + Math.Exp(-((StartWeg - 0.3) / 0.09))) - 1 / (1 + Math.Exp(-((StartWeg - 2) / 0.3)))

                ' Travel of the lid
                mD = (Pkr * C7 + FFD * C8 - C4 - C5 - C6) * (Cdst ^ 2 / 2)

                ' Pressure at T=t+dt/2
                hp1 = PAmbient * Math.Exp(-1 / 2 * ((Math.Abs(cii + Cdst / 2 - 7 / 4 * m0) / Sigma) ^ 2)) * 10 ^ 5

                ' Open Area function of stroke and length of lip (t+dt/2)
                If vessel.Reliefs(0).ReliefType = enReliefType.roundLid Then
                    ' The half-step lift x + v·dt/2 + mD/4 equals x + v·dt/2 + a·dt²/8, the
                    ' position half a step ahead under the acceleration found at t.
                    HFD1 = Math.Sqrt(4 * Math.PI * AreaEncl / NumReliefs) * (StartWeg + 0.5 * Geschwindigkeit1 * Cdst + 0.25 * mD - RopeLip)
                End If
                If vessel.Reliefs(0).ReliefType = enReliefType.rectLid Then
                    HFD1 = (2 * StutzenFl + 2 * AreaEncl / (StutzenFl * NumReliefs)) * (StartWeg + 0.5 * Geschwindigkeit1 * Cdst + 0.25 * mD - RopeLip)
                End If
                If HFD1 >= AreaEncl / NumReliefs Then
                    HFD1 = AreaEncl / NumReliefs
                End If
                If HFD1 < 0 Then
                    HFD1 = 0
                End If

                ' Mass flows and velocity downstream the relief (t+dt/2)
                mp1 = 0.95 * Math.Sqrt(2 * hp1 * Rho) * HFD1 * NumReliefs
                rop1 = Rho - mp1 * Cdst / Volume
                ' The lid speed at the half step, Geschwindigkeit1 + mD/Cdst, is v + a·dt/2.
                VD1 = 0.95 * Math.Sqrt(2 * hp1 / rop1) - (Geschwindigkeit1 + mD / Cdst)

                ' Dynamic pressure in the opening (t+dt/2)
                Pkr1 = hp1 * AreaEncl / NumReliefs / mR

                ' Fluid force acting on the lid (t+dt/2)
                FFD2 = C1 * cWD * rop1 * AD * VD1 ^ 2
                C9 = C2
                C10 = C3 * (Geschwindigkeit1 + mD / Cdst) ^ 2
                If Geschwindigkeit1 < 0 Then
                    C10 = -C10
                End If
                If StartWeg + 0.5 * Geschwindigkeit1 * Cdst + 0.25 * mD >= LRope Then
                    C11 = Rz * ErRope * A / (mR * LRope) * (StartWeg + 0.5 * Geschwindigkeit1 * Cdst + 0.25 * mD - LRope)
                Else
                    C11 = 0
                End If
                C12 = 1 / (1 + Math.Exp(-((StartWeg + 0.5 * Geschwindigkeit1 * Cdst + 0.25 * mD - 0.2) / (-0.06))))
                C13 = 1 / (1 + Math.Exp(-((StartWeg + 0.5 * Geschwindigkeit1 * Cdst + 0.25 * mD - 0.3) / 0.09))) _
                   - 1 / (1 + Math.Exp(-((StartWeg + 0.5 * Geschwindigkeit1 * Cdst + 0.25 * mD - 2) / 0.3)))

                ' Travel of the lid (t+dt/2)
                mD1 = (Pkr1 * C12 + FFD2 * C13 - C9 - C10 - C11) * (Cdst ^ 2 / 2)

                ' Velocity of the lid as function of time
                vD1It2 = 0.95 * Math.Sqrt(2 * hp1 / rop1) - (Geschwindigkeit1 + mD1 / Cdst)

                ' Fluid force acting on the lid
                FFD1 = C1 * cWD * rop1 * AD * vD1It2 ^ 2
                ' Second half-step evaluation: like FFD1 just above, the drag is recomputed with
                ' the velocity estimate from mD1. The pressure, opening, rope and weight terms
                ' from the first half-step estimate are reused.
                C15 = C3 * (Geschwindigkeit1 + mD1 / Cdst) ^ 2
                If Geschwindigkeit1 < 0 Then
                    C15 = -C15
                End If

                ' Travel of the lid 2nd iteration
                mD1It2 = (Pkr1 * C12 + FFD1 * C13 - C9 - C15 - C11) * (Cdst ^ 2 / 2)

                ' Pressure at T=t+dt
                hp2 = PAmbient * Math.Exp(-1 / 2 * ((Math.Abs(cii + Cdst - 7 / 4 * m0) / Sigma) ^ 2)) * 10 ^ 5

                ' Open Area function of stroke and length of lip
                If vessel.Reliefs(0).ReliefType = enReliefType.roundLid Then
                    ' The full-step lift uses mD1It2, giving x + v·dt + a·dt²/2 with the second
                    ' midpoint acceleration.
                    HFD2 = Math.Sqrt(4 * Math.PI * AreaEncl / NumReliefs) * (StartWeg + Geschwindigkeit1 * Cdst + mD1It2 - RopeLip)
                End If
                If vessel.Reliefs(0).ReliefType = enReliefType.rectLid Then
                    HFD2 = (2 * StutzenFl + 2 * AreaEncl / (StutzenFl * NumReliefs)) * (StartWeg + Geschwindigkeit1 * Cdst + mD1It2 - RopeLip)
                End If
                If HFD2 >= AreaEncl / NumReliefs Then
                    HFD2 = AreaEncl / NumReliefs
                End If
                If HFD2 < 0 Then
                    HFD2 = 0
                End If

                ' Mass flows and velocity downstream the relief
                mp2 = 0.95 * Math.Sqrt(2 * hp2 * Rho) * HFD2 * NumReliefs
                rop2 = Rho - mp2 * Cdst / Volume
                ' The end-of-step lid speed v + a·dt is written as Geschwindigkeit1 +
                ' 2·mD1It2/Cdst.
                VD2 = 0.95 * Math.Sqrt(2 * hp2 / rop2) - (Geschwindigkeit1 + 2 * mD1It2 / Cdst)

                ' Dynamic pressure in the opening
                Pkr2 = hp2 * AreaEncl / NumReliefs / mR

                ' Fluid force acting on the lid
                FFD3 = C1 * cWD * rop2 * AD * VD2 ^ 2
                C16 = C2
                C17 = C3 * (Geschwindigkeit1 + 2 * mD1It2 / Cdst) ^ 2
                If Geschwindigkeit1 < 0 Then
                    C17 = -C17
                End If
                If StartWeg + Geschwindigkeit1 * Cdst + mD1It2 >= LRope Then
                    C18 = Rz * ErRope * A / (mR * LRope) * (StartWeg + Geschwindigkeit1 * Cdst + mD1It2 - LRope)
                Else
                    C18 = 0
                End If
                C19 = 1 / (1 + Math.Exp(-((StartWeg + Geschwindigkeit1 * Cdst + mD1It2 - 0.2) / (-0.06))))
                C20 = 1 / (1 + Math.Exp(-((StartWeg + Geschwindigkeit1 * Cdst + mD1It2 - 0.3) / 0.09))) _
                    - 1 / (1 + Math.Exp(-((StartWeg + Geschwindigkeit1 * Cdst + mD1It2 - 2) / 0.3)))
                mD2 = (Pkr2 * C19 + FFD3 * C20 - C16 - C17 - C18) * (Cdst ^ 2 / 2)
            End If

            'Simpson's rule for computing the travel mDSum and the velocity Geschwindigkeit2
            mDSum = 1 / 3 * (mD + mD1 + mD1It2)
            ' Since each mD is a·dt²/2, 2·Geschwindigkeit2/Cdst in the velocity update is the
            ' acceleration weighted 1, 2, 2, 1 over 6, times dt.
            Geschwindigkeit2 = 1 / 6 * (mD + 2 * mD1 + 2 * mD1It2 + mD2)
            ' The position update uses the start-of-step velocity, so it comes before the velocity
            ' update.
            StartWeg = StartWeg + Geschwindigkeit1 * Cdst + mDSum
            Geschwindigkeit1 = Geschwindigkeit1 + 2 * Geschwindigkeit2 / Cdst

            ' Mass flow expelled during full travel
            mpSum = (mp + mp1 + mp2) / 3

            ' Air density inside enclosure at T=t+dt
            If Rho <= 0.001 Then
                Rho = 0.001
            End If
            ' Density drops by the averaged outflow over one step divided by the volume. The floor
            ' of 0.001 above is checked before this subtraction.
            Rho = Rho - (mpSum * Cdst / Volume)

            ' Index c is the step count since the lid started; weg and geschwindigkeit are form
            ' fields read after the loop.
            weg(CType(c, Integer)) = StartWeg
            ' FallTiefe tracks the greatest lift until the first reversal.
            If weg(CType(c, Integer)) > FallTiefe Then
                FallTiefe = weg(CType(c, Integer))
            End If
            geschwindigkeit(CType(c, Integer)) = Geschwindigkeit1
            ' On the first step where the lift decreases, the lid has turned back; Umkehr marks
            ' this once. FallTiefe becomes the previous lift times 10, plus 0.5, converted to Long
            ' and divided by 10. Example: 0.43 gives 4.8, which rounds to 5, so 0.5.
            If c <> 0 Then
                If Umkehr <> 1 Then
                    If weg(CType(c, Integer)) < weg(CType(c - 1, Integer)) Then
                        Umkehr = 1
                        FallTiefe = CType(CType(weg(CType(c - 1, Integer)) * 10 + 0.5, Long) / 10, Double)
                    End If
                End If
            End If

            ' While the lid is below LRope, the rope moving with it is added to the lid's mass:
            ' rope count × cross-section × this step's lift × mRD. A downward step subtracts mass
            ' the same way.
            If c > 0 Then
                If StartWeg < LRope Then
                    mR = mR + Rz * A * (weg(CType(c, Integer)) - weg(CType(c - 1, Integer))) * mRD
                End If
            End If

            ' Kraefte holds the force in one rope, without the Rz factor. Before the first
            ' reversal, TotWeg is set whenever that force has not dropped since the last step,
            ' converted to Long; the colour check compares against it.
            If StartWeg > LRope Then
                Kraefte(CType(c, Integer)) = ErRope * A / LRope * (StartWeg - LRope)
                If Umkehr <> 1 Then
                    If Kraefte(CType(c, Integer)) >= Kraefte(CType(c - 1, Integer)) Then
                        TotWeg = CType(Kraefte(CType(c, Integer)), Long)
                    End If
                End If
            End If

            ' The loop ends on the 301st step with decreasing lift. These steps are counted in
            ' vStep and need not be consecutive; vStep is reused below as the sampling stride.
            If c > 0 Then
                If weg(CType(c, Integer)) < weg(CType(c - 1, Integer)) Then
                    If vStep >= 300 Then
                        Exit While
                    End If
                    vStep = vStep + 1
                End If
            End If

            ' DoEvents lets the form repaint and handle input during the long loop.
            My.Application.DoEvents()

            c = c + 1
            ' When c runs past the arrays, ReDim Preserve grows them by 100 while keeping the
            ' stored values, up to index 32766. At that size, one more overflow shows the message
            ' and stops the loop. From 7000 this allows 258 growths, the last one capped.
            If c > Schritte Then
                If Schritte >= 32766 Then
                    MsgBox(My.Resources.sRungKutDeckel_NotEnoughMemory, MsgBoxStyle.Critical, My.Resources.sRungKutDeckel_NEM_Title)
                    Exit While
                End If
                Schritte = Schritte + 100
                If Schritte > 32766 Then
                    Schritte = 32766
                End If
                ReDim Preserve weg(CType(Schritte, Integer))
                ReDim Preserve geschwindigkeit(CType(Schritte, Integer))
                ReDim Preserve Kraefte(CType(Schritte, Integer))
            End If

        End While

        If kr Then GoTo EndOpen

        ' Interpolation of the values computed by RungeKutta for graphic representation
        vStep = c / 301
        For i = 0 To 300 Step 1
            time(i) = i * vStep * Cdst
            w(i) = weg(CType(i * vStep, Integer))
            Press(i) = PAmbient * Math.Exp(-1 / 2 * ((Math.Abs((Speicher + i * vStep) * Cdst - 7 / 4 * m0) / Sigma) ^ 2))
            Kraft(i) = Kraefte(CType(i * vStep, Integer))
            ' Druckmax ends as the largest of the sampled rope forces, not of every step.
            If Kraft(i) >= Druckmax Then
                Druckmax = Kraft(i)
            End If
        Next

        If Not tabSteps.Contains(tabGraphs) Then tabSteps.TabPages.Add(tabGraphs)
        rbPosition.Checked = True
        rbForce.Checked = True
        My.Application.DoEvents()

        ' The field and label show the peak force divided by 1000, rounded to two places, beside
        ' RopesRmPerRope divided by 1000, which is the rope's Rm as entered.
        MaxLoad = Druckmax
        ptbRopeLoad.Value = Math.Round(MaxLoad / 1000, 2)
        lblHingeInfo.Text = Math.Round(MaxLoad / 1000, 2).ToString & " kN / --- kN".Replace("---", Math.Round(RopesRmPerRope / 1000, 2).ToString)

' Green when RopesRmPerRope is more than twice TotWeg, red when it does not exceed TotWeg, yellow
' in between. Example: with RopesRmPerRope 50000, a TotWeg of 20000 is green, 30000 yellow and
' 50000 red.
EndOpen:

        ' put load values in color
        If RopesRmPerRope > 2 * TotWeg Then
            lblHingeInfo.BackColor = Color.Green
            ptbRopesRm.BackColor = Color.Green
            ptbRopeFBreak.BackColor = Color.Green
        ElseIf RopesRmPerRope <= TotWeg Then
            lblHingeInfo.BackColor = Color.Red
            ptbRopesRm.BackColor = Color.Red
            ptbRopeFBreak.BackColor = Color.Red
        Else
            lblHingeInfo.BackColor = Color.Yellow
            ptbRopesRm.BackColor = Color.Yellow
            ptbRopeFBreak.BackColor = Color.Yellow
        End If

        If Not tabSteps.Contains(tabProtokoll) Then tabSteps.TabPages.Add(tabProtokoll)
        My.Application.DoEvents()

    End Sub

#End Region
    ' ShowSettings raised, when the user chooses the settings button on the main page
    Private Sub ShowSettings(ByVal sender As Object, ByVal e As EventArgs) Handles btnSettings.Click
        ' Reloading first discards unsaved edits left in the controls from an earlier visit to the
        ' page.
        LoadSettings()
        If Not tabSteps.TabPages.Contains(tabOptions) Then tabSteps.TabPages.Add(tabOptions)
        tabSteps.SelectedTab = tabOptions
        txtSetHelp.Select()
    End Sub ' ShowSettings


    ' CancelSettings raised, when the user chooses the cancel settings button on the main page
    Private Sub CancelSettings(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelSettings.Click
        ' Reloading puts the stored values back, so edits made before Cancel are dropped and the
        ' save button ends disabled.
        LoadSettings()
        tabSteps.Focus() ' under Mono, removing the page that holds the focus throws
        tabSteps.TabPages.Remove(tabOptions)
    End Sub  ' CancelSettings


    ' LoadSettings from the system to the application
    Private Sub LoadSettings()
        ' Setting each control raises SettingsChanged, which enables the save button, so it is
        ' disabled only at the end, after all assignments.
        ptbAirDensity.Value = CType(My.Settings.AirDensity, Double)
        ptxStandardDensity.Value = CType(My.Settings.StdReliefDensity, Double)
        ptxStandardThickness.Value = CType(My.Settings.StdReliefThickness, Double)
        ptxMaxAreaPerVent.Value = CType(My.Settings.MaxAreaPerVent, Double)
        ptxSigmaBZulFactor.Value = CType(My.Settings.SigmaBzulFactor, Double)
        ptxSigmaZulFactor.Value = CType(My.Settings.SigmaZulFactor, Double)
        ptxTauZulFactor.Value = CType(My.Settings.TauZulFactor, Double)
        ptxPzulFactor.Value = CType(My.Settings.PzulFactor, Double)
        ptxDFactor.Value = CType(My.Settings.HingeFactorD, Double)
        txtUserAddress.Text = My.Settings.UserAddress
        ptbEModulSTD.Value = CType(My.Settings.ElastModul, Double)
        ' ptbEMod starts from the standard value; ShowDocument overrides it only with a nonzero
        ' rope EModule.
        ptbEMod.Value = ptbEModulSTD.Value

        ' import report template when selected
        If My.Settings.ReportTemplateFile <> "" Then
            txtTemplateReportFile.Text = My.Settings.ReportTemplateFile
            Report.TemplateFileName = txtTemplateReportFile.Text
        Else
            Report.TmpText = My.Resources.SELLAFENReport
        End If

        chkShowForcePlotInReport.Checked = My.Settings.ShowForcePlotInReport
        chkShowPositionPlotInReport.Checked = My.Settings.ShowPositionPlotInReport
        chkShowPressurePlotInReport.Checked = My.Settings.ShowPressurePlotInReport
        chkShowTrajectoryPlotInReport.Checked = My.Settings.ShowTrajectoryPlotInReport

        chkImageAsBase64.Checked = My.Settings.ImageAsBase64

        btnSaveSettings.Enabled = False
    End Sub ' LoadSettings


    ' SaveSettings and validate
    Private Sub SaveSettings(ByVal sender As Object, ByVal e As EventArgs) Handles btnSaveSettings.Click
        ' The controls hold Double values, which are stored as Decimal.
        My.Settings.AirDensity = CType(ptbAirDensity.Value, Decimal)
        My.Settings.StdReliefDensity = CType(ptxStandardDensity.Value, Decimal)
        My.Settings.StdReliefThickness = CType(ptxStandardThickness.Value, Decimal)
        My.Settings.MaxAreaPerVent = CType(ptxMaxAreaPerVent.Value, Decimal)
        My.Settings.SigmaBzulFactor = CType(ptxSigmaBZulFactor.Value, Decimal)
        My.Settings.SigmaZulFactor = CType(ptxSigmaZulFactor.Value, Decimal)
        My.Settings.TauZulFactor = CType(ptxTauZulFactor.Value, Decimal)
        My.Settings.PzulFactor = CType(ptxPzulFactor.Value, Decimal)
        My.Settings.HingeFactorD = CType(ptxDFactor.Value, Decimal)
        My.Settings.ReportTemplateFile = txtTemplateReportFile.Text
        My.Settings.UserAddress = txtUserAddress.Text
        My.Settings.ElastModul = CType(ptbEModulSTD.Value, Decimal)

        My.Settings.ShowForcePlotInReport = chkShowForcePlotInReport.Checked
        My.Settings.ShowPositionPlotInReport = chkShowPositionPlotInReport.Checked
        My.Settings.ShowPressurePlotInReport = chkShowPressurePlotInReport.Checked
        My.Settings.ShowTrajectoryPlotInReport = chkShowTrajectoryPlotInReport.Checked

        My.Settings.ImageAsBase64 = chkImageAsBase64.Checked

        btnSaveSettings.Enabled = False

        ' Reading the stored values back makes the controls show what was written after the
        ' Decimal round trip, and applies the report template choice.
        LoadSettings()
        tabSteps.Focus() ' under Mono, removing the page that holds the focus throws
        tabSteps.TabPages.Remove(tabOptions)
    End Sub ' SaveSettings

    Private Sub SettingsChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
        ptbAirDensity.ValueChanged, ptxStandardDensity.ValueChanged, ptxStandardThickness.ValueChanged, _
        ptxSigmaBZulFactor.ValueChanged, ptxSigmaZulFactor.ValueChanged, ptxTauZulFactor.ValueChanged, _
        ptxPzulFactor.ValueChanged, ptxDFactor.ValueChanged, txtTemplateReportFile.TextChanged, _
        txtUserAddress.TextChanged, ptbEModulSTD.ValueChanged, chkShowForcePlotInReport.CheckedChanged, _
        chkShowPositionPlotInReport.CheckedChanged, chkShowPressurePlotInReport.CheckedChanged, _
        chkShowTrajectoryPlotInReport.CheckedChanged, ptxMaxAreaPerVent.ValueChanged, chkImageAsBase64.CheckedChanged
        ' Any change on the options page enables saving; LoadSettings and SaveSettings switch it
        ' off again.
        btnSaveSettings.Enabled = True
    End Sub

    Private Sub btnProtokollOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProtokollOptions.Click
        ' Unlike ShowSettings, this does not reload the settings, so the controls keep whatever
        ' they last held; it opens the protocol category directly.
        If Not tabSteps.TabPages.Contains(tabOptions) Then tabSteps.TabPages.Add(tabOptions)
        tabSteps.SelectedTab = tabOptions
        tabSettingsCategories.SelectedTab = tabSettingsProtocol

    End Sub

    ''' <summary>
    ''' Allow user to import or set the report template file
    ''' </summary>
    Private Sub SearchReportTemplate(ByVal sender As Object, ByVal e As EventArgs) Handles btnTemplateReportFileSearch.Click
        ' SaveFileDialog is shared with ExportReportTemplate. CheckFileExists is switched on only
        ' for this pick, so only an existing file can be chosen, and switched off afterwards so
        ' export can name new files.
        With SaveFileDialog
            .FileName = "" ' reset
            .AddExtension = True
            .CheckFileExists = True

            .DefaultExt = ".html"
            .Filter = "html|*.html"
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\SelraDor\Data"

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Setting the text raises SettingsChanged; Report.TemplateFileName is updated from
                ' it only when LoadSettings runs after a save.
                txtTemplateReportFile.Text = .FileName

            End If
            .CheckFileExists = False

        End With
    End Sub

    Private Sub ExportReportTemplate(ByVal sender As Object, ByVal e As EventArgs) Handles btnReportTemplateExport.Click
        With SaveFileDialog

            .AddExtension = True
            .OverwritePrompt = True

            .DefaultExt = ".html"
            .FileName = "SELLAFEN_Report_Temp.html"
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\SelraDor\Data"
            .Filter = "*.html|*.html"

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Try
                    ' Writes the current template text, replacing any existing file. On an
                    ' exception, the error text is shown and the path field keeps its old value.
                    My.Computer.FileSystem.WriteAllText(SaveFileDialog.FileName, Report.TmpText, False)
                    txtTemplateReportFile.Text = SaveFileDialog.FileName
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try

            End If

        End With
    End Sub

    Private Property DocDirty() As Boolean
        Get
            Return bDocDirty
        End Get
        Set(value As Boolean)
            ' Every set through this property also enables or disables the save-document button to
            ' match the flag.
            bDocDirty = value
            btnSaveDocument.Enabled = bDocDirty
        End Set
    End Property

    Private Sub btnNewDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewDocument.Click
        ' first save if dirty

        If DocDirty Then
            ' If the user agrees but the document is still dirty after SaveDocument, the save did
            ' not complete and no new document is created. Choosing No drops the changes.
            If vbYes = MsgBox(My.Resources.sSaveFileQuest, MsgBoxStyle.YesNo Or MsgBoxStyle.Question) Then
                SaveDocument(sender, e)
                If DocDirty Then Exit Sub
            End If
        End If

        ' then show empty dialog page
        EraseCalcAe()
        ' Clears the calculation, hinge, rope, volume and other pages before the empty document is
        ' shown.
        EraseHinge()
        EraseRope()
        EraseVolDes()
        EraseFly()
        AutoArea = False

        Dim Doc As New SellafenDocument
        ShowDocument(Doc)
        ' Replaces the name ShowDocument has just put into grpProject.
        grpProject.Text = My.Resources.sNewProjectName
        ' Cleared last, after all controls have been filled.
        DocDirty = False        ' reset dirty flag
    End Sub

    Private Sub ShowDocument(ByVal doc As SellafenDocument)
        With doc

            grpProject.Text = .Name
            txtProjectInfo.Text = .Info
            txtProjectInfo.Text = txtProjectInfo.Text.Replace(ControlChars.Lf, ControlChars.CrLf)
            ptxAeCount.Value = CType(.Enclosure.ReliefCount, Double)
            With .Enclosure
                ptxV.Value = .Volume
                ptxKSt.Value = .Dust.KSt
                ptxAe.Value = .Ae
                ptxHzuD.Value = .HzuD
                ptxCDust.Value = .Dust.DustConc
                ptxPmax.Value = .Dust.Pmax
            End With

            chkEditKinematicProps.Checked = .EditKinematicProps
            With .Enclosure.Reliefs(0)
                ' The relief type maps onto two radio groups, door or lid and rectangular or
                ' round. Example: rectLid checks rbLid and rbRect.
                If (.ReliefType = enReliefType.rectDoor) Then
                    rbDoor.Checked = True
                    rbRect.Checked = True
                ElseIf (.ReliefType = enReliefType.rectLid) Then
                    rbLid.Checked = True
                    rbRect.Checked = True
                ElseIf (.ReliefType = enReliefType.roundDoor) Then
                    rbDoor.Checked = True
                    rbRound.Checked = True
                ElseIf (.ReliefType = enReliefType.roundLid) Then
                    rbLid.Checked = True
                    rbRound.Checked = True
                End If
                ptxPstat.Value = .Pstat
                ' Runs after the relief type and Pstat are set and before the mass and sizes are
                ' filled in.
                BasicValuesChanged(Me, Nothing)

                ptxMass.Value = .Mass
                'on change of radio button the default Length and Diameter of the relief is set, thus
                ' the following values override the default values
                ptxLength.Value = .Length
                ptxDiameter.Value = .Diameter
                ptxSideA.Value = .SideA
                ptxSideB.Value = .SideB
                ptxLip.Value = .Lip
                ptxOutlet.Value = .Opening
                ptxInertia.Value = .Inertia
                ptxCenterOfGravity.Value = .CenterOfGravity
                ReliefValuesChanged(Me, Nothing)
            End With


            ' 3. retrieve hinge data
            If Not (.Hinge Is Nothing) Then
                ' Hinge data counts only with a positive BoltRm; otherwise the hinge page is
                ' removed.
                If .Hinge.BoltRm > 0 Then
                    With .Hinge
                        ptxBoltDiameter.Value = .BoltDiameter
                        ' The bolt material is chosen by matching item text to the material name;
                        ' with no match, the selection is left as it was.
                        For Each item As Object In cmbBoltMaterial.Items
                            If item.ToString = .Material.Name Then
                                cmbBoltMaterial.SelectedItem = item
                                Exit For
                            End If
                        Next
                        ptxRm.Value = .Material.Rm
                        ptxHingeA.Value = .YokeA
                        ptxHingeB.Value = .YokeB
                        ptxHingeD.Value = .YokeD
                        txtOperationModeFactor.Text = .OperationModeFactor.ToString
                        ptxChuckFactor.Value = .ChuckFactor
                        chkSlidingFit.Checked = .SlidingFit
                        If .HingeBuildType = enHingeBuildType.BoltFixedInRod Then
                            rbBoltFixInRod.Checked = True
                        End If
                        If .HingeBuildType = enHingeBuildType.BoltFixedInYoke Then
                            rbBoltFixInYoke.Checked = True
                        End If
                        If .HingeBuildType = enHingeBuildType.BoltLoose Then
                            rbBoltLoose.Checked = True
                        End If
                        txtHingeCount.Text = .HingeCount.ToString
                        ' The hinge page is added only when not already present and the material
                        ' Rm is positive; And evaluates both conditions.
                        If Not tabSteps.Contains(tabHinge) And .Material.Rm > 0 Then tabSteps.TabPages.Add(tabHinge)
                    End With
                Else
                    tabSteps.TabPages.Remove(tabHinge)
                End If
            End If

            ' 4. retrieve rope data:
            If Not (.Rope Is Nothing) Then
                If .Rope.Diameter > 0 Then
                    With .Rope
                        ' "-" works as a marker: if no list item matches the rope name, the text
                        ' stays "-", chkUseRopeData is cleared and the stored values below are
                        ' still shown.
                        cmbRopes.Text = "-"
                        For Each item As String In cmbRopes.Items
                            If .Name = item Then
                                cmbRopes.SelectedItem = item
                                chkUseRopeData.Checked = True
                                Exit For
                            End If
                        Next
                        If cmbRopes.Text = "-" Then
                            chkUseRopeData.Checked = False
                        End If
                        ptbRopeDiameter.Value = .Diameter
                        ptbRopeLenght.Value = .Lenght
                        ptbRopeCount.Value = .Count
                        ptbRopeMassPerLength.Value = .MassPerLenght
                        ptbRopeMassPerRope.Value = .Mass
                        ptbRopeRmPerRope.Value = .Rm
                        ' A zero EModule keeps the standard value that LoadSettings put in
                        ' ptbEMod.
                        If .EModule <> 0 Then ptbEMod.Value = .EModule

                    End With
                    ' The loaded rope becomes Document.Rope, which rungkutDeckel reads for
                    ' diameter, length, count, mass, EModule and Rm.
                    Document.Rope = .Rope
                Else
                    tabSteps.TabPages.Remove(tabRope)
                End If
            End If

            ' 5. retrieve volume segments data:
            If Not (.VolumeSegments Is Nothing) Then
                ' Segments are shown only when the first one has a positive volume. An empty or
                ' zero-volume list leaves the page as it is, while a Nothing list removes it.
                If .VolumeSegments.Count > 0 AndAlso .VolumeSegments(0).Volume > 0 Then
                    VolumeDesigner1.SetVolumeSegments(.VolumeSegments)
                    If Not tabSteps.TabPages.Contains(tabVolDesigner) Then tabSteps.TabPages.Add(tabVolDesigner)
                End If
            Else
                tabSteps.TabPages.Remove(tabVolDesigner)
            End If

            ' remove the Calc Page
            tabSteps.TabPages.Remove(tabCalcAe)

        End With

    End Sub


End Class
