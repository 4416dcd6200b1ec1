''' <summary>
''' Collects plant dimensions and parameters, checks them against range rules, evaluates Pred =
''' exp(a·KSt^c + b) times a material factor, plots that curve over KSt 100 to 200 and fills an HTML
''' report template. Every input change goes through VentingChanged, which keeps the venting options
''' consistent, picks the pictures and sets the shared coefficients a, b, c and PlotName.
''' btnCalc_Click reads those fields later, so it relies on VentingChanged having run for the
''' current selection. Projects are saved and loaded as XML-serialized BeVentDocument objects, and
''' ShowDocument copies a document into the controls. The report and curve pages are removed
''' whenever inputs change and come back only after a calculation succeeds, while report options
''' persist in My.Settings.
''' </summary>
Public Class frmBEVent

    ''' <summary>
    ''' True when the licence check in frmMain_Load succeeds. Only then does a command-line file get
    ''' loaded; when False, the KSt and Pmax editors and the project group stay disabled.
    ''' </summary>
    Private bFull As Boolean
    ''' <summary>
    ''' Coefficients for Pred = exp(a·KSt^c + b). VentingChanged sets them from the venting type and
    ''' spacing, and btnCalc_Click reads them for the single result and for the plotted curve. When
    ''' no branch assigns them, they keep their previous values.
    ''' </summary>
    Private a As Decimal
    Private b As Decimal
    Private c As Decimal
    ''' <summary>
    ''' Curve title built in VentingChanged from the checked venting button's text plus a spacing
    ''' suffix such as " (3m)"; btnCalc_Click uses it when it starts the plot.
    ''' </summary>
    Private PlotName As String = ""
    ''' <summary>
    ''' One report object reused by every calculation and by btnSaveReport_Click; btnCalc_Click sets
    ''' its template at the start of each run.
    ''' </summary>
    Private Report As New dortaRa.melnedorReportManager

    ''' <summary>
    ''' Initialisierung
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' Errors from reading or switching the culture are ignored so the form still opens. The
        ' culture is changed before InitializeComponent so that localized resources are read in
        ' that language.
        On Error Resume Next
        ' An empty culture, or any culture other than de-DE and en-US, leaves the current culture
        ' unchanged.
        If dortaRa.Language.GetCulture = "" Then
            'Keine Sprache gesetzt keine änderung
        ElseIf dortaRa.Language.GetCulture = "de-DE" Then
            My.Application.ChangeUICulture("de-DE")
            My.Application.ChangeCulture("de-DE")
        ElseIf dortaRa.Language.GetCulture = "en-US" Then
            My.Application.ChangeUICulture("en-US")
            My.Application.ChangeCulture("en-US")
        End If
        On Error GoTo 0
        InitializeComponent()
        ' Any culture other than de-DE, including none, gets the English help file.
        If dortaRa.Language.GetCulture = "de-DE" Then
            Me.HelpProvider.HelpNamespace = "Help\de\BeVent.de.chm"
        Else
            Me.HelpProvider.HelpNamespace = "Help\en\BeVent.en.chm"
        End If

        ' Copies settings over from a previous application version once, then clears the flag and
        ' saves, so later starts skip the upgrade.
        If My.Settings.UpgradeRequired Then
            My.Settings.Upgrade()
            My.Settings.UpgradeRequired = False
            My.Settings.Save()
        End If
        ' The constructor runs before frmMain_Load, so the licensing component has the major
        ' version before the Freischaltung check.
        dortaRa.melnedorLicencing.MajorVersion = My.Application.Info.Version.Major
    End Sub

    ''' <summary>
    ''' Restores the options, runs the licence check, starts with only the input pages visible, and
    ''' finally opens a file given on the command line.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadSettings()
        Dim product As String = My.Application.Info.ProductName
        ' The empty strings are passed as they stand; the Boolean result alone decides between
        ' full and demo mode.
        bFull = dortaRa.melnedorLicencing.Freischaltung(product, "", "", "", "")
        If bFull Then
            lblVersion.Text = My.Resources.sFullVersion
        Else
            lblVersion.Text = My.Resources.sDemoVersion
            ' Demo mode pins KSt to 123 and Pmax to 7 and disables those editors and the project
            ' group, so these values cannot be changed.
            ptbKSt.Value = 123
            ptbPmax.Value = 7
            ptbKSt.Enabled = False
            ptbPmax.Enabled = False
            grpProject.Enabled = False
        End If

        ' The report, curve and options pages start hidden; btnCalc_Click and the settings buttons
        ' add them back later. The client size is then fitted to the tab control.
        tabSteps.TabPages.Remove(tabReport)
        tabSteps.TabPages.Remove(tabCurve)
        tabSteps.TabPages.Remove(tabOptions)
        Me.ClientSize = tabSteps.Size

        ' Command() returns the whole argument string. Quotes are stripped so that a quoted path
        ' still opens, and only full mode loads it.
        If Command().Length > 0 Then
            If bFull = True Then LoadDocument(Command.Replace("""", ""))
        End If
    End Sub


#Region "Datei"
    ''' <summary>
    ''' Variable für Dokument geändert
    ''' </summary>
    ''' <remarks></remarks>
    Private bDocDirty As Boolean = False
    ''' <summary>
    ''' Wraps bDocDirty so that the save button is enabled exactly while the flag is set.
    ''' VentingChanged sets it; new, load and save clear it.
    ''' </summary>
    Private Property DocDirty() As Boolean
        Get
            Return bDocDirty
        End Get
        Set(ByVal Value As Boolean)
            bDocDirty = Value
            btnSaveDocument.Enabled = bDocDirty
        End Set
    End Property

    ''' <summary>
    ''' Erzeugt eine neue Datei
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnNewDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewDocument.Click
        ' If the save dialog is cancelled, the current document is kept.
        If DocDirty = True AndAlso MsgBoxResult.Yes = MsgBox(My.Resources.sSaveFileQuest, vbYesNo Or vbQuestion) Then
            ' DocDirty is still True afterwards only when the save dialog was cancelled, so this
            ' check tells a cancel from a completed save.
            btnSaveDocument_Click(sender, e)
            If DocDirty Then Exit Sub
        End If
        ' A fresh BeVentDocument carries that class's default values into every control.
        Dim Doc As New BeVentDocument
        ShowDocument(Doc)
        grpProject.Text = My.Resources.sNewProjectName
        ' Cleared last because filling the controls fires VentingChanged, which sets DocDirty to
        ' True.
        DocDirty = False
    End Sub

    ''' <summary>
    ''' Lade Datei
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnLoadDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadDocument.Click
        ' The folder of the chosen file is remembered in My.Settings for the next open or save
        ' dialog.
        With OpenFileDialog
            .FileName = ""
            .AddExtension = True
            .CheckFileExists = True
            .DefaultExt = ".melnedorBeVent"
            .Filter = My.Resources.sFileDialogFilter
            .InitialDirectory = My.Settings.sLastDirectory
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                My.Settings.sLastDirectory = My.Computer.FileSystem.GetParentPath(.FileName)
                LoadDocument(OpenFileDialog.FileName)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Deserializes a BeVentDocument from XML, shows it and immediately runs the calculation. It is
    ''' called from the open dialog and, in full mode, with the command-line path.
    ''' </summary>
    Public Sub LoadDocument(ByVal fName As String)
        Dim Doc As New BeVentDocument
        ' The reader is closed in Finally even when deserialization throws. That exception, like
        ' one from opening the file, is not caught here and reaches the caller.
        Dim FileStream As New System.IO.StreamReader(fName)

        Dim XmlDoc As New System.Xml.Serialization.XmlSerializer(Doc.GetType)
        Try
            Doc = XmlDoc.Deserialize(FileStream)
        Finally
            FileStream.Close()
        End Try
        ShowDocument(Doc)
        ' Cleared after ShowDocument because the change events it fires mark the document dirty.
        DocDirty = False
        ' btnCalc_Click ignores both of its arguments. It checks the loaded values itself, so a
        ' file with a zero input simply skips the result block.
        btnCalc_Click(btnLoadDocument, Nothing)
    End Sub

    ''' <summary>
    ''' Speichere Datei unter
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnSaveDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDocument.Click
        ' Builds a new document from the current control values. The project name comes from the
        ' chosen file name with the extension text removed and is also shown as the group title.
        Dim Doc As New BeVentDocument
        With SaveFileDialog
            .AddExtension = True
            .OverwritePrompt = True
            .DefaultExt = ".melnedorBeVent"
            .FileName = grpProject.Text
            .InitialDirectory = My.Settings.sLastDirectory
            .Filter = My.Resources.sFileDialogFilter
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                My.Settings.sLastDirectory = My.Computer.FileSystem.GetParentPath(.FileName)
                Doc.Name = My.Computer.FileSystem.GetName(.FileName).Replace("." & .DefaultExt, "")
                Doc.Info = txtProjectInfo.Text
                grpProject.Text = Doc.Name
                '------------------------------------------------------------------------
                With Doc
                    .LA = ptbLA.Value
                    .LB = ptbLB.Value
                    .LH = ptbLH.Value
                    .AB = ptbAB.Value
                    .AH = ptbAH.Value
                    .BA = ptbBA.Value
                    .BB = ptbBB.Value
                    .BS = ptbBS.Value
                    .Pm = ptbPberst.Value
                    .KSt = ptbKSt.Value
                    .Pmax = ptbPmax.Value

                    ' Each radio group sets its enum only when one of its buttons is checked; with
                    ' none checked, the property keeps the new document's value.
                    If rbMetal.Checked = True Then .Material = BEVent.enBucketMat.Metall
                    If rbPlastik.Checked = True Then .Material = BEVent.enBucketMat.Plastic

                    If rbHeadBootLeg.Checked = True Then .VentingType = BEVent.enVentingType.HeadBootLeg
                    If rbHeadLeg.Checked = True Then .VentingType = BEVent.enVentingType.HeadLeg
                    If rbHead.Checked = True Then .VentingType = BEVent.enVentingType.HeadOnly

                    .FrontVenting = chkFront.Checked
                    .DoubleSided = chkSideDBL.Checked

                    If rbDist12.Checked = True Then .VentDistance = BEVent.enVentDistance.VD12
                    If rbDist6.Checked = True Then .VentDistance = BEVent.enVentDistance.VD6
                    If rbDist3.Checked = True Then .VentDistance = BEVent.enVentDistance.VD3
                    If rbNo.Checked = True Then .VentDistance = BEVent.enVentDistance.VDNo
                End With
                '------------------------------------------------------------------------
                Dim FStream As New System.IO.StreamWriter(SaveFileDialog.FileName)
                ' Writes Doc as XML over the chosen file; DocDirty is cleared only after Serialize
                ' returns.
                Dim XmlDoc As New System.Xml.Serialization.XmlSerializer(Doc.GetType)
                XmlDoc.Serialize(FStream, Doc)
                FStream.Close()
                DocDirty = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' zeigt die Datei auf dem Formular an
    ''' </summary>
    ''' <param name="doc"></param>
    ''' <remarks></remarks>
    Private Sub ShowDocument(ByVal doc As BeVentDocument)
        ' Copies a document into the controls. Each assignment can fire VentingChanged, whose
        ' rules run after every change and may adjust the venting choices shown, for example when
        ' LH exceeds 12.
        With doc
            grpProject.Text = .Name
            txtProjectInfo.Text = .Info
            ptbKSt.Value = .KSt
            ptbPmax.Value = .Pmax
            ptbPberst.Value = .Pm

            ptbAB.Value = .AB
            ptbAH.Value = .AH

            ptbBA.Value = .BA
            ptbBB.Value = .BB
            ptbBS.Value = .BS

            ptbLA.Value = .LA
            ptbLB.Value = .LB
            ptbLH.Value = .LH

            ' A VentingType, Material or VentDistance value that matches none of the cases leaves
            ' the previous radio selection in place.
            If .VentingType = BEVent.enVentingType.HeadBootLeg Then
                rbHeadBootLeg.Checked = True
            ElseIf .VentingType = BEVent.enVentingType.HeadLeg Then
                rbHeadLeg.Checked = True
            ElseIf .VentingType = BEVent.enVentingType.HeadOnly Then
                rbHead.Checked = True
            End If

            chkFront.Checked = .FrontVenting
            chkSideDBL.Checked = .DoubleSided

            If .Material = BEVent.enBucketMat.Metall Then rbMetal.Checked = True
            If .Material = BEVent.enBucketMat.Plastic Then rbPlastik.Checked = True

            If .VentDistance = BEVent.enVentDistance.VD12 Then rbDist12.Checked = True
            If .VentDistance = BEVent.enVentDistance.VD3 Then rbDist3.Checked = True
            If .VentDistance = BEVent.enVentDistance.VD6 Then rbDist6.Checked = True
            If .VentDistance = BEVent.enVentDistance.VDNo Then rbNo.Checked = True
        End With
    End Sub
