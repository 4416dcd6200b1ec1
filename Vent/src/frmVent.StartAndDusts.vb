Imports dortaRa

Partial Public Class frmVent
    Inherits System.Windows.Forms.Form

    Private Document As New VentDocument
    Private Vessel As New melnedorEnclosure
    Private Report As New melnedorReportManager

    Private bDocDirty As Boolean = False

    Public Sub New()

        ' Failures while reading or switching the culture are ignored, so startup continues in the
        ' default culture.
        On Error Resume Next
        If My.Application.Info.DirectoryPath.Contains("FenleRio\FenleRio\bin\Debug") Then
            ' In order to user the Profiler, comment out the debugger.break
            System.Diagnostics.Debugger.Break()
        End If

        'check current Language and program Language
        If Language.GetCulture = "" Then
            'do nothing
        ElseIf Language.GetCulture = "de-DE" Then
            ' The culture is switched before InitializeComponent so resources loaded afterwards
            ' use it. UI culture picks strings; culture sets number formatting.
            My.Application.ChangeUICulture("de-DE")
            My.Application.ChangeCulture("de-DE")
        ElseIf Language.GetCulture = "en-US" Then
            My.Application.ChangeUICulture("en-US")
            My.Application.ChangeCulture("en-US")
        End If
        ' Normal error handling is restored so failures in InitializeComponent are raised.
        On Error GoTo 0

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Any culture other than de-DE, including none, gets the English help file.
        If Language.GetCulture = "de-DE" Then
            Help.HelpNamespace = "Help\de\Vent.de.chm"
        Else
            Help.HelpNamespace = "Help\en\Vent.en.chm"
        End If

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

        If My.Settings.UpgradeRequired Then
            ' Settings from the previous version are copied once. The flag is cleared and saved so
            ' later starts skip this.
            My.Settings.Upgrade()
            My.Settings.UpgradeRequired = False
            My.Settings.Save()
        End If

        'neu Übergabe der Versionsnummer an 
        dortaRa.melnedorLicencing.MajorVersion = My.Application.Info.Version.Major

        VolumeDesigner1.SetVolumeSegments(New List(Of VolumeSegment))

    End Sub

    Private Sub frmVent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.cbCalcMethod.SelectedIndex = 0
        ' Cmb Result / Method
        Me.cmbResult.Items.Add(Me.lblAeLabel.Text)
        Me.cmbResult.Items.Add(Me.lblResFl.Text)
        Me.cmbResult.Items.Add(Me.lblResFW.Text)
        Me.cmbResult.Items.Add(Me.lblResPextMax.Text)
        Me.cmbResult.Items.Add(Me.lblResRs.Text)
        Me.cmbResult.Items.Add(Me.lblResImp.Text)
        Me.cmbResult.Items.Add(Me.lblResTd.Text)
        Me.cmbResult.SelectedIndex = 0

        ' Item positions follow this order, so code reading cmbMethod.SelectedIndex depends on it.
        Me.cmbMethod.Items.Add(Me.rbEN14491.Text)
        Me.cmbMethod.Items.Add(Me.rbEN14994.Text)
        Me.cmbMethod.Items.Add(Me.rbVDI2002.Text)
        Me.cmbMethod.Items.Add(Me.rbVDI95.Text)
        Me.cmbMethod.Items.Add(Me.rbNFPA.Text)
        Me.cmbMethod.Items.Add(Me.rbNFPA07.Text)
        Me.cmbMethod.Items.Add(Me.rbNFPA13.Text)
        Me.cmbMethod.Items.Add(Me.rbNFPA18.Text)
        Me.cmbMethod.Items.Add(Me.rbRadandt.Text)
        Me.cmbMethod.SelectedIndex = 0


        Dim sName As String = My.Application.Info.ProductName

        ' In the demo edition volume and H/D are fixed at 123 and 1 and locked, and the project
        ' group is disabled. The full edition starts both at 0.
        Me.bFull = melnedorLicencing.Freischaltung(sName, "", "", "", "")
        If bFull Then
            Me.lblVersion.Text = My.Resources.sFullVersion
            ptbV.Value = 0
            ptbHzuD.Value = 0
        Else
            Me.lblVersion.Text = My.Resources.sDemoVersion
            ptbV.Enabled = False
            ptbHzuD.Enabled = False
            grpProject.Enabled = False
            ptbV.Value = 123
            ptbHzuD.Value = 1
        End If
        ' The form is sized to the tab control before the extra pages are removed.
        ClientSize = tabSteps.Size
        tabSteps.TabPages.Remove(tabResult)
        tabSteps.TabPages.Remove(tabReport)
        tabSteps.TabPages.Remove(tabOptions)
        tabSteps.TabPages.Remove(tabErrList)
        tabSteps.TabPages.Remove(tabVolDes)
        tabSteps.TabPages.Remove(tabVarAnal)

        ' The error list takes the plot's exact bounds so either one can be shown in the same
        ' place.
        lvVarAnalError.Location = VarAnalPlot.Location
        lvVarAnalError.Size = VarAnalPlot.Size

        ' These plots share AePlot's area and start hidden, so only AePlot shows at first.
        PPPlot.Location = AePlot.Location
        PPPlot.Size = AePlot.Size
        PPPlot.Visible = False

        PextRPlot.Location = AePlot.Location
        PextRPlot.Size = AePlot.Size
        PextRPlot.Visible = False

        PextRwPlot.Location = AePlot.Location
        PextRwPlot.Size = AePlot.Size
        PextRwPlot.Visible = False

        lvErrorMessages.Columns.Add(My.Resources.sErrListColPred)
        lvErrorMessages.Columns.Add(My.Resources.sErrListColDescription)

        ' The variation analysis lists its errors in columns as wide as the error list's.
        lvVarAnalError.Columns.Add(My.Resources.sErrListColPred, My.Settings.ColWidth0)
        lvVarAnalError.Columns.Add(My.Resources.sErrListColDescription, My.Settings.ColWidth1)

        ' arrange processspeed 
        grpProcessSpeed.Location = grpHomInhom.Location
        ' Giving it the same parent and bringing it to front lets grpProcessSpeed cover
        ' grpHomInhom at that spot.
        grpProcessSpeed.Parent = grpHomInhom.Parent
        grpProcessSpeed.BringToFront()

        'arrange reliefform
        grpReliefForm.Parent = grpVentDevice
        ' This point is relative to grpVentDevice, now the parent.
        grpReliefForm.Location = New Point(181, 10)

        ' This is different from Danger Profiler: 
        ' There is only one venting device (flap or bursting disk) but only one possible opening
        ' will venting take place with flap or bursting disk.
        grpVentingWay.Parent = grpVentDevice
        ' grpVentingWay takes GroupBox5's place inside grpVentDevice.
        grpVentingWay.Location = Me.GroupBox5.Location
        grpVentingWay.BringToFront()

        ' The venting device and the method-specific inputs stand on the form itself: they go to
        ' the input tab, at the places the resources give them there.
        For Each c As Control In New Control() {GroupBox6, ptbSu, pnlDustC, pnlGammab, ptbPinit, ptbAobs, ptbCd, ptbFSH, ptbDistIgnVent, ptbVesselDiam, ptbAcs}
            c.Parent = tabInput
        Next


        ' Load settings file
        LoadSettings()

        ' Loading selects the first entry and fills the boxes. The lines below then clear the name
        ' and set KSt 150 and Pmax 9.
        LoadDusts()

        cmbDust.Text = ""
        ' These writes raise ValueChanged, leaving Save enabled and Delete disabled.
        ptbKSt.Value = 150
        ptbPmax.Value = 9

        'init cmbVarAnal
        Me.cmbVarAnal.Items.Add(My.Resources.sVarVolume)
        Me.cmbVarAnal.Items.Add(My.Resources.sVarHzuD)
        Me.cmbVarAnal.Items.Add(My.Resources.sVarKSt)
        Me.cmbVarAnal.Items.Add(My.Resources.sVarpmax)
        Me.cmbVarAnal.Items.Add(My.Resources.sVarVentDuctLen)
        Me.cmbVarAnal.Items.Add(My.Resources.sVarVentDuctDiam)
        Me.cmbVarAnal.Items.Add(My.Resources.sVarPstat)
        Me.cmbVarAnal.Items.Add(My.Resources.sVarEf)
        Me.cmbVarAnal.Items.Add(My.Resources.sVarAs)
        Me.cmbVarAnal.SelectedIndex = 0

        ' A file given on the command line opens only in the full edition. All quotes are stripped
        ' from the argument.
        If Command.Length > 0 AndAlso bFull Then
            ' Load File 
            LoadDocument(Command.Replace("""", ""))
        End If
        Me.rbFlap.Checked = True

    End Sub

    Private Sub frmVent_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'behandelt das Schließen des Fensters, Überprüfung der  Änderungen
        If DocDirty Then
            Select Case MsgBox(My.Resources.sSaveFileQuest, MsgBoxStyle.OkCancel Or MsgBoxStyle.Question Or MsgBoxStyle.AbortRetryIgnore)
                Case MsgBoxResult.Cancel
                    ' Cancel keeps the form open. Every answer except Cancel and Yes closes
                    ' without saving.
                    e.Cancel = True
                    Exit Sub
                Case MsgBoxResult.Yes
                    btnSaveDocument_Click(Me, e)
                Case Else

            End Select
        End If
    End Sub

#Region "Dusts"

    Private Sub cmbDust_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbDust.SelectedIndexChanged
        'if the index changes the old values get deletet and new values have to be entered 
        Dim Dust As melnedorDust
        For i As Integer = 0 To Dusts.Count - 1
            Dust = Dusts(i)
            ' The first name match wins. With no match, the boxes and Vessel.Dust keep their
            ' previous values.
            If Dust.Name = cmbDust.Text Then
                Vessel.Dust = Dust
                Me.ptbKSt.Value = Dust.KSt
                Me.ptbPmax.Value = Dust.Pmax
                Me.ptbC.Value = Dust.C
                Me.ptbSu.Value = Dust.BurnVelocity
                Me.ptbUeg.Value = Dust.MinFlamConc
                Me.ptbDustConc.Value = Dust.DustConc
                Me.ptbRhoU.Value = Dust.RhoU
                Me.ptbGammab.Value = Dust.gammab
                Exit For
            End If
        Next
        ' These must come after the value assignments above, whose ValueChanged events have just
        ' enabled Save and disabled Delete.
        btnSaveDust.Enabled = False
        btnDelDust.Enabled = True
    End Sub

    ''' <summary>
    ''' Any edit to the name or a property counts as unsaved, so Delete is blocked until an entry is
    ''' reselected.
    ''' </summary>
    Private Sub cmbDust_TextChanged(sender As System.Object, e As System.EventArgs) Handles cmbDust.TextChanged, ptbKSt.ValueChanged, ptbPmax.ValueChanged, ptbUeg.ValueChanged, ptbSu.ValueChanged, ptbDustConc.ValueChanged, ptbC.ValueChanged, ptbGammab.ValueChanged, ptbRhoU.ValueChanged
        ' If dust data is deleted: Enable to save current data when clicking Save dust
        ' enable to delete dust
        btnSaveDust.Enabled = True
        btnDelDust.Enabled = False
    End Sub

    Private Sub btnSaveDust_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveDust.Click
        ' If data should be saved: dust name is entered and dust already exists
        ' Otherwise take data from current dialog and copy to dust
        ' New dust
        Dim Dust As New melnedorDust
        ' Items.Contains compares names case-sensitively. Overwriting keeps the stored IsGas flag;
        ' only a new entry takes it from chkGas.
        If cmbDust.Items.Contains(cmbDust.Text) Then
            If MsgBoxResult.Yes = MsgBox(My.Resources.sDustDataOverwrite, MsgBoxStyle.Information + MsgBoxStyle.YesNo, My.Resources.sDustDataOverwriteTitle) Then
                For Each Dust In Dusts
                    If Dust.Name = cmbDust.Text Then
                        Dust.KSt = Me.ptbKSt.Value
                        Dust.Pmax = Me.ptbPmax.Value
                        Dust.C = Me.ptbC.Value
                        Dust.DustConc = Me.ptbDustConc.Value
                        Dust.MinFlamConc = Me.ptbUeg.Value
                        Dust.BurnVelocity = Me.ptbSu.Value
                        Dust.RhoU = Me.ptbRhoU.Value
                        Dust.gammab = Me.ptbGammab.Value
                        Exit For
                    End If
                Next
            End If
        ElseIf cmbDust.Text.Trim <> "" Then
            'new dust 
            Dust.Name = cmbDust.Text
            Dust.KSt = Me.ptbKSt.Value
            Dust.Pmax = Me.ptbPmax.Value
            Dust.IsGas = Me.chkGas.Checked
            Dust.C = Me.ptbC.Value
            'The following values where not saved before -> old dusts will give value 0
            Dust.BurnVelocity = Me.ptbSu.Value
            Dust.MinFlamConc = Me.ptbUeg.Value
            Dust.DustConc = Me.ptbDustConc.Value
            Dust.RhoU = Me.ptbRhoU.Value
            Dust.gammab = Me.ptbGammab.Value
            Dusts.Add(Dust)
        Else
            MsgBox("Geben Sie eine Bezeichnung für den Staub ein")
            Exit Sub
        End If
        ' Reloading replaces every object in Dusts, so only Dust.Name is relied on below.
        SaveDusts()
        LoadDusts()

        'Finds the entered new dust and loads its data into the inputboxes
        For Each S As String In cmbDust.Items
            If Dust.Name = S Then
                ' Reselecting reloads the boxes and resets the buttons through
                ' SelectedIndexChanged.
                cmbDust.SelectedItem = S
                Exit For
            End If
        Next
    End Sub

    Private Sub btnDelDust_Click(sender As System.Object, e As System.EventArgs) Handles btnDelDust.Click
        ' &DustName; in the resource text is the placeholder for the selected name.
        Dim sNewStr As String = My.Resources.sDustDataDelete.Replace("&DustName;", cmbDust.Text)
        If MsgBoxResult.Yes = MsgBox(sNewStr, MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, My.Resources.sDustDataDeleteTitle) Then
            DeleteDust()
        End If

    End Sub

    Private Sub btnMoreDustInfo_Click(sender As System.Object, e As System.EventArgs) Handles btnMoreDustInfo.Click
        ' Width toggles between 218 and 468. Any other width collapses to 218.
        If gbDust.Width = 218 Then
            gbDust.Width = 468
        Else
            gbDust.Width = 218
        End If
    End Sub

    Private Sub SaveDusts()
        Dim file As System.IO.StreamWriter
        Dim sfile As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\SelraDor\Data\DustData.xml"

        ' This replaces the whole file with the current list. The SelraDor\Data folder is made
        ' first, as StreamWriter does not create folders.
        My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\SelraDor\Data")
        file = New System.IO.StreamWriter(sfile)
        Dim x As New System.Xml.Serialization.XmlSerializer(Dusts.[GetType]())
        x.Serialize(file, Dusts)
        file.Close()

    End Sub
    Private Sub LoadDusts()
        Dim file As System.IO.StreamReader
        Dim sfile As String
        'kinda pointless for vent because DocDatapath is always = MyDocuments\...
        Dusts = New List(Of melnedorDust)()
        sfile = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\SelraDor\Data\DustData.xml"
        ' The user's file in Documents is read if present; otherwise the bundled file is. After
        ' the first save, the user's file is always used.
        If My.Computer.FileSystem.FileExists(sfile) = False Then sfile = Windows.Forms.Application.StartupPath & "\Resources\" & My.Resources.sDustDataFile
        file = New System.IO.StreamReader(sfile)
        Dim x As New System.Xml.Serialization.XmlSerializer(Dusts.[GetType]())
        Dusts = CType(x.Deserialize(file), List(Of melnedorDust))
        file.Close()
        ShowDusts()
    End Sub

    ''' <summary>
    ''' Exit For must follow Remove straight away, because continuing a For Each over a list after
    ''' changing it throws. Only the first entry with this name is removed.
    ''' </summary>
    Private Sub DeleteDust()

        For Each Dust As melnedorDust In Dusts
            If Dust.Name = cmbDust.Text Then
                Dusts.Remove(Dust)
                Exit For
            End If
        Next
        SaveDusts()
        LoadDusts()
    End Sub

    Private Sub ShowDusts()
        cmbDust.Items.Clear()

        For Each Dust As melnedorDust In Dusts
            If chkGas.Checked And Dust.IsGas Then
                cmbDust.Items.Add(Dust.Name)
            ElseIf chkGas.Checked = False And Dust.IsGas = False Then
                cmbDust.Items.Add(Dust.Name)
            End If
        Next
        ' Sorting happens once all names are added, so index 0 is the alphabetically first name.
        cmbDust.Sorted = True
        ' Selecting the first entry of the current kind, if there is one, raises
        ' SelectedIndexChanged, which fills the property boxes.
        If cmbDust.Items.Count > 0 Then cmbDust.SelectedIndex = 0
    End Sub

#End Region

End Class
