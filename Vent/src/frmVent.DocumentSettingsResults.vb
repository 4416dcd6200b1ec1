' Handles the form's project documents, options and result output. A document is read from an XML
' file with XmlSerializer and put into the input controls by ShowDocument; saving first calls
' MakeDocument and then serializes the shared Document field. DocDirty links the unsaved-changes
' flag to the save button, and the new, load and save handlers reset it once their work is done.
' The volume designer and options tabs are added on demand, and the closing handlers select the
' input tab before removing one. Reports are saved as HTML, with plot pictures copied beside the
' file unless Base64 images are chosen.
Imports System.IO, System.Threading
Imports System.Xml.Serialization
Imports dortaRa

Partial Public Class frmVent
    Inherits System.Windows.Forms.Form

#Region "Dokument - Laden/Speichern/etc."
    ''' <summary>
    ''' Copies a VentDocument into the input controls and then clears any shown results; afterwards
    ''' the controls hold the working values. Radio buttons are only ever set to True here, so an
    ''' enum value that matches no branch leaves the previous choice on screen.
    ''' </summary>
    Private Sub ShowDocument(ByVal doc As VentDocument)
        With doc
            grpProject.Text = .Name
            txtProjectInfo.Text = .Info
            ' XML reading turns CRLF line breaks into LF, while a multi-line TextBox needs CRLF to
            ' break lines, so bare LFs are widened back.
            txtProjectInfo.Text = txtProjectInfo.Text.Replace(vbLf, vbCrLf)

            ptbPredmax.Value = .PredMax
            ' Each method sets its radio button and picks the combo box entry whose text equals
            ' that button's caption, so both lists must use identical captions; FindStringExact
            ' returns -1 for no match, which leaves the combo box without a selection.
            Select Case .CalcMethod
                Case enCalcMethod.EN14491
                    rbEN14491.Checked = True
                    cbCalcMethod.SelectedIndex = cbCalcMethod.FindStringExact(rbEN14491.Text)
                Case enCalcMethod.EN14994
                    rbEN14994.Checked = True
                    cbCalcMethod.SelectedIndex = cbCalcMethod.FindStringExact(rbEN14994.Text)
                Case enCalcMethod.NFPA68_2002
                    rbNFPA.Checked = True
                    cbCalcMethod.SelectedIndex = cbCalcMethod.FindStringExact(rbNFPA.Text)
                Case enCalcMethod.NFPA68_2007
                    rbNFPA07.Checked = True
                    cbCalcMethod.SelectedIndex = cbCalcMethod.FindStringExact(rbNFPA07.Text)
                Case enCalcMethod.NFPA68_2013
                    rbNFPA13.Checked = True
                    cbCalcMethod.SelectedIndex = cbCalcMethod.FindStringExact(rbNFPA13.Text)
                Case enCalcMethod.NFPA68_2018
                    rbNFPA18.Checked = True
                    cbCalcMethod.SelectedIndex = cbCalcMethod.FindStringExact(rbNFPA18.Text)
                Case enCalcMethod.VDI3673_1995
                    rbVDI95.Checked = True
                    cbCalcMethod.SelectedIndex = cbCalcMethod.FindStringExact(rbVDI95.Text)
                Case enCalcMethod.VDI3673_2002
                    rbVDI2002.Checked = True
                    cbCalcMethod.SelectedIndex = cbCalcMethod.FindStringExact(rbVDI2002.Text)
                Case enCalcMethod.Radandt
                    rbRadandt.Checked = True
                    cbCalcMethod.SelectedIndex = cbCalcMethod.FindStringExact(rbRadandt.Text)
            End Select

            With .Vessel
                chkGas.Checked = .Dust.IsGas
                ' The dust is looked up by its exact name; when the name is not in the list the
                ' index becomes -1 and the box text no longer equals the name, which the next test
                ' detects.
                cmbDust.SelectedIndex = cmbDust.FindStringExact(doc.Vessel.Dust.Name)
                Dim res As MsgBoxResult
                If Not cmbDust.Text = .Dust.Name Then
                    ' The user is asked whether to add the unknown dust to the list; the name is
                    ' still written into the box so it stays visible either way, and the answer is
                    ' only acted on further down.
                    res = MsgBox(My.Resources.sLoadUnknownDust.Replace("%DustName", .Dust.Name), MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                    cmbDust.Text = .Dust.Name
                End If
                ptbKSt.Value = .Dust.KSt
                ptbPmax.Value = .Dust.Pmax
                ptbRhoU.Value = .Dust.RhoU
                ptbUeg.Value = .Dust.MinFlamConc
                ptbDustConc.Value = .Dust.DustConc
                ptbSu.Value = .Dust.BurnVelocity
                ptbGammab.Value = .Dust.gammab
                ptbC.Value = .Dust.C
                ' HF is used as a switch: any nonzero value checks the box, zero clears it.
                chkHFMethod.Checked = .Dust.HF <> 0

                ' Saving the dust runs only after KSt, Pmax and the other dust values have been
                ' written to the boxes, so anything the save handler takes from the form belongs
                ' to the loaded dust rather than the previous one.
                If res = MsgBoxResult.Yes Then
                    Call btnSaveDust_Click(btnSaveDust, Nothing)
                End If

                ptbV.Value = .Volume
                ptbAs.Value = .Ai
                ptbL1.Value = .L1
                ptbL2.Value = .L2
                ptbL3.Value = .L3
                ptbHzuD.Value = .HzuD
                ptbFillFraction.Value = .FillFraction
                ptbDhe.Value = .Dhe
                ptbAobs.Value = .Aobs
                ptbDistIgnVent.Value = .x
                ptbVesselDiam.Value = .D
                ptbAcs.Value = .Acs
                ptbPinit.Value = .P0
                ' An enclosure type other than Room or Vessel leaves both buttons as they were.
                If .EnclosureType = enEnclosureType.Room Then rbRoom.Checked = True
                If .EnclosureType = enEnclosureType.Vessel Then rbVessel.Checked = True

                ptbVentCount.Value = .ReliefCount
                ' Only the first relief's settings are shown, next to ReliefCount; the list must
                ' hold at least one relief or Reliefs(0) throws.
                ptbVentAreaDensity.Value = .Reliefs(0).Inertia
                ptbDLF.Value = .Reliefs(0).DLF
                ptbCd.Value = .Reliefs(0).Cd
                ptbFSH.Value = .Reliefs(0).FSH
                ptbPstat.Value = .Reliefs(0).Pstat
                If .Reliefs(0).ReliefType = enReliefType.burstDisk Then
                    rbBurstDisk.Checked = True
                Else
                    rbFlap.Checked = True
                    ' Ef is kept as a fraction and shown as a percentage, e.g. 0.35 becomes 35.
                    ptbEf.Value = .Reliefs(0).Ef * 100.0
                    ' A square relief is stored as a rectangular one of side ratio 1.
                    If .Reliefs(0).ReliefType = enReliefType.roundDoor Then
                        rbRoundRelief.Checked = True
                    ElseIf .Reliefs(0).SideRatio = 1 Then
                        rbQuadRelief.Checked = True
                    Else
                        rbRectRelief.Checked = True
                        txtReliefSideRatio.Text = .Reliefs(0).SideRatio.ToString
                    End If
                End If
                If .Reliefs(0).VentingDirection = enVentingDirection.horizontal Then rbHorizontalVenting.Checked = True
                If .Reliefs(0).VentingDirection = enVentingDirection.Vertical Then rbVerticalVenting.Checked = True
                ' A relief without a duct shows length 0 and diameter 0, with K at 1.5.
                If Not .Reliefs(0).VentDuct Is Nothing Then
                    ptbVentDuctLen.Value = .Reliefs(0).VentDuct.Length
                    ptbVentDuctDiam.Value = .Reliefs(0).VentDuct.Diameter
                    ptbVentDuctK.Value = .Reliefs(0).VentDuct.K
                Else
                    ptbVentDuctLen.Value = "0"
                    ptbVentDuctDiam.Value = "0"
                    ptbVentDuctK.Value = "1.5"
                End If

                ' Dustcloud-Type
                If .Dust.DustCloudType = enDustCloudType.homogeneous Then rbHomogen.Checked = True
                If .Dust.DustCloudType = enDustCloudType.pneumAxial Then rbAxialRelease.Checked = True
                If .Dust.DustCloudType = enDustCloudType.freeFalling Then rbFreeFalling.Checked = True
                If .Dust.DustCloudType = enDustCloudType.pneumTangent Then rbTangentialRelease.Checked = True

                ' Ducts
                ptbFillPipeDiam.Value = .PipeDiameter
                ptbFillPipeSpeed.Value = .AirSpeed
                ptbProductDischarge.Value = .ProductDischarge
                If .VentingMethod = enVentingMethod.AlongVenting Then rbAlongVenting.Checked = True
                If .VentingMethod = enVentingMethod.EndVenting Then rbEndVenting.Checked = True
                ptbQin.Value = .Qin
                ptbAin.Value = .Ain
                ptbQair.Value = .Qair
                ptbLaxial.Value = .Laxial
                ptbRotRev.Value = .RotRev
                ptbRotR.Value = .RotR
                ' The tangential velocity came from a rotation where one was given.
                If .RotRev > 0 Then rbRotProcess.Checked = True Else rbInflowProcess.Checked = True
                ptbVtan.Value = .Vtan
                ptbVaxial.Value = .Vaxial
            End With

            ' Volume Segments
            If .VolumeSegments.Count > 0 Then
                VolumeDesigner1.SetVolumeSegments(.VolumeSegments)
                If tabSteps.TabPages.Contains(tabVolDes) = False Then tabSteps.TabPages.Add(tabVolDes)
            Else
                If Debugger.IsAttached Then Debugger.Break()
                VolumeDesigner1.SetVolumeSegments(.VolumeSegments)
            End If

            ' Results belong to the inputs they were computed from, so they are cleared once the
            ' new inputs are in place.
            ClearResults()

        End With
    End Sub
    ''' <summary>
    ''' Indicates that the Document has been modified by the user
    ''' </summary>
    Private Property DocDirty() As Boolean
        Get
            Return bDocDirty
        End Get
        Set(ByVal value As Boolean)
            ' Setting the flag also sets the save button, so the button is enabled exactly while
            ' the flag is True.
            bDocDirty = value
            btnSaveDocument.Enabled = bDocDirty
        End Set
    End Property

    Private Sub btnNewDocument_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNewDocument.Click
        ' If the save dialog is cancelled, the current document is kept.
        If DocDirty AndAlso MsgBoxResult.Yes = MsgBox(My.Resources.sSaveFileQuest, MsgBoxStyle.Question + MsgBoxStyle.YesNo) Then
            ' A CancelEventArgs is handed to the save handler so that a cancelled save dialog can
            ' be reported back through ce.Cancel.
            Dim ce As New System.ComponentModel.CancelEventArgs
            Call btnSaveDocument_Click(sender, ce)
            If ce.Cancel Then Exit Sub
        End If
        ' The volume designer tab is removed before the blank document is shown; ShowDocument adds
        ' it back only when the document has segments.
        Document = New VentDocument
        tabSteps.TabPages.Remove(tabVolDes)

        Call ShowDocument(Document)

        ' Cleared after ShowDocument, so any change handlers that run while the controls are
        ' filled do not leave the new document marked as modified.
        DocDirty = False
    End Sub
    ''' <summary>
    ''' e is typed Object so the handler can take either the button's EventArgs or the
    ''' CancelEventArgs from btnNewDocument_Click. MakeDocument runs before the dialog opens, so it
    ''' has run even when the user cancels.
    ''' </summary>
    Private Sub btnSaveDocument_Click(ByVal sender As System.Object, ByVal e As Object) Handles btnSaveDocument.Click
        Call MakeDocument()

        With SaveFileDialog
            .AddExtension = True
            .OverwritePrompt = True
            .DefaultExt = ".melnedorVent"
            .FileName = grpProject.Text
            .InitialDirectory = My.Settings.sLastDirectory
            .Filter = My.Resources.sFileDialogFilter
            If Not .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Try
                    ' Cancel is reached by late binding: on a CancelEventArgs it tells the caller
                    ' that nothing was saved; on plain EventArgs the member does not exist and the
                    ' exception is swallowed.
                    e.cancel = True
                Catch ex As Exception
                End Try
                Exit Sub
            End If
            My.Settings.sLastDirectory = My.Computer.FileSystem.GetParentPath(.FileName)
            ' FileDialog.DefaultExt drops the leading dot it was given, so the dot is added back
            ' here; "Plant.melnedorVent" gives the name "Plant". Replace removes every occurrence,
            ' not just a trailing one.
            Document.Name = My.Computer.FileSystem.GetName(.FileName).Replace("." & .DefaultExt, "")
            Document.Info = txtProjectInfo.Text
            grpProject.Text = Document.Name
        End With

        ' The serializer is built for the runtime type of Document and writes through a
        ' StreamWriter that replaces the chosen file's content; OverwritePrompt above has already
        ' asked the user.
        Dim sWrite As StreamWriter = New StreamWriter(SaveFileDialog.FileName)
        Dim xmlSerializer As XmlSerializer = New XmlSerializer(Document.GetType())

        xmlSerializer.Serialize(sWrite, Document)
        sWrite.Close()

        ' The document counts as clean only once the file is written; an exception during
        ' serialization leaves the flag as it was.
        DocDirty = False
    End Sub

    ''' <summary>
    ''' The chosen folder is remembered in sLastDirectory for later open and save dialogs; a
    ''' cancelled dialog changes nothing, DocDirty included.
    ''' </summary>
    Private Sub btnLoadDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadDocument.Click
        With OpenFileDialog
            .FileName = ""
            .AddExtension = True
            .CheckFileExists = True
            .DefaultExt = ".melnedorVent"
            .Filter = My.Resources.sFileDialogFilter
            .InitialDirectory = My.Settings.sLastDirectory
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                My.Settings.sLastDirectory = My.Computer.FileSystem.GetParentPath(.FileName)
            Else
                Exit Sub
            End If
        End With
        ' Exceptions from LoadDocument are not caught here, so DocDirty keeps its old value when
        ' loading fails.
        LoadDocument(OpenFileDialog.FileName)
        DocDirty = False
    End Sub
    ''' <summary>
    ''' Reads a document file with XmlSerializer and hands the result to ShowDocument; errors from
    ''' opening or deserializing reach the caller, and the reader is closed in either case.
    ''' </summary>
    Private Sub LoadDocument(ByVal fName As String)
        Document = Nothing
        Document = New VentDocument

        Dim d As VentDocument = New VentDocument
        ' Laden
        Dim sRead As StreamReader = New StreamReader(fName)
        Dim xmlSerializerDust As XmlSerializer = New XmlSerializer(d.GetType())
        Try
            d = CType(xmlSerializerDust.Deserialize(sRead), VentDocument)
        Finally
            sRead.Close()
        End Try

        ' RemoveRange throws on an empty list and ShowDocument then reads Reliefs(0), so the
        ' deserialized list has to hold at least two reliefs at this point.
        d.Vessel.Reliefs.RemoveRange(0, 1) ' always remove first default relief from document

        Call ShowDocument(d)
    End Sub

    ''' <summary>
    ''' Opens the volume designer tab, adding it when absent, and tells the designer whether any of
    ''' the four NFPA 68 editions is selected.
    ''' </summary>
    Private Sub ShowVolumeDesigner(sender As Object, e As System.EventArgs) Handles btnVolumeDesigner.Click
        If tabSteps.TabPages.Contains(tabVolDes) = False Then
            tabSteps.TabPages.Add(tabVolDes)
        End If
        If rbNFPA.Checked Or rbNFPA07.Checked Or rbNFPA13.Checked Or rbNFPA18.Checked Then
            VolumeDesigner1.NFPA_Type = True
        Else
            VolumeDesigner1.NFPA_Type = False
        End If
        tabSteps.SelectedTab = tabVolDes
    End Sub
    ''' <summary>
    ''' Copies the designer's volume, H/D and area back into the inputs, rounded to two places (an
    ''' area of 12.3456 shows as 12.35); these values and the segment list are taken over only while
    ''' bFull is set.
    ''' </summary>
    Private Sub VolumeDesigner1_ValuesChanged() Handles VolumeDesigner1.ValuesChanged
        If bFull Then
            ptbV.Value = VolumeDesigner1.Volume
            ptbHzuD.Value = Math.Round(VolumeDesigner1.HzuD, 2)
            ptbAs.Value = Math.Round(VolumeDesigner1.Ai, 2)
            Document.VolumeSegments = VolumeDesigner1.GetVolumeSegments
        End If

        Try
            ' The first segment decides the enclosure type. An empty or missing segment list
            ' throws here, and the Catch skips all remaining copying, while ClearResults below
            ' still runs.
            Select Case Document.VolumeSegments.Item(0).SegmentType
                Case enVolSegType.VesselCubeTopVenting, enVolSegType.VesselCubeSideVenting, enVolSegType.VesselZylinderTopVenting, enVolSegType.VesseZylinderSideVenting
                    rbVessel.Checked = True
                Case enVolSegType.Room
                    rbRoom.Checked = True
                    ' For a room, L1 to L3 come from the designer only outside NFPA methods;
                    ' volume, H/D and area are then written again unrounded, replacing the rounded
                    ' values set above.
                    If Not VolumeDesigner1.NFPA_Type Then
                        ptbL1.Value = VolumeDesigner1.RoomL1
                        ptbL2.Value = VolumeDesigner1.RoomL2
                        ptbL3.Value = VolumeDesigner1.RoomL3
                    End If
                    ptbV.Value = VolumeDesigner1.Volume
                    ptbHzuD.Value = VolumeDesigner1.HzuD
                    ptbAs.Value = VolumeDesigner1.Ai
            End Select

            If Document.VolumeSegments.Item(0).SegmentType = enVolSegType.Cyclone Then
                ptbVentDuctLen.Value = VolumeDesigner1.VentDuctLength
                ' The duct diameter comes from the vent area as d = sqrt(4·A/π); an area of 0.7854
                ' gives a diameter of 1.0.
                ptbVentDuctDiam.Value = Math.Sqrt(4.0 * VolumeDesigner1.VentDuctAe / Math.PI)
            End If
            ' Dhe is taken over only for NFPA methods, matching the flag ShowVolumeDesigner sets.
            If VolumeDesigner1.NFPA_Type Then
                ptbDhe.Value = VolumeDesigner1.Dhe
            End If
        Catch ex As Exception
        End Try
        Call ClearResults()
    End Sub
    Private Sub VolumeDesigner1_Validated(sender As Object, e As EventArgs) Handles VolumeDesigner1.Validated
        ' Leaving the designer control repeats the copy, so values are taken over even when no
        ' ValuesChanged event was raised.
        Call VolumeDesigner1_ValuesChanged()
    End Sub
    Private Sub CloseVolumeDesigner(sender As Object, e As System.EventArgs) Handles btnCloseVolumeDesigner.Click
        tabSteps.SelectedTab = tabInput ' under Mono, removing the selected last page throws
        tabSteps.TabPages.Remove(tabVolDes)
    End Sub
    Private Sub btnDeleteVolSegs_Click(sender As System.Object, e As System.EventArgs) Handles btnDeleteVolSegs.Click
        ' Any error from clearing the document's list is ignored; the designer then gets a new
        ' empty list and its tab is closed.
        If MsgBoxResult.Yes = MsgBox(My.Resources.sDelAllVolSegs, MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Resources.sDelAllVolSegsTitle) Then
            Try
                Document.VolumeSegments.Clear()
            Catch ex As Exception
            End Try

            VolumeDesigner1.SetVolumeSegments(New List(Of VolumeSegment))
            tabSteps.SelectedTab = tabInput ' under Mono, removing the selected last page throws
            tabSteps.TabPages.Remove(tabVolDes)
        End If
    End Sub