#End Region


    ''' <summary>
    ''' Re-entrancy guard. VentingChanged itself checks radio buttons and check boxes whose events
    ''' call it again; while the flag is set, those nested calls return at once.
    ''' </summary>
    Dim bInVentingChanged As Boolean
    ''' <summary>
    ''' behandelt alle Ereignishandler für Änderungen am Layout
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub VentingChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles rbDist12.CheckedChanged, _
             rbDist6.CheckedChanged, _
             rbDist3.CheckedChanged, _
             rbNo.CheckedChanged, _
             rbHead.CheckedChanged, _
             rbHeadLeg.CheckedChanged, _
             rbHeadBootLeg.CheckedChanged, _
             rbMetal.CheckedChanged, _
             rbPlastik.CheckedChanged, _
             ptbLA.ValueChanged, _
             ptbLB.ValueChanged, _
             ptbLH.ValueChanged, _
             ptbBA.ValueChanged, _
             ptbBB.ValueChanged, _
             ptbBS.ValueChanged, _
             ptbPberst.ValueChanged, _
             ptbAB.ValueChanged, _
             ptbAH.ValueChanged, _
             ptbKSt.ValueChanged, _
             ptbPmax.ValueChanged, _
             chkSideDBL.CheckedChanged
        ' Shared handler for every input. It invalidates earlier results by hiding the report and
        ' curve and clearing lblPred, enforces which options are allowed for LH and the venting
        ' type, sets pictures, a, b, c and PlotName, and updates the area labels. Calculation is
        ' enabled only when the required inputs are non-zero.
        If bInVentingChanged Then Return
        bInVentingChanged = True
        DocDirty = True
        '
        ' Abhängigkeit wird automatisch geändert
        '
        tabSteps.TabPages.Remove(tabReport)
        tabSteps.TabPages.Remove(tabCurve)
        lblPred.Text = ""
        '------------------------------------------------------------------------------------------

        Dim aBA As Decimal = ptbBA.Value
        Dim aBB As Decimal = ptbBB.Value
        Dim aBS As Decimal = ptbBS.Value
        Dim aPm As Decimal = ptbPberst.Value
        Dim aAB As Decimal = ptbAB.Value
        Dim aAH As Decimal = ptbAH.Value
        Dim aLB As Decimal = ptbLB.Value
        Dim aLA As Decimal = ptbLA.Value
        Dim aLH As Decimal = ptbLH.Value
        Dim aKSt As Decimal = ptbKSt.Value
        Dim aPmax As Decimal = ptbPmax.Value
        Dim Ae As Decimal
        ' Double-sided can be chosen only without front venting; the head-only branch below
        ' disables both options again.
        chkSideDBL.Enabled = Not chkFront.Checked
        chkFront.Enabled = True
        ' With LH above 12, head-only venting is not offered and a checked head-only choice moves
        ' to head-boot-leg. Because the guard is set, that nested change does not rerun this
        ' handler, so the If chain below already sees the new choice.
        If aLH > 12 Then
            rbHead.Enabled = False
            If rbHead.Checked = True Then rbHeadBootLeg.Checked = True
        Else
            rbHead.Enabled = True
        End If

        ' Head-boot-leg uses the boot-vent picture and disallows 12 m and no spacing. Front or
        ' double-sided venting swap the leg and close-up pictures.
        If rbHeadBootLeg.Checked = True Then
            PlotName = rbHeadBootLeg.Text
            picBoot.Image = My.Resources.BootVent
            picLegs.Image = My.Resources.TwinLegSide
            picCloseUp.Image = My.Resources.ElevSide
            rbDist12.Enabled = False
            rbDist3.Enabled = True
            rbDist6.Enabled = True
            rbNo.Enabled = False
            If chkFront.Checked = True Then picLegs.Image = My.Resources.TwinLegFront
            If chkFront.Checked = True Then picCloseUp.Image = My.Resources.ElevFront
            If chkSideDBL.Checked = True Then
                picLegs.Image = My.Resources.TwinLegSideD
                picCloseUp.Image = My.Resources.ElevSideBack
            End If
            ' Head-boot-leg allows only 3 m or 6 m spacing, so any other choice is forced to 3 m
            ' here, before the coefficients are set: the nested change does not run this handler.
            If Not rbDist6.Checked Then rbDist3.Checked = True
            ' The spacing selects one coefficient set. For 3 m and KSt 100 the exponent is
            ' 0.000003292·100^2.5 − 1.957 = 0.3292 − 1.957 = −1.6278.
            If rbDist3.Checked = True Then
                PlotName += " (3m)"
                a = 0.000003292
                b = -1.957
                c = 2.5
            ElseIf rbDist6.Checked = True Then
                PlotName += " (6m)"
                a = 0.438
                b = -5.761
                c = 0.5

            End If

        ElseIf rbHeadLeg.Checked = True Then
            ' Head-leg allows all three spacings but not no spacing; the pictures follow front and
            ' double-sided as above.
            PlotName = rbHeadLeg.Text
            picBoot.Image = My.Resources.BootNoVent
            picLegs.Image = My.Resources.TwinLegSide
            picCloseUp.Image = My.Resources.ElevSide
            rbDist12.Enabled = True
            rbDist3.Enabled = True
            rbDist6.Enabled = True
            rbNo.Enabled = False
            If chkFront.Checked = True Then picLegs.Image = My.Resources.TwinLegFront
            If chkFront.Checked = True Then picCloseUp.Image = My.Resources.ElevFront
            If chkSideDBL.Checked = True Then picLegs.Image = My.Resources.TwinLegSideD
            If chkSideDBL.Checked = True Then picCloseUp.Image = My.Resources.ElevSideBack
            If rbDist3.Checked = True Then
                PlotName += " (3m)"
                a = -67.98
                b = 5.467
                c = -0.5
            ElseIf rbDist6.Checked = True Then
                PlotName += " (6m)"
                a = -401.6
                b = 2.78
                c = -1
            ElseIf rbDist12.Checked = True Then
                PlotName += " (12m)"
                a = 0.673
                b = -7.74
                c = 0.5
            Else
                ' With no spacing selected, for example rbNo left over from head-only, 3 m is
                ' checked instead.
                rbDist3.Checked = True
            End If
        ElseIf rbHead.Checked = True Then
            ' Head-only forces no spacing and clears and disables both side options. Its
            ' coefficients equal the head-leg 12 m set.
            PlotName = rbHead.Text
            picBoot.Image = My.Resources.BootNoVent
            picLegs.Image = My.Resources.TwinLegElevator
            picCloseUp.Image = My.Resources.ElevNoVent
            rbDist12.Enabled = False
            rbDist3.Enabled = False
            rbDist6.Enabled = False
            rbNo.Enabled = True
            rbNo.Checked = True
            chkSideDBL.Enabled = False
            chkFront.Enabled = False
            chkFront.Checked = False
            chkSideDBL.Checked = False
            If aLH <= 12 Then
                a = 0.673
                b = -7.74
                c = 0.5
            End If
        End If
        ' Ae here is LA·LB and is shown as the cross-section only when positive. lblAe shows AB·AH
        ' rounded to two places, for example 0.6 × 1.25 = 0.75.
        Ae = aLA * aLB
        '--
        If Ae > 0 Then lblCrossSct.Text = Math.Round(Ae, 2).ToString

        'Totale fläche
        lblAe.Text = Math.Round(aAB * aAH, 2).ToString

        '==========================================================================================
        Dim MinimumCalc = aBS * aKSt * aPmax * aLA * aLB * aLH * aPm * aBA * aBB
        ' The product of the nine required inputs is non-zero only when none of them is zero, so
        ' one empty field disables Calculate. AB and AH are left out because btnCalc_Click can
        ' derive them.
        If MinimumCalc <> 0 Then btnCalc.Enabled = True Else btnCalc.Enabled = False
        bInVentingChanged = False
    End Sub


    ''' <summary>
    ''' prüft, ob eine Seite frei sein muss
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub VentingSideChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFront.CheckedChanged
        ' Front and double-sided venting exclude each other: checking front clears and disables
        ' double-sided before the shared handler runs.
        If chkFront.Checked = True Then
            chkSideDBL.Checked = False
            chkSideDBL.Enabled = False
        Else
            chkSideDBL.Enabled = True
        End If
        ' chkFront is not in VentingChanged's Handles list, so this call is the only way a
        ' front-venting change reaches it.
        VentingChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Dübbel Seitliche kann nur freu gewält werden wenn Front nicht gewählt ist 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkSideDBL_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSideDBL.CheckedChanged
        ' Clearing chkFront fires VentingSideChanged, which re-enables double-sided. chkSideDBL's
        ' event also reaches VentingChanged directly, so that handler can run twice for one click.
        If chkSideDBL.Checked = True Then chkFront.Checked = False
        VentingChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Runs on every change of rbHead, including when it is unchecked, so leaving head-only also
    ''' checks rbNo.
    ''' </summary>
    Private Sub OnlyHead(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbHead.CheckedChanged
        rbNo.Checked = True
        VentingChanged(sender, e)
    End Sub



    ''' <summary>
    ''' Offers to keep the side vent area matched when double-sided is toggled. Turning it on with
    ''' AB·AH at least LA·LB offers to halve AH; turning it off with AB·AH below LA·LB offers to
    ''' double it; a zero area asks nothing. For example, LA·LB = 1 with AB 0.8 and AH 1.5 gives 1.2
    ''' ≥ 1, so AH would become 0.75.
    ''' </summary>
    Private Sub SideDBL_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSideDBL.CheckedChanged
        Dim AeMax As Decimal, Ae As Decimal
        Dim aAB As Decimal = ptbAB.Value
        Dim aAH As Decimal = ptbAH.Value
        Dim aLA As Decimal = ptbLA.Value
        Dim aLB As Decimal = ptbLB.Value


        Ae = aAB * aAH
        AeMax = aLA * aLB
        If chkSideDBL.Checked = True Then
            If Ae >= AeMax And Ae <> 0 Then
                If MsgBoxResult.Yes = MsgBox("Wollen Sie die Entlastungsfläche in der Seite halbieren", vbYesNo Or vbQuestion) Then
                    ' Changing AH fires VentingChanged through ptbAH.ValueChanged, which clears
                    ' the shown result.
                    ptbAH.Value = aAH / 2
                End If
            End If
        Else
            If Ae < AeMax And Ae <> 0 Then
                If MsgBoxResult.Yes = MsgBox("Wollen Sie die Entlastungsfläche in der Seite vedoppeln", vbYesNo Or vbQuestion) Then
                    ptbAH.Value = aAH * 2
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' berechnet, speichert, und zeigt den Bericht an
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click


        ' Checks the inputs and shows one message per failed rule, derives missing vent
        ' dimensions, computes Pred, draws the curve, writes the HTML report to the temp folder
        ' and shows it. A non-empty template path from settings is copied to the options box and
        ' used as the template.
        If (My.Settings.ReportTemplateFile) <> "" Then
            txtTemplateReportFile.Text = My.Settings.ReportTemplateFile
            Report.TemplateFileName = txtTemplateReportFile.Text
            If Report.TemplateFileName = "" Then Report.TmpText = My.Resources.BeVentReport
        Else
            ' Without a stored template path, the built-in BeVentReport resource text is the
            ' template.
            Report.TmpText = My.Resources.BeVentReport
        End If
        Report.Enabled = True

        ' Old results are hidden first; each page comes back only from a block below that
        ' succeeds.
        tabSteps.TabPages.Remove(tabCurve)
        tabSteps.TabPages.Remove(tabReport)
        Dim ZeroVent As Boolean = False

        Dim aBA As Decimal = ptbBA.Value
        Dim aBB As Decimal = ptbBB.Value
        Dim aBS As Decimal = ptbBS.Value
        Dim aPm As Decimal = ptbPberst.Value
        Dim aAB As Decimal = ptbAB.Value
        Dim aAH As Decimal = ptbAH.Value
        Dim aLB As Decimal = ptbLB.Value
        Dim aLA As Decimal = ptbLA.Value
        Dim aLH As Decimal = ptbLH.Value
        Dim aKSt As Decimal = ptbKSt.Value
        Dim aPmax As Decimal = ptbPmax.Value

        ' KSt below 100 with Pm below 1 shows a message and calculates with KSt 100. The entered
        ' value is restored for the report further down.
        If aKSt < 100 And aPm < 1 Then
            'Errormeldung aKst < 100 bar /s kein Entlastungssystem nötig
            MsgBox(My.Resources.sKST100)
            aKSt = 100
        End If
        ' KSt at most 100 with Pm at least 1 sets ZeroVent. The report then gets the no-venting
        ' text and loses its leg, double-sided and result regions.
        If aKSt <= 100 And aPm >= 1 Then
            'Errormeldung Berstdruck Pberst >= 1 bar, Entlastungssystem nötig
            MsgBox(My.Resources.sNoVenting)
            ZeroVent = True
        End If
        '------------------------------------------------------------------------------------------




        Dim Ae As Decimal = aLA * aLB
        Dim AeH As Decimal, AeB As Decimal, FreeArea As Decimal
        ' Decimal flag that is 1 while all rules pass and 0 after any failure. It is later
        ' multiplied with the inputs, so a missing input also yields zero.
        Dim DataOk As Decimal = 1
        ' BS must stay below 0.28.
        If System.Convert.ToDouble(aBS) >= 0.28 Then
            MsgBox(My.Resources.s_BS_RangErr)
            DataOk = 0
        End If
        Ae = aLA * aLB

        ' BA may not exceed LA, and BB may not exceed LB.
        If aBA > aLA Then
            MsgBox(My.Resources.s_BALA_RangeErr)
            DataOk = 0
        End If
        If aBB > aLB Then
            MsgBox(My.Resources.s_BBLB_RangeErr)
            DataOk = 0
        End If

        ' FreeArea is the share of LA·LB not covered by BA·BB. LA·LB = 1 with BA·BB = 0.5 gives
        ' 0.5, which passes; 0.6 or more is rejected.
        If Ae > 0 And (aBA * aBB) > 0 Then
            FreeArea = System.Convert.ToDouble((Ae - aBA * aBB) / Ae)
            If FreeArea >= 0.6 Then
                MsgBox(My.Resources.s_FreeArea_RangeErr)
                DataOk = 0
            End If
        End If

        ' These rules apply only when both AB and AH are given. AB·AH, doubled for double-sided,
        ' must reach LA·LB, and AH must be at least 1.5·BS. AB plus twice AeBorder/100 must fit
        ' within LA for front venting or within LB otherwise; AeBorder 5 adds 0.1.
        If (aAB * aAH) > 0 Then
            If chkSideDBL.Checked = True Then
                If aAH * aAB * 2 < Ae Then
                    MsgBox(My.Resources.s_AeCSA_RangeErr)
                    DataOk = 0
                End If
            Else
                If aAB * aAH < Ae Then
                    MsgBox(My.Resources.s_AeCSA_RangeErr)
                    DataOk = 0
                End If
            End If

            If System.Convert.ToDouble(aAH) < 1.5 * System.Convert.ToDouble(aBS) Then
                MsgBox(My.Resources.s_AHBS_RangeErr)
                DataOk = 0
            End If

            If chkFront.Checked = True Then
                If aAB + 2 * CDec(ptbAeBorder.Value) / 100 > aLA Then
                    MsgBox(My.Resources.s_ABLA_RangeErr)
                    DataOk = 0
                End If
            Else
                If aAB + 2 * CDec(ptbAeBorder.Value) / 100 > aLB Then
                    MsgBox(My.Resources.s_ABLA_RangeErr)
                    DataOk = 0
                End If
            End If

        End If
        'Totale fläche
        lblAe.Text = Math.Round(aAB * aAH, 2).ToString
        ' AeH holds the rounded AB·AH, parsed back from the label text.
        AeH = CDec(lblAe.Text)
        ' KSt above 200 and Pmax of 10 or more are rejected; Pmax is read from the control here.
        If aKSt > 200 Then
            DataOk = 0
            MsgBox(My.Resources.s_KSt_RangeErr)

        End If

        '--
        If ptbPmax.Value >= 10 Then
            DataOk = 0
            MsgBox(My.Resources.s_Pmax_RangeErr)

        End If


        '==========================================================================================
        DataOk = DataOk * aBS * aKSt * aLA * aLB * aLH * aPm
        ' Derives missing vent dimensions. With AB and AH both zero, AH starts at 1.5·BS and AB =
        ' Ae/AH, halved for double-sided; AB is then capped at the width minus both borders and AH
        ' recomputed. For example, BS 0.2 and Ae 0.6 give AH 0.3 and AB 2.0; with LB 1 and
        ' AeBorder 5, AB becomes 0.9 and AH becomes 0.6/0.9 ≈ 0.6667.
        If Ae > 0 Then
            ' Exceptions anywhere in this block are caught and ignored, leaving the AB and AH
            ' controls unchanged.
            Try
                If aAH + aAB = 0 Then
                    aAH = 1.5 * aBS
                    aAB = Ae / aAH
                    If chkSideDBL.Checked Then aAB = aAB / 2

                    If chkFront.Checked Then
                        If System.Convert.ToDouble(aAB) > System.Convert.ToDouble(aLA) - 2 * ptbAeBorder.Value / 100 Then
                            aAB = System.Convert.ToDouble(aLA) - 2 * ptbAeBorder.Value / 100
                            If aAB <= 0 Then MsgBox(My.Resources.sBorderError)
                            aAH = Ae / aAB
                            If System.Convert.ToDouble(aAH) < 1.5 * System.Convert.ToDouble(aBS) Then
                                MsgBox(My.Resources.s_AHBS_RangeErr)
                                DataOk = 0
                            End If
                        End If
                    Else
                        If System.Convert.ToDouble(aAB) > System.Convert.ToDouble(aLB) - 2 * ptbAeBorder.Value / 100 Then
                            aAB = System.Convert.ToDouble(aLB) - 2 * ptbAeBorder.Value / 100
                            If aAB <= 0 Then MsgBox(My.Resources.sBorderError)
                            aAH = Ae / aAB
                            If chkSideDBL.Checked Then aAH = aAH / 2
                            If System.Convert.ToDouble(aAH) < 1.5 * System.Convert.ToDouble(aBS) Then
                                MsgBox(My.Resources.s_AHBS_RangeErr)
                                DataOk = 0
                            End If
                        End If
                    End If
                ElseIf aAB * aAH <= 0 Then

                    ' Reached when AB + AH is non-zero but AB·AH is not positive, for example AB
                    ' given and AH zero. A positive AB yields AH = Ae/AB; otherwise AB = Ae/AH.
                    ' Either result is halved for double-sided, then checked against the limits.
                    If aAB > 0 Then
                        aAH = Ae / aAB
                        If chkSideDBL.Checked Then aAH = aAH / 2
                        If System.Convert.ToDouble(aAH) < 1.5 * System.Convert.ToDouble(aBS) Then
                            MsgBox(My.Resources.s_AHBS_RangeErr)
                            DataOk = 0
                        End If

                    Else
                        If chkSideDBL.Checked Then
                            aAB = (Ae / aAH) / 2
                        Else
                            aAB = Ae / aAH
                        End If

                        If chkFront.Checked Then
                            If aAB + 2 * CDec(ptbAeBorder.Value) / 100 > aLA Then
                                MsgBox(My.Resources.s_ABLA_RangeErr)
                                DataOk = 0
                            End If
                        Else
                            If aAB + 2 * CDec(ptbAeBorder.Value) / 100 > aLB Then
                                MsgBox(My.Resources.s_ABLA_RangeErr)
                                DataOk = 0
                            End If
                        End If

                    End If
                End If

                ' Both values are rounded up to two decimals into the controls and read back, so
                ' area and report use what is shown; 0.6667 becomes 0.67, and 0.9 × 0.67 rounds to
                ' 0.6. These assignments fire VentingChanged, which marks the document dirty when
                ' a value changes.
                ptbAB.Value = Math.Ceiling(aAB * 100) / 100
                ptbAH.Value = Math.Ceiling(aAH * 100) / 100
                aAB = ptbAB.Value
                aAH = ptbAH.Value
                AeH = Math.Round(aAB * aAH, 2)
                lblAe.Text = AeH.ToString


            Catch ex As Exception

            End Try
        End If
        '======================================================================================================

        '
        '   Berechnung und Zeichnung
        '
        If DataOk * aBS * aKSt * aLA * aLB * aLH * aPm <> 0 Then
            ' Spr is the material factor: 1 for metal. For plastic it is 1.2 below KSt 100, 1.35
            ' up to 150 and 1.5 up to 200. Plastic with KSt 120 therefore multiplies Pred by 1.35.
            Dim Spr As Decimal = 1
            If rbPlastik.Checked = True Then
                If aKSt < 100 Then
                    Spr = 1.2
                ElseIf aKSt <= 150 Then
                    Spr = 1.35
                ElseIf aKSt <= 200 Then
                    Spr = 1.5
                End If
            End If
            ptbPred.TextValue = ""
            lblPred.Text = ""
            Dim Pred As Decimal
            Try
                ' Uses the coefficients last set by VentingChanged; the ^ operator and Math.Exp
                ' work in Double before the result becomes Decimal. With the head-boot-leg 3 m
                ' set, KSt 100 and metal, Pred = exp(−1.6278) ≈ 0.20. A Pred not above Pberst
                ' shows green and keeps the Valid region; otherwise it shows red and keeps
                ' NotValid.
                Pred = Math.Exp(a * aKSt ^ c + b) * Spr
                ptbPred.Value = Math.Round(Pred, 2)
                lblPred.Text = Math.Round(Pred, 2)
                If System.Convert.ToDouble(Pred) <= ptbPberst.Value Then
                    lblPred.ForeColor = Color.Green
                    Report.DeleteRegion("NotValid")
                Else
                    lblPred.ForeColor = Color.Red
                    Report.DeleteRegion("Valid")
                End If

                ' The report page is added only when this evaluation completes. An overflow lands
                ' in the Catch and leaves Pred at zero.
                tabSteps.TabPages.Add(tabReport)
            Catch ex As Exception
                lblPred.Text = ""
            End Try
            '==========================================================================================
            '   plot
            plot.Clear()
            ' The curve samples KSt from 100 to 200 in Decimal steps of 0.1, giving at most 1001
            ' points, with the same formula and Spr. It stops at the first point above 2.4, and
            ' the curve page appears only if plotting throws nothing.
            Try
                Dim PlotColor As Color = Color.Black

                plot.DrawColor = Color.Black
                plot.NewCurve(PlotName)
                plot.XLabel = "KSt"
                plot.XUnit = "bar·m/s"
                plot.XExponent = 1
                plot.YExponent = 1
                plot.YLabel = "Pred"

                plot.YUnit = "bar"
                plot.ShowGrid = True
                plot.AxesOutside = True
                plot.ConnectPoints = True

                Dim StartKSt As Decimal = 100
                Dim EndKSt As Decimal = 200

                Dim StepKSt As Decimal = 10 ^ -1

                Dim AktKSt As Decimal

                For AktKSt = StartKSt To EndKSt Step StepKSt
                    Dim PlotPred As Decimal = Math.Exp(a * AktKSt ^ c + b) * Spr
                    If System.Convert.ToDouble(PlotPred) > 2.4 Then Exit For
                    plot.AddPoint(New dortaRa.PlotPoint With {.X = AktKSt, .Y = PlotPred, .Color = PlotColor})
                Next

                tabSteps.TabPages.Add(tabCurve)
            Catch ex As Exception
            End Try

            ' The report is always written to BeVentReportTMP.html in the temp folder;
            ' btnSaveReport_Click later saves the same text elsewhere.
            Report.FileName = My.Computer.FileSystem.SpecialDirectories.Temp & "\BeVentReportTMP.html"
            Report.WriteValue("AppName", "BeVent")
            Report.WriteValue("AppVersion", My.Application.Info.Version.ToString())
            ' Line breaks in the address become HTML <br> tags.
            Report.WriteValue("Address", txtUserAddress.Text.Replace(vbCr, "").Replace(vbLf, "<br>"))

            Report.WriteValue("Date", Now.ToString())
            Report.WriteValue("LA", aLA.ToString)
            Report.WriteValue("LB", aLB.ToString)
            Report.WriteValue("LH", aLH.ToString)
            Report.WriteValue("BA", aBA.ToString)
            Report.WriteValue("BB", aBB.ToString)
            Report.WriteValue("BS", aBS.ToString)
            Report.WriteValue("PBEM", aPm.ToString)

            ' MATFAK is 100·(Spr − 1), so Spr 1.5 gives 50. For metal the PlastikBuckets region is
            ' removed.
            If rbPlastik.Checked = True Then
                Report.WriteValue("MATFAK", System.Convert.ToInt32(100 * (Spr - 1)).ToString)
                Report.WriteValue("MATERIAL", My.Resources.sMatPlastic)
            Else
                Report.DeleteRegion("PlastikBuckets")
                Report.WriteValue("MATERIAL", My.Resources.sMatMetal)
            End If
            ' Restores the entered KSt for the report when it was raised to 100 for the
            ' calculation.
            If aKSt <= 100 And aPm < 1 Then aKSt = ptbKSt.Value
            Report.WriteValue("KST", aKSt.ToString)
            Report.WriteValue("PMAX", aPmax.ToString)
            Report.WriteValue("AB", aAB.ToString)
            Report.WriteValue("AH", aAH.ToString)
            Report.WriteValue("Ae", lblAe.Text)


            ' In the venting case, the type picks the venting text and drops the boot and leg
            ' regions it does not use.
            If ZeroVent = True Then
                Report.WriteValue("VENTING", My.Resources.sReport_NoVenting)
                Report.WriteValue("VENTING2", "")
                Report.DeleteRegion("LegVenting")
                Report.DeleteRegion("SideDBL")
                Report.DeleteRegion("Result")

            Else
                If rbHeadBootLeg.Checked = True Then Report.WriteValue("VENTING", My.Resources.sReport_HBLVenting)
                If rbHeadLeg.Checked = True Then
                    Report.WriteValue("VENTING", My.Resources.sReport_HL_Venting)
                    Report.DeleteRegion("BootVenting")
                End If
                If rbHead.Checked = True Then
                    Report.WriteValue("VENTING", My.Resources.sReport_H_Venting)
                    Report.DeleteRegion("LegVenting")
                    Report.DeleteRegion("BootVenting")
                End If
                If chkFront.Checked = True Then Report.WriteValue("VENTING2", My.Resources.sReport_Front_Venting)

                If chkSideDBL.Checked Then
                    Report.WriteValue("VENTING2", My.Resources.sReport_DBLSide_Venting)
                    ' Total surface of elevator leg
                    AeB = AeH * 2
                Else
                    AeB = AeH

                End If
                Report.WriteValue("VENTING2", "")
                Report.WriteValue("ReportText", "")


                ' Dist is the chosen spacing, 3, 6 or 12, and stays 0 when no spacing is selected;
                ' in that case the leg venting region is removed.
                Dim Dist As Decimal
                If rbDist12.Checked Then
                    Dist = 12
                End If
                If rbDist6.Checked Then
                    Dist = 6
                End If
                If rbDist3.Checked Then
                    Dist = 3
                End If
                If rbNo.Checked Then
                    Report.DeleteRegion("LegVenting")
                End If

                Report.WriteValue("DIST", Dist, 2)
                'Calculate vents in elevatorleg
                Dim nLeg As Integer
                Dim Dist0 As Decimal
                Dim aAB2 As Decimal
                ' Counts vents along LH. nLeg = floor(LH/Dist), and Dist0 is the leftover split
                ' over both ends; when that end gap exceeds half the spacing, one more vent is
                ' added. LH 20 with Dist 6 gives 3 vents and Dist0 (20 − 12)/2 = 4 > 3, so 4 vents
                ' and Dist0 (20 − 18)/2 = 1.
                If Not rbNo.Checked Then
                    nLeg = Math.Floor(aLH / Dist)
                    Dist0 = (aLH - (nLeg - 1) * Dist) / 2
                    If Dist0 > Dist / 2 Then
                        nLeg = nLeg + 1
                        Dist0 = (aLH - (nLeg - 1) * Dist) / 2
                    End If
                    ' Double-sided doubles the vent count, AB and the area; single-sided removes
                    ' the SideDBL region instead.
                    If chkSideDBL.Checked = True Then
                        nLeg = nLeg * 2
                        aAB2 = aAB * 2
                        AeB = AeH * 2
                    Else
                        AeB = AeH
                        aAB2 = aAB


                        Report.DeleteRegion("SideDBL")

                    End If

                End If


                Report.WriteValue("NLEG", nLeg, 2)
                Report.WriteValue("DIST0", Dist0, 2)
                Report.WriteValue("AE2", AeB, 2)
                Report.WriteValue("AB2", aAB2, 2)
                If rbPlastik.Checked = True Then
                    Report.WriteValue("MATFAK", (System.Convert.ToInt32(100 * (Spr - 1)).ToString))
                    Report.WriteValue("MATERIAL", "Plastik")
                Else
                    Report.DeleteRegion("PlastikBuckets")
                    Report.WriteValue("MATERIAL", "Metall")
                End If
                Report.WriteValue("Pred", Pred, 2)

                ' With the plot option on, the image is either saved as Plot.jpg beside the temp
                ' report or embedded by replacing the Plot.jpg reference with a base64 data URI.
                ' With the option off, the Plot region is removed.
                If chkShowPlotInReport.Checked Then
                    If chkImageAsBase64.Checked = False Then
                        plot.SaveGFX2File(Report.FileName.Replace("BeVentReportTMP.html", "Plot.jpg"))
                    Else
                        Report.Text = Report.Text.Replace("Plot.jpg", "data:image/bmp;base64," & plot.ImageToBase64)
                    End If
                Else
                    Report.DeleteRegion("Plot")
                End If

            End If 'VentingVerhindert

            ' Saves the filled report to its temp file and shows that file in the embedded
            ' browser.
            Report.SaveFile()
            ReportBrowser.Navigate(Report.FileName)
        End If
    End Sub

#Region "Report"

    ''' <summary>
    ''' Saves the current report text under a chosen name. When the image is a separate file, the
    ''' Plot.jpg reference becomes &lt;name&gt;_Plot.jpg and the temp image is copied beside it, so
    ''' Report.BeVentReport.html gets Report.BeVentReport_Plot.jpg. Report.Text is restored
    ''' afterwards, but Report.FileName stays on the saved file until the next calculation.
    ''' </summary>
    Private Sub btnSaveReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveReport.Click
        With SaveFileDialog
            .Title = My.Resources.sSaveReportTitle
            .AddExtension = True
            .OverwritePrompt = True
            .DefaultExt = ".VentReport.html"
            .FileName = "Report"
            .InitialDirectory = My.Settings.sLastDirectory
            .Filter = "Vent Report(BeVentReport.html)|*.BeVentReport.html"
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                My.Settings.sLastDirectory = My.Computer.FileSystem.GetParentPath(.FileName)
                Dim Folder As String = My.Computer.FileSystem.GetParentPath(SaveFileDialog.FileName)
                Dim FileName As String = My.Computer.FileSystem.GetName(SaveFileDialog.FileName).Replace(".html", "")
                Dim TempFolder As String = My.Computer.FileSystem.SpecialDirectories.Temp
                Dim ReportText As String = Report.Text
                If chkImageAsBase64.Checked = False Then
                    Report.Text = Report.Text.Replace("Plot.jpg", FileName & "_Plot.jpg")
                    If chkShowPlotInReport.Checked Then
                        My.Computer.FileSystem.CopyFile(TempFolder & "\Plot.jpg", Folder & "\" & FileName & "_Plot.jpg", True)
                    End If
                End If

                Report.FileName = SaveFileDialog.FileName
                Report.SaveFile()
                Report.Text = ReportText
            End If

        End With

    End Sub



#End Region

#Region "Options"

    ''' <summary>
    ''' Copies the option controls into My.Settings and disables the save button until
    ''' OptionsChanged enables it again.
    ''' </summary>
    Private Sub SaveSettings()
        My.Settings.sUserAddress = txtUserAddress.Text
        My.Settings.ReportTemplateFile = txtTemplateReportFile.Text
        My.Settings.ShowPlotInReport = chkShowPlotInReport.Checked
        My.Settings.ImageAsBase64 = chkImageAsBase64.Checked
        btnSaveSettings.Enabled = False
        My.Settings.AeBorder = ptbAeBorder.Value
    End Sub


    ''' <summary>
    ''' Reverse of SaveSettings. The assignments fire OptionsChanged, so the save button is disabled
    ''' only at the end.
    ''' </summary>
    Private Sub LoadSettings()
        txtUserAddress.Text = My.Settings.sUserAddress
        txtTemplateReportFile.Text = My.Settings.ReportTemplateFile
        chkShowPlotInReport.Checked = My.Settings.ShowPlotInReport
        chkImageAsBase64.Checked = My.Settings.ImageAsBase64
        ptbAeBorder.Value = My.Settings.AeBorder
        btnSaveSettings.Enabled = False
    End Sub

    ''' <summary>
    ''' Reloads the stored options, discarding unsaved edits, then adds the options page once and
    ''' selects it.
    ''' </summary>
    Private Sub ShowOptionsTab(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProtokollOptions.Click

        LoadSettings()
        If tabSteps.TabPages.Contains(tabOptions) = False Then
            tabSteps.TabPages.Add(tabOptions)

        End If
        tabSteps.SelectedTab = tabOptions

    End Sub

    ''' <summary>
    ''' Any edit on the options page enables saving.
    ''' </summary>
    Private Sub OptionsChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowPlotInReport.CheckedChanged, _
    chkImageAsBase64.CheckedChanged, txtTemplateReportFile.TextChanged, txtUserAddress.TextChanged,
    ptbAeBorder.ValueChanged
        btnSaveSettings.Enabled = True
    End Sub

    ''' <summary>
    ''' Discards edits by reloading the stored values before hiding the page.
    ''' </summary>
    Private Sub CancelSettingsClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelSettings.Click
        LoadSettings()
        tabSteps.SelectedTab = tabInput ' under Mono, removing the selected last page throws
        tabSteps.TabPages.Remove(tabOptions)
    End Sub
    Private Sub btnSaveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveSettings.Click
        SaveSettings()
        tabSteps.SelectedTab = tabInput ' under Mono, removing the selected last page throws
        tabSteps.TabPages.Remove(tabOptions)
    End Sub


    ''' <summary>
    ''' Only fills the text box. The path reaches My.Settings when the options are saved, and
    ''' btnCalc_Click reads it from there.
    ''' </summary>
    Private Sub TemplateReportFileSearch(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTemplateReportFileSearch.Click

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
    ''' Writes the built-in report template to a chosen file as a start for a custom one and puts
    ''' its path in the options box; write errors are shown as a message.
    ''' </summary>
    Private Sub btnReportTemplateExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReportTemplateExport.Click
        With SaveFileDialog
            .AddExtension = True
            .OverwritePrompt = True
            .DefaultExt = ".html"
            .FileName = "BeVent_Report_Temp.html"
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\SelraDor\Data"
            .Filter = "*.html|*.html"
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Try
                    My.Computer.FileSystem.WriteAllText(SaveFileDialog.FileName, My.Resources.BeVentReport, False)
                    txtTemplateReportFile.Text = SaveFileDialog.FileName
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If

        End With
    End Sub

    ''' <summary>
    ''' Shows the options page without reloading settings, so edits in progress stay. Contains on
    ''' the tab control itself tells whether the page is already one of its child controls.
    ''' </summary>
    Private Sub btnSettings_Click(sender As Object, e As EventArgs) Handles btnSettings.Click
        If tabSteps.Contains(tabOptions) = False Then
            tabSteps.TabPages.Add(tabOptions)

        End If
        tabSteps.SelectedTab = tabOptions
    End Sub

#End Region

End Class
