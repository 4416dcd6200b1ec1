Imports dortaRa
Imports Xunit

''' <summary>
''' The venting methods as Vent's Calculate runs them: the report manager gets a template with
''' %ReportText%, the error list is cleared and switched on, then CalcVentArea and (vessel without
''' duct) the other results follow. Dust: V 10 m³, L/D 1, KSt 200 bar·m/s, pmax 9 bar, pstat 0.1 bar,
''' pred,max 0.5 bar, unless a test says otherwise.
''' </summary>
Public Class CalcMethodTests

    Private Shared Function NewVessel() As melnedorEnclosure
        Dim v As New melnedorEnclosure With {.Name = "Silo", .Volume = 10, .HzuD = 1, .FillFraction = 1, .ReliefCount = 1}
        v.Dust = New melnedorDust With {.Name = "Test dust", .KSt = 200, .Pmax = 9}
        v.Reliefs(0).VentDuct = New melnedorVentDuct
        Return v
    End Function

    ''' <summary>Returns the vent area; the other results are only computed, as Vent does when the
    ''' area is valid.</summary>
    Private Shared Function RunAsVent(calc As ICalcMethod, vessel As melnedorEnclosure, Optional predmax As Double = 0.5) As Double
        calc.RepMan.TmpText = "%ReportText%"
        calc.RepMan.Enabled = True
        calc.ErrMan.Clear()
        calc.ErrMan.EnableList = True
        Dim area As Double = calc.CalcVentArea(predmax, vessel)
        Dim ok As Boolean = calc.ErrMan.LastCalkOk
        If ok And vessel.EnclosureType = enEnclosureType.Vessel And vessel.Reliefs(0).VentDuct.Length = 0 Then
            Dim r(0), pext(0) As Double
            calc.CalcRecoilForce(predmax, vessel)
            calc.CalcFlameLength(predmax, vessel)
            calc.CalcFlameWidth(predmax, vessel)
            calc.CalcPextMax(predmax, vessel)
            calc.CalcPextMaxDistance(predmax, vessel)
            calc.CalcRecoilDuration(predmax, vessel)
            calc.CalcRecoilImpulse(predmax, vessel)
            calc.CalcPextR(predmax, vessel, r, pext)
            calc.CalcPextRW(predmax, vessel, 0, r, pext)
        End If
        calc.ErrMan.LastCalkOk = ok
        Return area
    End Function

    Private Shared Sub AssertValid(calc As ICalcMethod, area As Double, expected As Double, ParamArray fragments() As String)
        Assert.Equal(expected, area, 4)
        Assert.True(calc.ErrMan.LastCalkOk, If(calc.ErrMan.LastError Is Nothing, "", calc.ErrMan.LastError.Description))
        For Each f In fragments
            Assert.Contains(f, calc.RepMan.Text)
        Next
    End Sub

    ' A = [3.264e-5·9·200·0.5^-0.569 + 0]·10^0.753 = 0.4935 m²; L/D 1 leaves it unchanged.
    <Fact>
    Public Sub EN14491_HomogeneousVessel()
        Dim calc As New EN14491
        AssertValid(calc, RunAsVent(calc, NewVessel()), 0.4935, "Homogeneous dust cloud in a vessel", "A = [3.264·10<sup>-5</sup>")
    End Sub

    ' Gas, compact: A = (0.1265·log 100 - 0.0567)·0.5^-0.5817·10^(2/3) = 1.3636 m².
    <Fact>
    Public Sub EN14994_CompactEnclosure()
        Dim calc As New EN14994
        Dim v = NewVessel()
        v.Dust.IsGas = True
        v.Dust.KSt = 100
        AssertValid(calc, RunAsVent(calc, v), 1.3636, "Compact enclosure (L/D &le; 2)", "A = 1.36 m²")
    End Sub

    ' L_F = 10·V^(1/3), as the report line states: V 8 m³ gives 20 m.
    <Fact>
    Public Sub EN14994_FlameLength()
        Dim v = NewVessel()
        v.Volume = 8
        Assert.Equal(20, New EN14994().CalcFlameLength(0.5, v), 6)
    End Sub

    ' Elongated: A = 0.4935 m² plus ΔA = A·(-4.305·log 0.5 + 0.758)·log 3 gives 0.9772 m².
    <Fact>
    Public Sub VDI3673_1995_ElongatedVessel()
        Dim calc As New VDI3673_Juli1995
        Dim v = NewVessel()
        v.HzuD = 3
        AssertValid(calc, RunAsVent(calc, v), 0.9772, "Elongated vessel (L/D &ge; 2)", "A = 0.49 m²<br>&Delta;A<sub>H</sub> = 0.48 m²")
        Assert.DoesNotContain("%dAh%", calc.RepMan.Text)
    End Sub

    ' An inhomogeneous cloud in an elongated vessel without L3 asks for L3; Cancel ends the
    ' calculation with an error. The timer stops a prompt that keeps coming back.
    <Fact>
    Public Sub VDI3673_1995_CancelledL3PromptIsAnError()
        Dim calc As New VDI3673_Juli1995
        Dim v = NewVessel()
        v.HzuD = 3
        v.Dust.DustCloudType = enDustCloudType.pneumTangent
        Dim stopper As New Timer With {.Interval = 3000}
        AddHandler stopper.Tick, Sub() v.L3 = 6
        stopper.Start()
        Dim seen = Answering(Sub() RunAsVent(calc, v), DialogResult.Cancel)
        stopper.Stop()
        Assert.Single(seen)
        Assert.False(calc.ErrMan.LastCalkOk)
        Assert.Contains("The length L3 of the elongated vessel is missing. Please enter L3 in m:", calc.ErrMan.Errors.Select(Function(e) e.Description))
    End Sub

    ' A = 0.4935 m² times 1 + (-4.305·log 0.5 + 0.758)·log 2 gives 0.7987 m².
    <Fact>
    Public Sub VDI3673_2002_HomogeneousVessel()
        Dim calc As New VDI3673_Nov2002
        Dim v = NewVessel()
        v.HzuD = 2
        AssertValid(calc, RunAsVent(calc, v), 0.7987, "A<sub>H</sub> = A · (1 + C · log(L/D))")
    End Sub

    ' A = 8.535e-5·(1 + 1.75·0.1)·200·10^0.75·(9/0.5 - 1)^½ = 0.4650 m².
    <Fact>
    Public Sub NFPA68_Dust()
        Dim calc As New NFPA68
        AssertValid(calc, RunAsVent(calc, NewVessel()), 0.465, "<b>Venting of a dust explosion</b>")
    End Sub

    ' Av0 = 1e-4·(1 + 1.54·0.1^(4/3))·200·10^0.75·17^½ = 0.4969 m²; fill fraction 0.5 with
    ' Π = 0.5/9: Av4 = Av0·0.5^(-1/3)·((0.5 - Π)/(1 - Π))^½ = 0.4294 m².
    <Fact>
    Public Sub NFPA68_2007_PartlyFilledVessel()
        Dim calc As New NFPA68_07
        Dim v = NewVessel()
        v.FillFraction = 0.5
        AssertValid(calc, RunAsVent(calc, v), 0.4294, "Correction for a partly filled enclosure", "A<sub>v4</sub> = 0.43 m²")
    End Sub

    ' L/D 3: Av1 = Av0·(1 + 0.6·1^0.75·exp(-0.95·0.25)) = 0.7320 m².
    <Fact>
    Public Sub NFPA68_2013_ElongatedVessel()
        Dim calc As ICalcMethod = New NFPA68_13()
        Dim v = NewVessel()
        v.HzuD = 3
        AssertValid(calc, RunAsVent(calc, v), 0.732, "Elongated enclosure (2 &lt; L/D &le; 6)", "A<sub>vf</sub> = 0.73m²")
        Assert.Equal(-1, calc.CalcFlameWidth(0.5, v))
        Assert.Equal("NFPA 68 (2013)", calc.ErrMan.Method)
    End Sub

    <Fact>
    Public Sub NFPA68_2018_Dust()
        Dim calc As New NFPA68_18
        AssertValid(calc, RunAsVent(calc, NewVessel()), 0.4969, "No correction for a partly filled enclosure.", "A<sub>vf</sub> = 0.5m²")
    End Sub

    ' KSt ≤ 200 and pred,max ≥ 0.5: A = (0.04 + 0.021/0.5)·10^0.766 = 0.4784 m².
    <Fact>
    Public Sub Radandt_HomogeneousVessel()
        Dim calc As New Radandt
        AssertValid(calc, RunAsVent(calc, NewVessel()), 0.4784, "A = (a + b/p<sub>red,max</sub>) · V<sup>c</sup>")
        Assert.Equal(-1, calc.CalcRecoilForce(0.5, NewVessel()))
    End Sub

    ' With a 2 m duct the given 0.5 bar is the pressure with duct; the lower pressure without duct
    ' needs a larger area, and the report names both pressures.
    <Fact>
    Public Sub EN14491_VentDuctRaisesArea()
        Dim calc As New EN14491
        Dim v = NewVessel()
        v.Reliefs(0).VentDuct.Length = 2
        v.Reliefs(0).VentDuct.Diameter = 0.8
        Dim area = RunAsVent(calc, v)
        Assert.True(calc.ErrMan.LastCalkOk)
        Assert.True(area > 0.5, area.ToString)
        Assert.Contains("bar without the vent duct gives p'<sub>red,max</sub> = 0.5 bar with it.", calc.RepMan.Text)
        Assert.DoesNotContain("%PredmaxOrg%", calc.RepMan.Text)
    End Sub

    ' A duct of 10 m lies outside the duct formula (p'red,max 1.5 bar): the area is not valid.
    <Fact>
    Public Sub EN14491_VentDuctOf10mIsNotValid()
        Dim calc As New EN14491
        Dim v = NewVessel()
        v.Reliefs(0).VentDuct.Length = 10
        v.Reliefs(0).VentDuct.Diameter = 0.8
        RunAsVent(calc, v, 1.5)
        Assert.False(calc.ErrMan.LastCalkOk)
        Assert.Contains("Vent duct: the vent duct length must be below 10 m.", calc.ErrMan.Errors.Select(Function(e) e.Description))
    End Sub

    Public Shared ReadOnly Property OutOfRange As IEnumerable(Of Object())
        Get
            Return {
                New Object() {New EN14491, "KSt", 900.0, "Vent area: KSt must lie between 10 and 800 bar·m/s."},
                New Object() {New EN14994, "Volume", 2000.0, "Vent area: V must not exceed 1000 m³."},
                New Object() {New EN14994, "HzuD", 12.0, "Vent area: L/D must be above 2 and at most 10."},
                New Object() {New VDI3673_Juli1995, "Pmax", 11.0, "Vent area: pmax must lie between 5 and 10 bar."},
                New Object() {New VDI3673_Nov2002, "HzuD", 25.0, "Vent area: L/D must lie between 1 and 20."},
                New Object() {New NFPA68, "Pmax", 13.0, "Vent area: pmax must lie between 5 and 12 bar."},
                New Object() {New NFPA68_07, "Pstat", 0.8, "Vent area: pstat must not exceed 0.75 bar."},
                New Object() {New NFPA68_13, "Pstat", 0.8, "Vent area: pstat must not exceed 0.75 bar."},
                New Object() {New NFPA68_18, "Volume", 20000.0, "Vent area: V must lie between 0.1 and 10000 m³."},
                New Object() {New Radandt, "KSt", 350.0, "Vent area of a vessel: KSt must be below 300 bar·m/s."}}
        End Get
    End Property

    <Theory>
    <MemberData(NameOf(OutOfRange))>
    Public Sub ValueOutOfRangeIsListed(calc As ICalcMethod, what As String, value As Double, message As String)
        Dim v = NewVessel()
        Select Case what
            Case "KSt" : v.Dust.KSt = value
            Case "Pmax" : v.Dust.Pmax = value
            Case "Volume" : v.Volume = value
            Case "HzuD" : v.HzuD = value
            Case "Pstat" : v.Reliefs(0).Pstat = value
        End Select
        If TypeOf calc Is EN14994 Then v.Dust.IsGas = True
        RunAsVent(calc, v)
        Assert.False(calc.ErrMan.LastCalkOk)
        Assert.Contains(message, calc.ErrMan.Errors.Select(Function(e) e.Description))
    End Sub

    ' The pressure curve ends at its last distance: V 8 m³ gives RS = 4 m, so 50·RS for EN 14491
    ' (vertical venting) and 5·RS for VDI 3673 (1995).
    <Fact>
    Public Sub PextCurveEndsAtItsLastDistance()
        Dim v = NewVessel()
        v.Volume = 8
        v.Reliefs(0).VentingDirection = enVentingDirection.vertical
        Dim r(0), pext(0) As Double
        Call New EN14491().CalcPextR(0.5, v, r, pext)
        Assert.Equal(200, r(100), 6)
        Call New VDI3673_Juli1995().CalcPextR(0.5, v, r, pext)
        Assert.Equal(20, r(100), 6)
    End Sub

    ' Results that need the vent area report once that the area is not valid.
    <Fact>
    Public Sub InvalidAreaMakesRecoilForceInvalid()
        Dim calc As New VDI3673_Nov2002
        Dim v = NewVessel()
        v.Dust.KSt = 900
        calc.ErrMan.Clear()
        calc.ErrMan.EnableList = True
        calc.CalcRecoilForce(0.5, v)
        Assert.False(calc.ErrMan.LastCalkOk)
        Assert.Equal("Recoil force: the vent area is not valid, so FR,max is not valid either.", calc.ErrMan.LastError.Description)
    End Sub

    ' Vertical venting has no flame length, so the outside-pressure curve has no distances.
    <Fact>
    Public Sub NFPA68_VerticalVentingCompletesTheResults()
        Dim calc As New NFPA68
        Dim v = NewVessel()
        v.Reliefs(0).VentingDirection = enVentingDirection.vertical
        AssertValid(calc, RunAsVent(calc, v), 0.465)
    End Sub

    ' Gas room with no venting constant C: the prompt is cancelled.
    <Fact>
    Public Sub NFPA68_CancelledVentingConstantIsReported()
        Dim calc As New NFPA68
        Dim v = NewVessel()
        v.EnclosureType = enEnclosureType.Room
        v.Dust.IsGas = True
        v.Ai = 100
        v.Reliefs(0).Pstat = 0
        Dim area As Double
        ModalAnswer.Answering(Sub() area = RunAsVent(calc, v, 0.05), DialogResult.Cancel)
        Assert.Equal(0, area)
        Assert.False(calc.ErrMan.LastCalkOk)
        Assert.Equal("Enter the venting constant C in bar½ for Test dust.", calc.ErrMan.LastError.Description)
    End Sub

    ' F_R = 100 · DLF · pred,max · Av with the relief's DLF of 1.2.
    <Fact>
    Public Sub NFPA68_2007_RecoilForceTakesTheDynamicLoadFactor()
        Dim calc As New NFPA68_07
        Assert.Equal(100 * 1.2 * 0.5 * 0.4969, calc.CalcRecoilForce(0.5, NewVessel()), 2)
    End Sub

    ' A panel over 40 kg/m² is outside the method, which keeps Av3 = Av2 and records an error.
    <Fact>
    Public Sub NFPA68_2018_HeavyPanelKeepsTheArea()
        Dim calc As New NFPA68_18
        Dim v = NewVessel()
        v.Reliefs(0).Inertia = 50
        Assert.Equal(0.4969, RunAsVent(calc, v), 4)
        Assert.Contains("Vent area: the panel mass M is above 40 kg/m²; the method does not cover it.", calc.ErrMan.Errors.Select(Function(e) e.Description))
    End Sub

    ' Gas: a panel over 40 kg/m² gets no inertia correction, so the area is the light panel's.
    <Fact>
    Public Sub NFPA68_2013_GasHeavyPanelKeepsTheArea()
        Dim calc As New NFPA68_13
        Dim v = NewVessel()
        v.Dust.IsGas = True
        v.Dust.BurnVelocity = 46
        v.Dust.gammab = 7.5
        v.Ai = 30
        Dim light, heavy As Double
        ModalAnswer.Answering(Sub()
                                  light = RunAsVent(calc, v)
                                  v.Reliefs(0).Inertia = 50
                                  heavy = RunAsVent(calc, v)
                              End Sub, DialogResult.Yes)
        Assert.True(light > 0, light.ToString)
        Assert.Equal(light, heavy, 4)
    End Sub

    ' A fill fraction below Π = 0.5/9 needs no vent (Av4 = 0), and a duct leaves it so.
    <Fact>
    Public Sub NFPA68_2007_DuctOnAVesselThatNeedsNoVent()
        Dim calc As New NFPA68_07
        Dim v = NewVessel()
        v.FillFraction = 0.05
        v.Reliefs(0).VentDuct = New melnedorVentDuct With {.Length = 3, .Diameter = 0.5, .K = 1.5}
        Assert.Equal(0, RunAsVent(calc, v))
    End Sub

    ' Gas with a 2 m duct: the area is the one without the duct at the pressure that gives P'red
    ' 0.5 bar with it. An unburnt density of 0 gives area 0 and ends the λ iteration.
    <Fact>
    Public Sub NFPA68_2013_2018_GasVentArea()
        For Each calc As ICalcMethod In {New NFPA68_13(), New NFPA68_18()}
            Dim v = NewVessel()
            v.Dust.IsGas = True
            v.Dust.BurnVelocity = 46
            v.Dust.gammab = 7.5
            v.Ai = 30
            v.Reliefs(0).VentDuct = New melnedorVentDuct With {.Length = 2, .Diameter = 1, .K = 1.5}
            Dim pred, ducted, plain, noDensity As Double
            ModalAnswer.Answering(Sub()
                                      pred = calc.CalcVentDuctPred(0.5, v)
                                      ducted = RunAsVent(calc, v)
                                      v.Reliefs(0).VentDuct.Length = 0
                                      plain = RunAsVent(calc, v, pred)
                                      v.Dust.RhoU = 0
                                      noDensity = RunAsVent(calc, v, 0.6)
                                  End Sub, DialogResult.Yes)
            Assert.InRange(pred, 0.1, 0.49)
            Assert.Equal(plain, ducted, 4)
            Assert.Equal(0, noDensity)
        Next
    End Sub

    ' The HF formula holds up to pmax 9 bar.
    <Fact>
    Public Sub Radandt_HFFormulaChecksPmax()
        Dim calc As New Radandt
        Dim v = NewVessel()
        v.Dust.HF = 1
        v.Dust.Pmax = 9.5
        RunAsVent(calc, v)
        Assert.False(calc.ErrMan.LastCalkOk)
        Assert.Contains("Vent area, HF formula: pmax must not exceed 9 bar.", calc.ErrMan.Errors.Select(Function(e) e.Description))
    End Sub
End Class
