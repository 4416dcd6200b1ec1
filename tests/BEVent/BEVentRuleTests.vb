Imports System.IO
Imports Xunit

''' <summary>
''' The rules the calculation, the layout options and the report rest on, on a small elevator
''' (LA 0.2, LB 0.15, LH 10, BA 0.15, BB 0.1, BS 0.15 m, Pm 0.3 bar; demo KSt 123, Pmax 7).
''' </summary>
<Collection("BEVent")>
Public Class BEVentRuleTests

    Private Shared Function Opened() As BEVent.frmBEVent
        Dim f As New BEVent.frmBEVent
        f.Show()
        f.chkImageAsBase64.Checked = True
        TypeSmallElevator(f)
        Return f
    End Function

    Private Shared Function Report() As String
        Return File.ReadAllText(ReportFile)
    End Function

    ''' <summary>
    ''' The small elevator needs a cross-section of 0.03 m², and this test and the next three rest
    ''' on that figure.
    ''' </summary>
    <Fact>
    Public Sub DerivedVentSizeIsRoundedUpAndShownInLabelAndReport()
        Using f = Opened()
            ' The first calculation with AB and AH left empty derives both, and the checks below
            ' read what it wrote back into the boxes.
            Calculate(f)
            ' AH = 1.5 BS = 0.225 and AB = 0.03 / 0.225 do not fit LB less two 5 cm borders:
            ' AB is capped at 0.05 and AH becomes 0.03 / 0.05 = 0.6
            Assert.Equal(0.05, f.ptbAB.Value)
            Assert.Equal(0.6, f.ptbAH.Value)
            ' The label shows the area through the current culture's decimal format, so the
            ' expected text comes from a Decimal's ToString and not from a literal such as "0.03".
            Assert.Equal((0.03D).ToString(), f.lblAe.Text)
            ' Report reads the file written by the Calculate above, so the same culture-formatted
            ' area must appear in its text.
            Assert.Contains("area " & (0.03D).ToString() & " m²", Report())
        End Using
    End Sub

    <Fact>
    Public Sub AVentThatFitsTheLegExactlyWithItsBordersIsKept()
        Using f = Opened()
            ' This first run fills in AB = 0.05 and AH = 0.6, and the second run below calculates
            ' again with those values as entered.
            Calculate(f)
            ' the derived 0.05 m vent and two 5 cm borders fill LB = 0.15 m exactly
            Assert.Empty(Calculate(f))
            Assert.Contains(f.tabReport, f.tabSteps.TabPages.Cast(Of TabPage)())
            ' from the height alone, AB = 0.03 / 0.6 = 0.05 m fills it too
            TypeValue(f.ptbAB, 0)
            Assert.Empty(Calculate(f))
            Assert.Contains(f.tabReport, f.tabSteps.TabPages.Cast(Of TabPage)())
        End Using
    End Sub

    <Fact>
    Public Sub GivenVentWidthGetsItsHeightFromTheCrossSection()
        Using f = Opened()
            TypeValue(f.ptbAB, 0.04)
            ' Only the width is given, so the height is the unknown the calculation solves for.
            Calculate(f)
            ' AH = 0.03 / 0.04 = 0.75
            Assert.Equal(0.04, f.ptbAB.Value)
            Assert.Equal(0.75, f.ptbAH.Value)
            ' 0.04 × 0.75 gives back exactly the 0.03 m² cross-section, so the area label is
            ' unchanged.
            Assert.Equal((0.03D).ToString(), f.lblAe.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DoubleSidedVentsHalveEachVentAndDoubleTheCountAndTotals()
        Using f = Opened()
            ' The option is set before the first calculation, so the halving comes from the
            ' calculation and not from the question raised when the box is switched.
            f.chkSideDBL.Checked = True
            Calculate(f)
            Assert.Equal(0.05, f.ptbAB.Value)
            ' The width stays at the 0.05 m cap while the single-sided height of 0.6 halves to
            ' 0.3, which leaves each side with half the cross-section.
            Assert.Equal(0.3, f.ptbAH.Value)
            Dim html As String = Report()
            Assert.Contains(BEVent.My.Resources.sReport_DBLSide_Venting, html)
            Assert.Contains("8 vents in all", html)
            ' each vent 0.05 x 0.3 = 0.015 m², rounded to 0.02; both sides give 0.1 m and 0.04 m²
            Assert.Contains("width " & (0.1).ToString() & " m and area " & (0.04).ToString() & " m²", html)
        End Using
    End Sub

    <Fact>
    Public Sub SwitchingToDoubleSidedOffersToHalveAVentThatCoversTheCrossSection()
        Using f = Opened()
            ' 0.05 × 0.6 = 0.03 m² already covers the whole cross-section before the switch.
            TypeValue(f.ptbAB, 0.05)
            TypeValue(f.ptbAH, 0.6)
            ' The action runs with every box answered Yes and gives back the boxes that were
            ' asked, and Single checks that exactly one question came up.
            Dim asked = ModalAnswer.Answering(Sub() f.chkSideDBL.Checked = True, DialogResult.Yes)
            Assert.Single(asked)
            Assert.Equal(0.3, f.ptbAH.Value)
            ' Switching back asks once more, and Yes doubles the height back from 0.3 to 0.6.
            asked = ModalAnswer.Answering(Sub() f.chkSideDBL.Checked = False, DialogResult.Yes)
            Assert.Single(asked)
            Assert.Equal(0.6, f.ptbAH.Value)
        End Using
    End Sub

    <Fact>
    Public Sub PlasticBucketsRaisePredAndTheReportKeepsTheRegionsOfItsCase()
        ' Both forms write the same report file, so each report is read straight after its own
        ' Calculate and before the other form calculates.
        Using metal = Opened(), plastic = Opened()
            Calculate(metal)
            Dim metalReport As String = Report()
            plastic.rbPlastik.Checked = True
            Calculate(plastic)
            Dim plasticReport As String = Report()
            ' 0.2455 bar times 1.35 for KSt 123 = 0.3314 bar, above Pm = 0.3 bar
            Assert.Equal(0.33, plastic.ptbPred.Value)
            ' The red colour marks a Pred above Pm, here 0.33 against 0.3 bar.
            Assert.Equal(Color.Red, plastic.lblPred.ForeColor)
            ' The case tags stay in the report only for the case that applies, so each report
            ' holds one of Valid and NotValid and never both.
            Assert.Contains("<Valid>", metalReport)
            Assert.DoesNotContain("<NotValid>", metalReport)
            Assert.DoesNotContain("<PlastikBuckets>", metalReport)
            Assert.Contains("<NotValid>", plasticReport)
            Assert.DoesNotContain("<Valid>", plasticReport)
            Assert.Contains("by 35 per cent", plasticReport)
        End Using
    End Sub

    <Theory>
    <InlineData("s_BS_RangErr", "ptbBS", 0.3)>
    <InlineData("s_BALA_RangeErr", "ptbBA", 0.25)>
    <InlineData("s_BBLB_RangeErr", "ptbBB", 0.2)>
    <InlineData("s_FreeArea_RangeErr", "ptbBB", 0.05)>
    <InlineData("s_AeCSA_RangeErr", "ptbAB", 0.04, "ptbAH", 0.7)>
    <InlineData("s_AHBS_RangeErr", "ptbAB", 0.04, "ptbAH", 0.2)>
    <InlineData("s_ABLA_RangeErr", "ptbAB", 0.1, "ptbAH", 0.4)>
    <InlineData("s_KSt_RangeErr", "ptbKSt", 250)>
    <InlineData("s_Pmax_RangeErr", "ptbPmax", 10)>
    Public Sub OutOfRangeInputShowsItsMessageAndNoPred(message As String, box As String, value As Double,
                                                       Optional box2 As String = "", Optional value2 As Double = 0)
        Using f = Opened()
            ' Find with True also searches nested containers, and Single fails unless exactly one
            ' control has that name.
            TypeValue(CType(f.Controls.Find(box, True).Single(), dortaRa.PhysTextBox), value)
            If box2 <> "" Then TypeValue(CType(f.Controls.Find(box2, True).Single(), dortaRa.PhysTextBox), value2)
            Dim shown As String = String.Join("|", Calculate(f))
            ' The message is looked up by its resource name, so the check follows whichever
            ' language the resources load.
            Assert.Contains(BEVent.My.Resources.ResourceManager.GetString(message), shown)
            ' A range error leaves Pred empty and removes the report tab.
            Assert.Equal("", f.lblPred.Text)
            Assert.DoesNotContain(f.tabReport, f.tabSteps.TabPages.Cast(Of TabPage)())
        End Using
    End Sub

    <Fact>
    Public Sub BordersThatTakeTheWholeLegWidthShowTheirMessage()
        Using f = Opened()
            ' LB = 0.1 m minus two 5 cm borders leaves no width at all for a vent.
            TypeValue(f.ptbLB, 0.1)
            Assert.Contains(BEVent.My.Resources.sBorderError, String.Join("|", Calculate(f)))
        End Using
    End Sub

    <Fact>
    Public Sub KStBelow100IsCalculatedAs100AndReportedAsEntered()
        Using f = Opened()
            TypeValue(f.ptbKSt, 80)
            Dim shown As String = String.Join("|", Calculate(f))
            Assert.Contains(BEVent.My.Resources.sKST100, shown)
            ' exp(0.000003292 * 100^2.5 - 1.957) = 0.196 bar
            Assert.Equal(0.2, f.ptbPred.Value)
            ' The report keeps the entered 80 even though Pred was worked out with 100.
            Assert.Contains("<td>80 bar·m/s</td>", Report())
        End Using
    End Sub

    <Fact>
    Public Sub LowKStWithAStrongCasingNeedsNoVenting()
        Using f = Opened()
            TypeValue(f.ptbKSt, 80)
            ' With KSt 80 (calculated as 100) the Pred is about 0.2 bar, and a casing of 1.5 bar
            ' leads to the no-venting message.
            TypeValue(f.ptbPberst, 1.5)
            Dim shown As String = String.Join("|", Calculate(f))
            Assert.Contains(BEVent.My.Resources.sNoVenting, shown)
            Dim html As String = Report()
            Assert.Contains(BEVent.My.Resources.sReport_NoVenting, html)
            ' The no-venting report leaves out both the result region and the leg-vent region.
            Assert.DoesNotContain("<Result>", html)
            Assert.DoesNotContain("<LegVenting>", html)
        End Using
    End Sub

    <Fact>
    Public Sub LegVentsAreCountedAndCentredAlongTheLeg()
        Using f = Opened()
            f.rbHeadLeg.Checked = True
            ' With head-and-leg venting, 6 m is one of the spacings the layout rules make
            ' available.
            f.rbDist6.Checked = True
            TypeValue(f.ptbLH, 20)
            Calculate(f)
            ' 20 m at 6 m: 3 vents leave 4 m at each end, more than half a spacing, so 4 vents, 1 m
            Dim html As String = Report()
            Assert.Contains("every 6 m, 4 vents in all", html)
            Assert.Contains("sit 1 m from the ends", html)
            Assert.DoesNotContain("<BootVenting>", html)
            Assert.Contains(BEVent.My.Resources.sReport_HL_Venting, html)
        End Using
    End Sub

    <Fact>
    Public Sub HeadOnlyVentingDropsTheLegAndBootVentsFromTheReport()
        Using f = Opened()
            f.rbHead.Checked = True
            Calculate(f)
            Dim html As String = Report()
            Assert.Contains(BEVent.My.Resources.sReport_H_Venting, html)
            Assert.DoesNotContain("<LegVenting>", html)
            Assert.DoesNotContain("<BootVenting>", html)
        End Using
    End Sub

    <Fact>
    Public Sub ALegTooHighForHeadOnlyIsCalculatedAsHeadBootLegAt3m()
        Dim preds As New List(Of Double)
        ' The same 20 m leg is typed once into a fresh form and once after head-only was picked,
        ' and both paths must end at head-boot-leg at 3 m.
        For Each headFirst In {False, True}
            Using f = Opened()
                If headFirst Then f.rbHead.Checked = True
                TypeValue(f.ptbLH, 20)
                Assert.True(f.rbHeadBootLeg.Checked And f.rbDist3.Checked)
                Calculate(f)
                preds.Add(f.ptbPred.Value)
            End Using
        Next
        ' Equal Pred values show that both starting points are calculated the same way.
        Assert.Equal(preds(0), preds(1))
    End Sub

    <Fact>
    Public Sub LayoutOptionsFollowTheVentingType()
        Using f = Opened()
            ' At the start, the 12 m spacing and the no-venting option are disabled.
            Assert.False(f.rbDist12.Enabled)
            Assert.False(f.rbNo.Enabled)
            f.rbHeadLeg.Checked = True
            Assert.True(f.rbDist12.Enabled)
            f.rbHead.Checked = True
            Assert.False(f.chkFront.Enabled)
            f.rbHeadLeg.Checked = True
            Assert.True(f.chkFront.Enabled)
            ' Going back to head-and-leg leaves the 3 m spacing selected.
            Assert.True(f.rbDist3.Checked)
            f.chkFront.Checked = True
            ' Front vents and double-sided vents exclude each other: checking one disables or
            ' clears the other.
            Assert.False(f.chkSideDBL.Enabled)
            f.chkFront.Checked = False
            f.chkSideDBL.Checked = True
            Assert.False(f.chkFront.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub ReportUsesTheTemplateSavedInTheOptions()
        Dim template As String = TempFile("Short.html")
        ' The template holds only two placeholders, so the whole report must equal the filled-in
        ' line.
        File.WriteAllText(template, "<p>%LA% m: %Pred% bar</p>")
        Try
            Using f = Opened()
                f.btnSettings.PerformClick()
                ' The file dialog opened by the search button is answered with the template's
                ' path, and the save button then stores it in the settings.
                AnsweringFile(Sub() f.btnTemplateReportFileSearch.PerformClick(), template)
                f.btnSaveSettings.PerformClick()
                Calculate(f)
                ' LA is 0.2, and the metal Pred of 0.2455 bar comes out as 0.25 at two decimals,
                ' both formatted through the current culture.
                Assert.Equal("<p>" & (0.2).ToString() & " m: " & (0.25).ToString() & " bar</p>", Report())
            End Using
        Finally
            ' My.Settings outlive the test, so the stored template is cleared even when an
            ' assertion fails.
            BEVent.My.Settings.ReportTemplateFile = ""
        End Try
    End Sub
End Class
