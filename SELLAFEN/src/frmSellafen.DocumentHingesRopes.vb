' Handles the form's document file, several calculation steps and their tab pages. The project is
' saved and loaded through XmlSerializer. The hinge and rope steps size hinge bolts and yokes and
' derive rope mass and breaking load, and a trajectory step computes launch speed and angle. Input
' controls raise handlers that recompute results, colour them against allowables and write them
' into the shared Document object (Document.Hinge, Document.Rope), which SaveDocument serialises.
' Hinge materials live in a separate list, HingeMats, kept in step with the bolt material combo
' box and stored in their own XML file. Several handlers wrap their work in Try blocks with an
' empty Catch, so a parse error or a missing Document part silently stops that calculation.
Imports dortaRa

Partial Public Class frmSellafen
    Inherits System.Windows.Forms.Form

#Region "Dokument"
    ''' <summary>
    ''' Asks for a target file, proposing the group box caption as the name, then copies the name
    ''' and project info into Document before serialising it, so the saved XML and the caption
    ''' agree. Cancelling the dialog leaves Document and the dirty flag untouched.
    ''' </summary>
    Private Sub SaveDocument(sender As System.Object, e As System.EventArgs) Handles btnSaveDocument.Click

        Dim xWriter As IO.StreamWriter
        With SaveFileDialog
            .AddExtension = True
            .OverwritePrompt = True
            .DefaultExt = ".melnedorSELLAFEN"
            .FileName = grpProject.Text
            .InitialDirectory = My.Settings.sLastDirectory
            .Filter = My.Resources.sFileDialogFilter

            If .ShowDialog = Windows.Forms.DialogResult.OK Then

                ' Remembering the folder here lets the next save or load dialog open in it.
                My.Settings.sLastDirectory = My.Computer.FileSystem.GetParentPath(.FileName)

                ' Replace removes every occurrence of the extension text in the chosen name, not
                ' only a trailing one.
                Document.Name = My.Computer.FileSystem.GetName(.FileName).Replace("." & .DefaultExt, "")
                Document.Info = txtProjectInfo.Text

                grpProject.Text = Document.Name

                'Daten schreiben
                xWriter = New IO.StreamWriter(SaveFileDialog.FileName)
                ' The serializer is built from the runtime type of Document, so the object is
                ' written with the members of that type.
                Dim mySerializer As New System.Xml.Serialization.XmlSerializer(Document.GetType)
                mySerializer.Serialize(xWriter, Document)
                xWriter.Close()

                ' Reached only after the writer is closed; if serialisation throws, the flag stays
                ' set.
                DocDirty = False
            End If
        End With

    End Sub

    Private Sub btnLoadDocumentClick(sender As System.Object, e As System.EventArgs) Handles btnLoadDocument.Click
        LoadDocument()
    End Sub

    ''' <summary>
    ''' An empty sFileName means the user picks the file; any other value is opened without a
    ''' dialog. btnNewDocument_Click runs before the dialog, so cancelling still leaves its effect
    ''' in place.
    ''' </summary>
    Private Sub LoadDocument(Optional ByVal sFileName As String = "")

        btnNewDocument_Click(Me, Nothing)

        If sFileName = "" Then
            With OpenFileDialog
                .FileName = ""
                .AddExtension = True
                .CheckFileExists = True
                .DefaultExt = ".melnedorSELLAFEN"
                .Filter = My.Resources.sFileDialogFilter
                .InitialDirectory = My.Settings.sLastDirectory

                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    My.Settings.sLastDirectory = My.Computer.FileSystem.GetParentPath(.FileName)
                Else
                    Exit Sub
                End If
            End With
            sFileName = OpenFileDialog.FileName
        End If

        ' The fresh object only supplies the type for the serializer; Deserialize returns a new
        ' object that replaces it, so its enclosure is emptied and dropped first.
        Dim objImport As SellafenDocument = New SellafenDocument

        objImport.Enclosure.Reliefs.Clear()
        objImport.Enclosure = Nothing
        Dim xReader As New IO.StreamReader(sFileName)
        Dim mySerializer As New System.Xml.Serialization.XmlSerializer(objImport.GetType)
        ' Finally closes the reader even when the file is malformed; the exception still reaches
        ' the caller and nothing is shown.
        Try
            objImport = mySerializer.Deserialize(xReader)
        Finally
            xReader.Close()
        End Try

        'Mindes de Dokuments entfernen
        objImport.Enclosure.Reliefs.RemoveRange(0, 1)

        ' The relief at index 0 has already been dropped at this point; RemoveRange throws if the
        ' loaded list is empty. The dirty flag is cleared after ShowDocument, so any dirty marking
        ' raised while filling the controls is discarded.
        ShowDocument(objImport)
        DocDirty = False

    End Sub

#End Region

