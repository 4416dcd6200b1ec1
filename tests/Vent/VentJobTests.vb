Imports System.IO
Imports System.Reflection
Imports Vent
Imports Xunit

''' <summary>
''' The jobs of Vent, one test each, on the main window as My.MyApplication creates and shows it.
''' The licence check runs as at every start: no licence here, so the window is the demo.
''' </summary>
<Collection("Vent")>
Public Class VentJobTests

    ''' <summary>Shows a new main window, runs the test on it and closes it (not saving).</summary>
    Friend Shared Sub OnVent(test As Action(Of frmVent))
        ' Each call makes a new window, so no test sees another test's inputs.
        Dim frm As New frmVent
        frm.Show()
        Try
            test(frm)
        Finally
            ' The question that Close raises is answered No, so the window closes without saving
            ' the document.
            ModalAnswer.Answering(Sub() frm.Close(), DialogResult.No)
            frm.Dispose()
        End Try
    End Sub

    ''' <summary>Calls a private member of the window (a handler behind a disabled button, a field).</summary>
    Friend Shared Function Member(frm As frmVent, name As String, ParamArray args As Object()) As Object
        ' Looks for a method first, then a property, then a field, each non-public and on the
        ' instance. When none matches, GetField returns Nothing and the call throws.
        Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim m As MethodInfo = GetType(frmVent).GetMethod(name, Flags)
        ' For event handlers the args are the sender and EventArgs, as the tests pass them.
        If m IsNot Nothing Then Return m.Invoke(frm, args)
        Dim p As PropertyInfo = GetType(frmVent).GetProperty(name, Flags)
        If p IsNot Nothing Then Return p.GetValue(frm)
        Return GetType(frmVent).GetField(name, Flags).GetValue(frm)
    End Function

    ''' <summary>Chooses a method in the combo box, answering the warning of an older edition.</summary>
    Friend Shared Function ChooseMethod(frm As frmVent, index As Integer) As List(Of String)
        ' Returns what Answering collects from the dialogs it answered; the dust test reads the
        ' title of its single entry.
        Return ModalAnswer.Answering(Sub() frm.cbCalcMethod.SelectedIndex = index, DialogResult.OK)
    End Function

    Friend Shared Function Calculate(frm As frmVent) As List(Of String)
        ' The calculation is started from the input tab with the focus on the button, as a user
        ' would start it.
        frm.tabSteps.SelectedTab = frm.tabInput
        frm.btnCalculate.Focus()
        ' Every question the calculation asks is answered Yes.
        Return ModalAnswer.Answering(Sub() frm.btnCalculate.PerformClick(), DialogResult.Yes)
    End Function

    ''' <summary>
    ''' The temp report file the tests read after each calculation.
    ''' </summary>
    Friend Shared ReadOnly ReportFile As String = My.Computer.FileSystem.SpecialDirectories.Temp & "/VentReportTMP.html"

    <Fact>
    Public Sub StartsAsDemoWithVolumeAndHzuDLockedAndProjectGroupDisabled()
        OnVent(Sub(frm)
                   Assert.Equal(Vent.My.Resources.sDemoVersion, frm.lblVersion.Text)
                   Assert.False(CBool(Member(frm, "bFull")))
                   Assert.False(frm.ptbV.Enabled)
                   Assert.Equal(123, frm.ptbV.Value)
                   Assert.False(frm.ptbHzuD.Enabled)
                   Assert.Equal(1, frm.ptbHzuD.Value)
                   Assert.False(frm.grpProject.Enabled)
                   ' In the demo, only the input tab is shown at start.
                   Assert.Equal({frm.tabInput}, frm.tabSteps.TabPages.Cast(Of TabPage))
                   Assert.Equal(frm.rbEN14491.Text, frm.cbCalcMethod.Text)
                   Assert.NotEmpty(frm.cmbDust.Items)
               End Sub)
    End Sub

    ''' <summary>
    ''' 9 methods (0 to 8), each with a vessel and a room, make 18 cases.
    ''' </summary>
    <Theory>
    <InlineData(0, False)> <InlineData(1, False)> <InlineData(2, False)> <InlineData(3, False)> <InlineData(4, False)>
    <InlineData(5, False)> <InlineData(6, False)> <InlineData(7, False)> <InlineData(8, False)>
    <InlineData(0, True)> <InlineData(1, True)> <InlineData(2, True)> <InlineData(3, True)> <InlineData(4, True)>
    <InlineData(5, True)> <InlineData(6, True)> <InlineData(7, True)> <InlineData(8, True)>
    Public Sub CalculatesWithEachMethodForVesselAndRoom(method As Integer, room As Boolean)
        OnVent(Sub(frm)
                   ChooseMethod(frm, method)
                   frm.ptbVentCount.Value = 1
                   If room Then
                       ' A room of 4, 5 and 6 in its three lengths; the demo keeps the volume at
                       ' 123.
                       frm.rbRoom.Checked = True
                       frm.ptbL1.Value = 4
                       frm.ptbL2.Value = 5
                       frm.ptbL3.Value = 6
                   End If
                   ' The old report is deleted so the file read below can only come from this
                   ' calculation.
                   File.Delete(ReportFile)
                   Calculate(frm)

                   Dim calc As String = frm.cbCalcMethod.Text
                   Assert.Contains(frm.tabResult, frm.tabSteps.TabPages.Cast(Of TabPage))
                   Assert.Contains(frm.tabReport, frm.tabSteps.TabPages.Cast(Of TabPage))
                   Assert.True(Double.TryParse(frm.lblAe.Text, Nothing), frm.lblAe.Text)
                   Assert.Equal(1, frm.AePlot.CurveCount)
                   ' the outside-pressure plots and recoil values only for a vessel
                   Assert.Equal(Not room AndAlso frm.rbPextRPlot.Enabled, frm.PextRPlot.CurveCount > 0)
                   If room Then Assert.Equal("-", frm.lblFR.Text)
                   Dim errors As Integer = frm.lvErrorMessages.Items.Count
                   ' The error tab is present exactly when the error list has entries.
                   Assert.Equal(errors > 0, frm.tabSteps.TabPages.Contains(frm.tabErrList))
                   Dim html As String = File.ReadAllText(ReportFile)
                   Assert.Contains(If(room, Vent.My.Resources.sRoom, Vent.My.Resources.sVessel), html)
                   Assert.DoesNotContain("%ReportText%", html)
                   Assert.DoesNotContain("%Volume%", html)
                   ' The report shows the demo's locked volume of 123 m³.
                   Assert.Contains(">123 m³<", html)
               End Sub)
    End Sub

    <Fact>
    Public Sub VentDuctGivesThePressurePlot()
        OnVent(Sub(frm)
                   ' A vent duct of length 3 and diameter 0.5 enables the pressure plot.
                   frm.ptbVentDuctLen.Value = 3
                   frm.ptbVentDuctDiam.Value = 0.5
                   Calculate(frm)
                   Assert.True(frm.rbPPPlot.Enabled)
                   Assert.Equal(1, frm.PPPlot.CurveCount)
                   ' The plot image is embedded in the report as base64.
                   Assert.Contains(frm.PPPlot.ImageToBase64(), File.ReadAllText(ReportFile))
               End Sub)
    End Sub

    <Fact>
    Public Sub VolumeDesignerTabOpensAndTheDemoKeepsVolumeAndHzuD()
        OnVent(Sub(frm)
                   ' Method 7 makes the designer work as NFPA_Type, as asserted below.
                   ChooseMethod(frm, 7)
                   frm.rbRoom.Checked = True
                   frm.btnVolumeDesigner.PerformClick()
                   Assert.Same(frm.tabVolDes, frm.tabSteps.SelectedTab)
                   Dim vd As dortaRa.VolumeDesigner = frm.VolumeDesigner1
                   Assert.True(vd.NFPA_Type)
                   Assert.True(vd.IsRoom)
                   ' 6 × 4 × 5 = 120 m³, checked to 6 digits after the private methods rebuild the
                   ' segment and recompute.
                   vd.ptbRoomFront.Value = 6
                   vd.ptbRoomSide.Value = 4
                   vd.ptbRoomHeight.Value = 5
                   vd.GetType().GetMethod("CreateSpecialVolSeg", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(vd, Nothing)
                   vd.GetType().GetMethod("RoomParamsChanged", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(vd, {Nothing, Nothing})
                   Assert.Equal(120, vd.Volume, 6)
                   ' the designer feeds V and H/D in the full version only, also once a calculation
                   ' has made the document
                   Calculate(frm)
                   vd.GetType().GetMethod("RoomParamsChanged", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(vd, {Nothing, Nothing})
                   ' The designer's 120 m³ does not reach the demo window, which keeps 123 and 1.
                   Assert.Equal(123, frm.ptbV.Value)
                   Assert.Equal(1, frm.ptbHzuD.Value)
                   ' The close button is used from the designer's own tab.
                   frm.tabSteps.SelectedTab = frm.tabVolDes
                   frm.btnCloseVolumeDesigner.PerformClick()
                   Assert.DoesNotContain(frm.tabVolDes, frm.tabSteps.TabPages.Cast(Of TabPage))
               End Sub)
    End Sub

    <Fact>
    Public Sub DustDatabaseSelectSaveAndDelete()
        OnVent(Sub(frm)
                   ' Choosing a stored dust loads its KSt of 138. Saving stays disabled while
                   ' nothing has been changed.
                   frm.cmbDust.SelectedItem = "Sugar"
                   Assert.Equal(138, frm.ptbKSt.Value)
                   Assert.False(frm.btnSaveDust.Enabled)

                   ' A new name with a new KSt is stored both in the list and in the user's dust
                   ' file.
                   frm.cmbDust.Text = "Test dust"
                   frm.ptbKSt.Value = 99
                   frm.btnSaveDust.PerformClick()
                   Assert.Contains("Test dust", frm.cmbDust.Items.Cast(Of String))
                   Assert.Contains("<Name>Test dust</Name>", File.ReadAllText(VentDustFile.UserFile))
                   Assert.Equal(99, frm.ptbKSt.Value)

                   ' Deleting asks exactly one question, answered Yes; its text starts with the
                   ' delete title.
                   Dim seen = ModalAnswer.Answering(Sub() frm.btnDelDust.PerformClick(), DialogResult.Yes)
                   Assert.StartsWith(Vent.My.Resources.sDustDataDeleteTitle, Assert.Single(seen))
                   Assert.DoesNotContain("Test dust", frm.cmbDust.Items.Cast(Of String))
                   Assert.DoesNotContain("Test dust", File.ReadAllText(VentDustFile.UserFile))

                   ' deleting the last gas leaves an empty list, also when Gas is ticked again
                   ' (on a first run, with no data folder yet: saving makes it)
                   frm.chkGas.Checked = True
                   ' With the data folder moved aside, deleting every gas writes only
                   ' DustData.xml, which also creates the folder.
                   Assert.Equal({"DustData.xml"}, WrittenWithoutDataFolder(
                       Sub()
                           ' The items are copied with ToList because each delete changes the
                           ' collection being walked.
                           For Each gas As String In frm.cmbDust.Items.Cast(Of String).ToList()
                               frm.cmbDust.SelectedItem = gas
                               ModalAnswer.Answering(Sub() frm.btnDelDust.PerformClick(), DialogResult.Yes)
                           Next
                       End Sub))
                   ' Unticking and ticking again reloads the gases; after the deletes the list is
                   ' empty.
                   frm.chkGas.Checked = False
                   frm.chkGas.Checked = True
                   Assert.Empty(frm.cmbDust.Items)
               End Sub)
        ' The shipped database is put back for the later tests in the collection.
        VentDustFile.PutShippedCopy()
    End Sub

    ''' <summary>The state of every input below a control: value boxes, texts, ticks and choices.</summary>
    Private Shared Function InputsOf(c As Control) As IEnumerable(Of String)
        ' Walks the controls recursively, listing each child's inputs before "Name=value" for the
        ' child itself. PhysTextBox gives Value, CheckBox and RadioButton give Checked, and any
        ' other control gives Text, for example "ptbPstat=0.2".
        Return c.Controls.Cast(Of Control).SelectMany(
            Function(k) InputsOf(k).Concat({k.Name & "=" & If(TypeOf k Is dortaRa.PhysTextBox, CType(k, dortaRa.PhysTextBox).Value.ToString(),
                                            If(TypeOf k Is CheckBox, CType(k, CheckBox).Checked.ToString(),
                                            If(TypeOf k Is RadioButton, CType(k, RadioButton).Checked.ToString(), k.Text)))}))
    End Function

    <Fact>
    Public Sub NewSaveAndLoadProject()
        ' The project file the first window saves and the second window loads.
        Dim file As String = Path.Combine(Path.GetTempPath(), "VentTest.melnedorVent")
        Dim inputs As String() = Nothing
        OnVent(Sub(frm)
                   ' the demo disables the project buttons: the handlers behind them are called
                   Assert.False(frm.btnSaveDocument.CanSelect)
                   ' The disabled buttons' private handlers are called directly. The file dialog
                   ' is answered OK with the project path.
                   Dim save = Sub() ModalAnswer.Answering(Sub() Member(frm, "btnSaveDocument_Click", frm.btnSaveDocument, EventArgs.Empty), DialogResult.OK, file)
                   Dim load = Sub() ModalAnswer.Answering(Sub() Member(frm, "btnLoadDocument_Click", frm.btnLoadDocument, EventArgs.Empty), DialogResult.OK, file)

                   ' a bursting disk comes back
                   frm.rbBurstDisk.Checked = True
                   IO.File.Delete(file) ' no question to overwrite
                   save()
                   ' Switching to the flap before loading means only the load can tick the
                   ' bursting disk again.
                   frm.rbFlap.Checked = True
                   load()
                   Assert.True(frm.rbBurstDisk.Checked)

                   frm.txtProjectInfo.Text = "line 1" & vbCrLf & "line 2"
                   frm.ptbPstat.Value = 0.2
                   ChooseMethod(frm, 8)
                   frm.ptbPinit.Value = 0.1
                   frm.ptbC.Value = 150
                   frm.cmbDust.SelectedItem = "Wood dust"
                   frm.chkHFMethod.Checked = True
                   frm.rbFlap.Checked = True
                   frm.rbRectRelief.Checked = True
                   frm.txtReliefSideRatio.Text = "2"
                   frm.rbRotProcess.Checked = True
                   frm.ptbRotR.Value = 1
                   frm.ptbRotRev.Value = 60
                   ' The snapshot is taken before saving, so the second window must show exactly
                   ' these inputs.
                   inputs = InputsOf(frm.tabInput).ToArray()
                   IO.File.Delete(file) ' no question to overwrite
                   save()
                   Assert.Contains("<Pstat>0.2</Pstat>", IO.File.ReadAllText(file))
                   ' The project group is titled with the file name without its extension.
                   Assert.Equal("VentTest", frm.grpProject.Text)

                   ' A new document resets Pstat to 0.1, clears the project text and is not dirty.
                   Member(frm, "btnNewDocument_Click", frm.btnNewDocument, EventArgs.Empty)
                   Assert.Equal(0.1, frm.ptbPstat.Value)
                   Assert.Equal("", frm.txtProjectInfo.Text)
                   Assert.False(CBool(Member(frm, "DocDirty")))
               End Sub)
        ' a window that starts anew shows every input of the project
        OnVent(Sub(frm)
                   ' A fresh window loads the file, so every input comes from the file and none
                   ' from the earlier window.
                   ModalAnswer.Answering(Sub() Member(frm, "btnLoadDocument_Click", frm.btnLoadDocument, EventArgs.Empty), DialogResult.OK, file)
                   Assert.Equal(inputs, InputsOf(frm.tabInput))
                   ' Method index 8 shows as the rbRadandt text.
                   Assert.Equal(frm.rbRadandt.Text, frm.cbCalcMethod.Text)
               End Sub)
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub NewProjectKeepsTheUnsavedOneWhenItsSaveIsCancelled()
        OnVent(Sub(frm)
                   frm.ptbPstat.Value = 0.2
                   ' DocDirty is set through reflection so that New asks whether to save.
                   GetType(frmVent).GetProperty("DocDirty", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(frm, True)
                   ' The save question is answered Yes and the next dialog Cancel, so nothing is
                   ' reset and the document stays dirty.
                   AnsweringInTurn(Sub() Member(frm, "btnNewDocument_Click", frm.btnNewDocument, EventArgs.Empty), DialogResult.Yes, DialogResult.Cancel)
                   Assert.Equal(0.2, frm.ptbPstat.Value)
                   Assert.True(CBool(Member(frm, "DocDirty")))
               End Sub)
    End Sub

    <Fact>
    Public Sub OptionsSaveCancelAndTemplateExport()
        Dim template As String = Path.Combine(Path.GetTempPath(), "Vent_Report_Temp.html")
        ' The saved address is kept so it can be restored after the test.
        Dim settings As Vent.My.MySettings = Vent.My.MySettings.Default
        Dim address As String = settings.sUserAddress
        OnVent(Sub(frm)
                   Calculate(frm)
                   frm.tabSteps.SelectedTab = frm.tabReport
                   frm.btnProtokollOptions.PerformClick()
                   Assert.Same(frm.tabOptions, frm.tabSteps.SelectedTab)
                   Assert.Same(frm.tabSubOptionReport, frm.tabSubOptions.SelectedTab)

                   frm.txtUserAddress.Text = "Cancelled address"
                   frm.btnCancelSettings.Focus()
                   frm.btnCancelSettings.PerformClick()
                   ' Cancelling leaves the setting unchanged and removes the options tab.
                   Assert.Equal(address, settings.sUserAddress)
                   Assert.DoesNotContain(frm.tabOptions, frm.tabSteps.TabPages.Cast(Of TabPage))

                   frm.tabSteps.SelectedTab = frm.tabReport
                   frm.btnProtokollOptions.PerformClick()
                   ' a multi-line box gives LF under Mono
                   frm.txtUserAddress.Text = "Saved" & vbLf & "address"
                   frm.btnSaveSettings.Focus()
                   frm.btnSaveSettings.PerformClick()
                   Assert.Equal("Saved" & vbLf & "address", settings.sUserAddress)
                   Calculate(frm)
                   ' The report turns the line break of the saved address into <br>.
                   Assert.Contains("Saved<br>address", File.ReadAllText(ReportFile))

                   frm.tabSteps.SelectedTab = frm.tabReport
                   frm.btnProtokollOptions.PerformClick()
                   ' Exporting writes the built-in report template to the chosen path and shows
                   ' that path in the template box.
                   ModalAnswer.Answering(Sub() frm.btnReportTemplateExport.PerformClick(), DialogResult.OK, template)
                   Assert.Equal(Vent.My.Resources.VentReport, File.ReadAllText(template))
                   Assert.Equal(template, frm.txtTemplateReportFile.Text)
               End Sub)
        ' The user's address is restored, since the test saved a new one.
        settings.sUserAddress = address
        File.Delete(template)
    End Sub

    <Fact>
    Public Sub SavesTheReport()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "VentReportTest")
        Directory.CreateDirectory(dir)
        OnVent(Sub(frm)
                   Calculate(frm)
                   frm.tabSteps.SelectedTab = frm.tabReport
                   ' The file name has extra dots before .html.
                   ModalAnswer.Answering(Sub() frm.btnSaveReport.PerformClick(), DialogResult.OK, dir & "/Plant.VentReport.html")
                   Dim html As String = File.ReadAllText(dir & "/Plant.VentReport.html")
                   ' Spaces are removed from both sides, so the check does not depend on how the
                   ' report spaces the method name.
                   Assert.Contains(frm.rbEN14491.Text.Replace(" ", ""), html.Replace(" ", ""))
                   Assert.Contains(">123 m³<", html)
               End Sub)
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub VariationAnalysisPlotsTheResultOverTheVariedInput()
        OnVent(Sub(frm)
                   ChooseMethod(frm, 7)
                   frm.btnShowVarAnal.PerformClick()
                   Assert.Same(frm.tabVarAnal, frm.tabSteps.SelectedTab)
                   ' The variation tab takes over the volume of 123.
                   Assert.Equal("123", frm.lblVaV.Text)
                   Assert.Equal(frm.rbNFPA18.Text, frm.cmbMethod.Text)

                   ' Choice 0 varies the volume (unit m³) from 10 to 100.
                   frm.cmbVarAnal.SelectedIndex = 0
                   Assert.Equal("m³", frm.ptbVarAnalFrom.TextUnit)
                   frm.ptbVarAnalFrom.Value = 10
                   frm.ptbVarAnalTo.Value = 100
                   ' The question before the run is answered Yes.
                   ModalAnswer.Answering(Sub() frm.btnCalcVarAnal.PerformClick(), DialogResult.Yes)
                   Assert.Equal(1, frm.VarAnalPlot.CurveCount)
                   ' The progress bar ends full.
                   Assert.Equal(frm.progBarVarAnal.Maximum, frm.progBarVarAnal.Value)

                   ' Showing errors swaps the plot for the error list.
                   frm.chkVarAnalShowErrors.Checked = True
                   Assert.True(frm.lvVarAnalError.Visible)
                   Assert.False(frm.VarAnalPlot.Visible)
                   frm.btnClearVarAnalPlot.PerformClick()
                   Assert.Equal(0, frm.VarAnalPlot.CurveCount)
                   frm.btnCloseVarAnal.PerformClick()
                   Assert.DoesNotContain(frm.tabVarAnal, frm.tabSteps.TabPages.Cast(Of TabPage))
               End Sub)
    End Sub
End Class
