<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBEVent
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBEVent))
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.tabSteps = New System.Windows.Forms.TabControl()
        Me.tabInput = New System.Windows.Forms.TabPage()
        Me.btnSettings = New System.Windows.Forms.Button()
        Me.btnCalc = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblPred = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblAe = New System.Windows.Forms.Label()
        Me.ptbAH = New dortaRa.PhysTextBox()
        Me.ptbAB = New dortaRa.PhysTextBox()
        Me.grpProject = New System.Windows.Forms.GroupBox()
        Me.btnNewDocument = New System.Windows.Forms.Button()
        Me.btnSaveDocument = New System.Windows.Forms.Button()
        Me.txtProjectInfo = New System.Windows.Forms.TextBox()
        Me.btnLoadDocument = New System.Windows.Forms.Button()
        Me.picBoot = New System.Windows.Forms.PictureBox()
        Me.picHead = New System.Windows.Forms.PictureBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.ptbPberst = New dortaRa.PhysTextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ptbPmax = New dortaRa.PhysTextBox()
        Me.ptbKSt = New dortaRa.PhysTextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkSideDBL = New System.Windows.Forms.CheckBox()
        Me.rbHead = New System.Windows.Forms.RadioButton()
        Me.chkFront = New System.Windows.Forms.CheckBox()
        Me.rbHeadLeg = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rbNo = New System.Windows.Forms.RadioButton()
        Me.rbDist12 = New System.Windows.Forms.RadioButton()
        Me.rbDist6 = New System.Windows.Forms.RadioButton()
        Me.rbDist3 = New System.Windows.Forms.RadioButton()
        Me.rbHeadBootLeg = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblCrossSct = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.rbPlastik = New System.Windows.Forms.RadioButton()
        Me.ptbBS = New dortaRa.PhysTextBox()
        Me.rbMetal = New System.Windows.Forms.RadioButton()
        Me.ptbBB = New dortaRa.PhysTextBox()
        Me.ptbBA = New dortaRa.PhysTextBox()
        Me.ptbLH = New dortaRa.PhysTextBox()
        Me.ptbLB = New dortaRa.PhysTextBox()
        Me.ptbLA = New dortaRa.PhysTextBox()
        Me.picCloseUp = New System.Windows.Forms.PictureBox()
        Me.picLegs = New System.Windows.Forms.PictureBox()
        Me.tabReport = New System.Windows.Forms.TabPage()
        Me.btnProtokollOptions = New System.Windows.Forms.Button()
        Me.btnSaveReport = New System.Windows.Forms.Button()
        Me.ReportBrowser = New System.Windows.Forms.WebBrowser()
        Me.tabCurve = New System.Windows.Forms.TabPage()
        Me.plot = New dortaRa.melnedorPlotBoxNet()
        Me.tabOptions = New System.Windows.Forms.TabPage()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.ptbAeBorder = New dortaRa.PhysTextBox()
        Me.btnSaveSettings = New System.Windows.Forms.Button()
        Me.btnCancelSettings = New System.Windows.Forms.Button()
        Me.grpShowGfxINRepot = New System.Windows.Forms.GroupBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.chkImageAsBase64 = New System.Windows.Forms.CheckBox()
        Me.chkShowPlotInReport = New System.Windows.Forms.CheckBox()
        Me.btnReportTemplateExport = New System.Windows.Forms.Button()
        Me.btnTemplateReportFileSearch = New System.Windows.Forms.Button()
        Me.txtTemplateReportFile = New System.Windows.Forms.TextBox()
        Me.txtUserAddress = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.grpElevatorType = New System.Windows.Forms.GroupBox()
        Me.rbSingleLeg = New System.Windows.Forms.RadioButton()
        Me.rbTwinLeg = New System.Windows.Forms.RadioButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ptbPred = New dortaRa.PhysTextBox()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.HelpProvider = New System.Windows.Forms.HelpProvider()
        Me.tabSteps.SuspendLayout()
        Me.tabInput.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.grpProject.SuspendLayout()
        CType(Me.picBoot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHead, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.picCloseUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLegs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabReport.SuspendLayout()
        Me.tabCurve.SuspendLayout()
        Me.tabOptions.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.grpShowGfxINRepot.SuspendLayout()
        Me.grpElevatorType.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblVersion
        '
        resources.ApplyResources(Me.lblVersion, "lblVersion")
        Me.lblVersion.Name = "lblVersion"
        Me.HelpProvider.SetShowHelp(Me.lblVersion, CType(resources.GetObject("lblVersion.ShowHelp"), Boolean))
        '
        'tabSteps
        '
        Me.tabSteps.Controls.Add(Me.tabInput)
        Me.tabSteps.Controls.Add(Me.tabReport)
        Me.tabSteps.Controls.Add(Me.tabCurve)
        Me.tabSteps.Controls.Add(Me.tabOptions)
        resources.ApplyResources(Me.tabSteps, "tabSteps")
        Me.tabSteps.Name = "tabSteps"
        Me.tabSteps.SelectedIndex = 0
        Me.HelpProvider.SetShowHelp(Me.tabSteps, CType(resources.GetObject("tabSteps.ShowHelp"), Boolean))
        '
        'tabInput
        '
        Me.tabInput.Controls.Add(Me.btnSettings)
        Me.tabInput.Controls.Add(Me.btnCalc)
        Me.tabInput.Controls.Add(Me.PictureBox1)
        Me.tabInput.Controls.Add(Me.GroupBox7)
        Me.tabInput.Controls.Add(Me.GroupBox6)
        Me.tabInput.Controls.Add(Me.grpProject)
        Me.tabInput.Controls.Add(Me.picBoot)
        Me.tabInput.Controls.Add(Me.picHead)
        Me.tabInput.Controls.Add(Me.GroupBox5)
        Me.tabInput.Controls.Add(Me.GroupBox4)
        Me.tabInput.Controls.Add(Me.GroupBox2)
        Me.tabInput.Controls.Add(Me.GroupBox1)
        Me.tabInput.Controls.Add(Me.picCloseUp)
        Me.tabInput.Controls.Add(Me.picLegs)
        resources.ApplyResources(Me.tabInput, "tabInput")
        Me.tabInput.Name = "tabInput"
        Me.HelpProvider.SetShowHelp(Me.tabInput, CType(resources.GetObject("tabInput.ShowHelp"), Boolean))
        Me.tabInput.UseVisualStyleBackColor = True
        '
        'btnSettings
        '
        Me.btnSettings.Image = My.Resources.Resources.Config
        resources.ApplyResources(Me.btnSettings, "btnSettings")
        Me.btnSettings.Name = "btnSettings"
        Me.HelpProvider.SetShowHelp(Me.btnSettings, CType(resources.GetObject("btnSettings.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnSettings, resources.GetString("btnSettings.ToolTip"))
        Me.btnSettings.UseVisualStyleBackColor = True
        '
        'btnCalc
        '
        resources.ApplyResources(Me.btnCalc, "btnCalc")
        Me.btnCalc.Name = "btnCalc"
        Me.HelpProvider.SetShowHelp(Me.btnCalc, CType(resources.GetObject("btnCalc.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnCalc, resources.GetString("btnCalc.ToolTip"))
        Me.btnCalc.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Becher
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.HelpProvider.SetShowHelp(Me.PictureBox1, CType(resources.GetObject("PictureBox1.ShowHelp"), Boolean))
        Me.PictureBox1.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label4)
        Me.GroupBox7.Controls.Add(Me.lblPred)
        Me.GroupBox7.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.HelpProvider.SetShowHelp(Me.GroupBox7, CType(resources.GetObject("GroupBox7.ShowHelp"), Boolean))
        Me.GroupBox7.TabStop = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        Me.HelpProvider.SetShowHelp(Me.Label4, CType(resources.GetObject("Label4.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label4, resources.GetString("Label4.ToolTip"))
        '
        'lblPred
        '
        resources.ApplyResources(Me.lblPred, "lblPred")
        Me.lblPred.Name = "lblPred"
        Me.HelpProvider.SetShowHelp(Me.lblPred, CType(resources.GetObject("lblPred.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblPred, resources.GetString("lblPred.ToolTip"))
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        Me.HelpProvider.SetShowHelp(Me.Label2, CType(resources.GetObject("Label2.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label2, resources.GetString("Label2.ToolTip"))
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label1)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.lblAe)
        Me.GroupBox6.Controls.Add(Me.ptbAH)
        Me.GroupBox6.Controls.Add(Me.ptbAB)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.HelpProvider.SetShowHelp(Me.GroupBox6, CType(resources.GetObject("GroupBox6.ShowHelp"), Boolean))
        Me.GroupBox6.TabStop = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        Me.HelpProvider.SetShowHelp(Me.Label1, CType(resources.GetObject("Label1.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        Me.HelpProvider.SetShowHelp(Me.Label3, CType(resources.GetObject("Label3.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label3, resources.GetString("Label3.ToolTip"))
        '
        'lblAe
        '
        resources.ApplyResources(Me.lblAe, "lblAe")
        Me.lblAe.Name = "lblAe"
        Me.HelpProvider.SetShowHelp(Me.lblAe, CType(resources.GetObject("lblAe.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblAe, resources.GetString("lblAe.ToolTip"))
        '
        'ptbAH
        '
        Me.HelpProvider.SetHelpKeyword(Me.ptbAH, resources.GetString("ptbAH.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.ptbAH, CType(resources.GetObject("ptbAH.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbAH, "ptbAH")
        Me.ptbAH.Name = "ptbAH"
        Me.HelpProvider.SetShowHelp(Me.ptbAH, CType(resources.GetObject("ptbAH.ShowHelp"), Boolean))
        Me.ptbAH.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbAH.TextUnit = "m"
        Me.ptbAH.TextValue = "0"
        Me.ptbAH.TextWidth = 56
        Me.ptbAH.UnitWidth = 20
        Me.ptbAH.Value = 0.0R
        '
        'ptbAB
        '
        Me.HelpProvider.SetHelpKeyword(Me.ptbAB, resources.GetString("ptbAB.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.ptbAB, CType(resources.GetObject("ptbAB.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbAB, "ptbAB")
        Me.ptbAB.Name = "ptbAB"
        Me.HelpProvider.SetShowHelp(Me.ptbAB, CType(resources.GetObject("ptbAB.ShowHelp"), Boolean))
        Me.ptbAB.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbAB.TextUnit = "m"
        Me.ptbAB.TextValue = "0"
        Me.ptbAB.TextWidth = 56
        Me.ptbAB.UnitWidth = 20
        Me.ptbAB.Value = 0.0R
        '
        'grpProject
        '
        Me.grpProject.Controls.Add(Me.btnNewDocument)
        Me.grpProject.Controls.Add(Me.btnSaveDocument)
        Me.grpProject.Controls.Add(Me.txtProjectInfo)
        Me.grpProject.Controls.Add(Me.btnLoadDocument)
        resources.ApplyResources(Me.grpProject, "grpProject")
        Me.grpProject.Name = "grpProject"
        Me.HelpProvider.SetShowHelp(Me.grpProject, CType(resources.GetObject("grpProject.ShowHelp"), Boolean))
        Me.grpProject.TabStop = False
        '
        'btnNewDocument
        '
        Me.btnNewDocument.Image = My.Resources.Resources.NewFile
        resources.ApplyResources(Me.btnNewDocument, "btnNewDocument")
        Me.btnNewDocument.Name = "btnNewDocument"
        Me.HelpProvider.SetShowHelp(Me.btnNewDocument, CType(resources.GetObject("btnNewDocument.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnNewDocument, resources.GetString("btnNewDocument.ToolTip"))
        Me.btnNewDocument.UseVisualStyleBackColor = True
        '
        'btnSaveDocument
        '
        resources.ApplyResources(Me.btnSaveDocument, "btnSaveDocument")
        Me.btnSaveDocument.Image = My.Resources.Resources.SaveFile
        Me.btnSaveDocument.Name = "btnSaveDocument"
        Me.HelpProvider.SetShowHelp(Me.btnSaveDocument, CType(resources.GetObject("btnSaveDocument.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnSaveDocument, resources.GetString("btnSaveDocument.ToolTip"))
        Me.btnSaveDocument.UseVisualStyleBackColor = True
        '
        'txtProjectInfo
        '
        resources.ApplyResources(Me.txtProjectInfo, "txtProjectInfo")
        Me.txtProjectInfo.Name = "txtProjectInfo"
        Me.HelpProvider.SetShowHelp(Me.txtProjectInfo, CType(resources.GetObject("txtProjectInfo.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.txtProjectInfo, resources.GetString("txtProjectInfo.ToolTip"))
        '
        'btnLoadDocument
        '
        Me.btnLoadDocument.Image = My.Resources.Resources.LoadFile
        resources.ApplyResources(Me.btnLoadDocument, "btnLoadDocument")
        Me.btnLoadDocument.Name = "btnLoadDocument"
        Me.HelpProvider.SetShowHelp(Me.btnLoadDocument, CType(resources.GetObject("btnLoadDocument.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnLoadDocument, resources.GetString("btnLoadDocument.ToolTip"))
        Me.btnLoadDocument.UseVisualStyleBackColor = True
        '
        'picBoot
        '
        Me.picBoot.Image = My.Resources.Resources.BootVent
        resources.ApplyResources(Me.picBoot, "picBoot")
        Me.picBoot.Name = "picBoot"
        Me.HelpProvider.SetShowHelp(Me.picBoot, CType(resources.GetObject("picBoot.ShowHelp"), Boolean))
        Me.picBoot.TabStop = False
        '
        'picHead
        '
        Me.picHead.Image = My.Resources.Resources.HeadVent
        resources.ApplyResources(Me.picHead, "picHead")
        Me.picHead.Name = "picHead"
        Me.HelpProvider.SetShowHelp(Me.picHead, CType(resources.GetObject("picHead.ShowHelp"), Boolean))
        Me.picHead.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.ptbPberst)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.HelpProvider.SetShowHelp(Me.GroupBox5, CType(resources.GetObject("GroupBox5.ShowHelp"), Boolean))
        Me.GroupBox5.TabStop = False
        '
        'ptbPberst
        '
        Me.HelpProvider.SetHelpKeyword(Me.ptbPberst, resources.GetString("ptbPberst.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.ptbPberst, CType(resources.GetObject("ptbPberst.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbPberst, "ptbPberst")
        Me.ptbPberst.Name = "ptbPberst"
        Me.HelpProvider.SetShowHelp(Me.ptbPberst, CType(resources.GetObject("ptbPberst.ShowHelp"), Boolean))
        Me.ptbPberst.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbPberst.TextUnit = "bar"
        Me.ptbPberst.TextValue = "0"
        Me.ptbPberst.TextWidth = 56
        Me.ptbPberst.UnitWidth = 25
        Me.ptbPberst.Value = 0.0R
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ptbPmax)
        Me.GroupBox4.Controls.Add(Me.ptbKSt)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.HelpProvider.SetShowHelp(Me.GroupBox4, CType(resources.GetObject("GroupBox4.ShowHelp"), Boolean))
        Me.GroupBox4.TabStop = False
        '
        'ptbPmax
        '
        Me.HelpProvider.SetHelpKeyword(Me.ptbPmax, resources.GetString("ptbPmax.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.ptbPmax, CType(resources.GetObject("ptbPmax.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbPmax, "ptbPmax")
        Me.ptbPmax.Name = "ptbPmax"
        Me.HelpProvider.SetShowHelp(Me.ptbPmax, CType(resources.GetObject("ptbPmax.ShowHelp"), Boolean))
        Me.ptbPmax.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbPmax.TextUnit = "bar"
        Me.ptbPmax.TextValue = "0"
        Me.ptbPmax.TextWidth = 56
        Me.ptbPmax.UnitWidth = 50
        Me.ptbPmax.Value = 0.0R
        '
        'ptbKSt
        '
        Me.ptbKSt.Cursor = System.Windows.Forms.Cursors.Default
        Me.HelpProvider.SetHelpKeyword(Me.ptbKSt, resources.GetString("ptbKSt.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.ptbKSt, CType(resources.GetObject("ptbKSt.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbKSt, "ptbKSt")
        Me.ptbKSt.Name = "ptbKSt"
        Me.HelpProvider.SetShowHelp(Me.ptbKSt, CType(resources.GetObject("ptbKSt.ShowHelp"), Boolean))
        Me.ptbKSt.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbKSt.TextUnit = "bar·m/s"
        Me.ptbKSt.TextValue = "0"
        Me.ptbKSt.TextWidth = 56
        Me.ptbKSt.UnitWidth = 50
        Me.ptbKSt.Value = 0.0R
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkSideDBL)
        Me.GroupBox2.Controls.Add(Me.rbHead)
        Me.GroupBox2.Controls.Add(Me.chkFront)
        Me.GroupBox2.Controls.Add(Me.rbHeadLeg)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.rbHeadBootLeg)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.HelpProvider.SetShowHelp(Me.GroupBox2, CType(resources.GetObject("GroupBox2.ShowHelp"), Boolean))
        Me.GroupBox2.TabStop = False
        '
        'chkSideDBL
        '
        resources.ApplyResources(Me.chkSideDBL, "chkSideDBL")
        Me.HelpProvider.SetHelpKeyword(Me.chkSideDBL, resources.GetString("chkSideDBL.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.chkSideDBL, CType(resources.GetObject("chkSideDBL.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.chkSideDBL.Name = "chkSideDBL"
        Me.HelpProvider.SetShowHelp(Me.chkSideDBL, CType(resources.GetObject("chkSideDBL.ShowHelp"), Boolean))
        Me.chkSideDBL.TabStop = False
        Me.ToolTip1.SetToolTip(Me.chkSideDBL, resources.GetString("chkSideDBL.ToolTip"))
        Me.chkSideDBL.UseVisualStyleBackColor = True
        '
        'rbHead
        '
        resources.ApplyResources(Me.rbHead, "rbHead")
        Me.HelpProvider.SetHelpKeyword(Me.rbHead, resources.GetString("rbHead.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.rbHead, CType(resources.GetObject("rbHead.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbHead.Name = "rbHead"
        Me.HelpProvider.SetShowHelp(Me.rbHead, CType(resources.GetObject("rbHead.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.rbHead, resources.GetString("rbHead.ToolTip"))
        Me.rbHead.UseVisualStyleBackColor = True
        '
        'chkFront
        '
        resources.ApplyResources(Me.chkFront, "chkFront")
        Me.HelpProvider.SetHelpKeyword(Me.chkFront, resources.GetString("chkFront.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.chkFront, CType(resources.GetObject("chkFront.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.chkFront.Name = "chkFront"
        Me.HelpProvider.SetShowHelp(Me.chkFront, CType(resources.GetObject("chkFront.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.chkFront, resources.GetString("chkFront.ToolTip"))
        Me.chkFront.UseVisualStyleBackColor = True
        '
        'rbHeadLeg
        '
        resources.ApplyResources(Me.rbHeadLeg, "rbHeadLeg")
        Me.HelpProvider.SetHelpKeyword(Me.rbHeadLeg, resources.GetString("rbHeadLeg.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.rbHeadLeg, CType(resources.GetObject("rbHeadLeg.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbHeadLeg.Name = "rbHeadLeg"
        Me.HelpProvider.SetShowHelp(Me.rbHeadLeg, CType(resources.GetObject("rbHeadLeg.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.rbHeadLeg, resources.GetString("rbHeadLeg.ToolTip"))
        Me.rbHeadLeg.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbNo)
        Me.GroupBox3.Controls.Add(Me.rbDist12)
        Me.GroupBox3.Controls.Add(Me.rbDist6)
        Me.GroupBox3.Controls.Add(Me.rbDist3)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.HelpProvider.SetShowHelp(Me.GroupBox3, CType(resources.GetObject("GroupBox3.ShowHelp"), Boolean))
        Me.GroupBox3.TabStop = False
        '
        'rbNo
        '
        resources.ApplyResources(Me.rbNo, "rbNo")
        Me.HelpProvider.SetHelpKeyword(Me.rbNo, resources.GetString("rbNo.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.rbNo, CType(resources.GetObject("rbNo.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbNo.Name = "rbNo"
        Me.HelpProvider.SetShowHelp(Me.rbNo, CType(resources.GetObject("rbNo.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.rbNo, resources.GetString("rbNo.ToolTip"))
        Me.rbNo.UseVisualStyleBackColor = True
        '
        'rbDist12
        '
        resources.ApplyResources(Me.rbDist12, "rbDist12")
        Me.HelpProvider.SetHelpKeyword(Me.rbDist12, resources.GetString("rbDist12.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.rbDist12, CType(resources.GetObject("rbDist12.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbDist12.Name = "rbDist12"
        Me.HelpProvider.SetShowHelp(Me.rbDist12, CType(resources.GetObject("rbDist12.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.rbDist12, resources.GetString("rbDist12.ToolTip"))
        Me.rbDist12.UseVisualStyleBackColor = True
        '
        'rbDist6
        '
        resources.ApplyResources(Me.rbDist6, "rbDist6")
        Me.HelpProvider.SetHelpKeyword(Me.rbDist6, resources.GetString("rbDist6.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.rbDist6, CType(resources.GetObject("rbDist6.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbDist6.Name = "rbDist6"
        Me.HelpProvider.SetShowHelp(Me.rbDist6, CType(resources.GetObject("rbDist6.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.rbDist6, resources.GetString("rbDist6.ToolTip"))
        Me.rbDist6.UseVisualStyleBackColor = True
        '
        'rbDist3
        '
        resources.ApplyResources(Me.rbDist3, "rbDist3")
        Me.rbDist3.Checked = True
        Me.HelpProvider.SetHelpKeyword(Me.rbDist3, resources.GetString("rbDist3.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.rbDist3, CType(resources.GetObject("rbDist3.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbDist3.Name = "rbDist3"
        Me.HelpProvider.SetShowHelp(Me.rbDist3, CType(resources.GetObject("rbDist3.ShowHelp"), Boolean))
        Me.rbDist3.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rbDist3, resources.GetString("rbDist3.ToolTip"))
        Me.rbDist3.UseVisualStyleBackColor = True
        '
        'rbHeadBootLeg
        '
        resources.ApplyResources(Me.rbHeadBootLeg, "rbHeadBootLeg")
        Me.rbHeadBootLeg.Checked = True
        Me.HelpProvider.SetHelpKeyword(Me.rbHeadBootLeg, resources.GetString("rbHeadBootLeg.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.rbHeadBootLeg, CType(resources.GetObject("rbHeadBootLeg.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbHeadBootLeg.Name = "rbHeadBootLeg"
        Me.HelpProvider.SetShowHelp(Me.rbHeadBootLeg, CType(resources.GetObject("rbHeadBootLeg.ShowHelp"), Boolean))
        Me.rbHeadBootLeg.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rbHeadBootLeg, resources.GetString("rbHeadBootLeg.ToolTip"))
        Me.rbHeadBootLeg.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.lblCrossSct)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.GroupBox9)
        Me.GroupBox1.Controls.Add(Me.ptbLH)
        Me.GroupBox1.Controls.Add(Me.ptbLB)
        Me.GroupBox1.Controls.Add(Me.ptbLA)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.HelpProvider.SetShowHelp(Me.GroupBox1, CType(resources.GetObject("GroupBox1.ShowHelp"), Boolean))
        Me.GroupBox1.TabStop = False
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        Me.HelpProvider.SetShowHelp(Me.Label7, CType(resources.GetObject("Label7.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label7, resources.GetString("Label7.ToolTip"))
        '
        'lblCrossSct
        '
        resources.ApplyResources(Me.lblCrossSct, "lblCrossSct")
        Me.lblCrossSct.Name = "lblCrossSct"
        Me.HelpProvider.SetShowHelp(Me.lblCrossSct, CType(resources.GetObject("lblCrossSct.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblCrossSct, resources.GetString("lblCrossSct.ToolTip"))
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        Me.HelpProvider.SetShowHelp(Me.Label9, CType(resources.GetObject("Label9.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label9, resources.GetString("Label9.ToolTip"))
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.rbPlastik)
        Me.GroupBox9.Controls.Add(Me.ptbBS)
        Me.GroupBox9.Controls.Add(Me.rbMetal)
        Me.GroupBox9.Controls.Add(Me.ptbBB)
        Me.GroupBox9.Controls.Add(Me.ptbBA)
        resources.ApplyResources(Me.GroupBox9, "GroupBox9")
        Me.GroupBox9.Name = "GroupBox9"
        Me.HelpProvider.SetShowHelp(Me.GroupBox9, CType(resources.GetObject("GroupBox9.ShowHelp"), Boolean))
        Me.GroupBox9.TabStop = False
        '
        'rbPlastik
        '
        resources.ApplyResources(Me.rbPlastik, "rbPlastik")
        Me.HelpProvider.SetHelpKeyword(Me.rbPlastik, resources.GetString("rbPlastik.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.rbPlastik, CType(resources.GetObject("rbPlastik.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbPlastik.Name = "rbPlastik"
        Me.HelpProvider.SetShowHelp(Me.rbPlastik, CType(resources.GetObject("rbPlastik.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.rbPlastik, resources.GetString("rbPlastik.ToolTip"))
        Me.rbPlastik.UseVisualStyleBackColor = True
        '
        'ptbBS
        '
        Me.HelpProvider.SetHelpKeyword(Me.ptbBS, resources.GetString("ptbBS.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.ptbBS, CType(resources.GetObject("ptbBS.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbBS, "ptbBS")
        Me.ptbBS.Name = "ptbBS"
        Me.HelpProvider.SetShowHelp(Me.ptbBS, CType(resources.GetObject("ptbBS.ShowHelp"), Boolean))
        Me.ptbBS.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbBS.TextUnit = "m"
        Me.ptbBS.TextValue = "0"
        Me.ptbBS.TextWidth = 56
        Me.ptbBS.UnitWidth = 20
        Me.ptbBS.Value = 0.0R
        '
        'rbMetal
        '
        resources.ApplyResources(Me.rbMetal, "rbMetal")
        Me.rbMetal.Checked = True
        Me.HelpProvider.SetHelpKeyword(Me.rbMetal, resources.GetString("rbMetal.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.rbMetal, CType(resources.GetObject("rbMetal.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbMetal.Name = "rbMetal"
        Me.HelpProvider.SetShowHelp(Me.rbMetal, CType(resources.GetObject("rbMetal.ShowHelp"), Boolean))
        Me.rbMetal.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rbMetal, resources.GetString("rbMetal.ToolTip"))
        Me.rbMetal.UseVisualStyleBackColor = True
        '
        'ptbBB
        '
        Me.HelpProvider.SetHelpKeyword(Me.ptbBB, resources.GetString("ptbBB.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.ptbBB, CType(resources.GetObject("ptbBB.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbBB, "ptbBB")
        Me.ptbBB.Name = "ptbBB"
        Me.HelpProvider.SetShowHelp(Me.ptbBB, CType(resources.GetObject("ptbBB.ShowHelp"), Boolean))
        Me.ptbBB.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbBB.TextUnit = "m"
        Me.ptbBB.TextValue = "0"
        Me.ptbBB.TextWidth = 56
        Me.ptbBB.UnitWidth = 20
        Me.ptbBB.Value = 0.0R
        '
        'ptbBA
        '
        Me.HelpProvider.SetHelpKeyword(Me.ptbBA, resources.GetString("ptbBA.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.ptbBA, CType(resources.GetObject("ptbBA.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbBA, "ptbBA")
        Me.ptbBA.Name = "ptbBA"
        Me.HelpProvider.SetShowHelp(Me.ptbBA, CType(resources.GetObject("ptbBA.ShowHelp"), Boolean))
        Me.ptbBA.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbBA.TextUnit = "m"
        Me.ptbBA.TextValue = "0"
        Me.ptbBA.TextWidth = 56
        Me.ptbBA.UnitWidth = 20
        Me.ptbBA.Value = 0.0R
        '
        'ptbLH
        '
        Me.HelpProvider.SetHelpKeyword(Me.ptbLH, resources.GetString("ptbLH.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.ptbLH, CType(resources.GetObject("ptbLH.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbLH, "ptbLH")
        Me.ptbLH.Name = "ptbLH"
        Me.HelpProvider.SetShowHelp(Me.ptbLH, CType(resources.GetObject("ptbLH.ShowHelp"), Boolean))
        Me.ptbLH.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbLH.TextUnit = "m"
        Me.ptbLH.TextValue = "0"
        Me.ptbLH.TextWidth = 56
        Me.ptbLH.UnitWidth = 20
        Me.ptbLH.Value = 0.0R
        '
        'ptbLB
        '
        Me.HelpProvider.SetHelpKeyword(Me.ptbLB, resources.GetString("ptbLB.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.ptbLB, CType(resources.GetObject("ptbLB.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbLB, "ptbLB")
        Me.ptbLB.Name = "ptbLB"
        Me.HelpProvider.SetShowHelp(Me.ptbLB, CType(resources.GetObject("ptbLB.ShowHelp"), Boolean))
        Me.ptbLB.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbLB.TextUnit = "m"
        Me.ptbLB.TextValue = "0"
        Me.ptbLB.TextWidth = 56
        Me.ptbLB.UnitWidth = 20
        Me.ptbLB.Value = 0.0R
        '
        'ptbLA
        '
        Me.HelpProvider.SetHelpKeyword(Me.ptbLA, resources.GetString("ptbLA.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.ptbLA, CType(resources.GetObject("ptbLA.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbLA, "ptbLA")
        Me.ptbLA.Name = "ptbLA"
        Me.HelpProvider.SetShowHelp(Me.ptbLA, CType(resources.GetObject("ptbLA.ShowHelp"), Boolean))
        Me.ptbLA.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbLA.TextUnit = "m"
        Me.ptbLA.TextValue = "0"
        Me.ptbLA.TextWidth = 56
        Me.ptbLA.UnitWidth = 20
        Me.ptbLA.Value = 0.0R
        '
        'picCloseUp
        '
        Me.picCloseUp.Image = My.Resources.Resources.ElevSide
        resources.ApplyResources(Me.picCloseUp, "picCloseUp")
        Me.picCloseUp.Name = "picCloseUp"
        Me.HelpProvider.SetShowHelp(Me.picCloseUp, CType(resources.GetObject("picCloseUp.ShowHelp"), Boolean))
        Me.picCloseUp.TabStop = False
        '
        'picLegs
        '
        Me.picLegs.Image = My.Resources.Resources.TwinLegSide
        resources.ApplyResources(Me.picLegs, "picLegs")
        Me.picLegs.Name = "picLegs"
        Me.HelpProvider.SetShowHelp(Me.picLegs, CType(resources.GetObject("picLegs.ShowHelp"), Boolean))
        Me.picLegs.TabStop = False
        '
        'tabReport
        '
        Me.tabReport.Controls.Add(Me.btnProtokollOptions)
        Me.tabReport.Controls.Add(Me.btnSaveReport)
        Me.tabReport.Controls.Add(Me.ReportBrowser)
        resources.ApplyResources(Me.tabReport, "tabReport")
        Me.tabReport.Name = "tabReport"
        Me.HelpProvider.SetShowHelp(Me.tabReport, CType(resources.GetObject("tabReport.ShowHelp"), Boolean))
        Me.tabReport.UseVisualStyleBackColor = True
        '
        'btnProtokollOptions
        '
        Me.HelpProvider.SetHelpKeyword(Me.btnProtokollOptions, resources.GetString("btnProtokollOptions.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.btnProtokollOptions, CType(resources.GetObject("btnProtokollOptions.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.btnProtokollOptions, "btnProtokollOptions")
        Me.btnProtokollOptions.Name = "btnProtokollOptions"
        Me.HelpProvider.SetShowHelp(Me.btnProtokollOptions, CType(resources.GetObject("btnProtokollOptions.ShowHelp"), Boolean))
        Me.btnProtokollOptions.UseVisualStyleBackColor = True
        '
        'btnSaveReport
        '
        Me.HelpProvider.SetHelpKeyword(Me.btnSaveReport, resources.GetString("btnSaveReport.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.btnSaveReport, CType(resources.GetObject("btnSaveReport.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.btnSaveReport, "btnSaveReport")
        Me.btnSaveReport.Name = "btnSaveReport"
        Me.HelpProvider.SetShowHelp(Me.btnSaveReport, CType(resources.GetObject("btnSaveReport.ShowHelp"), Boolean))
        Me.btnSaveReport.UseVisualStyleBackColor = True
        '
        'ReportBrowser
        '
        resources.ApplyResources(Me.ReportBrowser, "ReportBrowser")
        Me.HelpProvider.SetHelpKeyword(Me.ReportBrowser, resources.GetString("ReportBrowser.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.ReportBrowser, CType(resources.GetObject("ReportBrowser.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ReportBrowser.Name = "ReportBrowser"
        Me.HelpProvider.SetShowHelp(Me.ReportBrowser, CType(resources.GetObject("ReportBrowser.ShowHelp"), Boolean))
        '
        'tabCurve
        '
        Me.tabCurve.Controls.Add(Me.plot)
        resources.ApplyResources(Me.tabCurve, "tabCurve")
        Me.tabCurve.Name = "tabCurve"
        Me.HelpProvider.SetShowHelp(Me.tabCurve, CType(resources.GetObject("tabCurve.ShowHelp"), Boolean))
        Me.tabCurve.UseVisualStyleBackColor = True
        '
        'plot
        '
        Me.plot.AutoPrefix = False
        Me.plot.AxesOutside = True
        Me.plot.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.plot.ConnectPoints = True
        Me.plot.DrawColor = System.Drawing.Color.Black
        Me.plot.DrawSize = 1
        Me.plot.FixAxesOnScreen = False
        Me.plot.LabelScale = 1.5R
        resources.ApplyResources(Me.plot, "plot")
        Me.plot.Name = "plot"
        Me.plot.PicBottom = 60
        Me.plot.PicLeft = 60
        Me.plot.PicRight = 5
        Me.plot.PicTop = 50
        Me.plot.PlotBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.plot.ShowControlBoxes = False
        Me.plot.ShowGrid = True
        Me.HelpProvider.SetShowHelp(Me.plot, CType(resources.GetObject("plot.ShowHelp"), Boolean))
        Me.plot.ShowInfo = False
        Me.plot.XExponent = 1
        Me.plot.XLabel = "KSt"
        Me.plot.xPrefix = 1.0R
        Me.plot.XUnit = "bar·m/s"
        Me.plot.YExponent = 1
        Me.plot.YLabel = "Pred"
        Me.plot.yPrefix = 1.0R
        Me.plot.YUnit = "bar"
        Me.plot.ZoomFitExact = False
        '
        'tabOptions
        '
        Me.tabOptions.Controls.Add(Me.GroupBox10)
        Me.tabOptions.Controls.Add(Me.btnSaveSettings)
        Me.tabOptions.Controls.Add(Me.btnCancelSettings)
        Me.tabOptions.Controls.Add(Me.grpShowGfxINRepot)
        Me.tabOptions.Controls.Add(Me.btnReportTemplateExport)
        Me.tabOptions.Controls.Add(Me.btnTemplateReportFileSearch)
        Me.tabOptions.Controls.Add(Me.txtTemplateReportFile)
        Me.tabOptions.Controls.Add(Me.txtUserAddress)
        Me.tabOptions.Controls.Add(Me.Label5)
        Me.tabOptions.Controls.Add(Me.Label6)
        resources.ApplyResources(Me.tabOptions, "tabOptions")
        Me.tabOptions.Name = "tabOptions"
        Me.HelpProvider.SetShowHelp(Me.tabOptions, CType(resources.GetObject("tabOptions.ShowHelp"), Boolean))
        Me.tabOptions.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.ptbAeBorder)
        resources.ApplyResources(Me.GroupBox10, "GroupBox10")
        Me.GroupBox10.Name = "GroupBox10"
        Me.HelpProvider.SetShowHelp(Me.GroupBox10, CType(resources.GetObject("GroupBox10.ShowHelp"), Boolean))
        Me.GroupBox10.TabStop = False
        '
        'ptbAeBorder
        '
        Me.HelpProvider.SetHelpKeyword(Me.ptbAeBorder, resources.GetString("ptbAeBorder.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.ptbAeBorder, CType(resources.GetObject("ptbAeBorder.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbAeBorder, "ptbAeBorder")
        Me.ptbAeBorder.Name = "ptbAeBorder"
        Me.HelpProvider.SetShowHelp(Me.ptbAeBorder, CType(resources.GetObject("ptbAeBorder.ShowHelp"), Boolean))
        Me.ptbAeBorder.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbAeBorder.TextUnit = "cm"
        Me.ptbAeBorder.TextValue = "5"
        Me.ptbAeBorder.TextWidth = 56
        Me.ptbAeBorder.UnitWidth = 39
        Me.ptbAeBorder.Value = 5.0R
        '
        'btnSaveSettings
        '
        resources.ApplyResources(Me.btnSaveSettings, "btnSaveSettings")
        Me.HelpProvider.SetHelpKeyword(Me.btnSaveSettings, resources.GetString("btnSaveSettings.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.btnSaveSettings, CType(resources.GetObject("btnSaveSettings.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.btnSaveSettings.Name = "btnSaveSettings"
        Me.HelpProvider.SetShowHelp(Me.btnSaveSettings, CType(resources.GetObject("btnSaveSettings.ShowHelp"), Boolean))
        Me.btnSaveSettings.UseVisualStyleBackColor = True
        '
        'btnCancelSettings
        '
        Me.HelpProvider.SetHelpKeyword(Me.btnCancelSettings, resources.GetString("btnCancelSettings.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.btnCancelSettings, CType(resources.GetObject("btnCancelSettings.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.btnCancelSettings, "btnCancelSettings")
        Me.btnCancelSettings.Name = "btnCancelSettings"
        Me.HelpProvider.SetShowHelp(Me.btnCancelSettings, CType(resources.GetObject("btnCancelSettings.ShowHelp"), Boolean))
        Me.btnCancelSettings.UseVisualStyleBackColor = True
        '
        'grpShowGfxINRepot
        '
        Me.grpShowGfxINRepot.Controls.Add(Me.GroupBox8)
        Me.grpShowGfxINRepot.Controls.Add(Me.chkImageAsBase64)
        Me.grpShowGfxINRepot.Controls.Add(Me.chkShowPlotInReport)
        resources.ApplyResources(Me.grpShowGfxINRepot, "grpShowGfxINRepot")
        Me.grpShowGfxINRepot.Name = "grpShowGfxINRepot"
        Me.HelpProvider.SetShowHelp(Me.grpShowGfxINRepot, CType(resources.GetObject("grpShowGfxINRepot.ShowHelp"), Boolean))
        Me.grpShowGfxINRepot.TabStop = False
        '
        'GroupBox8
        '
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.Name = "GroupBox8"
        Me.HelpProvider.SetShowHelp(Me.GroupBox8, CType(resources.GetObject("GroupBox8.ShowHelp"), Boolean))
        Me.GroupBox8.TabStop = False
        '
        'chkImageAsBase64
        '
        Me.HelpProvider.SetHelpKeyword(Me.chkImageAsBase64, resources.GetString("chkImageAsBase64.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.chkImageAsBase64, CType(resources.GetObject("chkImageAsBase64.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.chkImageAsBase64, "chkImageAsBase64")
        Me.chkImageAsBase64.Name = "chkImageAsBase64"
        Me.HelpProvider.SetShowHelp(Me.chkImageAsBase64, CType(resources.GetObject("chkImageAsBase64.ShowHelp"), Boolean))
        Me.chkImageAsBase64.UseVisualStyleBackColor = True
        '
        'chkShowPlotInReport
        '
        resources.ApplyResources(Me.chkShowPlotInReport, "chkShowPlotInReport")
        Me.chkShowPlotInReport.Checked = True
        Me.chkShowPlotInReport.CheckState = System.Windows.Forms.CheckState.Checked
        Me.HelpProvider.SetHelpKeyword(Me.chkShowPlotInReport, resources.GetString("chkShowPlotInReport.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.chkShowPlotInReport, CType(resources.GetObject("chkShowPlotInReport.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.chkShowPlotInReport.Name = "chkShowPlotInReport"
        Me.HelpProvider.SetShowHelp(Me.chkShowPlotInReport, CType(resources.GetObject("chkShowPlotInReport.ShowHelp"), Boolean))
        Me.chkShowPlotInReport.UseVisualStyleBackColor = True
        '
        'btnReportTemplateExport
        '
        Me.HelpProvider.SetHelpKeyword(Me.btnReportTemplateExport, resources.GetString("btnReportTemplateExport.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.btnReportTemplateExport, CType(resources.GetObject("btnReportTemplateExport.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.btnReportTemplateExport, "btnReportTemplateExport")
        Me.btnReportTemplateExport.Name = "btnReportTemplateExport"
        Me.HelpProvider.SetShowHelp(Me.btnReportTemplateExport, CType(resources.GetObject("btnReportTemplateExport.ShowHelp"), Boolean))
        Me.btnReportTemplateExport.UseVisualStyleBackColor = True
        '
        'btnTemplateReportFileSearch
        '
        Me.HelpProvider.SetHelpKeyword(Me.btnTemplateReportFileSearch, resources.GetString("btnTemplateReportFileSearch.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.btnTemplateReportFileSearch, CType(resources.GetObject("btnTemplateReportFileSearch.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.btnTemplateReportFileSearch, "btnTemplateReportFileSearch")
        Me.btnTemplateReportFileSearch.Name = "btnTemplateReportFileSearch"
        Me.HelpProvider.SetShowHelp(Me.btnTemplateReportFileSearch, CType(resources.GetObject("btnTemplateReportFileSearch.ShowHelp"), Boolean))
        Me.btnTemplateReportFileSearch.UseVisualStyleBackColor = True
        '
        'txtTemplateReportFile
        '
        Me.HelpProvider.SetHelpKeyword(Me.txtTemplateReportFile, resources.GetString("txtTemplateReportFile.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.txtTemplateReportFile, CType(resources.GetObject("txtTemplateReportFile.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.txtTemplateReportFile, "txtTemplateReportFile")
        Me.txtTemplateReportFile.Name = "txtTemplateReportFile"
        Me.HelpProvider.SetShowHelp(Me.txtTemplateReportFile, CType(resources.GetObject("txtTemplateReportFile.ShowHelp"), Boolean))
        '
        'txtUserAddress
        '
        Me.HelpProvider.SetHelpKeyword(Me.txtUserAddress, resources.GetString("txtUserAddress.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.txtUserAddress, CType(resources.GetObject("txtUserAddress.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.txtUserAddress, "txtUserAddress")
        Me.txtUserAddress.Name = "txtUserAddress"
        Me.HelpProvider.SetShowHelp(Me.txtUserAddress, CType(resources.GetObject("txtUserAddress.ShowHelp"), Boolean))
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        Me.HelpProvider.SetShowHelp(Me.Label5, CType(resources.GetObject("Label5.ShowHelp"), Boolean))
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        Me.HelpProvider.SetShowHelp(Me.Label6, CType(resources.GetObject("Label6.ShowHelp"), Boolean))
        '
        'grpElevatorType
        '
        Me.grpElevatorType.Controls.Add(Me.rbSingleLeg)
        Me.grpElevatorType.Controls.Add(Me.rbTwinLeg)
        resources.ApplyResources(Me.grpElevatorType, "grpElevatorType")
        Me.grpElevatorType.Name = "grpElevatorType"
        Me.HelpProvider.SetShowHelp(Me.grpElevatorType, CType(resources.GetObject("grpElevatorType.ShowHelp"), Boolean))
        Me.grpElevatorType.TabStop = False
        '
        'rbSingleLeg
        '
        resources.ApplyResources(Me.rbSingleLeg, "rbSingleLeg")
        Me.rbSingleLeg.Name = "rbSingleLeg"
        Me.HelpProvider.SetShowHelp(Me.rbSingleLeg, CType(resources.GetObject("rbSingleLeg.ShowHelp"), Boolean))
        Me.rbSingleLeg.UseVisualStyleBackColor = True
        '
        'rbTwinLeg
        '
        resources.ApplyResources(Me.rbTwinLeg, "rbTwinLeg")
        Me.rbTwinLeg.Checked = True
        Me.rbTwinLeg.Name = "rbTwinLeg"
        Me.HelpProvider.SetShowHelp(Me.rbTwinLeg, CType(resources.GetObject("rbTwinLeg.ShowHelp"), Boolean))
        Me.rbTwinLeg.TabStop = True
        Me.rbTwinLeg.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 1
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 1
        Me.ToolTip1.ReshowDelay = 0
        Me.ToolTip1.ShowAlways = True
        '
        'ptbPred
        '
        resources.ApplyResources(Me.ptbPred, "ptbPred")
        Me.ptbPred.Name = "ptbPred"
        Me.HelpProvider.SetShowHelp(Me.ptbPred, CType(resources.GetObject("ptbPred.ShowHelp"), Boolean))
        Me.ptbPred.TabStop = False
        Me.ptbPred.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbPred.TextUnit = "bar"
        Me.ptbPred.TextValue = "0"
        Me.ptbPred.TextWidth = 56
        Me.ptbPred.UnitWidth = 25
        Me.ptbPred.Value = 0.0R
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = "OpenFileDialog1"
        '
        'frmBEVent
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ptbPred)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.tabSteps)
        Me.Controls.Add(Me.grpElevatorType)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBEVent"
        Me.HelpProvider.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.tabSteps.ResumeLayout(False)
        Me.tabInput.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.grpProject.ResumeLayout(False)
        Me.grpProject.PerformLayout()
        CType(Me.picBoot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHead, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.picCloseUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLegs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabReport.ResumeLayout(False)
        Me.tabCurve.ResumeLayout(False)
        Me.tabOptions.ResumeLayout(False)
        Me.tabOptions.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.grpShowGfxINRepot.ResumeLayout(False)
        Me.grpShowGfxINRepot.PerformLayout()
        Me.grpElevatorType.ResumeLayout(False)
        Me.grpElevatorType.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents tabSteps As System.Windows.Forms.TabControl
    Friend WithEvents tabInput As System.Windows.Forms.TabPage
    Friend WithEvents ptbLA As dortaRa.PhysTextBox
    Friend WithEvents ptbLH As dortaRa.PhysTextBox
    Friend WithEvents picCloseUp As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ptbLB As dortaRa.PhysTextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbDist12 As System.Windows.Forms.RadioButton
    Friend WithEvents rbDist6 As System.Windows.Forms.RadioButton
    Friend WithEvents rbDist3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbHead As System.Windows.Forms.RadioButton
    Friend WithEvents rbHeadLeg As System.Windows.Forms.RadioButton
    Friend WithEvents rbHeadBootLeg As System.Windows.Forms.RadioButton
    Friend WithEvents ptbBS As dortaRa.PhysTextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents ptbPberst As dortaRa.PhysTextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ptbKSt As dortaRa.PhysTextBox
    Friend WithEvents rbNo As System.Windows.Forms.RadioButton
    Friend WithEvents tabReport As System.Windows.Forms.TabPage
    Friend WithEvents grpElevatorType As System.Windows.Forms.GroupBox
    Friend WithEvents rbSingleLeg As System.Windows.Forms.RadioButton
    Friend WithEvents rbTwinLeg As System.Windows.Forms.RadioButton
    Friend WithEvents tabCurve As System.Windows.Forms.TabPage
    Friend WithEvents plot As dortaRa.melnedorPlotBoxNet
    Friend WithEvents btnProtokollOptions As System.Windows.Forms.Button
    Friend WithEvents btnSaveReport As System.Windows.Forms.Button
    Friend WithEvents ReportBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents picLegs As System.Windows.Forms.PictureBox
    Friend WithEvents picHead As System.Windows.Forms.PictureBox
    Friend WithEvents picBoot As System.Windows.Forms.PictureBox
    Friend WithEvents chkFront As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents ptbPred As dortaRa.PhysTextBox
    Friend WithEvents ptbAH As dortaRa.PhysTextBox
    Friend WithEvents ptbAB As dortaRa.PhysTextBox
    Friend WithEvents grpProject As System.Windows.Forms.GroupBox
    Friend WithEvents btnNewDocument As System.Windows.Forms.Button
    Friend WithEvents btnSaveDocument As System.Windows.Forms.Button
    Friend WithEvents txtProjectInfo As System.Windows.Forms.TextBox
    Friend WithEvents btnLoadDocument As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents rbPlastik As System.Windows.Forms.RadioButton
    Friend WithEvents rbMetal As System.Windows.Forms.RadioButton
    Friend WithEvents ptbBB As dortaRa.PhysTextBox
    Friend WithEvents ptbBA As dortaRa.PhysTextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblAe As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ptbPmax As dortaRa.PhysTextBox
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblPred As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents tabOptions As System.Windows.Forms.TabPage
    Friend WithEvents grpShowGfxINRepot As System.Windows.Forms.GroupBox
    Friend WithEvents chkImageAsBase64 As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowPlotInReport As System.Windows.Forms.CheckBox
    Friend WithEvents btnReportTemplateExport As System.Windows.Forms.Button
    Friend WithEvents btnTemplateReportFileSearch As System.Windows.Forms.Button
    Friend WithEvents txtTemplateReportFile As System.Windows.Forms.TextBox
    Friend WithEvents txtUserAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnSaveSettings As System.Windows.Forms.Button
    Friend WithEvents btnCancelSettings As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblCrossSct As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnSettings As System.Windows.Forms.Button
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents ptbAeBorder As dortaRa.PhysTextBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSideDBL As System.Windows.Forms.CheckBox

End Class