#Region " Erzwungene Aufständerungsklappe "

    ''' <summary>
    ''' Resets the hinge inputs to zero and no material, then takes the hinge step off the tab
    ''' control; these assignments can raise HingeChanged and BoltMaterialChanged.
    ''' </summary>
    Private Sub EraseHinge()

        Me.ptxBoltDiameter.Value = 0
        Me.ptxHingeA.Value = 0
        Me.ptxHingeB.Value = 0
        Me.ptxHingeD.Value = 0
        Me.cmbBoltMaterial.SelectedIndex = -1
        Me.tabSteps.TabPages.Remove(Me.tabHinge)

    End Sub

#End Region

#Region " Seilklappe "

    ''' <summary>
    ''' Same pattern for the rope step: count, diameter and length go to zero, which can raise
    ''' RopeParameterChanged, and the tab page is removed.
    ''' </summary>
    Private Sub EraseRope()

        Me.ptbRopeCount.Value = 0
        Me.ptbRopeDiameter.Value = 0
        Me.ptbRopeLenght.Value = 0
        Me.tabSteps.TabPages.Remove(Me.tabRope)

    End Sub

    ''' <summary>
    ''' Clears the predicted value and removes its tab page.
    ''' </summary>
    Private Sub EraseCalcAe()

        Me.ptxPredmaxAe.Value = 0
        Me.tabSteps.TabPages.Remove(Me.tabCalcAe)

    End Sub

    Private Sub EraseVolDes()

        Me.tabSteps.TabPages.Remove(Me.tabVolDesigner)

    End Sub

#End Region

#Region "Abslassbahn"

    ''' <summary>
    ''' Clears the start height and removes the trajectory tab page.
    ''' </summary>
    Private Sub EraseFly()

        Me.ptbFlyStartHeight.Value = 0
        Me.tabSteps.TabPages.Remove(Me.tabFly)

    End Sub

#End Region

