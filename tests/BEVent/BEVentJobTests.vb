Imports System.IO
Imports Xunit

''' <summary>
''' One test per job of BEVent, each from a freshly opened main window as the program starts it
''' (no licence here, so the demo). New, save and load sit behind the demo's disabled project
''' group: their handlers are called directly.
''' </summary>
<Collection("BEVent")>
Public Class BEVentJobTests

    ''' <summary>
    ''' Each test builds and shows its own window, so the form's Load logic runs and no state passes
    ''' between tests; the Using block in each test disposes the window.
    ''' </summary>
    Private Shared Function Opened() As BEVent.frmBEVent
        Dim f As New BEVent.frmBEVent
        f.Show()
        Return f
    End Function

    <Fact>
    Public Sub StartShowsTheDemoWithLockedDustAndProjectGroup()
        Using f = Opened()
            ' Without a licence the form opens as the demo: the version label shows the demo text,
            ' KSt and Pmax are fixed at 123 and 7 and locked, and the project group is disabled.
            Assert.Equal(BEVent.My.Resources.sDemoVersion, f.lblVersion.Text)
            Assert.Equal(123.0, f.ptbKSt.Value)
            Assert.Equal(7.0, f.ptbPmax.Value)
            Assert.False(f.ptbKSt.Enabled)
            Assert.False(f.ptbPmax.Enabled)
            Assert.False(f.grpProject.Enabled)
            ' Assert.Equal compares the two sequences element by element, so the input tab must be
            ' the only page.
            Assert.Equal({f.tabInput}, f.tabSteps.TabPages.Cast(Of TabPage)())
        End Using
    End Sub

    <Fact>
    Public Sub EachInputUpdatesCrossSectionOptionsAndPictures()
        Using f = Opened()
            Dim legs As Image = f.picLegs.Image
            TypeValue(f.ptbLA, 0.2)
            TypeValue(f.ptbLB, 0.15)
            ' 0.2 × 0.15 = 0.03 m² appears in the cross-section label; comparing with Decimal 0.03
            ' formatted by ToString keeps the check independent of the culture's decimal
            ' separator.
            Assert.Equal((0.03D).ToString(), f.lblCrossSct.Text)
            ' Picking head venting selects rbNo, disables rbDist3 and chkFront, and swaps in a new
            ' legs picture, so the image reference must differ from the one saved before.
            f.rbHead.Checked = True
            Assert.True(f.rbNo.Checked)
            Assert.False(f.rbDist3.Enabled)
            Assert.False(f.chkFront.Enabled)
            Assert.NotSame(legs, f.picLegs.Image)
            ' With a 20 m leg, head venting alone is no longer offered: rbHead is disabled and the
            ' choice moves to rbHeadBootLeg.
            TypeValue(f.ptbLH, 20)
            Assert.False(f.rbHead.Enabled)
            Assert.True(f.rbHeadBootLeg.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub CalculateGivesPredOfTheSmallElevator()
        Using f = Opened()
            ' with a 2 m leg the inputs multiply to 0.035 (for Calculate) and 0.33 (for the result),
            ' which once were rounded to 0: Calculate stayed off and gave no Pred
            TypeSmallElevator(f)
            TypeValue(f.ptbLH, 2)
            Assert.True(f.btnCalc.Enabled)
            ' An empty list means Calculate finished without showing any message box.
            Assert.Empty(Calculate(f))
            ' exp(0.000003292 * 123^2.5 - 1.957) = 0.2455 bar for metal buckets
            Assert.Equal(0.25, f.ptbPred.Value)
            ' The Pred label turns green for this result, and a finished calculation adds the
            ' report tab.
            Assert.Equal(Color.Green, f.lblPred.ForeColor)
            Assert.Contains(f.tabReport, f.tabSteps.TabPages.Cast(Of TabPage)())
        End Using
    End Sub

    <Fact>
    Public Sub CalculateDrawsThePredOverKStCurve()
        Using f = Opened()
            TypeSmallElevator(f)
            Calculate(f)
            Assert.Contains(f.tabCurve, f.tabSteps.TabPages.Cast(Of TabPage)())
            ' A single calculation leaves exactly one curve on the plot.
            Assert.Equal(1, f.plot.CurveCount)
        End Using
    End Sub

    <Fact>
    Public Sub CalculateWritesTheReportWithItsPlotToTemp()
        Using f = Opened()
            ' With this option checked, the report embeds the plot as an inline BMP data URI,
            ' which the first Contains below checks.
            f.chkImageAsBase64.Checked = True
            TypeSmallElevator(f)
            Calculate(f)
            ' Calculate writes its report to the fixed temp path given by ReportFile.
            Dim html As String = File.ReadAllText(ReportFile)
            Assert.Contains("<img src=""data:image/bmp;base64,", html)
            ' (0.25).ToString() uses the current culture, as the report's own number does.
            Assert.Contains("Pred = " & (0.25).ToString() & " bar", html)
            ' No %Name% template placeholder may remain unreplaced.
            Assert.DoesNotMatch("%\w+%", html)
        End Using
    End Sub

    <Fact>
    Public Sub SaveReportWritesTheReportUnderTheChosenName()
        Using f = Opened()
            f.chkImageAsBase64.Checked = True
            TypeSmallElevator(f)
            Calculate(f)
            f.tabSteps.SelectedTab = f.tabReport
            Dim target As String = TempFile("Site.BeVentReport.html")
            ' The save dialog is answered with the temp target; the saved text must equal the
            ' report that Calculate wrote.
            AnsweringFile(Sub() f.btnSaveReport.PerformClick(), target)
            Assert.Equal(File.ReadAllText(ReportFile), File.ReadAllText(target))
        End Using
    End Sub

    <Fact>
    Public Sub NewProjectClearsTheInputs()
        Using f = Opened()
            TypeSmallElevator(f)
            f.rbPlastik.Checked = True
            ' Answering No to the save question clears the inputs without writing a file; exactly
            ' one message is shown, ending with the question text after a colon.
            Dim asked = MessagesOf(Sub() CallHandler(f, "btnNewDocument_Click"), DialogResult.No)
            Assert.EndsWith(": " & BEVent.My.Resources.sSaveFileQuest, Assert.Single(asked))
            ' After New, LA is back to 0, metal buckets are selected, the group shows the default
            ' project name, and saving is disabled.
            Assert.Equal(0.0, f.ptbLA.Value)
            Assert.True(f.rbMetal.Checked)
            Assert.Equal(BEVent.My.Resources.sNewProjectName, f.grpProject.Text)
            Assert.False(f.btnSaveDocument.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SaveProjectWritesInputsNameAndInfo()
        Using f = Opened()
            TypeSmallElevator(f)
            f.rbHeadLeg.Checked = True
            f.txtProjectInfo.Text = "Line 3"
            ' The file name without its extension becomes the project name, so "Mill" appears both
            ' in the file and in the group caption.
            Dim target As String = TempFile("Mill.melnedorBeVent")
            AnsweringFile(Sub() CallHandler(f, "btnSaveDocument_Click"), target)
            Dim doc = LoadDoc(target)
            Assert.Equal("Mill", doc.Name)
            Assert.Equal("Line 3", doc.Info)
            ' The document stores dimensions as Decimal, hence the comparison with 0.2D.
            Assert.Equal(0.2D, doc.LA)
            Assert.Equal(BEVent.enVentingType.HeadLeg, doc.VentingType)
            Assert.Equal("Mill", f.grpProject.Text)
        End Using
    End Sub

    <Fact>
    Public Sub LoadProjectShowsItsInputsNameInfoAndResult()
        ' The project file is written directly with the serializer, using the small elevator's
        ' dimensions but with plastic buckets.
        Dim source As String = TempFile("Silo.melnedorBeVent")
        SaveDoc(source, New BEVent.BeVentDocument With {.Name = "Silo", .Info = "East", .LA = 0.2D, .LB = 0.15D,
                .LH = 10, .BA = 0.15D, .BB = 0.1D, .BS = 0.15D, .Pm = 0.3D, .KSt = 123, .Pmax = 7,
                .Material = BEVent.enBucketMat.Plastic})
        Using f = Opened()
            AnsweringFile(Sub() CallHandler(f, "btnLoadDocument_Click"), source)
            Assert.Equal("Silo", f.grpProject.Text)
            Assert.Equal("East", f.txtProjectInfo.Text)
            Assert.Equal(0.15, f.ptbLB.Value)
            Assert.True(f.rbPlastik.Checked)
            ' Loading recalculates: with plastic buckets Pred is 0.33 instead of the 0.25 for
            ' metal, and saving stays disabled after a load.
            Assert.Equal(0.33, f.ptbPred.Value)
            Assert.False(f.btnSaveDocument.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub OptionsSaveStoresTheSettings()
        ' User settings outlive the test, so the address is kept here and written back at the end.
        Dim before As String = BEVent.My.Settings.sUserAddress
        Using f = Opened()
            f.btnSettings.PerformClick()
            ' The settings button opens the options tab and selects it.
            Assert.Same(f.tabOptions, f.tabSteps.SelectedTab)
            f.txtUserAddress.Text = "Dust Ltd" & vbLf & "Mill Road" ' a multi-line box gives LF under Mono
            Assert.True(f.btnSaveSettings.Enabled)
            f.btnSaveSettings.Focus()
            f.btnSaveSettings.PerformClick()
            ' The LF is stored unchanged, and the report turns it into <br>; saving also closes
            ' the options tab.
            Assert.Equal("Dust Ltd" & vbLf & "Mill Road", BEVent.My.Settings.sUserAddress)
            Assert.DoesNotContain(f.tabOptions, f.tabSteps.TabPages.Cast(Of TabPage)())
            TypeSmallElevator(f)
            Calculate(f)
            Assert.Contains("Dust Ltd<br>Mill Road", File.ReadAllText(ReportFile))
        End Using
        BEVent.My.Settings.sUserAddress = before
    End Sub

    <Fact>
    Public Sub OptionsCancelRestoresTheStoredSettings()
        Using f = Opened()
            f.btnSettings.PerformClick()
            ' Cancel must restore both the text box and the check box from the stored settings and
            ' close the tab.
            Dim stored As String = f.txtUserAddress.Text
            f.txtUserAddress.Text = "changed"
            f.chkShowPlotInReport.Checked = Not f.chkShowPlotInReport.Checked
            f.btnCancelSettings.Focus()
            f.btnCancelSettings.PerformClick()
            Assert.Equal(stored, f.txtUserAddress.Text)
            Assert.Equal(BEVent.My.Settings.ShowPlotInReport, f.chkShowPlotInReport.Checked)
            Assert.DoesNotContain(f.tabOptions, f.tabSteps.TabPages.Cast(Of TabPage)())
        End Using
    End Sub

    <Fact>
    Public Sub TemplateBrowsePutsTheChosenFileIntoTheOptions()
        Dim template As String = TempFile("My.html")
        ' The template contains a %Pred% placeholder.
        File.WriteAllText(template, "<html>%Pred%</html>")
        Using f = Opened()
            f.btnSettings.PerformClick()
            ' The browse dialog is answered with the template's full path, which then appears in
            ' the options text box.
            AnsweringFile(Sub() f.btnTemplateReportFileSearch.PerformClick(), template)
            Assert.Equal(template, f.txtTemplateReportFile.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TemplateExportWritesTheBuiltInTemplate()
        Using f = Opened()
            f.btnSettings.PerformClick()
            Dim target As String = TempFile("BeVent_Report_Temp.html")
            AnsweringFile(Sub() f.btnReportTemplateExport.PerformClick(), target)
            ' Export writes the built-in template resource unchanged, and the options then point
            ' to the exported file.
            Assert.Equal(BEVent.My.Resources.BeVentReport, File.ReadAllText(target))
            Assert.Equal(target, f.txtTemplateReportFile.Text)
        End Using
    End Sub

    ''' <summary>
    ''' LoadDoc and SaveDoc use XmlSerializer on BeVentDocument, so tests can read the files the
    ''' form saves and prepare files for it to load.
    ''' </summary>
    Friend Shared Function LoadDoc(file As String) As BEVent.BeVentDocument
        Using r As New StreamReader(file)
            Return CType(New Xml.Serialization.XmlSerializer(GetType(BEVent.BeVentDocument)).Deserialize(r), BEVent.BeVentDocument)
        End Using
    End Function

    Friend Shared Sub SaveDoc(file As String, doc As BEVent.BeVentDocument)
        Using w As New StreamWriter(file)
            Call New Xml.Serialization.XmlSerializer(GetType(BEVent.BeVentDocument)).Serialize(w, doc)
        End Using
    End Sub
End Class