#End Region

#Region "Settings"
    ''' <summary>
    ''' Copies every option control into My.Settings; LoadSettings reads the same keys back.
    ''' </summary>
    Private Sub SaveSettings()
        My.Settings.sUserAddress = txtUserAddress.Text
        My.Settings.ReportTemplateFile = txtTemplateReportFile.Text
        My.Settings.bNoErrorMessageBox = cbNoErrMessageBox.Checked

        My.Settings.PlotPointCount = ptbPlotPointCount.Value

        My.Settings.PStartVessel = ptbPStartVessel.Value
        My.Settings.PEndVessel = ptbPEndVessel.Value
        My.Settings.PStartRoom = ptbPStartRoom.Value
        My.Settings.PEndRoom = ptbPEndRoom.Value

        My.Settings.ShowAePlotInReport = chkShowAePlotInReport.Checked
        My.Settings.ShowPextPlotInReport = chkShowPextPlotInReport.Checked
        My.Settings.ShowPextWPlotInReport = chkShowPextWPlotInReport.Checked
        My.Settings.ShowPpPlotInReport = chkShowPPPlotInReport.Checked

        My.Settings.ImageAsBase64 = chkImageAsBase64.Checked

        My.Settings.ShowVolumeDesignerPicture = chkShowVolDesInProtocol.Checked
        My.Settings.VolDesPicSize = nudVolDesSize.Value
    End Sub
    ''' <summary>
    ''' Fills the option controls from My.Settings. The control events raised while doing so enable
    ''' btnSaveSettings, which is why it is disabled again at several points and last of all.
    ''' </summary>
    Private Sub LoadSettings()
        txtUserAddress.Text = My.Settings.sUserAddress
        txtTemplateReportFile.Text = My.Settings.ReportTemplateFile
        cbNoErrMessageBox.Checked = My.Settings.bNoErrorMessageBox

        ptbPlotPointCount.Value = My.Settings.PlotPointCount

        ptbPStartVessel.Value = My.Settings.PStartVessel
        ptbPEndVessel.Value = My.Settings.PEndVessel
        ptbPStartRoom.Value = My.Settings.PStartRoom
        ptbPEndRoom.Value = My.Settings.PEndRoom

        ' Settings-Tab (2): Latest changes

        btnSaveSettings.Enabled = False

        chkShowAePlotInReport.Checked = My.Settings.ShowAePlotInReport
        chkShowPextPlotInReport.Checked = My.Settings.ShowPextPlotInReport
        chkShowPextWPlotInReport.Checked = My.Settings.ShowPextWPlotInReport
        chkShowPPPlotInReport.Checked = My.Settings.ShowPpPlotInReport
        chkImageAsBase64.Checked = My.Settings.ImageAsBase64

        ' Setting a width raises ColumnWidthChanged, which stores both current widths in
        ' My.Settings, so the second width is read before the first is set.
        Dim ColWidth1 As Integer = My.Settings.ColWidth1
        lvErrorMessages.Columns(0).Width = My.Settings.ColWidth0
        lvErrorMessages.Columns(1).Width = ColWidth1

        ' Filling the controls above raises OptionsChanged, which enables the button, so it is
        ' disabled again here. The two volume designer controls set below are followed by a
        ' second reset.
        btnSaveSettings.Enabled = False

        ' Settings-Tab (3): Volume Designer Picture Layout
        chkShowVolDesInProtocol.Checked = My.Settings.ShowVolumeDesignerPicture
        nudVolDesSize.Value = My.Settings.VolDesPicSize
        btnSaveSettings.Enabled = False
    End Sub
    ''' <summary>
    ''' Options are reloaded from My.Settings each time the tab opens, so edits left unsaved when it
    ''' was last closed are dropped. The report options button opens the same tab on its report
    ''' page.
    ''' </summary>
    Private Sub ShowOptionsTab(sender As Object, e As System.EventArgs) Handles btnOptions.Click, btnProtokollOptions.Click
        Call LoadSettings()
        If tabSteps.TabPages.Contains(tabOptions) = False Then tabSteps.TabPages.Add(tabOptions)
        tabSteps.SelectedTab = tabOptions
        If sender Is btnProtokollOptions Then tabSubOptions.SelectedTab = tabSubOptionReport
    End Sub
    ''' <summary>
    ''' Any option change enables the save button; LoadSettings turns it off again after filling the
    ''' controls.
    ''' </summary>
    Private Sub OptionsChanged(sender As Object, e As System.EventArgs) Handles ptbPlotPointCount.ValueChanged, ptbPStartVessel.ValueChanged, ptbPEndVessel.ValueChanged, ptbPStartRoom.ValueChanged, ptbPEndRoom.ValueChanged, chkShowAePlotInReport.CheckedChanged, chkShowPextPlotInReport.CheckedChanged, chkShowPextWPlotInReport.CheckedChanged, chkShowPPPlotInReport.CheckedChanged, chkImageAsBase64.CheckedChanged, txtUserAddress.TextChanged, nudVolDesSize.ValueChanged, txtTemplateReportFile.TextChanged, chkShowVolDesInProtocol.CheckedChanged, cbNoErrMessageBox.CheckedChanged
        btnSaveSettings.Enabled = True
    End Sub
    ''' <summary>
    ''' Cancelling reloads the stored settings into the controls, undoing edits before the tab is
    ''' removed.
    ''' </summary>
    Private Sub CancelSettingsClick(sender As Object, e As System.EventArgs) Handles btnCancelSettings.Click
        Call LoadSettings()
        tabSteps.SelectedTab = tabInput ' under Mono, removing the selected last page throws
        tabSteps.TabPages.Remove(tabOptions)
    End Sub
    ''' <summary>
    ''' Saving writes the options to My.Settings and closes the tab the same way cancelling does.
    ''' </summary>
    Private Sub btnSaveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveSettings.Click
        Call SaveSettings()
        tabSteps.SelectedTab = tabInput ' under Mono, removing the selected last page throws
        tabSteps.TabPages.Remove(tabOptions)
    End Sub
    ''' <summary>
    ''' Lets the user pick an HTML report template; only an OK result changes the template path.
    ''' </summary>
    Private Sub TemplateReportFileSearch(sender As Object, e As EventArgs) Handles btnTemplateReportFileSearch.Click
        With OpenFileDialog
            .FileName = ""
            .AddExtension = True
            .CheckFileExists = True
            .DefaultExt = ".html"
            .Filter = "html|*.html"
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\SelraDor\Data"
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtTemplateReportFile.Text = .FileName
            End If
        End With
    End Sub
    ''' <summary>
    ''' Writes the built-in VentReport resource to the chosen file, replacing its content, and makes
    ''' that file the template path; write errors are shown in a message box.
    ''' </summary>
    Private Sub btnReportTemplateExport_Click(sender As Object, e As EventArgs) Handles btnReportTemplateExport.Click
        With SaveFileDialog
            .AddExtension = True
            .OverwritePrompt = True
            .DefaultExt = ".html"
            .FileName = "Vent_Report_Temp.html"
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\SelraDor\Data"
            .Filter = "*.html|*.html"

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Try
                    My.Computer.FileSystem.WriteAllText(SaveFileDialog.FileName, My.Resources.VentReport, False)
                    txtTemplateReportFile.Text = SaveFileDialog.FileName
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If
        End With
    End Sub
    ''' <summary>
    ''' Despite its name this handles ColumnWidthChanged, storing both column widths whenever either
    ''' changes; LoadSettings relies on this when it restores them.
    ''' </summary>
    Private Sub lvErrorMessages_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvErrorMessages.ColumnWidthChanged
        My.Settings.ColWidth0 = lvErrorMessages.Columns(0).Width
        My.Settings.ColWidth1 = lvErrorMessages.Columns(1).Width
    End Sub