#Region " Schwere Scharniere"

    ''' <summary>
    ''' Document.Hinge is created on first use and the tab is added only once. On that first add the
    ''' material combo is set to index 0, which needs at least one loaded material and raises
    ''' BoltMaterialChanged to fill Rm and recalculate.
    ''' </summary>
    Private Sub btnHinge_Click(sender As Object, e As EventArgs) Handles btnHinge.Click, btnHinge1.Click

        If Document.Hinge Is Nothing Then Document.Hinge = New melnedorHinge
        If Not Me.tabSteps.TabPages.Contains(tabHinge) Then
            Me.cmbBoltMaterial.SelectedIndex = 0
            Me.tabSteps.TabPages.Add(Me.tabHinge)
        End If

        Me.tabSteps.SelectedTab = Me.tabHinge

    End Sub

    ''' <summary>
    ''' Copies Rm of the material whose name matches the combo text. With no match Rm keeps its
    ''' previous value, and with duplicate names the last match wins because the loop does not stop.
    ''' A stored material is then treated as read-only (Rm and save disabled, delete enabled) before
    ''' the hinge check reruns.
    ''' </summary>
    Private Sub BoltMaterialChanged(sender As Object, e As System.EventArgs) Handles cmbBoltMaterial.SelectedIndexChanged

        bDocDirty = True

        For Each Item As HingeMaterial In HingeMats
            If Item.Name = Me.cmbBoltMaterial.Text Then
                Me.ptxRm.Value = Item.Rm
            End If
        Next
        Me.ptxRm.Enabled = False
        Me.btnSaveHingeMaterial.Enabled = False
        Me.btnDelHingeMaterial.Enabled = True

        Me.HingeChanged(Me, Nothing)

    End Sub

    Private Sub btnUseHinge_Click(sender As Object, e As EventArgs) Handles btnUseHinge.Click
        ' If both flap tabs are present, the round flap tab ends up selected because it is checked
        ' second.
        If Me.tabSteps.Contains(Me.tabRectFlap) Then Me.tabSteps.SelectedTab = Me.tabRectFlap
        If Me.tabSteps.Contains(Me.tabRoundFlap) Then Me.tabSteps.SelectedTab = Me.tabRoundFlap
    End Sub

    Private Sub DeleteHingeMaterial() Handles btnDelHingeMaterial.Click

        Dim sMaterialName As String = Me.cmbBoltMaterial.Text
        Dim sFormat As String = My.Resources.sDelHingMat_MSG

        ' The material name is put in place of %HM% in the resource text of the confirmation.
        Dim sMessage As String = Replace(sFormat, "%HM%", sMaterialName)

        If MsgBoxResult.Yes = MsgBox(sMessage, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, My.Resources.sDelHingMat_Title) Then

            Me.cmbBoltMaterial.Items.Remove(sMaterialName)

            ' Only the first entry with that name is removed. Exit For is also required because
            ' changing HingeMats inside For Each would make the next iteration throw.
            For Each Item As HingeMaterial In HingeMats
                If Item.Name = sMaterialName Then
                    HingeMats.Remove(Item)
                    Exit For
                End If
            Next

            ' Selecting index 0 raises BoltMaterialChanged for the new first entry; with an empty
            ' list the name and Rm are blanked instead.
            If Me.cmbBoltMaterial.Items.Count > 0 Then
                Me.cmbBoltMaterial.SelectedIndex = 0
            Else
                Me.cmbBoltMaterial.Text = ""
                Me.ptxRm.TextValue = ""
            End If
            ' The reduced list is written at once, so the deletion survives a restart.
            Me.SaveHingeMaterial()

        End If

    End Sub

    ''' <summary>
    ''' Reads the per-user file under Documents, or the copy beside the program when that file does
    ''' not exist. HingeMats must already hold a list, since its type picks the serializer; the
    ''' deserialised list then replaces it.
    ''' </summary>
    Private Sub LoadHingeMaterial()

        Dim xReader As IO.StreamReader
        Dim sFilename As String

        sFilename = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\SelraDor\Data\SELLAFEN_Data.xml"

        If Not My.Computer.FileSystem.FileExists(sFilename) Then
            sFilename = Application.StartupPath & "\SELLAFEN_Data.xml"
        End If

        xReader = New IO.StreamReader(sFilename)
        Dim mySerializer As New System.Xml.Serialization.XmlSerializer(HingeMats.GetType)
        HingeMats = CType(mySerializer.Deserialize(xReader), List(Of HingeMaterial))
        xReader.Close()

        ' Names are appended in list order; the combo is not cleared here.
        For Each objHingeMaterial As HingeMaterial In HingeMats
            Me.cmbBoltMaterial.Items.Add(objHingeMaterial.Name)
        Next

    End Sub

    ''' <summary>
    ''' Always writes to the per-user path, so after the first save LoadHingeMaterial reads that
    ''' file instead of the one next to the program.
    ''' </summary>
    Private Sub SaveHingeMaterial()

        ' StreamWriter does not create folders, so the Data folder under Documents is made first.
        My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\SelraDor\Data")
        Dim xWriter As New IO.StreamWriter(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\SelraDor\Data\SELLAFEN_Data.xml")
        Dim mySerializer As New System.Xml.Serialization.XmlSerializer(HingeMats.GetType)
        mySerializer.Serialize(xWriter, HingeMats)
        xWriter.Close()

        ' Locking Rm and the save button marks the current material as stored, undoing what
        ' cmbBoltMaterial_TextChanged enabled.
        Me.ptxRm.Enabled = False
        Me.btnSaveHingeMaterial.Enabled = False

    End Sub

    ''' <summary>
    ''' Adds the typed name with the entered Rm as a new material and writes the whole list. Names
    ''' are not checked, so saving an existing name creates a second entry.
    ''' </summary>
    Private Sub btnSaveHingeMaterialClick() Handles btnSaveHingeMaterial.Click

        Dim objHingeMaterial As New HingeMaterial

        objHingeMaterial.Name = Me.cmbBoltMaterial.Text
        objHingeMaterial.Rm = Me.ptxRm.Value
        HingeMats.Add(objHingeMaterial)
        Me.cmbBoltMaterial.Items.Add(objHingeMaterial.Name)
        Me.SaveHingeMaterial()

    End Sub

    Private Sub cmbBoltMaterial_TextChanged(sender As Object, e As System.EventArgs) Handles cmbBoltMaterial.TextChanged

        ' A typed name is a candidate new material, so Rm becomes editable and it can be saved.
        Me.ptxRm.Enabled = True
        Me.btnSaveHingeMaterial.Enabled = True
        DocDirty = True

    End Sub

    ''' <summary>
    ''' Chuck factor by build type, sliding fit / otherwise: fixed in rod 1.2 / 1.1, fixed in yoke
    ''' 1.4 / 1.1, loose 1.9 / 1.6. Radio buttons raise CheckedChanged on both the old and the new
    ''' button, so a switch runs this twice.
    ''' </summary>
    Private Sub FitCheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbBoltLoose.CheckedChanged, rbBoltFixInYoke.CheckedChanged, rbBoltFixInRod.CheckedChanged,
        chkSlidingFit.CheckedChanged
        ' When Document.Hinge is Nothing, writing the build type throws; the empty Catch then
        ' skips HingeChanged and the dirty flag, but the chuck factor set before stays.
        Try

            If rbBoltFixInRod.Checked Then
                If chkSlidingFit.Checked Then
                    Me.ptxChuckFactor.Value = 1.2
                Else
                    Me.ptxChuckFactor.Value = 1.1
                End If
                Document.Hinge.HingeBuildType = enHingeBuildType.BoltFixedInRod
            ElseIf rbBoltFixInYoke.Checked Then
                If chkSlidingFit.Checked Then
                    Me.ptxChuckFactor.Value = 1.4
                Else
                    Me.ptxChuckFactor.Value = 1.1
                End If
                Document.Hinge.HingeBuildType = enHingeBuildType.BoltFixedInYoke
            ElseIf rbBoltLoose.Checked Then
                If chkSlidingFit.Checked Then
                    Me.ptxChuckFactor.Value = 1.9
                Else
                    Me.ptxChuckFactor.Value = 1.6
                End If
                Document.Hinge.HingeBuildType = enHingeBuildType.BoltLoose
            End If

            Document.Hinge.SlidingFit = chkSlidingFit.Checked

            HingeChanged(sender, e)
            DocDirty = True

        Catch

        End Try

    End Sub

    ''' <summary>
    ''' With sliding fit a = 0.6·d and b = 1.6·d, otherwise a = 0.5·d and b = d; D = DFactor·d in
    ''' both cases. For d = 20 with sliding fit: a = 12, b = 32.
    ''' </summary>
    Private Sub btnStandardHinge_Click(sender As Object, e As EventArgs) Handles btnStandardHinge.Click

        If Me.ptxBoltDiameter.Value = 0 Then
            MsgBox(My.Resources.sBoltDiameterCero, MsgBoxStyle.OkOnly)
        Else
            If Me.chkSlidingFit.Checked = True Then
                Me.ptxHingeA.Value = 0.6 * Me.ptxBoltDiameter.Value
                Me.ptxHingeB.Value = 1.6 * Me.ptxBoltDiameter.Value
            Else
                Me.ptxHingeA.Value = 0.5 * Me.ptxBoltDiameter.Value
                Me.ptxHingeB.Value = 1.0 * Me.ptxBoltDiameter.Value
            End If

            Me.ptxHingeD.Value = Me.ptxDFactor.Value * Me.ptxBoltDiameter.Value
        End If

        ' Called here so the check also reruns when d is 0 or no value changed.
        Me.HingeChanged(sender, e)

    End Sub

    ''' <summary>
    ''' Suggests d = c·√(g·Fz/n), rounded to one decimal, where c is the chuck factor, g the
    ''' operation mode factor, Fz the load per hinge and n = SigmaBZulFactor·Rm. Example: c = 1.1, g
    ''' = 1, Fz = 10000, n = 100 gives 1.1·10 = 11.0. The yoke dimensions then follow from it; text
    ''' that CDec cannot parse ends the Try with d unchanged.
    ''' </summary>
    Private Sub BoltDiameterStd(sender As Object, e As System.EventArgs) Handles btnStandardHingeBolt.Click

        Try

            Dim g, c, n, Fz As Double

            c = Me.ptxChuckFactor.Value
            g = CDec(txtOperationModeFactor.Text)
            Fz = MaxLoad / CDec(txtHingeCount.Text)
            n = Me.ptxSigmaBZulFactor.Value * Me.ptxRm.Value
            Me.ptxBoltDiameter.Value = Math.Round(c * System.Math.Sqrt(g * Fz / n), 1)
            btnStandardHinge_Click(sender, e)

        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Checks one hinge against bending, shear, bearing pressure and eye normal stress, using the
    ''' load per hinge MaxLoad / hinge count. For each criterion it computes the stress and the load
    ''' per hinge at which that stress reaches its allowable, and keeps the smallest load in
    ''' FzMaxStange.
    ''' </summary>
    Private Sub HingeChanged(sender As Object, e As System.EventArgs) _
        Handles _
            txtOperationModeFactor.TextChanged, txtHingeCount.TextChanged, ptxBoltDiameter.ValueChanged, ptxHingeA.ValueChanged, ptxHingeB.ValueChanged, ptxHingeD.ValueChanged,
            ptxChuckFactor.ValueChanged, ptxRm.ValueChanged, ptxHingeLoad.ValueChanged

        'Bolzenkriterium prüfen
        bDocDirty = True

        ' Allowables are Rm times each factor, rounded to two decimals; the Try block reads them
        ' back from these labels, so it works with the rounded values.
        lblSigmaBAzul.Text = Math.Round(ptxRm.Value * ptxSigmaBZulFactor.Value, 2).ToString
        lblTauMaxZul.Text = Math.Round(ptxRm.Value * ptxTauZulFactor.Value, 2).ToString
        lblPzul.Text = Math.Round(ptxRm.Value * ptxPzulFactor.Value, 2).ToString
        lblSigmaZul.Text = Math.Round(ptxSigmaZulFactor.Value * ptxRm.Value, 2).ToString
        ' Everything starts as failed (red, capacity 0, "---"), so an exception below leaves a
        ' failing display instead of stale green results.
        Me.ptxLoadCapacity.Value = 0
        Me.ptxLoadCapacity.BackColor = Color.Red
        lblSigmaBA.BackColor = Color.Red
        lblTauMax.BackColor = Color.Red
        lblP.BackColor = Color.Red
        lblSigma.BackColor = Color.Red
        lblHingeInfo.Text = Math.Round(MaxLoad / 1000, 2).ToString & "kN / " & "--- kN"
        lblHingeInfo.BackColor = Me.ptxLoadCapacity.BackColor

        Try

            Dim s4, FzPerHinge As Double
            Dim SigmaZulBolzen, SigmaZulStange, SigmaZulGabel As Double
            Dim FzMaxStange, FzMaxGabel, TauZulBiege, FzMaxR3 As Double
            Dim LastA, Stab, a, sigmaFSaeulen, sigmaFStange, sigmaFGabel, sigma, p, tau, d, dOuter As Double
            Dim sigmaNStange, sigmaNGabel As Double
            Dim A1, F1, av As Double
            Dim g, n As Double

            SigmaZulStange = CDec(lblSigmaBAzul.Text)
            TauZulBiege = CDec(lblTauMaxZul.Text)
            SigmaZulGabel = CDec(lblPzul.Text)
            SigmaZulBolzen = CDec(lblSigmaZul.Text)

            a = Me.ptxHingeA.Value
            Stab = Me.ptxHingeB.Value
            d = Me.ptxBoltDiameter.Value
            dOuter = Me.ptxHingeD.Value
            g = CDec(txtOperationModeFactor.Text)
            n = CDec(txtHingeCount.Text)

            FzPerHinge = MaxLoad / n

            ' Bending moment per build type, F being the load per hinge: loose F·(b + 2a)/8, fixed
            ' in yoke F·b/8, fixed in rod F·a/4. Example: loose, F = 10000, b = 30, a = 15 gives
            ' 75000. With no option checked it stays 0.
            If rbBoltLoose.Checked Then
                LastA = FzPerHinge * (Stab + 2 * a) / 8
            ElseIf rbBoltFixInYoke.Checked Then
                LastA = FzPerHinge * (Stab) / 8
            ElseIf rbBoltFixInRod.Checked Then
                LastA = FzPerHinge * a / 4
            End If

            ' 0.1·d³ approximates the section modulus of a round bolt (π/32 ≈ 0.098). Continuing
            ' the example with d = 20 and g = 1: 75000 / 800 = 93.75.
            sigmaFSaeulen = g * LastA / (0.1 * d ^ 3)
            Me.lblSigmaBA.Text = Math.Round(sigmaFSaeulen, 2).ToString

            ' The moment scales with F, so this is the load per hinge at which the bending stress
            ' equals its allowable.
            FzMaxStange = FzPerHinge * 0.1 * d ^ 3 / (LastA * g) * SigmaZulStange

            ' Shear over two bolt cross-sections with 4/3 as the peak factor for a round section;
            ' FzMaxR3 below is this formula solved for the load at the allowable shear.
            tau = 4 / 3 * g * FzPerHinge / (2 * Math.PI * d ^ 2 / 4)
            Me.lblTauMax.Text = Math.Round(tau, 2).ToString

            FzMaxR3 = 3 * Math.PI * d ^ 2 * TauZulBiege / (8 * g)
            If FzMaxR3 <= FzMaxStange Then FzMaxStange = FzMaxR3

            ' Bearing pressure in the rod eye (width b) and in both yoke cheeks (2·a); the larger
            ' one governs, and the label and limiting load follow that choice.
            sigmaFStange = g * FzPerHinge / (Stab * d)
            sigmaFGabel = g * FzPerHinge / (2 * d * a)
            If sigmaFStange >= sigmaFGabel Then
                p = sigmaFStange
                FzMaxGabel = d * Stab * SigmaZulGabel / g
                Label38.Text = My.Resources.sPressRod
            Else
                p = sigmaFGabel
                FzMaxGabel = 2 * d * a * SigmaZulGabel / g
                Label38.Text = My.Resources.sPressYoke
            End If
            Me.lblP.Text = Math.Round(p, 2).ToString
            If FzMaxGabel <= FzMaxStange Then FzMaxStange = FzMaxGabel

            'Flächenpressung prüfen ########################
            'Deckfläche
            s4 = (dOuter - d) / 2
            ' s4 is the wall beside the bore, (D − d)/2. A D not above d gives 0, which makes the
            ' normal stresses infinite and av 0, so the capacity then shows 0.
            If s4 < 0 Then s4 = 0
            A1 = Stab
            F1 = a
            ' The yoke term uses half the load per cheek; both share the factor (1 + 1.5·(d/s4 +
            ' 1)), and the larger stress decides the governing part.
            sigmaNStange = g * FzPerHinge / (2 * s4 * A1) * (1 + 1.5 * (d / s4 + 1))
            'Gabel
            sigmaNGabel = g * (FzPerHinge / 2) / (2 * s4 * F1) * (1 + 1.5 * (d / s4 + 1))

            If sigmaNStange >= sigmaNGabel Then
                sigma = sigmaNStange
                Label6.Text = My.Resources.sNormSpannStange
                ' av inverts the governing normal-stress formula; the yoke case is doubled because
                ' its formula used half the load.
                av = SigmaZulBolzen / g * (2 * s4 * A1) / (1 + 1.5 * (d / s4 + 1))
            Else
                sigma = sigmaNGabel
                Label6.Text = My.Resources.sNormSpannGabel
                av = SigmaZulBolzen / g * (2 * s4 * F1) / (1 + 1.5 * (d / s4 + 1)) * 2
            End If
            Me.lblSigma.Text = Math.Round(sigma, 2).ToString
            If av <= FzMaxStange Then FzMaxStange = av

            ' Each result is green when it does not exceed its allowable and red otherwise.
            If sigmaFSaeulen <= SigmaZulStange Then
                Me.lblSigmaBA.BackColor = Color.LightGreen
            Else
                Me.lblSigmaBA.BackColor = Color.Red
            End If

            If tau <= TauZulBiege Then
                Me.lblTauMax.BackColor = Color.LightGreen
            Else
                Me.lblTauMax.BackColor = Color.Red
            End If

            If p <= SigmaZulGabel Then
                Me.lblP.BackColor = Color.LightGreen
            Else
                Me.lblP.BackColor = Color.Red
            End If

            If sigma <= SigmaZulBolzen Then
                Me.lblSigma.BackColor = Color.LightGreen
            Else
                Me.lblSigma.BackColor = Color.Red
            End If

            ' Hinge count times the smallest limiting load, divided by 1000 to match the kN shown
            ' for MaxLoad; e.g. n = 2 and 15000 give 30. Green only when it reaches MaxLoad.
            Me.ptxLoadCapacity.Value = Math.Round(n * FzMaxStange / 1000, 2)

            If n * FzMaxStange >= Me.MaxLoad Then
                Me.ptxLoadCapacity.BackColor = Color.LightGreen
            Else
                Me.ptxLoadCapacity.BackColor = Color.Red
            End If

            lblHingeInfo.Text = Math.Round(MaxLoad / 1000, 2).ToString & "kN / " & Math.Round(n * FzMaxStange / 1000, 2).ToString & "kN"
            lblHingeInfo.BackColor = Me.ptxLoadCapacity.BackColor

            ' Values reach Document.Hinge only after every step above has succeeded.
            If Document.Hinge Is Nothing Then Document.Hinge = New melnedorHinge
            With Document.Hinge
                .BoltDiameter = ptxBoltDiameter.Value
                .BoltRm = ptxRm.Value
                .ChuckFactor = ptxChuckFactor.Value

                .HingeCount = CDec(txtHingeCount.Text)
                .Material = New HingeMaterial With {.Name = Me.cmbBoltMaterial.Text, .Rm = ptxRm.Value}

                .OperationModeFactor = CDec(txtOperationModeFactor.Text)

                .YokeA = ptxHingeA.Value
                .YokeB = ptxHingeB.Value
                .YokeD = ptxHingeD.Value
                If rbBoltFixInRod.Checked = True Then .HingeBuildType = enHingeBuildType.BoltFixedInRod
                If rbBoltFixInYoke.Checked = True Then .HingeBuildType = enHingeBuildType.BoltFixedInYoke
                If rbBoltLoose.Checked = True Then .HingeBuildType = enHingeBuildType.BoltLoose

            End With

        Catch
            ' Colours stay red from the reset above, and Document.Hinge keeps its previous values.
            Me.lblSigma.Text = "Error"
            Me.lblSigmaBA.Text = "Error"
            Me.lblTauMax.Text = "Error"
            Me.lblP.Text = "Error"
        End Try


    End Sub

#End Region

#Region " Seilklappe "

    ''' <summary>
    ''' In table mode the mass and breaking load come from the formulas in RopeChanged, so their
    ''' boxes are locked; in manual mode the user types them and the rope type list is disabled.
    ''' </summary>
    Private Sub chkUseRopeData_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkUseRopeData.CheckedChanged

        bDocDirty = True

        Me.cmbRopes.Enabled = Me.chkUseRopeData.Checked
        If (Me.chkUseRopeData.Checked = True) Then

            Me.ptbRopeMassPerLength.Enabled = False
            Me.ptbRopeMassPerRope.Enabled = False
            Me.ptbRopeRmPerRope.Enabled = False

        Else

            Me.ptbRopeMassPerLength.Enabled = True
            Me.ptbRopeMassPerRope.Enabled = True
            Me.ptbRopeRmPerRope.Enabled = True

        End If
    End Sub

    Private Sub btnUseRope_Click(sender As Object, e As EventArgs) Handles btnUseRope.Click
        ' The round lid tab wins when both lid tabs exist, as it is checked last.
        If Me.tabSteps.Contains(Me.tabRectLid) Then Me.tabSteps.SelectedTab = Me.tabRectLid
        If Me.tabSteps.Contains(Me.tabRoundLid) Then Me.tabSteps.SelectedTab = Me.tabRoundLid
        ReliefValuesChanged(sender, e)
    End Sub

    ''' <summary>
    ''' One of three handlers on chkUseRopeData.CheckedChanged. Table mode selects the first rope
    ''' type, which needs a filled list and raises RopeParameterChanged; manual mode shows "-" as
    ''' the name.
    ''' </summary>
    Public Sub UseRopeDataChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUseRopeData.CheckedChanged

        bDocDirty = True

        If Me.chkUseRopeData.Checked Then
            Me.cmbRopes.SelectedIndex = 0
        Else
            Me.cmbRopes.Text = "-"
        End If

    End Sub

    ''' <summary>
    ''' A change of rope type, geometry or mass zeroes the applied load before recalculating, so a
    ''' load checked against the old breaking load is not kept; load 0 also resets the breaking-load
    ''' colours.
    ''' </summary>
    Public Sub RopeParameterChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            cmbRopes.SelectedIndexChanged, ptbRopeCount.ValueChanged, ptbRopeDiameter.ValueChanged, ptbRopeLenght.ValueChanged, chkUseRopeData.CheckedChanged,
            ptbRopeMassPerLength.ValueChanged, ptbRopeMassPerRope.ValueChanged

        ptbRopeLoad.Value = 0
        RopeChanged(sender, e)

    End Sub

    Public Sub RopeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            ptbRopeRmPerRope.ValueChanged, ptbRopeLoad.ValueChanged

        bDocDirty = True

        Try

            Dim a, b, c, d, g As Double

            ' Coefficients per rope type index; with no selection or an index above 4 all stay 0,
            ' so table mode gives mass per length and breaking load of 0.
            Select Case cmbRopes.SelectedIndex

                Case 0
                    a = 3.2478 / 1000
                    b = 0.92419
                    c = -0.0000260036
                    d = 5.03 / 1000
                    g = 1.99837

                Case 1
                    a = 7.7587807 / 1000
                    b = 0.9076811
                    c = 0.00036706639
                    d = 4.9319 / 1000
                    g = 2.0013806

                Case 2
                    a = 5.5 / 1000
                    b = 0.8967
                    c = -0.000484
                    d = 4.94 / 1000
                    g = 1.9958

                Case 3
                    a = -9.92 / 1000
                    b = 0.72305
                    c = 0.0002066
                    d = 3.55 / 1000
                    g = 2.0021

                Case 4
                    a = -2.344 / 1000
                    b = 0.68324
                    c = -0.00119
                    d = 3.56 / 1000
                    g = 1.9926

            End Select

            Dim ph, lh As Double
            Dim n As Integer
            ' Table mode: mass per length = c + d·ph^g and breaking load = (a + b·ph)², each
            ' rounded to two decimals. Type 0 with ph = 10 gives 0.00503·10^1.99837 ≈ 0.50 and
            ' (0.0032 + 9.2419)² ≈ 85.47.
            ph = ptbRopeDiameter.Value
            lh = ptbRopeLenght.Value
            n = ptbRopeCount.Value

            'Sind die Seildaten aus der Tabelle oder vom Benutzer
            If Me.chkUseRopeData.Checked Then

                'Massen nach Formel bestimmen
                ptbRopeMassPerLength.Value = Math.Round(c + d * ph ^ g, 2)

                'Bruchlast nach Formel bestimmen
                ptbRopeRmPerRope.Value = Math.Round((a + b * ph) ^ 2, 2)

            End If

            'Masse berechnen
            ptbRopeMassPerRope.Value = Math.Round(lh * ptbRopeMassPerLength.Value, 2)

            'alle Seile
            ptbRopesRm.Value = ptbRopeRmPerRope.Value

            'Bruchlast überschritten
            If Not ptbRopeLoad.Value = 0 Then

                ' Red above the breaking load, yellow from half of it upward (safety factor below
                ' 2), green otherwise. With 85.47, a load of 50 is yellow and 40 is green.
                If ptbRopeLoad.Value > ptbRopesRm.Value Then
                    ptbRopesRm.BackColor = Color.Red
                ElseIf 2 * ptbRopeLoad.Value >= ptbRopesRm.Value Then
                    ptbRopesRm.BackColor = Color.Yellow
                Else
                    ptbRopesRm.BackColor = Color.Green
                End If

            Else
                ' A load of 0 means none given yet, so both boxes take the colours of plain input
                ' boxes.
                ptbRopesRm.BackColor = ptbRopeDiameter.BackColor
                ptbRopeFBreak.BackColor = ptbEMod.BackColor
            End If

            'Bruchlast des Seils
            ptbRopeFBreak.Value = ptbRopeRmPerRope.Value

            'alle Seile
            With Document.Rope
                ' Needs Document.Rope; when it is Nothing the empty Catch ends the update and
                ' nothing is stored.
                .Name = Me.cmbRopes.Text
                .Count = Me.ptbRopeCount.Value
                .Diameter = Me.ptbRopeDiameter.Value
                .Lenght = Me.ptbRopeLenght.Value
                .Mass = Me.ptbRopeMassPerRope.Value
                .MassPerLenght = Me.ptbRopeMassPerLength.Value
                .Rm = Me.ptbRopeRmPerRope.Value
                .EModule = Me.ptbEMod.Value
            End With

        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Creates Document.Rope on first use and adds the tab once. Checking the box after selecting
    ''' index 1 raises UseRopeDataChanged, which sets index 0 if the box was unchecked before, so
    ''' the type then ends at index 0.
    ''' </summary>
    Private Sub btnRopes_Click(sender As Object, e As EventArgs) Handles btnRopes.Click, btnRope1.Click

        If Document.Rope Is Nothing Then Document.Rope = New melnedorRope

        If Not Me.tabSteps.TabPages.Contains(tabRope) Then
            Me.tabSteps.TabPages.Add(Me.tabRope)
            Me.cmbRopes.SelectedIndex = 1
            Me.chkUseRopeData.Checked = True
        End If

        Me.tabSteps.SelectedTab = Me.tabRope

    End Sub

#End Region

#Region "Abschlaggeh. und Auslenkwinkel"

    ''' <summary>
    ''' Adds the trajectory tab if missing, then computes at once through the calculate button's
    ''' handler.
    ''' </summary>
    Private Sub ShowFly(sender As System.Object, e As System.EventArgs) Handles btnTrajectory.Click

        If Not Me.tabSteps.TabPages.Contains(Me.tabFly) Then
            Me.tabSteps.TabPages.Add(Me.tabFly)
        End If

        btnCalkFly_Click(btnCalkFly, Nothing)

    End Sub

    ''' <summary>
    ''' Uses the relief at index 0 of the enclosure, which must exist. Doors take their launch speed
    ''' from the rotation samples, other reliefs from the distance and speed samples. Angle in
    ''' degrees, speed and vabII then go to CalcTrajectory.
    ''' </summary>
    Private Sub btnCalkFly_Click(sender As Object, e As EventArgs) Handles btnCalkFly.Click

        Dim mueb, Jas, Js, L, vab0, vabI, vabII, ull, lseil As Double
        Dim iIndex, iZaehler As Long
        Dim g As Double = 9.81

        mueb = Document.Enclosure.Reliefs(0).Mass
        Jas = Document.Enclosure.Reliefs(0).Inertia
        Js = Document.Enclosure.Reliefs(0).InertiaCM

        If Document.Enclosure.Reliefs(0).ReliefType = enReliefType.roundDoor Or _
           Document.Enclosure.Reliefs(0).ReliefType = enReliefType.rectDoor Then

            'Winkelgeschwindigkeit finden
            iIndex = UBound(omega)
            ' Scans omega from index 1 to its upper bound for the largest value; starting from 0
            ' means only positive values count, and index 0 is never read.
            vabI = 0
            iZaehler = 0
            Do
                iZaehler = iZaehler + 1
                If omega(iZaehler) > vabI Then vabI = omega(iZaehler)
            Loop Until iZaehler = iIndex

            'Abschlaggeschwindigkeit
            vab0 = Math.Sqrt((Jas - Js) * vabI ^ 2 / mueb)
            ' vab0 = √((Jas − Js)·ω²/m); when Jas − Js equals m·r² (parallel-axis theorem) this is
            ' ω·r. Example: Jas − Js = 2, ω = 5, m = 8 gives 2.5.
            vabII = vabI
            L = ptbFlyStartHeight.Value

            'Auslenkwinkel
            ull = 180 / Math.PI * Math.Acos(Math.Sqrt(2 * (vab0 ^ 4 + 3 * vab0 * vab0 * L * g + 2 * L * L * g * g)) / (2 * (vab0 * vab0 + L * g)))
        Else

            If Not Document.Rope Is Nothing Then
                lseil = Document.Rope.Lenght
            End If

            ' Steps through the samples until the travelled distance reaches the rope length, or to
            ' the last sample when it never does; vab0 is the speed at that sample. Without a rope,
            ' lseil is 0 and the first sample is used.
            iZaehler = 0
            ' Non-door reliefs use a fixed rotation value of 10.
            vabII = 10
            Do
                vab0 = geschwindigkeit(iZaehler)
                If weg(iZaehler) >= lseil Or iZaehler = UBound(weg) Then
                    Exit Do
                End If
                iZaehler = iZaehler + 1
            Loop

            'Auslenkwinkel
            L = ptbFlyStartHeight.Value
            ' The radicand factors as (v² + Lg)(v² + 2Lg), so cos θ = √((v² + 2Lg)/(2(v² + Lg))).
            ' With v = 0 the angle is 0°, with L = 0 it is 45°, and a larger L moves it toward 0°.
            ull = 180 / Math.PI * Math.Acos(Math.Sqrt(2 * (vab0 ^ 4 + 3 * vab0 * vab0 * L * g + 2 * L * L * g * g)) / (2 * (vab0 * vab0 + L * g)))
        End If

        Me.ptbFlyStartSpeed.Value = Math.Round(vab0, 2)
        Me.ptbFlyStartAngle.Value = Math.Round(ull, 2)
        ' Dividing by 2π turns the angular value into rotations; the fixed 10 gives 1.59.
        Me.ptbFlyRotation.Value = Math.Round(vabII / 2 / Math.PI, 2)

        CalcTrajectory(ull, vab0, vabII)

    End Sub

#End Region

End Class