#End Region

#Region "Results"

    ''' <summary>
    ''' Each radio button raises CheckedChanged both when it is cleared and when it is set. Each
    ''' time, all four plots are hidden and the checked one shown, so at most one is visible, and
    ''' none if no button is checked.
    ''' </summary>
    Private Sub PlotSelected(sender As Object, e As EventArgs) Handles rbAePlot.CheckedChanged,
        rbPextRPlot.CheckedChanged, rbPextRwPlot.CheckedChanged, rbPPPlot.CheckedChanged
        AePlot.Visible = False
        PPPlot.Visible = False
        PextRPlot.Visible = False
        PextRwPlot.Visible = False

        If rbAePlot.Checked Then
            AePlot.Visible = True
        ElseIf rbPPPlot.Checked Then
            PPPlot.Visible = True
        ElseIf rbPextRPlot.Checked Then
            PextRPlot.Visible = True
        ElseIf rbPextRwPlot.Checked Then
            PextRwPlot.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Saves the report HTML under the chosen name. Unless images are embedded as Base64, picture
    ''' names in the report text are rewritten and the matching pictures are copied from the temp
    ''' folder to sit beside the report.
    ''' </summary>
    Private Sub btnSaveReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveReport.Click
        With SaveFileDialog
            .Title = My.Resources.sSaveReportTitle
            .AddExtension = True
            .OverwritePrompt = True
            .DefaultExt = ".VentReport.html"
            .FileName = "Report"
            .InitialDirectory = My.Settings.sLastDirectory
            .Filter = "Vent Report(VentReport.html)|*.VentReport.html"
            If Not .ShowDialog() = Windows.Forms.DialogResult.OK Then Return

            My.Settings.sLastDirectory = My.Computer.FileSystem.GetParentPath(.FileName)
        End With
        Dim sDir As String = My.Computer.FileSystem.GetParentPath(SaveFileDialog.FileName)
        ' Only the .html part is dropped: choosing Plant.VentReport.html gives sName
        ' Plant.VentReport and pictures such as Plant.VentReport_Ae.jpg.
        Dim sName As String = My.Computer.FileSystem.GetName(SaveFileDialog.FileName).Replace(".html", "")
        Dim sTemp As String = My.Computer.FileSystem.SpecialDirectories.Temp
        ' The report text is kept so it can be restored after saving; the rewritten picture names
        ' then apply only to the written file, and a later save starts from the original names
        ' again.
        Dim sReportText As String = Report.Text

        If Not chkImageAsBase64.Checked Then
            Report.Text = Report.Text.Replace("AePlot.jpg", sName & "_Ae.jpg")
            Report.Text = Report.Text.Replace("PpPlot.jpg", sName & "_Pp.jpg")
            Report.Text = Report.Text.Replace("PexPlot.jpg", sName & "_Px.jpg")
            Report.Text = Report.Text.Replace("PexwPlot.jpg", sName & "_Pw.jpg")
            Report.Text = Report.Text.Replace("VolDes.jpg", sName & "_VolDes.jpg")

            ' Copy Plot-Pictures to destination

            If chkShowVolDesInProtocol.Checked Then
                ' A failed copy is ignored, and the saved report then refers to a picture that is
                ' not in the folder.
                Try
                    My.Computer.FileSystem.CopyFile(sTemp & "\VolDes.jpg", sDir & "\" & sName & "_VolDes.jpg", True)
                Catch ex As Exception
                End Try
            End If
            If chkShowAePlotInReport.Checked Then
                Try
                    My.Computer.FileSystem.CopyFile(sTemp & "\AePlot.jpg", sDir & "\" & sName & "_Ae.jpg", True)
                Catch ex As Exception
                End Try
            End If
            If chkShowPPPlotInReport.Checked Then
                Try
                    My.Computer.FileSystem.CopyFile(sTemp & "\ppplot.jpg", sDir & "\" & sName & "_Pp.jpg", True)
                Catch ex As Exception
                End Try
            End If
            If chkShowPextPlotInReport.Checked Then
                Try
                    My.Computer.FileSystem.CopyFile(sTemp & "\PexPlot.jpg", sDir & "\" & sName & "_Px.jpg", True)
                Catch ex As Exception
                End Try
            End If
            If chkShowPextWPlotInReport.Checked Then
                Try
                    My.Computer.FileSystem.CopyFile(sTemp & "\PexwPlot.jpg", sDir & "\" & sName & "_Pw.jpg", True)
                Catch ex As Exception
                End Try
            End If
        End If

        ' SaveFile writes the current Report.Text, which at this point holds the rewritten picture
        ' names.
        Report.FileName = SaveFileDialog.FileName
        Report.SaveFile()
        Report.Text = sReportText
    End Sub
#End Region

    ''' <summary>
    ''' The side ratio box is editable only for rectangular reliefs; round and square ones take no
    ''' ratio.
    ''' </summary>
    Private Sub rbRoundRelief_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbRoundRelief.CheckedChanged, rbQuadRelief.CheckedChanged, rbRectRelief.CheckedChanged
        If rbRectRelief.Checked Then
            txtReliefSideRatio.Enabled = True
            lblReliefSideRatio.Enabled = True
        Else
            txtReliefSideRatio.Enabled = False
            lblReliefSideRatio.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Only sets bExitVarAnalLoop; nothing in this code clears it again.
    ''' </summary>
    Private Sub btnExitVarAnalLoop_Click(sender As System.Object, e As System.EventArgs) Handles btnExitVarAnalLoop.Click
        bExitVarAnalLoop = True
    End Sub

    ''' <summary>
    ''' Disposes the component container when disposing is True, and in every case lets the base
    ''' form release its own resources.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
