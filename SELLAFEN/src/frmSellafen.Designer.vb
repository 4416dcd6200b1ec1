Imports System.ComponentModel

Partial Class frmSellafen
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSellafen))
        Me.tabSteps = New System.Windows.Forms.TabControl()
        Me.tabOptions = New System.Windows.Forms.TabPage()
        Me.tabSettingsCategories = New System.Windows.Forms.TabControl()
        Me.tabSettingsGeneral = New System.Windows.Forms.TabPage()
        Me.txtSetHelp = New System.Windows.Forms.TextBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.ptbAirDensity = New dortaRa.PhysTextBox()
        Me.grpStandardDevice = New System.Windows.Forms.GroupBox()
        Me.ptxMaxAreaPerVent = New dortaRa.PhysTextBox()
        Me.ptxStandardDensity = New dortaRa.PhysTextBox()
        Me.ptxStandardThickness = New dortaRa.PhysTextBox()
        Me.tabSettingsProtocol = New System.Windows.Forms.TabPage()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.chkImageAsBase64 = New System.Windows.Forms.CheckBox()
        Me.chkShowTrajectoryPlotInReport = New System.Windows.Forms.CheckBox()
        Me.chkShowPositionPlotInReport = New System.Windows.Forms.CheckBox()
        Me.chkShowForcePlotInReport = New System.Windows.Forms.CheckBox()
        Me.chkShowPressurePlotInReport = New System.Windows.Forms.CheckBox()
        Me.btnReportTemplateExport = New System.Windows.Forms.Button()
        Me.btnTemplateReportFileSearch = New System.Windows.Forms.Button()
        Me.txtTemplateReportFile = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtUserAddress = New System.Windows.Forms.TextBox()
        Me.tabSettingsHinge = New System.Windows.Forms.TabPage()
        Me.txtSetHelpHinge = New System.Windows.Forms.TextBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ptxSigmaBZulFactor = New dortaRa.PhysTextBox()
        Me.ptxSigmaZulFactor = New dortaRa.PhysTextBox()
        Me.ptxTauZulFactor = New dortaRa.PhysTextBox()
        Me.ptxPzulFactor = New dortaRa.PhysTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.ptxDFactor = New dortaRa.PhysTextBox()
        Me.tabSettingRopes = New System.Windows.Forms.TabPage()
        Me.txtSetHelpRope = New System.Windows.Forms.TextBox()
        Me.ptbEModulSTD = New dortaRa.PhysTextBox()
        Me.btnCancelSettings = New System.Windows.Forms.Button()
        Me.btnSaveSettings = New System.Windows.Forms.Button()
        Me.tabBasicInput = New System.Windows.Forms.TabPage()
        Me.lblPredError = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.btnSettings = New System.Windows.Forms.Button()
        Me.grpProject = New System.Windows.Forms.GroupBox()
        Me.btnNewDocument = New System.Windows.Forms.Button()
        Me.btnSaveDocument = New System.Windows.Forms.Button()
        Me.btnLoadDocument = New System.Windows.Forms.Button()
        Me.txtProjectInfo = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rbLid = New System.Windows.Forms.RadioButton()
        Me.rbDoor = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.rbRect = New System.Windows.Forms.RadioButton()
        Me.rbRound = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ptxCDust = New dortaRa.PhysTextBox()
        Me.ptxPmax = New dortaRa.PhysTextBox()
        Me.ptxPstat = New dortaRa.PhysTextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnVolumeDesigner = New System.Windows.Forms.Button()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.lblAutoCount = New System.Windows.Forms.Label()
        Me.lblAutoArea = New System.Windows.Forms.Label()
        Me.btnCalcAe = New System.Windows.Forms.Button()
        Me.ptxAe = New dortaRa.PhysTextBox()
        Me.ptxAeCount = New dortaRa.PhysTextBox()
        Me.ptxV = New dortaRa.PhysTextBox()
        Me.ptxKSt = New dortaRa.PhysTextBox()
        Me.ptxHzuD = New dortaRa.PhysTextBox()
        Me.tabPressure = New System.Windows.Forms.TabPage()
        Me.lblTopen = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtSetHelpPressure = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lblPred = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblDpDt = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblEf = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.plotPressure = New dortaRa.melnedorPlotBoxNet()
        Me.tabGraphs = New System.Windows.Forms.TabPage()
        Me.btnTrajectory = New System.Windows.Forms.Button()
        Me.btnRope1 = New System.Windows.Forms.Button()
        Me.lblHingeInfo = New System.Windows.Forms.Label()
        Me.rbPosition = New System.Windows.Forms.RadioButton()
        Me.rbForce = New System.Windows.Forms.RadioButton()
        Me.rbPressure = New System.Windows.Forms.RadioButton()
        Me.btnHinge1 = New System.Windows.Forms.Button()
        Me.plotResult = New dortaRa.melnedorPlotBoxNet()
        Me.tabProtokoll = New System.Windows.Forms.TabPage()
        Me.btnProtokollOptions = New System.Windows.Forms.Button()
        Me.btnSaveReport = New System.Windows.Forms.Button()
        Me.ReportBrowser = New System.Windows.Forms.WebBrowser()
        Me.tabRoundFlap = New System.Windows.Forms.TabPage()
        Me.grpLidsOpt = New System.Windows.Forms.GroupBox()
        Me.ptbRopeFBreak = New dortaRa.PhysTextBox()
        Me.ptbEMod = New dortaRa.PhysTextBox()
        Me.btnRopes = New System.Windows.Forms.Button()
        Me.btnHinge = New System.Windows.Forms.Button()
        Me.btnStandardDoor = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.grpRoundDoorOpt = New System.Windows.Forms.GroupBox()
        Me.chkEditKinematicProps = New System.Windows.Forms.CheckBox()
        Me.ptxInertia = New dortaRa.PhysTextBox()
        Me.ptxCenterOfGravity = New dortaRa.PhysTextBox()
        Me.grpDoorNec = New System.Windows.Forms.GroupBox()
        Me.ptxOutlet = New dortaRa.PhysTextBox()
        Me.ptxSideB = New dortaRa.PhysTextBox()
        Me.ptxSideA = New dortaRa.PhysTextBox()
        Me.ptxLip = New dortaRa.PhysTextBox()
        Me.ptxDiameter = New dortaRa.PhysTextBox()
        Me.ptxLength = New dortaRa.PhysTextBox()
        Me.ptxMass = New dortaRa.PhysTextBox()
        Me.tabRectFlap = New System.Windows.Forms.TabPage()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.tabRoundLid = New System.Windows.Forms.TabPage()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.tabRectLid = New System.Windows.Forms.TabPage()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.tabCalcAe = New System.Windows.Forms.TabPage()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblAeEN = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ptxPredmaxAe = New dortaRa.PhysTextBox()
        Me.lblAeDeviceCount = New System.Windows.Forms.Label()
        Me.lblAeDevice = New System.Windows.Forms.Label()
        Me.lblAe = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.rbSellafenMethod = New System.Windows.Forms.RadioButton()
        Me.btnCancelVentArea = New System.Windows.Forms.Button()
        Me.btnUseVentArea = New System.Windows.Forms.Button()
        Me.rbENMethod = New System.Windows.Forms.RadioButton()
        Me.rbVDIMethod = New System.Windows.Forms.RadioButton()
        Me.tabVolDesigner = New System.Windows.Forms.TabPage()
        Me.btnDeleteVolSegs = New System.Windows.Forms.Button()
        Me.btnCloseVolumeDesigner = New System.Windows.Forms.Button()
        Me.VolumeDesigner1 = New dortaRa.VolumeDesigner()
        Me.tabHinge = New System.Windows.Forms.TabPage()
        Me.grpHingeFit = New System.Windows.Forms.GroupBox()
        Me.rbBoltFixInRod = New System.Windows.Forms.RadioButton()
        Me.chkSlidingFit = New System.Windows.Forms.CheckBox()
        Me.rbBoltLoose = New System.Windows.Forms.RadioButton()
        Me.rbBoltFixInYoke = New System.Windows.Forms.RadioButton()
        Me.btnUseHinge = New System.Windows.Forms.Button()
        Me.grpStress = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblSigma = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.lblSigmaZul = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblPzul = New System.Windows.Forms.Label()
        Me.lblTauMaxZul = New System.Windows.Forms.Label()
        Me.lblSigmaBAzul = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.lblP = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.lblTauMax = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.lblSigmaBA = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.grpDimensions = New System.Windows.Forms.GroupBox()
        Me.btnStandardHingeBolt = New System.Windows.Forms.Button()
        Me.ptxBoltDiameter = New dortaRa.PhysTextBox()
        Me.btnStandardHinge = New System.Windows.Forms.Button()
        Me.ptxHingeD = New dortaRa.PhysTextBox()
        Me.ptxHingeB = New dortaRa.PhysTextBox()
        Me.ptxHingeA = New dortaRa.PhysTextBox()
        Me.grpBoltMaterial = New System.Windows.Forms.GroupBox()
        Me.btnDelHingeMaterial = New System.Windows.Forms.Button()
        Me.cmbBoltMaterial = New System.Windows.Forms.ComboBox()
        Me.btnSaveHingeMaterial = New System.Windows.Forms.Button()
        Me.ptxRm = New dortaRa.PhysTextBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.txtOperationModeFactor = New System.Windows.Forms.TextBox()
        Me.txtHingeCount = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ptxChuckFactor = New dortaRa.PhysTextBox()
        Me.ptxLoadCapacity = New dortaRa.PhysTextBox()
        Me.ptxHingeLoad = New dortaRa.PhysTextBox()
        Me.tabRope = New System.Windows.Forms.TabPage()
        Me.btnCalcRopeLoad = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.btnUseRope = New System.Windows.Forms.Button()
        Me.chkUseRopeData = New System.Windows.Forms.CheckBox()
        Me.cmbRopes = New System.Windows.Forms.ComboBox()
        Me.ptbRopeLoad = New dortaRa.PhysTextBox()
        Me.ptbRopesRm = New dortaRa.PhysTextBox()
        Me.ptbRopeMassPerRope = New dortaRa.PhysTextBox()
        Me.ptbRopeRmPerRope = New dortaRa.PhysTextBox()
        Me.ptbRopeMassPerLength = New dortaRa.PhysTextBox()
        Me.ptbRopeCount = New dortaRa.PhysTextBox()
        Me.ptbRopeLenght = New dortaRa.PhysTextBox()
        Me.ptbRopeDiameter = New dortaRa.PhysTextBox()
        Me.tabFly = New System.Windows.Forms.TabPage()
        Me.ptbFlySaveDistance = New dortaRa.PhysTextBox()
        Me.ptbFlyDistance = New dortaRa.PhysTextBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.ptbFlyRotation = New dortaRa.PhysTextBox()
        Me.ptbFlyStartAngle = New dortaRa.PhysTextBox()
        Me.ptbFlyStartSpeed = New dortaRa.PhysTextBox()
        Me.btnCalkFly = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.rbWindAntiParalell = New System.Windows.Forms.RadioButton()
        Me.rbWindParalell = New System.Windows.Forms.RadioButton()
        Me.ptbWindSpeed = New dortaRa.PhysTextBox()
        Me.ptbFlyStartHeight = New dortaRa.PhysTextBox()
        Me.plotTrajectory = New dortaRa.melnedorPlotBoxNet()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.Help = New System.Windows.Forms.HelpProvider()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tabSteps.SuspendLayout()
        Me.tabOptions.SuspendLayout()
        Me.tabSettingsCategories.SuspendLayout()
        Me.tabSettingsGeneral.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.grpStandardDevice.SuspendLayout()
        Me.tabSettingsProtocol.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.tabSettingsHinge.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.tabSettingRopes.SuspendLayout()
        Me.tabBasicInput.SuspendLayout()
        Me.grpProject.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.tabPressure.SuspendLayout()
        Me.tabGraphs.SuspendLayout()
        Me.tabProtokoll.SuspendLayout()
        Me.tabRoundFlap.SuspendLayout()
        Me.grpLidsOpt.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpRoundDoorOpt.SuspendLayout()
        Me.grpDoorNec.SuspendLayout()
        Me.tabRectFlap.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabRoundLid.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabRectLid.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCalcAe.SuspendLayout()
        Me.tabVolDesigner.SuspendLayout()
        Me.tabHinge.SuspendLayout()
        Me.grpHingeFit.SuspendLayout()
        Me.grpStress.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.grpDimensions.SuspendLayout()
        Me.grpBoltMaterial.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabRope.SuspendLayout()
        Me.tabFly.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabSteps
        '
        Me.tabSteps.Controls.Add(Me.tabOptions)
        Me.tabSteps.Controls.Add(Me.tabBasicInput)
        Me.tabSteps.Controls.Add(Me.tabPressure)
        Me.tabSteps.Controls.Add(Me.tabGraphs)
        Me.tabSteps.Controls.Add(Me.tabProtokoll)
        Me.tabSteps.Controls.Add(Me.tabRoundFlap)
        Me.tabSteps.Controls.Add(Me.tabRectFlap)
        Me.tabSteps.Controls.Add(Me.tabRoundLid)
        Me.tabSteps.Controls.Add(Me.tabRectLid)
        Me.tabSteps.Controls.Add(Me.tabCalcAe)
        Me.tabSteps.Controls.Add(Me.tabVolDesigner)
        Me.tabSteps.Controls.Add(Me.tabHinge)
        Me.tabSteps.Controls.Add(Me.tabRope)
        Me.tabSteps.Controls.Add(Me.tabFly)
        Me.Help.SetHelpKeyword(Me.tabSteps, resources.GetString("tabSteps.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.tabSteps, CType(resources.GetObject("tabSteps.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.tabSteps, "tabSteps")
        Me.tabSteps.Name = "tabSteps"
        Me.tabSteps.SelectedIndex = 0
        Me.Help.SetShowHelp(Me.tabSteps, CType(resources.GetObject("tabSteps.ShowHelp"), Boolean))
        '
        'tabOptions
        '
        Me.tabOptions.Controls.Add(Me.tabSettingsCategories)
        Me.tabOptions.Controls.Add(Me.btnCancelSettings)
        Me.tabOptions.Controls.Add(Me.btnSaveSettings)
        Me.Help.SetHelpKeyword(Me.tabOptions, resources.GetString("tabOptions.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.tabOptions, CType(resources.GetObject("tabOptions.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.tabOptions, "tabOptions")
        Me.tabOptions.Name = "tabOptions"
        Me.Help.SetShowHelp(Me.tabOptions, CType(resources.GetObject("tabOptions.ShowHelp"), Boolean))
        Me.tabOptions.UseVisualStyleBackColor = True
        '
        'tabSettingsCategories
        '
        Me.tabSettingsCategories.Controls.Add(Me.tabSettingsGeneral)
        Me.tabSettingsCategories.Controls.Add(Me.tabSettingsProtocol)
        Me.tabSettingsCategories.Controls.Add(Me.tabSettingsHinge)
        Me.tabSettingsCategories.Controls.Add(Me.tabSettingRopes)
        Me.Help.SetHelpKeyword(Me.tabSettingsCategories, resources.GetString("tabSettingsCategories.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.tabSettingsCategories, CType(resources.GetObject("tabSettingsCategories.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.tabSettingsCategories, "tabSettingsCategories")
        Me.tabSettingsCategories.Name = "tabSettingsCategories"
        Me.tabSettingsCategories.SelectedIndex = 0
        Me.Help.SetShowHelp(Me.tabSettingsCategories, CType(resources.GetObject("tabSettingsCategories.ShowHelp"), Boolean))
        '
        'tabSettingsGeneral
        '
        Me.tabSettingsGeneral.Controls.Add(Me.txtSetHelp)
        Me.tabSettingsGeneral.Controls.Add(Me.GroupBox9)
        Me.tabSettingsGeneral.Controls.Add(Me.grpStandardDevice)
        Me.Help.SetHelpKeyword(Me.tabSettingsGeneral, resources.GetString("tabSettingsGeneral.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.tabSettingsGeneral, CType(resources.GetObject("tabSettingsGeneral.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.tabSettingsGeneral, "tabSettingsGeneral")
        Me.tabSettingsGeneral.Name = "tabSettingsGeneral"
        Me.Help.SetShowHelp(Me.tabSettingsGeneral, CType(resources.GetObject("tabSettingsGeneral.ShowHelp"), Boolean))
        Me.tabSettingsGeneral.UseVisualStyleBackColor = True
        '
        'txtSetHelp
        '
        Me.Help.SetHelpKeyword(Me.txtSetHelp, resources.GetString("txtSetHelp.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.txtSetHelp, CType(resources.GetObject("txtSetHelp.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.txtSetHelp, "txtSetHelp")
        Me.txtSetHelp.Name = "txtSetHelp"
        Me.Help.SetShowHelp(Me.txtSetHelp, CType(resources.GetObject("txtSetHelp.ShowHelp"), Boolean))
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.ptbAirDensity)
        resources.ApplyResources(Me.GroupBox9, "GroupBox9")
        Me.GroupBox9.Name = "GroupBox9"
        Me.Help.SetShowHelp(Me.GroupBox9, CType(resources.GetObject("GroupBox9.ShowHelp"), Boolean))
        Me.GroupBox9.TabStop = False
        '
        'ptbAirDensity
        '
        Me.Help.SetHelpKeyword(Me.ptbAirDensity, resources.GetString("ptbAirDensity.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbAirDensity, CType(resources.GetObject("ptbAirDensity.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbAirDensity, "ptbAirDensity")
        Me.ptbAirDensity.Name = "ptbAirDensity"
        Me.Help.SetShowHelp(Me.ptbAirDensity, CType(resources.GetObject("ptbAirDensity.ShowHelp"), Boolean))
        Me.ptbAirDensity.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbAirDensity.TextUnit = "kg/m³"
        Me.ptbAirDensity.TextValue = "1,25"
        Me.ptbAirDensity.TextWidth = 56
        Me.ptbAirDensity.UnitWidth = 39
        Me.ptbAirDensity.Value = 1.25R
        '
        'grpStandardDevice
        '
        Me.grpStandardDevice.Controls.Add(Me.ptxMaxAreaPerVent)
        Me.grpStandardDevice.Controls.Add(Me.ptxStandardDensity)
        Me.grpStandardDevice.Controls.Add(Me.ptxStandardThickness)
        resources.ApplyResources(Me.grpStandardDevice, "grpStandardDevice")
        Me.grpStandardDevice.Name = "grpStandardDevice"
        Me.Help.SetShowHelp(Me.grpStandardDevice, CType(resources.GetObject("grpStandardDevice.ShowHelp"), Boolean))
        Me.grpStandardDevice.TabStop = False
        '
        'ptxMaxAreaPerVent
        '
        Me.Help.SetHelpKeyword(Me.ptxMaxAreaPerVent, resources.GetString("ptxMaxAreaPerVent.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptxMaxAreaPerVent, CType(resources.GetObject("ptxMaxAreaPerVent.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptxMaxAreaPerVent, "ptxMaxAreaPerVent")
        Me.ptxMaxAreaPerVent.Name = "ptxMaxAreaPerVent"
        Me.Help.SetShowHelp(Me.ptxMaxAreaPerVent, CType(resources.GetObject("ptxMaxAreaPerVent.ShowHelp"), Boolean))
        Me.ptxMaxAreaPerVent.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxMaxAreaPerVent.TextUnit = "m²"
        Me.ptxMaxAreaPerVent.TextValue = "1,7"
        Me.ptxMaxAreaPerVent.TextWidth = 56
        Me.ptxMaxAreaPerVent.UnitWidth = 39
        Me.ptxMaxAreaPerVent.Value = 1.7R
        '
        'ptxStandardDensity
        '
        Me.Help.SetHelpKeyword(Me.ptxStandardDensity, resources.GetString("ptxStandardDensity.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptxStandardDensity, CType(resources.GetObject("ptxStandardDensity.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptxStandardDensity, "ptxStandardDensity")
        Me.ptxStandardDensity.Name = "ptxStandardDensity"
        Me.Help.SetShowHelp(Me.ptxStandardDensity, CType(resources.GetObject("ptxStandardDensity.ShowHelp"), Boolean))
        Me.ptxStandardDensity.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxStandardDensity.TextUnit = "kg/m³"
        Me.ptxStandardDensity.TextValue = "7800"
        Me.ptxStandardDensity.TextWidth = 56
        Me.ptxStandardDensity.UnitWidth = 39
        Me.ptxStandardDensity.Value = 7800.0R
        '
        'ptxStandardThickness
        '
        Me.Help.SetHelpKeyword(Me.ptxStandardThickness, resources.GetString("ptxStandardThickness.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptxStandardThickness, CType(resources.GetObject("ptxStandardThickness.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptxStandardThickness, "ptxStandardThickness")
        Me.ptxStandardThickness.Name = "ptxStandardThickness"
        Me.Help.SetShowHelp(Me.ptxStandardThickness, CType(resources.GetObject("ptxStandardThickness.ShowHelp"), Boolean))
        Me.ptxStandardThickness.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxStandardThickness.TextUnit = "mm"
        Me.ptxStandardThickness.TextValue = "5"
        Me.ptxStandardThickness.TextWidth = 56
        Me.ptxStandardThickness.UnitWidth = 39
        Me.ptxStandardThickness.Value = 5.0R
        '
        'tabSettingsProtocol
        '
        Me.tabSettingsProtocol.Controls.Add(Me.GroupBox12)
        Me.tabSettingsProtocol.Controls.Add(Me.btnReportTemplateExport)
        Me.tabSettingsProtocol.Controls.Add(Me.btnTemplateReportFileSearch)
        Me.tabSettingsProtocol.Controls.Add(Me.txtTemplateReportFile)
        Me.tabSettingsProtocol.Controls.Add(Me.Label34)
        Me.tabSettingsProtocol.Controls.Add(Me.Label33)
        Me.tabSettingsProtocol.Controls.Add(Me.txtUserAddress)
        Me.Help.SetHelpKeyword(Me.tabSettingsProtocol, resources.GetString("tabSettingsProtocol.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.tabSettingsProtocol, CType(resources.GetObject("tabSettingsProtocol.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.tabSettingsProtocol, "tabSettingsProtocol")
        Me.tabSettingsProtocol.Name = "tabSettingsProtocol"
        Me.Help.SetShowHelp(Me.tabSettingsProtocol, CType(resources.GetObject("tabSettingsProtocol.ShowHelp"), Boolean))
        Me.tabSettingsProtocol.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.chkImageAsBase64)
        Me.GroupBox12.Controls.Add(Me.chkShowTrajectoryPlotInReport)
        Me.GroupBox12.Controls.Add(Me.chkShowPositionPlotInReport)
        Me.GroupBox12.Controls.Add(Me.chkShowForcePlotInReport)
        Me.GroupBox12.Controls.Add(Me.chkShowPressurePlotInReport)
        resources.ApplyResources(Me.GroupBox12, "GroupBox12")
        Me.GroupBox12.Name = "GroupBox12"
        Me.Help.SetShowHelp(Me.GroupBox12, CType(resources.GetObject("GroupBox12.ShowHelp"), Boolean))
        Me.GroupBox12.TabStop = False
        '
        'chkImageAsBase64
        '
        Me.chkImageAsBase64.Checked = True
        Me.chkImageAsBase64.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkImageAsBase64, "chkImageAsBase64")
        Me.chkImageAsBase64.Name = "chkImageAsBase64"
        Me.Help.SetShowHelp(Me.chkImageAsBase64, CType(resources.GetObject("chkImageAsBase64.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.chkImageAsBase64, resources.GetString("chkImageAsBase64.ToolTip"))
        Me.chkImageAsBase64.UseVisualStyleBackColor = True
        '
        'chkShowTrajectoryPlotInReport
        '
        resources.ApplyResources(Me.chkShowTrajectoryPlotInReport, "chkShowTrajectoryPlotInReport")
        Me.chkShowTrajectoryPlotInReport.Checked = True
        Me.chkShowTrajectoryPlotInReport.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Help.SetHelpKeyword(Me.chkShowTrajectoryPlotInReport, resources.GetString("chkShowTrajectoryPlotInReport.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.chkShowTrajectoryPlotInReport, CType(resources.GetObject("chkShowTrajectoryPlotInReport.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.chkShowTrajectoryPlotInReport.ImageKey = My.Resources.Resources.sPressYoke
        Me.chkShowTrajectoryPlotInReport.Name = "chkShowTrajectoryPlotInReport"
        Me.Help.SetShowHelp(Me.chkShowTrajectoryPlotInReport, CType(resources.GetObject("chkShowTrajectoryPlotInReport.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.chkShowTrajectoryPlotInReport, resources.GetString("chkShowTrajectoryPlotInReport.ToolTip"))
        Me.chkShowTrajectoryPlotInReport.UseVisualStyleBackColor = True
        '
        'chkShowPositionPlotInReport
        '
        resources.ApplyResources(Me.chkShowPositionPlotInReport, "chkShowPositionPlotInReport")
        Me.chkShowPositionPlotInReport.Checked = True
        Me.chkShowPositionPlotInReport.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Help.SetHelpKeyword(Me.chkShowPositionPlotInReport, resources.GetString("chkShowPositionPlotInReport.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.chkShowPositionPlotInReport, CType(resources.GetObject("chkShowPositionPlotInReport.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.chkShowPositionPlotInReport.ImageKey = My.Resources.Resources.sPressYoke
        Me.chkShowPositionPlotInReport.Name = "chkShowPositionPlotInReport"
        Me.Help.SetShowHelp(Me.chkShowPositionPlotInReport, CType(resources.GetObject("chkShowPositionPlotInReport.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.chkShowPositionPlotInReport, resources.GetString("chkShowPositionPlotInReport.ToolTip"))
        Me.chkShowPositionPlotInReport.UseVisualStyleBackColor = True
        '
        'chkShowForcePlotInReport
        '
        resources.ApplyResources(Me.chkShowForcePlotInReport, "chkShowForcePlotInReport")
        Me.chkShowForcePlotInReport.Checked = True
        Me.chkShowForcePlotInReport.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Help.SetHelpKeyword(Me.chkShowForcePlotInReport, resources.GetString("chkShowForcePlotInReport.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.chkShowForcePlotInReport, CType(resources.GetObject("chkShowForcePlotInReport.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.chkShowForcePlotInReport.ImageKey = My.Resources.Resources.sPressYoke
        Me.chkShowForcePlotInReport.Name = "chkShowForcePlotInReport"
        Me.Help.SetShowHelp(Me.chkShowForcePlotInReport, CType(resources.GetObject("chkShowForcePlotInReport.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.chkShowForcePlotInReport, resources.GetString("chkShowForcePlotInReport.ToolTip"))
        Me.chkShowForcePlotInReport.UseVisualStyleBackColor = True
        '
        'chkShowPressurePlotInReport
        '
        resources.ApplyResources(Me.chkShowPressurePlotInReport, "chkShowPressurePlotInReport")
        Me.chkShowPressurePlotInReport.Checked = True
        Me.chkShowPressurePlotInReport.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Help.SetHelpKeyword(Me.chkShowPressurePlotInReport, resources.GetString("chkShowPressurePlotInReport.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.chkShowPressurePlotInReport, CType(resources.GetObject("chkShowPressurePlotInReport.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.chkShowPressurePlotInReport.ImageKey = My.Resources.Resources.sPressYoke
        Me.chkShowPressurePlotInReport.Name = "chkShowPressurePlotInReport"
        Me.Help.SetShowHelp(Me.chkShowPressurePlotInReport, CType(resources.GetObject("chkShowPressurePlotInReport.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.chkShowPressurePlotInReport, resources.GetString("chkShowPressurePlotInReport.ToolTip"))
        Me.chkShowPressurePlotInReport.UseVisualStyleBackColor = True
        '
        'btnReportTemplateExport
        '
        Me.Help.SetHelpKeyword(Me.btnReportTemplateExport, resources.GetString("btnReportTemplateExport.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnReportTemplateExport, CType(resources.GetObject("btnReportTemplateExport.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.btnReportTemplateExport.ImageKey = My.Resources.Resources.sPressYoke
        resources.ApplyResources(Me.btnReportTemplateExport, "btnReportTemplateExport")
        Me.btnReportTemplateExport.Name = "btnReportTemplateExport"
        Me.Help.SetShowHelp(Me.btnReportTemplateExport, CType(resources.GetObject("btnReportTemplateExport.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnReportTemplateExport, resources.GetString("btnReportTemplateExport.ToolTip"))
        Me.btnReportTemplateExport.UseVisualStyleBackColor = True
        '
        'btnTemplateReportFileSearch
        '
        Me.Help.SetHelpKeyword(Me.btnTemplateReportFileSearch, resources.GetString("btnTemplateReportFileSearch.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnTemplateReportFileSearch, CType(resources.GetObject("btnTemplateReportFileSearch.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.btnTemplateReportFileSearch.ImageKey = My.Resources.Resources.sPressYoke
        resources.ApplyResources(Me.btnTemplateReportFileSearch, "btnTemplateReportFileSearch")
        Me.btnTemplateReportFileSearch.Name = "btnTemplateReportFileSearch"
        Me.Help.SetShowHelp(Me.btnTemplateReportFileSearch, CType(resources.GetObject("btnTemplateReportFileSearch.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnTemplateReportFileSearch, resources.GetString("btnTemplateReportFileSearch.ToolTip"))
        Me.btnTemplateReportFileSearch.UseVisualStyleBackColor = True
        '
        'txtTemplateReportFile
        '
        Me.Help.SetHelpKeyword(Me.txtTemplateReportFile, resources.GetString("txtTemplateReportFile.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.txtTemplateReportFile, CType(resources.GetObject("txtTemplateReportFile.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.txtTemplateReportFile, "txtTemplateReportFile")
        Me.txtTemplateReportFile.Name = "txtTemplateReportFile"
        Me.Help.SetShowHelp(Me.txtTemplateReportFile, CType(resources.GetObject("txtTemplateReportFile.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.txtTemplateReportFile, resources.GetString("txtTemplateReportFile.ToolTip"))
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.ImageKey = My.Resources.Resources.sPressYoke
        Me.Label34.Name = "Label34"
        Me.Help.SetShowHelp(Me.Label34, CType(resources.GetObject("Label34.ShowHelp"), Boolean))
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.ImageKey = My.Resources.Resources.sPressYoke
        Me.Label33.Name = "Label33"
        Me.Help.SetShowHelp(Me.Label33, CType(resources.GetObject("Label33.ShowHelp"), Boolean))
        '
        'txtUserAddress
        '
        Me.Help.SetHelpKeyword(Me.txtUserAddress, resources.GetString("txtUserAddress.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.txtUserAddress, CType(resources.GetObject("txtUserAddress.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.txtUserAddress, "txtUserAddress")
        Me.txtUserAddress.Name = "txtUserAddress"
        Me.Help.SetShowHelp(Me.txtUserAddress, CType(resources.GetObject("txtUserAddress.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.txtUserAddress, resources.GetString("txtUserAddress.ToolTip"))
        '
        'tabSettingsHinge
        '
        Me.tabSettingsHinge.Controls.Add(Me.txtSetHelpHinge)
        Me.tabSettingsHinge.Controls.Add(Me.GroupBox8)
        Me.tabSettingsHinge.Controls.Add(Me.GroupBox6)
        Me.Help.SetHelpKeyword(Me.tabSettingsHinge, resources.GetString("tabSettingsHinge.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.tabSettingsHinge, CType(resources.GetObject("tabSettingsHinge.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.tabSettingsHinge, "tabSettingsHinge")
        Me.tabSettingsHinge.Name = "tabSettingsHinge"
        Me.Help.SetShowHelp(Me.tabSettingsHinge, CType(resources.GetObject("tabSettingsHinge.ShowHelp"), Boolean))
        Me.tabSettingsHinge.UseVisualStyleBackColor = True
        '
        'txtSetHelpHinge
        '
        Me.Help.SetHelpKeyword(Me.txtSetHelpHinge, resources.GetString("txtSetHelpHinge.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.txtSetHelpHinge, CType(resources.GetObject("txtSetHelpHinge.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.txtSetHelpHinge, "txtSetHelpHinge")
        Me.txtSetHelpHinge.Name = "txtSetHelpHinge"
        Me.Help.SetShowHelp(Me.txtSetHelpHinge, CType(resources.GetObject("txtSetHelpHinge.ShowHelp"), Boolean))
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label17)
        Me.GroupBox8.Controls.Add(Me.ptxSigmaBZulFactor)
        Me.GroupBox8.Controls.Add(Me.ptxSigmaZulFactor)
        Me.GroupBox8.Controls.Add(Me.ptxTauZulFactor)
        Me.GroupBox8.Controls.Add(Me.ptxPzulFactor)
        Me.GroupBox8.Controls.Add(Me.Label7)
        Me.GroupBox8.Controls.Add(Me.Label25)
        Me.GroupBox8.Controls.Add(Me.Label4)
        Me.GroupBox8.Controls.Add(Me.Label26)
        Me.GroupBox8.Controls.Add(Me.Label11)
        Me.GroupBox8.Controls.Add(Me.Label30)
        Me.GroupBox8.Controls.Add(Me.Label21)
        Me.GroupBox8.Controls.Add(Me.Label22)
        Me.GroupBox8.Controls.Add(Me.Label23)
        Me.GroupBox8.Controls.Add(Me.Label15)
        Me.GroupBox8.Controls.Add(Me.Label24)
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.Name = "GroupBox8"
        Me.Help.SetShowHelp(Me.GroupBox8, CType(resources.GetObject("GroupBox8.ShowHelp"), Boolean))
        Me.GroupBox8.TabStop = False
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ImageKey = My.Resources.Resources.sPressYoke
        Me.Label17.Name = "Label17"
        Me.Help.SetShowHelp(Me.Label17, CType(resources.GetObject("Label17.ShowHelp"), Boolean))
        '
        'ptxSigmaBZulFactor
        '
        Me.Help.SetHelpKeyword(Me.ptxSigmaBZulFactor, resources.GetString("ptxSigmaBZulFactor.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptxSigmaBZulFactor, CType(resources.GetObject("ptxSigmaBZulFactor.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptxSigmaBZulFactor, "ptxSigmaBZulFactor")
        Me.ptxSigmaBZulFactor.Name = "ptxSigmaBZulFactor"
        Me.Help.SetShowHelp(Me.ptxSigmaBZulFactor, CType(resources.GetObject("ptxSigmaBZulFactor.ShowHelp"), Boolean))
        Me.ptxSigmaBZulFactor.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxSigmaBZulFactor.TextUnit = " · Rm"
        Me.ptxSigmaBZulFactor.TextValue = "0,2"
        Me.ptxSigmaBZulFactor.TextWidth = 56
        Me.ptxSigmaBZulFactor.UnitWidth = 39
        Me.ptxSigmaBZulFactor.Value = 0.2R
        '
        'ptxSigmaZulFactor
        '
        Me.Help.SetHelpKeyword(Me.ptxSigmaZulFactor, resources.GetString("ptxSigmaZulFactor.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptxSigmaZulFactor, CType(resources.GetObject("ptxSigmaZulFactor.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptxSigmaZulFactor, "ptxSigmaZulFactor")
        Me.ptxSigmaZulFactor.Name = "ptxSigmaZulFactor"
        Me.Help.SetShowHelp(Me.ptxSigmaZulFactor, CType(resources.GetObject("ptxSigmaZulFactor.ShowHelp"), Boolean))
        Me.ptxSigmaZulFactor.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxSigmaZulFactor.TextUnit = " · Rm"
        Me.ptxSigmaZulFactor.TextValue = "0,2"
        Me.ptxSigmaZulFactor.TextWidth = 56
        Me.ptxSigmaZulFactor.UnitWidth = 39
        Me.ptxSigmaZulFactor.Value = 0.2R
        '
        'ptxTauZulFactor
        '
        Me.Help.SetHelpKeyword(Me.ptxTauZulFactor, resources.GetString("ptxTauZulFactor.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptxTauZulFactor, CType(resources.GetObject("ptxTauZulFactor.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptxTauZulFactor, "ptxTauZulFactor")
        Me.ptxTauZulFactor.Name = "ptxTauZulFactor"
        Me.Help.SetShowHelp(Me.ptxTauZulFactor, CType(resources.GetObject("ptxTauZulFactor.ShowHelp"), Boolean))
        Me.ptxTauZulFactor.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxTauZulFactor.TextUnit = " · Rm"
        Me.ptxTauZulFactor.TextValue = "0,15"
        Me.ptxTauZulFactor.TextWidth = 56
        Me.ptxTauZulFactor.UnitWidth = 39
        Me.ptxTauZulFactor.Value = 0.15R
        '
        'ptxPzulFactor
        '
        Me.Help.SetHelpKeyword(Me.ptxPzulFactor, resources.GetString("ptxPzulFactor.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptxPzulFactor, CType(resources.GetObject("ptxPzulFactor.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptxPzulFactor, "ptxPzulFactor")
        Me.ptxPzulFactor.Name = "ptxPzulFactor"
        Me.Help.SetShowHelp(Me.ptxPzulFactor, CType(resources.GetObject("ptxPzulFactor.ShowHelp"), Boolean))
        Me.ptxPzulFactor.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxPzulFactor.TextUnit = " · Rm"
        Me.ptxPzulFactor.TextValue = "0,25"
        Me.ptxPzulFactor.TextWidth = 56
        Me.ptxPzulFactor.UnitWidth = 39
        Me.ptxPzulFactor.Value = 0.25R
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ImageKey = My.Resources.Resources.sPressYoke
        Me.Label7.Name = "Label7"
        Me.Help.SetShowHelp(Me.Label7, CType(resources.GetObject("Label7.ShowHelp"), Boolean))
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.ImageKey = My.Resources.Resources.sPressYoke
        Me.Label25.Name = "Label25"
        Me.Help.SetShowHelp(Me.Label25, CType(resources.GetObject("Label25.ShowHelp"), Boolean))
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ImageKey = My.Resources.Resources.sPressYoke
        Me.Label4.Name = "Label4"
        Me.Help.SetShowHelp(Me.Label4, CType(resources.GetObject("Label4.ShowHelp"), Boolean))
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.ImageKey = My.Resources.Resources.sPressYoke
        Me.Label26.Name = "Label26"
        Me.Help.SetShowHelp(Me.Label26, CType(resources.GetObject("Label26.ShowHelp"), Boolean))
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ImageKey = My.Resources.Resources.sPressYoke
        Me.Label11.Name = "Label11"
        Me.Help.SetShowHelp(Me.Label11, CType(resources.GetObject("Label11.ShowHelp"), Boolean))
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.ImageKey = My.Resources.Resources.sPressYoke
        Me.Label30.Name = "Label30"
        Me.Help.SetShowHelp(Me.Label30, CType(resources.GetObject("Label30.ShowHelp"), Boolean))
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.ImageKey = My.Resources.Resources.sPressYoke
        Me.Label21.Name = "Label21"
        Me.Help.SetShowHelp(Me.Label21, CType(resources.GetObject("Label21.ShowHelp"), Boolean))
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.ImageKey = My.Resources.Resources.sPressYoke
        Me.Label22.Name = "Label22"
        Me.Help.SetShowHelp(Me.Label22, CType(resources.GetObject("Label22.ShowHelp"), Boolean))
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.ImageKey = My.Resources.Resources.sPressYoke
        Me.Label23.Name = "Label23"
        Me.Help.SetShowHelp(Me.Label23, CType(resources.GetObject("Label23.ShowHelp"), Boolean))
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ImageKey = My.Resources.Resources.sPressYoke
        Me.Label15.Name = "Label15"
        Me.Help.SetShowHelp(Me.Label15, CType(resources.GetObject("Label15.ShowHelp"), Boolean))
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.ImageKey = My.Resources.Resources.sPressYoke
        Me.Label24.Name = "Label24"
        Me.Help.SetShowHelp(Me.Label24, CType(resources.GetObject("Label24.ShowHelp"), Boolean))
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ptxDFactor)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.Help.SetShowHelp(Me.GroupBox6, CType(resources.GetObject("GroupBox6.ShowHelp"), Boolean))
        Me.GroupBox6.TabStop = False
        '
        'ptxDFactor
        '
        Me.Help.SetHelpKeyword(Me.ptxDFactor, resources.GetString("ptxDFactor.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptxDFactor, CType(resources.GetObject("ptxDFactor.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptxDFactor, "ptxDFactor")
        Me.ptxDFactor.Name = "ptxDFactor"
        Me.Help.SetShowHelp(Me.ptxDFactor, CType(resources.GetObject("ptxDFactor.ShowHelp"), Boolean))
        Me.ptxDFactor.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxDFactor.TextUnit = " · d"
        Me.ptxDFactor.TextValue = "3"
        Me.ptxDFactor.TextWidth = 56
        Me.ptxDFactor.UnitWidth = 39
        Me.ptxDFactor.Value = 3.0R
        '
        'tabSettingRopes
        '
        Me.tabSettingRopes.Controls.Add(Me.txtSetHelpRope)
        Me.tabSettingRopes.Controls.Add(Me.ptbEModulSTD)
        Me.Help.SetHelpKeyword(Me.tabSettingRopes, resources.GetString("tabSettingRopes.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.tabSettingRopes, CType(resources.GetObject("tabSettingRopes.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.tabSettingRopes, "tabSettingRopes")
        Me.tabSettingRopes.Name = "tabSettingRopes"
        Me.Help.SetShowHelp(Me.tabSettingRopes, CType(resources.GetObject("tabSettingRopes.ShowHelp"), Boolean))
        Me.tabSettingRopes.UseVisualStyleBackColor = True
        '
        'txtSetHelpRope
        '
        Me.Help.SetHelpKeyword(Me.txtSetHelpRope, resources.GetString("txtSetHelpRope.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.txtSetHelpRope, CType(resources.GetObject("txtSetHelpRope.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.txtSetHelpRope, "txtSetHelpRope")
        Me.txtSetHelpRope.Name = "txtSetHelpRope"
        Me.Help.SetShowHelp(Me.txtSetHelpRope, CType(resources.GetObject("txtSetHelpRope.ShowHelp"), Boolean))
        '
        'ptbEModulSTD
        '
        Me.Help.SetHelpKeyword(Me.ptbEModulSTD, resources.GetString("ptbEModulSTD.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbEModulSTD, CType(resources.GetObject("ptbEModulSTD.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbEModulSTD, "ptbEModulSTD")
        Me.ptbEModulSTD.Name = "ptbEModulSTD"
        Me.Help.SetShowHelp(Me.ptbEModulSTD, CType(resources.GetObject("ptbEModulSTD.ShowHelp"), Boolean))
        Me.ptbEModulSTD.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbEModulSTD.TextUnit = "N/m²"
        Me.ptbEModulSTD.TextValue = "1,0E+10"
        Me.ptbEModulSTD.TextWidth = 56
        Me.ptbEModulSTD.UnitWidth = 39
        Me.ptbEModulSTD.Value = 10000000000.0R
        '
        'btnCancelSettings
        '
        Me.btnCancelSettings.ImageKey = My.Resources.Resources.sPressYoke
        resources.ApplyResources(Me.btnCancelSettings, "btnCancelSettings")
        Me.btnCancelSettings.Name = "btnCancelSettings"
        Me.Help.SetShowHelp(Me.btnCancelSettings, CType(resources.GetObject("btnCancelSettings.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnCancelSettings, resources.GetString("btnCancelSettings.ToolTip"))
        Me.btnCancelSettings.UseVisualStyleBackColor = True
        '
        'btnSaveSettings
        '
        resources.ApplyResources(Me.btnSaveSettings, "btnSaveSettings")
        Me.btnSaveSettings.ImageKey = My.Resources.Resources.sPressYoke
        Me.btnSaveSettings.Name = "btnSaveSettings"
        Me.Help.SetShowHelp(Me.btnSaveSettings, CType(resources.GetObject("btnSaveSettings.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnSaveSettings, resources.GetString("btnSaveSettings.ToolTip"))
        Me.btnSaveSettings.UseVisualStyleBackColor = True
        '
        'tabBasicInput
        '
        Me.tabBasicInput.Controls.Add(Me.lblPredError)
        Me.tabBasicInput.Controls.Add(Me.Label13)
        Me.tabBasicInput.Controls.Add(Me.lblVersion)
        Me.tabBasicInput.Controls.Add(Me.btnSettings)
        Me.tabBasicInput.Controls.Add(Me.grpProject)
        Me.tabBasicInput.Controls.Add(Me.GroupBox3)
        Me.tabBasicInput.Controls.Add(Me.GroupBox2)
        Me.tabBasicInput.Controls.Add(Me.GroupBox1)
        Me.Help.SetHelpKeyword(Me.tabBasicInput, resources.GetString("tabBasicInput.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.tabBasicInput, CType(resources.GetObject("tabBasicInput.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.tabBasicInput, "tabBasicInput")
        Me.tabBasicInput.Name = "tabBasicInput"
        Me.Help.SetShowHelp(Me.tabBasicInput, CType(resources.GetObject("tabBasicInput.ShowHelp"), Boolean))
        Me.tabBasicInput.UseVisualStyleBackColor = True
        '
        'lblPredError
        '
        resources.ApplyResources(Me.lblPredError, "lblPredError")
        Me.lblPredError.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblPredError.Name = "lblPredError"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ImageKey = My.Resources.Resources.sPressYoke
        Me.Label13.Name = "Label13"
        Me.Help.SetShowHelp(Me.Label13, CType(resources.GetObject("Label13.ShowHelp"), Boolean))
        '
        'lblVersion
        '
        resources.ApplyResources(Me.lblVersion, "lblVersion")
        Me.lblVersion.ImageKey = My.Resources.Resources.sPressYoke
        Me.lblVersion.Name = "lblVersion"
        Me.Help.SetShowHelp(Me.lblVersion, CType(resources.GetObject("lblVersion.ShowHelp"), Boolean))
        '
        'btnSettings
        '
        Me.Help.SetHelpKeyword(Me.btnSettings, resources.GetString("btnSettings.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnSettings, CType(resources.GetObject("btnSettings.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.btnSettings, "btnSettings")
        Me.btnSettings.Name = "btnSettings"
        Me.Help.SetShowHelp(Me.btnSettings, CType(resources.GetObject("btnSettings.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnSettings, resources.GetString("btnSettings.ToolTip"))
        Me.btnSettings.UseVisualStyleBackColor = True
        '
        'grpProject
        '
        Me.grpProject.Controls.Add(Me.btnNewDocument)
        Me.grpProject.Controls.Add(Me.btnSaveDocument)
        Me.grpProject.Controls.Add(Me.btnLoadDocument)
        Me.grpProject.Controls.Add(Me.txtProjectInfo)
        resources.ApplyResources(Me.grpProject, "grpProject")
        Me.grpProject.Name = "grpProject"
        Me.Help.SetShowHelp(Me.grpProject, CType(resources.GetObject("grpProject.ShowHelp"), Boolean))
        Me.grpProject.TabStop = False
        '
        'btnNewDocument
        '
        Me.Help.SetHelpKeyword(Me.btnNewDocument, resources.GetString("btnNewDocument.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnNewDocument, CType(resources.GetObject("btnNewDocument.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.btnNewDocument, "btnNewDocument")
        Me.btnNewDocument.Name = "btnNewDocument"
        Me.Help.SetShowHelp(Me.btnNewDocument, CType(resources.GetObject("btnNewDocument.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnNewDocument, resources.GetString("btnNewDocument.ToolTip"))
        Me.btnNewDocument.UseVisualStyleBackColor = True
        '
        'btnSaveDocument
        '
        Me.Help.SetHelpKeyword(Me.btnSaveDocument, resources.GetString("btnSaveDocument.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnSaveDocument, CType(resources.GetObject("btnSaveDocument.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.btnSaveDocument, "btnSaveDocument")
        Me.btnSaveDocument.Name = "btnSaveDocument"
        Me.Help.SetShowHelp(Me.btnSaveDocument, CType(resources.GetObject("btnSaveDocument.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnSaveDocument, resources.GetString("btnSaveDocument.ToolTip"))
        Me.btnSaveDocument.UseVisualStyleBackColor = True
        '
        'btnLoadDocument
        '
        Me.Help.SetHelpKeyword(Me.btnLoadDocument, resources.GetString("btnLoadDocument.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnLoadDocument, CType(resources.GetObject("btnLoadDocument.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.btnLoadDocument, "btnLoadDocument")
        Me.btnLoadDocument.Name = "btnLoadDocument"
        Me.Help.SetShowHelp(Me.btnLoadDocument, CType(resources.GetObject("btnLoadDocument.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnLoadDocument, resources.GetString("btnLoadDocument.ToolTip"))
        Me.btnLoadDocument.UseVisualStyleBackColor = True
        '
        'txtProjectInfo
        '
        Me.Help.SetHelpKeyword(Me.txtProjectInfo, resources.GetString("txtProjectInfo.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.txtProjectInfo, CType(resources.GetObject("txtProjectInfo.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.txtProjectInfo, "txtProjectInfo")
        Me.txtProjectInfo.Name = "txtProjectInfo"
        Me.Help.SetShowHelp(Me.txtProjectInfo, CType(resources.GetObject("txtProjectInfo.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.txtProjectInfo, resources.GetString("txtProjectInfo.ToolTip"))
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbLid)
        Me.GroupBox3.Controls.Add(Me.rbDoor)
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.Help.SetShowHelp(Me.GroupBox3, CType(resources.GetObject("GroupBox3.ShowHelp"), Boolean))
        Me.GroupBox3.TabStop = False
        '
        'rbLid
        '
        resources.ApplyResources(Me.rbLid, "rbLid")
        Me.Help.SetHelpKeyword(Me.rbLid, resources.GetString("rbLid.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbLid, CType(resources.GetObject("rbLid.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbLid.ImageKey = My.Resources.Resources.sPressYoke
        Me.rbLid.Name = "rbLid"
        Me.Help.SetShowHelp(Me.rbLid, CType(resources.GetObject("rbLid.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.rbLid, resources.GetString("rbLid.ToolTip"))
        Me.rbLid.UseVisualStyleBackColor = True
        '
        'rbDoor
        '
        resources.ApplyResources(Me.rbDoor, "rbDoor")
        Me.rbDoor.Checked = True
        Me.Help.SetHelpKeyword(Me.rbDoor, resources.GetString("rbDoor.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbDoor, CType(resources.GetObject("rbDoor.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbDoor.ImageKey = My.Resources.Resources.sPressYoke
        Me.rbDoor.Name = "rbDoor"
        Me.Help.SetShowHelp(Me.rbDoor, CType(resources.GetObject("rbDoor.ShowHelp"), Boolean))
        Me.rbDoor.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rbDoor, resources.GetString("rbDoor.ToolTip"))
        Me.rbDoor.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rbRect)
        Me.GroupBox4.Controls.Add(Me.rbRound)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.Help.SetShowHelp(Me.GroupBox4, CType(resources.GetObject("GroupBox4.ShowHelp"), Boolean))
        Me.GroupBox4.TabStop = False
        '
        'rbRect
        '
        resources.ApplyResources(Me.rbRect, "rbRect")
        Me.Help.SetHelpKeyword(Me.rbRect, resources.GetString("rbRect.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbRect, CType(resources.GetObject("rbRect.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbRect.ImageKey = My.Resources.Resources.sPressYoke
        Me.rbRect.Name = "rbRect"
        Me.Help.SetShowHelp(Me.rbRect, CType(resources.GetObject("rbRect.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.rbRect, resources.GetString("rbRect.ToolTip"))
        Me.rbRect.UseVisualStyleBackColor = True
        '
        'rbRound
        '
        resources.ApplyResources(Me.rbRound, "rbRound")
        Me.rbRound.Checked = True
        Me.Help.SetHelpKeyword(Me.rbRound, resources.GetString("rbRound.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbRound, CType(resources.GetObject("rbRound.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbRound.ImageKey = My.Resources.Resources.sPressYoke
        Me.rbRound.Name = "rbRound"
        Me.Help.SetShowHelp(Me.rbRound, CType(resources.GetObject("rbRound.ShowHelp"), Boolean))
        Me.rbRound.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rbRound, resources.GetString("rbRound.ToolTip"))
        Me.rbRound.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ptxCDust)
        Me.GroupBox2.Controls.Add(Me.ptxPmax)
        Me.GroupBox2.Controls.Add(Me.ptxPstat)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.Help.SetShowHelp(Me.GroupBox2, CType(resources.GetObject("GroupBox2.ShowHelp"), Boolean))
        Me.GroupBox2.TabStop = False
        '
        'ptxCDust
        '
        Me.Help.SetHelpKeyword(Me.ptxCDust, resources.GetString("ptxCDust.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptxCDust, CType(resources.GetObject("ptxCDust.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptxCDust, "ptxCDust")
        Me.ptxCDust.Name = "ptxCDust"
        Me.Help.SetShowHelp(Me.ptxCDust, CType(resources.GetObject("ptxCDust.ShowHelp"), Boolean))
        Me.ptxCDust.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxCDust.TextUnit = "kg/m³"
        Me.ptxCDust.TextValue = "0,75"
        Me.ptxCDust.TextWidth = 56
        Me.ptxCDust.UnitWidth = 50
        Me.ptxCDust.Value = 0.75R
        '
        'ptxPmax
        '
        Me.Help.SetHelpKeyword(Me.ptxPmax, resources.GetString("ptxPmax.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptxPmax, CType(resources.GetObject("ptxPmax.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptxPmax, "ptxPmax")
        Me.ptxPmax.Name = "ptxPmax"
        Me.Help.SetShowHelp(Me.ptxPmax, CType(resources.GetObject("ptxPmax.ShowHelp"), Boolean))
        Me.ptxPmax.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxPmax.TextUnit = "bar"
        Me.ptxPmax.TextValue = "9"
        Me.ptxPmax.TextWidth = 56
        Me.ptxPmax.UnitWidth = 50
        Me.ptxPmax.Value = 9.0R
        '
        'ptxPstat
        '
        Me.Help.SetHelpKeyword(Me.ptxPstat, resources.GetString("ptxPstat.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptxPstat, CType(resources.GetObject("ptxPstat.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptxPstat, "ptxPstat")
        Me.ptxPstat.Name = "ptxPstat"
        Me.Help.SetShowHelp(Me.ptxPstat, CType(resources.GetObject("ptxPstat.ShowHelp"), Boolean))
        Me.ptxPstat.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxPstat.TextUnit = "bar"
        Me.ptxPstat.TextValue = "0,1"
        Me.ptxPstat.TextWidth = 56
        Me.ptxPstat.UnitWidth = 50
        Me.ptxPstat.Value = 0.1R
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnVolumeDesigner)
        Me.GroupBox1.Controls.Add(Me.GroupBox11)
        Me.GroupBox1.Controls.Add(Me.ptxV)
        Me.GroupBox1.Controls.Add(Me.ptxKSt)
        Me.GroupBox1.Controls.Add(Me.ptxHzuD)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.Help.SetShowHelp(Me.GroupBox1, CType(resources.GetObject("GroupBox1.ShowHelp"), Boolean))
        Me.GroupBox1.TabStop = False
        '
        'btnVolumeDesigner
        '
        Me.Help.SetHelpKeyword(Me.btnVolumeDesigner, resources.GetString("btnVolumeDesigner.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnVolumeDesigner, CType(resources.GetObject("btnVolumeDesigner.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.btnVolumeDesigner, "btnVolumeDesigner")
        Me.btnVolumeDesigner.Name = "btnVolumeDesigner"
        Me.Help.SetShowHelp(Me.btnVolumeDesigner, CType(resources.GetObject("btnVolumeDesigner.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnVolumeDesigner, resources.GetString("btnVolumeDesigner.ToolTip"))
        Me.btnVolumeDesigner.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.lblAutoCount)
        Me.GroupBox11.Controls.Add(Me.lblAutoArea)
        Me.GroupBox11.Controls.Add(Me.btnCalcAe)
        Me.GroupBox11.Controls.Add(Me.ptxAe)
        Me.GroupBox11.Controls.Add(Me.ptxAeCount)
        Me.Help.SetHelpKeyword(Me.GroupBox11, resources.GetString("GroupBox11.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.GroupBox11, CType(resources.GetObject("GroupBox11.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.GroupBox11, "GroupBox11")
        Me.GroupBox11.Name = "GroupBox11"
        Me.Help.SetShowHelp(Me.GroupBox11, CType(resources.GetObject("GroupBox11.ShowHelp"), Boolean))
        Me.GroupBox11.TabStop = False
        '
        'lblAutoCount
        '
        Me.lblAutoCount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.lblAutoCount, "lblAutoCount")
        Me.lblAutoCount.Name = "lblAutoCount"
        Me.Help.SetShowHelp(Me.lblAutoCount, CType(resources.GetObject("lblAutoCount.ShowHelp"), Boolean))
        '
        'lblAutoArea
        '
        Me.lblAutoArea.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.lblAutoArea, "lblAutoArea")
        Me.lblAutoArea.Name = "lblAutoArea"
        '
        'btnCalcAe
        '
        Me.Help.SetHelpKeyword(Me.btnCalcAe, resources.GetString("btnCalcAe.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnCalcAe, CType(resources.GetObject("btnCalcAe.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.btnCalcAe, "btnCalcAe")
        Me.btnCalcAe.Name = "btnCalcAe"
        Me.Help.SetShowHelp(Me.btnCalcAe, CType(resources.GetObject("btnCalcAe.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnCalcAe, resources.GetString("btnCalcAe.ToolTip"))
        Me.btnCalcAe.UseVisualStyleBackColor = True
        '
        'ptxAe
        '
        Me.Help.SetHelpKeyword(Me.ptxAe, resources.GetString("ptxAe.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptxAe, CType(resources.GetObject("ptxAe.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptxAe, "ptxAe")
        Me.ptxAe.Name = "ptxAe"
        Me.Help.SetShowHelp(Me.ptxAe, CType(resources.GetObject("ptxAe.ShowHelp"), Boolean))
        Me.ptxAe.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxAe.TextUnit = "m²"
        Me.ptxAe.TextValue = "0"
        Me.ptxAe.TextWidth = 56
        Me.ptxAe.UnitWidth = 50
        Me.ptxAe.Value = 0.0R
        '
        'ptxAeCount
        '
        Me.Help.SetHelpKeyword(Me.ptxAeCount, resources.GetString("ptxAeCount.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptxAeCount, CType(resources.GetObject("ptxAeCount.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptxAeCount, "ptxAeCount")
        Me.ptxAeCount.Name = "ptxAeCount"
        Me.Help.SetShowHelp(Me.ptxAeCount, CType(resources.GetObject("ptxAeCount.ShowHelp"), Boolean))
        Me.ptxAeCount.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxAeCount.TextUnit = ""
        Me.ptxAeCount.TextValue = "0"
        Me.ptxAeCount.TextWidth = 56
        Me.ptxAeCount.UnitWidth = 50
        Me.ptxAeCount.Value = 0.0R
        '
        'ptxV
        '
        Me.Help.SetHelpKeyword(Me.ptxV, resources.GetString("ptxV.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptxV, CType(resources.GetObject("ptxV.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptxV, "ptxV")
        Me.ptxV.Name = "ptxV"
        Me.Help.SetShowHelp(Me.ptxV, CType(resources.GetObject("ptxV.ShowHelp"), Boolean))
        Me.ptxV.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxV.TextUnit = "m³"
        Me.ptxV.TextValue = "0"
        Me.ptxV.TextWidth = 56
        Me.ptxV.UnitWidth = 50
        Me.ptxV.Value = 0.0R
        '
        'ptxKSt
        '
        Me.Help.SetHelpKeyword(Me.ptxKSt, resources.GetString("ptxKSt.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptxKSt, CType(resources.GetObject("ptxKSt.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptxKSt, "ptxKSt")
        Me.ptxKSt.Name = "ptxKSt"
        Me.Help.SetShowHelp(Me.ptxKSt, CType(resources.GetObject("ptxKSt.ShowHelp"), Boolean))
        Me.ptxKSt.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxKSt.TextUnit = "bar·m/s"
        Me.ptxKSt.TextValue = "0"
        Me.ptxKSt.TextWidth = 56
        Me.ptxKSt.UnitWidth = 50
        Me.ptxKSt.Value = 0.0R
        '
        'ptxHzuD
        '
        Me.Help.SetHelpKeyword(Me.ptxHzuD, resources.GetString("ptxHzuD.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptxHzuD, CType(resources.GetObject("ptxHzuD.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptxHzuD, "ptxHzuD")
        Me.ptxHzuD.Name = "ptxHzuD"
        Me.Help.SetShowHelp(Me.ptxHzuD, CType(resources.GetObject("ptxHzuD.ShowHelp"), Boolean))
        Me.ptxHzuD.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxHzuD.TextUnit = ""
        Me.ptxHzuD.TextValue = "0"
        Me.ptxHzuD.TextWidth = 56
        Me.ptxHzuD.UnitWidth = 50
        Me.ptxHzuD.Value = 0.0R
        '
        'tabPressure
        '
        Me.tabPressure.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tabPressure.Controls.Add(Me.lblTopen)
        Me.tabPressure.Controls.Add(Me.Label47)
        Me.tabPressure.Controls.Add(Me.Label48)
        Me.tabPressure.Controls.Add(Me.Label49)
        Me.tabPressure.Controls.Add(Me.txtSetHelpPressure)
        Me.tabPressure.Controls.Add(Me.Label35)
        Me.tabPressure.Controls.Add(Me.Label31)
        Me.tabPressure.Controls.Add(Me.Label32)
        Me.tabPressure.Controls.Add(Me.Label27)
        Me.tabPressure.Controls.Add(Me.lblPred)
        Me.tabPressure.Controls.Add(Me.Label3)
        Me.tabPressure.Controls.Add(Me.lblDpDt)
        Me.tabPressure.Controls.Add(Me.Label2)
        Me.tabPressure.Controls.Add(Me.lblEf)
        Me.tabPressure.Controls.Add(Me.Label1)
        Me.tabPressure.Controls.Add(Me.plotPressure)
        Me.Help.SetHelpKeyword(Me.tabPressure, resources.GetString("tabPressure.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.tabPressure, CType(resources.GetObject("tabPressure.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.tabPressure, "tabPressure")
        Me.tabPressure.Name = "tabPressure"
        Me.Help.SetShowHelp(Me.tabPressure, CType(resources.GetObject("tabPressure.ShowHelp"), Boolean))
        '
        'lblTopen
        '
        resources.ApplyResources(Me.lblTopen, "lblTopen")
        Me.lblTopen.ImageKey = My.Resources.Resources.sPressYoke
        Me.lblTopen.Name = "lblTopen"
        Me.Help.SetShowHelp(Me.lblTopen, CType(resources.GetObject("lblTopen.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblTopen, resources.GetString("lblTopen.ToolTip"))
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.Name = "Label47"
        Me.Help.SetShowHelp(Me.Label47, CType(resources.GetObject("Label47.ShowHelp"), Boolean))
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.Name = "Label48"
        Me.Help.SetShowHelp(Me.Label48, CType(resources.GetObject("Label48.ShowHelp"), Boolean))
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.ImageKey = My.Resources.Resources.sPressYoke
        Me.Label49.Name = "Label49"
        Me.Help.SetShowHelp(Me.Label49, CType(resources.GetObject("Label49.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label49, resources.GetString("Label49.ToolTip"))
        '
        'txtSetHelpPressure
        '
        Me.Help.SetHelpKeyword(Me.txtSetHelpPressure, resources.GetString("txtSetHelpPressure.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.txtSetHelpPressure, CType(resources.GetObject("txtSetHelpPressure.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.txtSetHelpPressure, "txtSetHelpPressure")
        Me.txtSetHelpPressure.Name = "txtSetHelpPressure"
        Me.Help.SetShowHelp(Me.txtSetHelpPressure, CType(resources.GetObject("txtSetHelpPressure.ShowHelp"), Boolean))
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        Me.Help.SetShowHelp(Me.Label35, CType(resources.GetObject("Label35.ShowHelp"), Boolean))
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        Me.Help.SetShowHelp(Me.Label31, CType(resources.GetObject("Label31.ShowHelp"), Boolean))
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'lblPred
        '
        resources.ApplyResources(Me.lblPred, "lblPred")
        Me.lblPred.ImageKey = My.Resources.Resources.sPressYoke
        Me.lblPred.Name = "lblPred"
        Me.Help.SetShowHelp(Me.lblPred, CType(resources.GetObject("lblPred.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblPred, resources.GetString("lblPred.ToolTip"))
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ImageKey = My.Resources.Resources.sPressYoke
        Me.Label3.Name = "Label3"
        Me.Help.SetShowHelp(Me.Label3, CType(resources.GetObject("Label3.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label3, resources.GetString("Label3.ToolTip"))
        '
        'lblDpDt
        '
        resources.ApplyResources(Me.lblDpDt, "lblDpDt")
        Me.lblDpDt.ImageKey = My.Resources.Resources.sPressYoke
        Me.lblDpDt.Name = "lblDpDt"
        Me.Help.SetShowHelp(Me.lblDpDt, CType(resources.GetObject("lblDpDt.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblDpDt, resources.GetString("lblDpDt.ToolTip"))
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ImageKey = My.Resources.Resources.sPressYoke
        Me.Label2.Name = "Label2"
        Me.Help.SetShowHelp(Me.Label2, CType(resources.GetObject("Label2.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label2, resources.GetString("Label2.ToolTip"))
        '
        'lblEf
        '
        resources.ApplyResources(Me.lblEf, "lblEf")
        Me.lblEf.ImageKey = My.Resources.Resources.sPressYoke
        Me.lblEf.Name = "lblEf"
        Me.Help.SetShowHelp(Me.lblEf, CType(resources.GetObject("lblEf.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblEf, resources.GetString("lblEf.ToolTip"))
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Help.SetHelpKeyword(Me.Label1, resources.GetString("Label1.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.Label1, CType(resources.GetObject("Label1.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Label1.ImageKey = My.Resources.Resources.sPressYoke
        Me.Label1.Name = "Label1"
        Me.Help.SetShowHelp(Me.Label1, CType(resources.GetObject("Label1.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        '
        'plotPressure
        '
        Me.plotPressure.AutoPrefix = False
        Me.plotPressure.AxesOutside = False
        Me.plotPressure.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.plotPressure.ConnectPoints = False
        resources.ApplyResources(Me.plotPressure, "plotPressure")
        Me.plotPressure.DrawColor = System.Drawing.Color.Black
        Me.plotPressure.DrawSize = 1
        Me.plotPressure.FixAxesOnScreen = False
        Me.plotPressure.LabelScale = 1.5R
        Me.plotPressure.Name = "plotPressure"
        Me.plotPressure.PicBottom = 50
        Me.plotPressure.PicLeft = 70
        Me.plotPressure.PicRight = 20
        Me.plotPressure.PicTop = 0
        Me.plotPressure.PlotBackColor = System.Drawing.Color.White
        Me.plotPressure.ShowControlBoxes = False
        Me.plotPressure.ShowGrid = False
        Me.Help.SetShowHelp(Me.plotPressure, CType(resources.GetObject("plotPressure.ShowHelp"), Boolean))
        Me.plotPressure.ShowInfo = False
        Me.plotPressure.XExponent = 1
        Me.plotPressure.XLabel = "t"
        Me.plotPressure.xPrefix = 1.0R
        Me.plotPressure.XUnit = "s"
        Me.plotPressure.YExponent = 1
        Me.plotPressure.YLabel = Nothing
        Me.plotPressure.yPrefix = 1.0R
        Me.plotPressure.YUnit = "bar"
        Me.plotPressure.ZoomFitExact = False
        '
        'tabGraphs
        '
        Me.tabGraphs.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tabGraphs.Controls.Add(Me.btnTrajectory)
        Me.tabGraphs.Controls.Add(Me.btnRope1)
        Me.tabGraphs.Controls.Add(Me.lblHingeInfo)
        Me.tabGraphs.Controls.Add(Me.rbPosition)
        Me.tabGraphs.Controls.Add(Me.rbForce)
        Me.tabGraphs.Controls.Add(Me.rbPressure)
        Me.tabGraphs.Controls.Add(Me.btnHinge1)
        Me.tabGraphs.Controls.Add(Me.plotResult)
        Me.Help.SetHelpKeyword(Me.tabGraphs, resources.GetString("tabGraphs.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.tabGraphs, CType(resources.GetObject("tabGraphs.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.tabGraphs, "tabGraphs")
        Me.tabGraphs.Name = "tabGraphs"
        Me.Help.SetShowHelp(Me.tabGraphs, CType(resources.GetObject("tabGraphs.ShowHelp"), Boolean))
        '
        'btnTrajectory
        '
        Me.Help.SetHelpKeyword(Me.btnTrajectory, resources.GetString("btnTrajectory.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnTrajectory, CType(resources.GetObject("btnTrajectory.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.btnTrajectory.ImageKey = My.Resources.Resources.sPressYoke
        resources.ApplyResources(Me.btnTrajectory, "btnTrajectory")
        Me.btnTrajectory.Name = "btnTrajectory"
        Me.Help.SetShowHelp(Me.btnTrajectory, CType(resources.GetObject("btnTrajectory.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnTrajectory, resources.GetString("btnTrajectory.ToolTip"))
        Me.btnTrajectory.UseVisualStyleBackColor = True
        '
        'btnRope1
        '
        Me.Help.SetHelpKeyword(Me.btnRope1, resources.GetString("btnRope1.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnRope1, CType(resources.GetObject("btnRope1.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.btnRope1.ImageKey = My.Resources.Resources.sPressYoke
        resources.ApplyResources(Me.btnRope1, "btnRope1")
        Me.btnRope1.Name = "btnRope1"
        Me.Help.SetShowHelp(Me.btnRope1, CType(resources.GetObject("btnRope1.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnRope1, resources.GetString("btnRope1.ToolTip"))
        Me.btnRope1.UseVisualStyleBackColor = True
        '
        'lblHingeInfo
        '
        Me.lblHingeInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Help.SetHelpKeyword(Me.lblHingeInfo, resources.GetString("lblHingeInfo.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.lblHingeInfo, CType(resources.GetObject("lblHingeInfo.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.lblHingeInfo.ImageKey = My.Resources.Resources.sPressYoke
        resources.ApplyResources(Me.lblHingeInfo, "lblHingeInfo")
        Me.lblHingeInfo.Name = "lblHingeInfo"
        Me.Help.SetShowHelp(Me.lblHingeInfo, CType(resources.GetObject("lblHingeInfo.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lblHingeInfo, resources.GetString("lblHingeInfo.ToolTip"))
        '
        'rbPosition
        '
        resources.ApplyResources(Me.rbPosition, "rbPosition")
        Me.Help.SetHelpKeyword(Me.rbPosition, resources.GetString("rbPosition.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbPosition, CType(resources.GetObject("rbPosition.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbPosition.ImageKey = My.Resources.Resources.sPressYoke
        Me.rbPosition.Name = "rbPosition"
        Me.Help.SetShowHelp(Me.rbPosition, CType(resources.GetObject("rbPosition.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.rbPosition, resources.GetString("rbPosition.ToolTip"))
        Me.rbPosition.UseVisualStyleBackColor = True
        '
        'rbForce
        '
        resources.ApplyResources(Me.rbForce, "rbForce")
        Me.Help.SetHelpKeyword(Me.rbForce, resources.GetString("rbForce.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbForce, CType(resources.GetObject("rbForce.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbForce.ImageKey = My.Resources.Resources.sPressYoke
        Me.rbForce.Name = "rbForce"
        Me.Help.SetShowHelp(Me.rbForce, CType(resources.GetObject("rbForce.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.rbForce, resources.GetString("rbForce.ToolTip"))
        Me.rbForce.UseVisualStyleBackColor = True
        '
        'rbPressure
        '
        resources.ApplyResources(Me.rbPressure, "rbPressure")
        Me.Help.SetHelpKeyword(Me.rbPressure, resources.GetString("rbPressure.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbPressure, CType(resources.GetObject("rbPressure.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbPressure.ImageKey = My.Resources.Resources.sPressYoke
        Me.rbPressure.Name = "rbPressure"
        Me.Help.SetShowHelp(Me.rbPressure, CType(resources.GetObject("rbPressure.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.rbPressure, resources.GetString("rbPressure.ToolTip"))
        Me.rbPressure.UseVisualStyleBackColor = True
        '
        'btnHinge1
        '
        Me.Help.SetHelpKeyword(Me.btnHinge1, resources.GetString("btnHinge1.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnHinge1, CType(resources.GetObject("btnHinge1.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.btnHinge1.ImageKey = My.Resources.Resources.sPressYoke
        resources.ApplyResources(Me.btnHinge1, "btnHinge1")
        Me.btnHinge1.Name = "btnHinge1"
        Me.Help.SetShowHelp(Me.btnHinge1, CType(resources.GetObject("btnHinge1.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnHinge1, resources.GetString("btnHinge1.ToolTip"))
        Me.btnHinge1.UseVisualStyleBackColor = True
        '
        'plotResult
        '
        Me.plotResult.AutoPrefix = False
        Me.plotResult.AxesOutside = False
        Me.plotResult.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.plotResult.ConnectPoints = False
        resources.ApplyResources(Me.plotResult, "plotResult")
        Me.plotResult.DrawColor = System.Drawing.Color.Black
        Me.plotResult.DrawSize = 1
        Me.plotResult.FixAxesOnScreen = False
        Me.plotResult.LabelScale = 1.5R
        Me.plotResult.Name = "plotResult"
        Me.plotResult.PicBottom = 50
        Me.plotResult.PicLeft = 70
        Me.plotResult.PicRight = 20
        Me.plotResult.PicTop = 0
        Me.plotResult.PlotBackColor = System.Drawing.Color.White
        Me.plotResult.ShowControlBoxes = False
        Me.plotResult.ShowGrid = False
        Me.Help.SetShowHelp(Me.plotResult, CType(resources.GetObject("plotResult.ShowHelp"), Boolean))
        Me.plotResult.ShowInfo = False
        Me.plotResult.XExponent = 0
        Me.plotResult.XLabel = Nothing
        Me.plotResult.xPrefix = 1.0R
        Me.plotResult.XUnit = Nothing
        Me.plotResult.YExponent = 0
        Me.plotResult.YLabel = Nothing
        Me.plotResult.yPrefix = 1.0R
        Me.plotResult.YUnit = Nothing
        Me.plotResult.ZoomFitExact = False
        '
        'tabProtokoll
        '
        Me.tabProtokoll.Controls.Add(Me.btnProtokollOptions)
        Me.tabProtokoll.Controls.Add(Me.btnSaveReport)
        Me.tabProtokoll.Controls.Add(Me.ReportBrowser)
        Me.Help.SetHelpKeyword(Me.tabProtokoll, resources.GetString("tabProtokoll.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.tabProtokoll, CType(resources.GetObject("tabProtokoll.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.tabProtokoll, "tabProtokoll")
        Me.tabProtokoll.Name = "tabProtokoll"
        Me.Help.SetShowHelp(Me.tabProtokoll, CType(resources.GetObject("tabProtokoll.ShowHelp"), Boolean))
        Me.tabProtokoll.UseVisualStyleBackColor = True
        '
        'btnProtokollOptions
        '
        Me.Help.SetHelpKeyword(Me.btnProtokollOptions, resources.GetString("btnProtokollOptions.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnProtokollOptions, CType(resources.GetObject("btnProtokollOptions.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.btnProtokollOptions.ImageKey = My.Resources.Resources.sPressYoke
        resources.ApplyResources(Me.btnProtokollOptions, "btnProtokollOptions")
        Me.btnProtokollOptions.Name = "btnProtokollOptions"
        Me.Help.SetShowHelp(Me.btnProtokollOptions, CType(resources.GetObject("btnProtokollOptions.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnProtokollOptions, resources.GetString("btnProtokollOptions.ToolTip"))
        Me.btnProtokollOptions.UseVisualStyleBackColor = True
        '
        'btnSaveReport
        '
        Me.Help.SetHelpKeyword(Me.btnSaveReport, resources.GetString("btnSaveReport.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnSaveReport, CType(resources.GetObject("btnSaveReport.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.btnSaveReport.ImageKey = My.Resources.Resources.sPressYoke
        resources.ApplyResources(Me.btnSaveReport, "btnSaveReport")
        Me.btnSaveReport.Name = "btnSaveReport"
        Me.Help.SetShowHelp(Me.btnSaveReport, CType(resources.GetObject("btnSaveReport.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnSaveReport, resources.GetString("btnSaveReport.ToolTip"))
        Me.btnSaveReport.UseVisualStyleBackColor = True
        '
        'ReportBrowser
        '
        resources.ApplyResources(Me.ReportBrowser, "ReportBrowser")
        Me.Help.SetHelpKeyword(Me.ReportBrowser, resources.GetString("ReportBrowser.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ReportBrowser, CType(resources.GetObject("ReportBrowser.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ReportBrowser.Name = "ReportBrowser"
        Me.Help.SetShowHelp(Me.ReportBrowser, CType(resources.GetObject("ReportBrowser.ShowHelp"), Boolean))
        '
        'tabRoundFlap
        '
        Me.tabRoundFlap.Controls.Add(Me.grpLidsOpt)
        Me.tabRoundFlap.Controls.Add(Me.btnRopes)
        Me.tabRoundFlap.Controls.Add(Me.btnHinge)
        Me.tabRoundFlap.Controls.Add(Me.btnStandardDoor)
        Me.tabRoundFlap.Controls.Add(Me.PictureBox1)
        Me.tabRoundFlap.Controls.Add(Me.grpRoundDoorOpt)
        Me.tabRoundFlap.Controls.Add(Me.grpDoorNec)
        Me.Help.SetHelpKeyword(Me.tabRoundFlap, resources.GetString("tabRoundFlap.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.tabRoundFlap, CType(resources.GetObject("tabRoundFlap.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.tabRoundFlap, "tabRoundFlap")
        Me.tabRoundFlap.Name = "tabRoundFlap"
        Me.Help.SetShowHelp(Me.tabRoundFlap, CType(resources.GetObject("tabRoundFlap.ShowHelp"), Boolean))
        Me.tabRoundFlap.UseVisualStyleBackColor = True
        '
        'grpLidsOpt
        '
        Me.grpLidsOpt.Controls.Add(Me.ptbRopeFBreak)
        Me.grpLidsOpt.Controls.Add(Me.ptbEMod)
        resources.ApplyResources(Me.grpLidsOpt, "grpLidsOpt")
        Me.grpLidsOpt.Name = "grpLidsOpt"
        Me.Help.SetShowHelp(Me.grpLidsOpt, CType(resources.GetObject("grpLidsOpt.ShowHelp"), Boolean))
        Me.grpLidsOpt.TabStop = False
        '
        'ptbRopeFBreak
        '
        resources.ApplyResources(Me.ptbRopeFBreak, "ptbRopeFBreak")
        Me.ptbRopeFBreak.Name = "ptbRopeFBreak"
        Me.Help.SetShowHelp(Me.ptbRopeFBreak, CType(resources.GetObject("ptbRopeFBreak.ShowHelp"), Boolean))
        Me.ptbRopeFBreak.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbRopeFBreak.TextUnit = "kN"
        Me.ptbRopeFBreak.TextValue = "0"
        Me.ptbRopeFBreak.TextWidth = 56
        Me.ToolTip1.SetToolTip(Me.ptbRopeFBreak, resources.GetString("ptbRopeFBreak.ToolTip"))
        Me.ptbRopeFBreak.UnitWidth = 39
        Me.ptbRopeFBreak.Value = 0.0R
        '
        'ptbEMod
        '
        resources.ApplyResources(Me.ptbEMod, "ptbEMod")
        Me.ptbEMod.Name = "ptbEMod"
        Me.Help.SetShowHelp(Me.ptbEMod, CType(resources.GetObject("ptbEMod.ShowHelp"), Boolean))
        Me.ptbEMod.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbEMod.TextUnit = "N/m²"
        Me.ptbEMod.TextValue = "0"
        Me.ptbEMod.TextWidth = 56
        Me.ToolTip1.SetToolTip(Me.ptbEMod, resources.GetString("ptbEMod.ToolTip"))
        Me.ptbEMod.UnitWidth = 39
        Me.ptbEMod.Value = 0.0R
        '
        'btnRopes
        '
        Me.btnRopes.ImageKey = My.Resources.Resources.sPressYoke
        resources.ApplyResources(Me.btnRopes, "btnRopes")
        Me.btnRopes.Name = "btnRopes"
        Me.Help.SetShowHelp(Me.btnRopes, CType(resources.GetObject("btnRopes.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnRopes, resources.GetString("btnRopes.ToolTip"))
        Me.btnRopes.UseVisualStyleBackColor = True
        '
        'btnHinge
        '
        Me.btnHinge.ImageKey = My.Resources.Resources.sPressYoke
        resources.ApplyResources(Me.btnHinge, "btnHinge")
        Me.btnHinge.Name = "btnHinge"
        Me.Help.SetShowHelp(Me.btnHinge, CType(resources.GetObject("btnHinge.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnHinge, resources.GetString("btnHinge.ToolTip"))
        Me.btnHinge.UseVisualStyleBackColor = True
        '
        'btnStandardDoor
        '
        Me.btnStandardDoor.ImageKey = My.Resources.Resources.sPressYoke
        resources.ApplyResources(Me.btnStandardDoor, "btnStandardDoor")
        Me.btnStandardDoor.Name = "btnStandardDoor"
        Me.Help.SetShowHelp(Me.btnStandardDoor, CType(resources.GetObject("btnStandardDoor.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnStandardDoor, resources.GetString("btnStandardDoor.ToolTip"))
        Me.btnStandardDoor.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.RuKla
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.Help.SetShowHelp(Me.PictureBox1, CType(resources.GetObject("PictureBox1.ShowHelp"), Boolean))
        Me.PictureBox1.TabStop = False
        '
        'grpRoundDoorOpt
        '
        Me.grpRoundDoorOpt.Controls.Add(Me.chkEditKinematicProps)
        Me.grpRoundDoorOpt.Controls.Add(Me.ptxInertia)
        Me.grpRoundDoorOpt.Controls.Add(Me.ptxCenterOfGravity)
        resources.ApplyResources(Me.grpRoundDoorOpt, "grpRoundDoorOpt")
        Me.grpRoundDoorOpt.Name = "grpRoundDoorOpt"
        Me.Help.SetShowHelp(Me.grpRoundDoorOpt, CType(resources.GetObject("grpRoundDoorOpt.ShowHelp"), Boolean))
        Me.grpRoundDoorOpt.TabStop = False
        '
        'chkEditKinematicProps
        '
        resources.ApplyResources(Me.chkEditKinematicProps, "chkEditKinematicProps")
        Me.chkEditKinematicProps.Name = "chkEditKinematicProps"
        Me.Help.SetShowHelp(Me.chkEditKinematicProps, CType(resources.GetObject("chkEditKinematicProps.ShowHelp"), Boolean))
        Me.chkEditKinematicProps.UseVisualStyleBackColor = True
        '
        'ptxInertia
        '
        resources.ApplyResources(Me.ptxInertia, "ptxInertia")
        Me.ptxInertia.Name = "ptxInertia"
        Me.Help.SetShowHelp(Me.ptxInertia, CType(resources.GetObject("ptxInertia.ShowHelp"), Boolean))
        Me.ptxInertia.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxInertia.TextUnit = "kg·m²"
        Me.ptxInertia.TextValue = "0"
        Me.ptxInertia.TextWidth = 56
        Me.ToolTip1.SetToolTip(Me.ptxInertia, resources.GetString("ptxInertia.ToolTip"))
        Me.ptxInertia.UnitWidth = 39
        Me.ptxInertia.Value = 0.0R
        '
        'ptxCenterOfGravity
        '
        resources.ApplyResources(Me.ptxCenterOfGravity, "ptxCenterOfGravity")
        Me.ptxCenterOfGravity.Name = "ptxCenterOfGravity"
        Me.Help.SetShowHelp(Me.ptxCenterOfGravity, CType(resources.GetObject("ptxCenterOfGravity.ShowHelp"), Boolean))
        Me.ptxCenterOfGravity.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxCenterOfGravity.TextUnit = "m"
        Me.ptxCenterOfGravity.TextValue = "0"
        Me.ptxCenterOfGravity.TextWidth = 56
        Me.ToolTip1.SetToolTip(Me.ptxCenterOfGravity, resources.GetString("ptxCenterOfGravity.ToolTip"))
        Me.ptxCenterOfGravity.UnitWidth = 39
        Me.ptxCenterOfGravity.Value = 0.0R
        '
        'grpDoorNec
        '
        Me.grpDoorNec.Controls.Add(Me.ptxOutlet)
        Me.grpDoorNec.Controls.Add(Me.ptxSideB)
        Me.grpDoorNec.Controls.Add(Me.ptxSideA)
        Me.grpDoorNec.Controls.Add(Me.ptxLip)
        Me.grpDoorNec.Controls.Add(Me.ptxDiameter)
        Me.grpDoorNec.Controls.Add(Me.ptxLength)
        Me.grpDoorNec.Controls.Add(Me.ptxMass)
        resources.ApplyResources(Me.grpDoorNec, "grpDoorNec")
        Me.grpDoorNec.Name = "grpDoorNec"
        Me.Help.SetShowHelp(Me.grpDoorNec, CType(resources.GetObject("grpDoorNec.ShowHelp"), Boolean))
        Me.grpDoorNec.TabStop = False
        '
        'ptxOutlet
        '
        resources.ApplyResources(Me.ptxOutlet, "ptxOutlet")
        Me.ptxOutlet.Name = "ptxOutlet"
        Me.Help.SetShowHelp(Me.ptxOutlet, CType(resources.GetObject("ptxOutlet.ShowHelp"), Boolean))
        Me.ptxOutlet.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxOutlet.TextUnit = "m"
        Me.ptxOutlet.TextValue = "0"
        Me.ptxOutlet.TextWidth = 56
        Me.ToolTip1.SetToolTip(Me.ptxOutlet, resources.GetString("ptxOutlet.ToolTip"))
        Me.ptxOutlet.UnitWidth = 39
        Me.ptxOutlet.Value = 0.0R
        '
        'ptxSideB
        '
        resources.ApplyResources(Me.ptxSideB, "ptxSideB")
        Me.ptxSideB.Name = "ptxSideB"
        Me.Help.SetShowHelp(Me.ptxSideB, CType(resources.GetObject("ptxSideB.ShowHelp"), Boolean))
        Me.ptxSideB.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxSideB.TextUnit = "m"
        Me.ptxSideB.TextValue = "0"
        Me.ptxSideB.TextWidth = 56
        Me.ptxSideB.UnitWidth = 39
        Me.ptxSideB.Value = 0.0R
        '
        'ptxSideA
        '
        resources.ApplyResources(Me.ptxSideA, "ptxSideA")
        Me.ptxSideA.Name = "ptxSideA"
        Me.Help.SetShowHelp(Me.ptxSideA, CType(resources.GetObject("ptxSideA.ShowHelp"), Boolean))
        Me.ptxSideA.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxSideA.TextUnit = "m"
        Me.ptxSideA.TextValue = "0"
        Me.ptxSideA.TextWidth = 56
        Me.ptxSideA.UnitWidth = 39
        Me.ptxSideA.Value = 0.0R
        '
        'ptxLip
        '
        resources.ApplyResources(Me.ptxLip, "ptxLip")
        Me.ptxLip.Name = "ptxLip"
        Me.Help.SetShowHelp(Me.ptxLip, CType(resources.GetObject("ptxLip.ShowHelp"), Boolean))
        Me.ptxLip.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxLip.TextUnit = "m"
        Me.ptxLip.TextValue = "0"
        Me.ptxLip.TextWidth = 56
        Me.ToolTip1.SetToolTip(Me.ptxLip, resources.GetString("ptxLip.ToolTip"))
        Me.ptxLip.UnitWidth = 39
        Me.ptxLip.Value = 0.0R
        '
        'ptxDiameter
        '
        resources.ApplyResources(Me.ptxDiameter, "ptxDiameter")
        Me.ptxDiameter.Name = "ptxDiameter"
        Me.Help.SetShowHelp(Me.ptxDiameter, CType(resources.GetObject("ptxDiameter.ShowHelp"), Boolean))
        Me.ptxDiameter.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxDiameter.TextUnit = "m"
        Me.ptxDiameter.TextValue = "0"
        Me.ptxDiameter.TextWidth = 56
        Me.ptxDiameter.UnitWidth = 39
        Me.ptxDiameter.Value = 0.0R
        '
        'ptxLength
        '
        resources.ApplyResources(Me.ptxLength, "ptxLength")
        Me.ptxLength.Name = "ptxLength"
        Me.Help.SetShowHelp(Me.ptxLength, CType(resources.GetObject("ptxLength.ShowHelp"), Boolean))
        Me.ptxLength.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxLength.TextUnit = "m"
        Me.ptxLength.TextValue = "0"
        Me.ptxLength.TextWidth = 56
        Me.ptxLength.UnitWidth = 39
        Me.ptxLength.Value = 0.0R
        '
        'ptxMass
        '
        Me.Help.SetHelpKeyword(Me.ptxMass, resources.GetString("ptxMass.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptxMass, CType(resources.GetObject("ptxMass.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptxMass, "ptxMass")
        Me.ptxMass.Name = "ptxMass"
        Me.Help.SetShowHelp(Me.ptxMass, CType(resources.GetObject("ptxMass.ShowHelp"), Boolean))
        Me.ptxMass.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxMass.TextUnit = "kg"
        Me.ptxMass.TextValue = "0"
        Me.ptxMass.TextWidth = 56
        Me.ptxMass.UnitWidth = 39
        Me.ptxMass.Value = 0.0R
        '
        'tabRectFlap
        '
        Me.tabRectFlap.Controls.Add(Me.PictureBox2)
        Me.Help.SetHelpKeyword(Me.tabRectFlap, resources.GetString("tabRectFlap.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.tabRectFlap, CType(resources.GetObject("tabRectFlap.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.tabRectFlap, "tabRectFlap")
        Me.tabRectFlap.Name = "tabRectFlap"
        Me.Help.SetShowHelp(Me.tabRectFlap, CType(resources.GetObject("tabRectFlap.ShowHelp"), Boolean))
        Me.tabRectFlap.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.ReKla
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.Help.SetShowHelp(Me.PictureBox2, CType(resources.GetObject("PictureBox2.ShowHelp"), Boolean))
        Me.PictureBox2.TabStop = False
        '
        'tabRoundLid
        '
        Me.tabRoundLid.Controls.Add(Me.PictureBox4)
        Me.Help.SetHelpKeyword(Me.tabRoundLid, resources.GetString("tabRoundLid.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.tabRoundLid, CType(resources.GetObject("tabRoundLid.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.tabRoundLid, "tabRoundLid")
        Me.tabRoundLid.Name = "tabRoundLid"
        Me.Help.SetShowHelp(Me.tabRoundLid, CType(resources.GetObject("tabRoundLid.ShowHelp"), Boolean))
        Me.tabRoundLid.UseVisualStyleBackColor = True
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.RuDe
        resources.ApplyResources(Me.PictureBox4, "PictureBox4")
        Me.PictureBox4.Name = "PictureBox4"
        Me.Help.SetShowHelp(Me.PictureBox4, CType(resources.GetObject("PictureBox4.ShowHelp"), Boolean))
        Me.PictureBox4.TabStop = False
        '
        'tabRectLid
        '
        Me.tabRectLid.Controls.Add(Me.PictureBox5)
        Me.Help.SetHelpKeyword(Me.tabRectLid, resources.GetString("tabRectLid.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.tabRectLid, CType(resources.GetObject("tabRectLid.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.tabRectLid, "tabRectLid")
        Me.tabRectLid.Name = "tabRectLid"
        Me.Help.SetShowHelp(Me.tabRectLid, CType(resources.GetObject("tabRectLid.ShowHelp"), Boolean))
        Me.tabRectLid.UseVisualStyleBackColor = True
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = My.Resources.Resources.ReDe
        resources.ApplyResources(Me.PictureBox5, "PictureBox5")
        Me.PictureBox5.Name = "PictureBox5"
        Me.Help.SetShowHelp(Me.PictureBox5, CType(resources.GetObject("PictureBox5.ShowHelp"), Boolean))
        Me.PictureBox5.TabStop = False
        '
        'tabCalcAe
        '
        Me.tabCalcAe.Controls.Add(Me.Label19)
        Me.tabCalcAe.Controls.Add(Me.lblAeEN)
        Me.tabCalcAe.Controls.Add(Me.Label20)
        Me.tabCalcAe.Controls.Add(Me.ptxPredmaxAe)
        Me.tabCalcAe.Controls.Add(Me.lblAeDeviceCount)
        Me.tabCalcAe.Controls.Add(Me.lblAeDevice)
        Me.tabCalcAe.Controls.Add(Me.lblAe)
        Me.tabCalcAe.Controls.Add(Me.Label53)
        Me.tabCalcAe.Controls.Add(Me.Label52)
        Me.tabCalcAe.Controls.Add(Me.Label51)
        Me.tabCalcAe.Controls.Add(Me.rbSellafenMethod)
        Me.tabCalcAe.Controls.Add(Me.btnCancelVentArea)
        Me.tabCalcAe.Controls.Add(Me.btnUseVentArea)
        Me.tabCalcAe.Controls.Add(Me.rbENMethod)
        Me.tabCalcAe.Controls.Add(Me.rbVDIMethod)
        resources.ApplyResources(Me.tabCalcAe, "tabCalcAe")
        Me.tabCalcAe.Name = "tabCalcAe"
        Me.Help.SetShowHelp(Me.tabCalcAe, CType(resources.GetObject("tabCalcAe.ShowHelp"), Boolean))
        Me.tabCalcAe.UseVisualStyleBackColor = True
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Name = "Label19"
        Me.Help.SetShowHelp(Me.Label19, CType(resources.GetObject("Label19.ShowHelp"), Boolean))
        '
        'lblAeEN
        '
        resources.ApplyResources(Me.lblAeEN, "lblAeEN")
        Me.lblAeEN.ImageKey = My.Resources.Resources.sPressYoke
        Me.lblAeEN.Name = "lblAeEN"
        Me.Help.SetShowHelp(Me.lblAeEN, CType(resources.GetObject("lblAeEN.ShowHelp"), Boolean))
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.ImageKey = My.Resources.Resources.sPressYoke
        Me.Label20.Name = "Label20"
        Me.Help.SetShowHelp(Me.Label20, CType(resources.GetObject("Label20.ShowHelp"), Boolean))
        '
        'ptxPredmaxAe
        '
        Me.Help.SetHelpKeyword(Me.ptxPredmaxAe, resources.GetString("ptxPredmaxAe.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptxPredmaxAe, CType(resources.GetObject("ptxPredmaxAe.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptxPredmaxAe, "ptxPredmaxAe")
        Me.ptxPredmaxAe.Name = "ptxPredmaxAe"
        Me.Help.SetShowHelp(Me.ptxPredmaxAe, CType(resources.GetObject("ptxPredmaxAe.ShowHelp"), Boolean))
        Me.ptxPredmaxAe.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxPredmaxAe.TextUnit = "bar"
        Me.ptxPredmaxAe.TextValue = "0"
        Me.ptxPredmaxAe.TextWidth = 56
        Me.ptxPredmaxAe.UnitWidth = 39
        Me.ptxPredmaxAe.Value = 0.0R
        '
        'lblAeDeviceCount
        '
        resources.ApplyResources(Me.lblAeDeviceCount, "lblAeDeviceCount")
        Me.lblAeDeviceCount.Name = "lblAeDeviceCount"
        Me.Help.SetShowHelp(Me.lblAeDeviceCount, CType(resources.GetObject("lblAeDeviceCount.ShowHelp"), Boolean))
        '
        'lblAeDevice
        '
        resources.ApplyResources(Me.lblAeDevice, "lblAeDevice")
        Me.lblAeDevice.ImageKey = My.Resources.Resources.sPressYoke
        Me.lblAeDevice.Name = "lblAeDevice"
        Me.Help.SetShowHelp(Me.lblAeDevice, CType(resources.GetObject("lblAeDevice.ShowHelp"), Boolean))
        '
        'lblAe
        '
        resources.ApplyResources(Me.lblAe, "lblAe")
        Me.lblAe.ImageKey = My.Resources.Resources.sPressYoke
        Me.lblAe.Name = "lblAe"
        Me.Help.SetShowHelp(Me.lblAe, CType(resources.GetObject("lblAe.ShowHelp"), Boolean))
        '
        'Label53
        '
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.ImageKey = My.Resources.Resources.sPressYoke
        Me.Label53.Name = "Label53"
        Me.Help.SetShowHelp(Me.Label53, CType(resources.GetObject("Label53.ShowHelp"), Boolean))
        '
        'Label52
        '
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.ImageKey = My.Resources.Resources.sPressYoke
        Me.Label52.Name = "Label52"
        Me.Help.SetShowHelp(Me.Label52, CType(resources.GetObject("Label52.ShowHelp"), Boolean))
        '
        'Label51
        '
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.ImageKey = My.Resources.Resources.sPressYoke
        Me.Label51.Name = "Label51"
        Me.Help.SetShowHelp(Me.Label51, CType(resources.GetObject("Label51.ShowHelp"), Boolean))
        '
        'rbSellafenMethod
        '
        resources.ApplyResources(Me.rbSellafenMethod, "rbSellafenMethod")
        Me.rbSellafenMethod.Checked = True
        Me.Help.SetHelpKeyword(Me.rbSellafenMethod, resources.GetString("rbSellafenMethod.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbSellafenMethod, CType(resources.GetObject("rbSellafenMethod.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbSellafenMethod.ImageKey = My.Resources.Resources.sPressYoke
        Me.rbSellafenMethod.Name = "rbSellafenMethod"
        Me.Help.SetShowHelp(Me.rbSellafenMethod, CType(resources.GetObject("rbSellafenMethod.ShowHelp"), Boolean))
        Me.rbSellafenMethod.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rbSellafenMethod, resources.GetString("rbSellafenMethod.ToolTip"))
        Me.rbSellafenMethod.UseVisualStyleBackColor = True
        '
        'btnCancelVentArea
        '
        Me.Help.SetHelpKeyword(Me.btnCancelVentArea, resources.GetString("btnCancelVentArea.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnCancelVentArea, CType(resources.GetObject("btnCancelVentArea.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.btnCancelVentArea.ImageKey = My.Resources.Resources.sPressYoke
        resources.ApplyResources(Me.btnCancelVentArea, "btnCancelVentArea")
        Me.btnCancelVentArea.Name = "btnCancelVentArea"
        Me.Help.SetShowHelp(Me.btnCancelVentArea, CType(resources.GetObject("btnCancelVentArea.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnCancelVentArea, resources.GetString("btnCancelVentArea.ToolTip"))
        Me.btnCancelVentArea.UseVisualStyleBackColor = True
        '
        'btnUseVentArea
        '
        Me.Help.SetHelpKeyword(Me.btnUseVentArea, resources.GetString("btnUseVentArea.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnUseVentArea, CType(resources.GetObject("btnUseVentArea.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.btnUseVentArea.ImageKey = My.Resources.Resources.sPressYoke
        resources.ApplyResources(Me.btnUseVentArea, "btnUseVentArea")
        Me.btnUseVentArea.Name = "btnUseVentArea"
        Me.Help.SetShowHelp(Me.btnUseVentArea, CType(resources.GetObject("btnUseVentArea.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnUseVentArea, resources.GetString("btnUseVentArea.ToolTip"))
        Me.btnUseVentArea.UseVisualStyleBackColor = True
        '
        'rbENMethod
        '
        resources.ApplyResources(Me.rbENMethod, "rbENMethod")
        Me.Help.SetHelpKeyword(Me.rbENMethod, resources.GetString("rbENMethod.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbENMethod, CType(resources.GetObject("rbENMethod.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbENMethod.ImageKey = My.Resources.Resources.sPressYoke
        Me.rbENMethod.Name = "rbENMethod"
        Me.Help.SetShowHelp(Me.rbENMethod, CType(resources.GetObject("rbENMethod.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.rbENMethod, resources.GetString("rbENMethod.ToolTip"))
        Me.rbENMethod.UseVisualStyleBackColor = True
        '
        'rbVDIMethod
        '
        resources.ApplyResources(Me.rbVDIMethod, "rbVDIMethod")
        Me.Help.SetHelpKeyword(Me.rbVDIMethod, resources.GetString("rbVDIMethod.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbVDIMethod, CType(resources.GetObject("rbVDIMethod.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbVDIMethod.ImageKey = My.Resources.Resources.sPressYoke
        Me.rbVDIMethod.Name = "rbVDIMethod"
        Me.Help.SetShowHelp(Me.rbVDIMethod, CType(resources.GetObject("rbVDIMethod.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.rbVDIMethod, resources.GetString("rbVDIMethod.ToolTip"))
        Me.rbVDIMethod.UseVisualStyleBackColor = True
        '
        'tabVolDesigner
        '
        Me.tabVolDesigner.Controls.Add(Me.btnDeleteVolSegs)
        Me.tabVolDesigner.Controls.Add(Me.btnCloseVolumeDesigner)
        Me.tabVolDesigner.Controls.Add(Me.VolumeDesigner1)
        resources.ApplyResources(Me.tabVolDesigner, "tabVolDesigner")
        Me.tabVolDesigner.Name = "tabVolDesigner"
        Me.Help.SetShowHelp(Me.tabVolDesigner, CType(resources.GetObject("tabVolDesigner.ShowHelp"), Boolean))
        Me.tabVolDesigner.UseVisualStyleBackColor = True
        '
        'btnDeleteVolSegs
        '
        Me.btnDeleteVolSegs.ImageKey = My.Resources.Resources.sPressYoke
        resources.ApplyResources(Me.btnDeleteVolSegs, "btnDeleteVolSegs")
        Me.btnDeleteVolSegs.Name = "btnDeleteVolSegs"
        Me.Help.SetShowHelp(Me.btnDeleteVolSegs, CType(resources.GetObject("btnDeleteVolSegs.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnDeleteVolSegs, resources.GetString("btnDeleteVolSegs.ToolTip"))
        Me.btnDeleteVolSegs.UseVisualStyleBackColor = True
        '
        'btnCloseVolumeDesigner
        '
        Me.btnCloseVolumeDesigner.ImageKey = My.Resources.Resources.sPressYoke
        resources.ApplyResources(Me.btnCloseVolumeDesigner, "btnCloseVolumeDesigner")
        Me.btnCloseVolumeDesigner.Name = "btnCloseVolumeDesigner"
        Me.Help.SetShowHelp(Me.btnCloseVolumeDesigner, CType(resources.GetObject("btnCloseVolumeDesigner.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnCloseVolumeDesigner, resources.GetString("btnCloseVolumeDesigner.ToolTip"))
        Me.btnCloseVolumeDesigner.UseVisualStyleBackColor = True
        '
        'VolumeDesigner1
        '
        Me.VolumeDesigner1.ConicalThird = True
        Me.VolumeDesigner1.IsRoom = False
        resources.ApplyResources(Me.VolumeDesigner1, "VolumeDesigner1")
        Me.VolumeDesigner1.Name = "VolumeDesigner1"
        Me.VolumeDesigner1.NFPA_Type = False
        Me.VolumeDesigner1.RoomL1 = 0.0R
        Me.VolumeDesigner1.RoomL2 = 0.0R
        Me.VolumeDesigner1.RoomL3 = 0.0R
        Me.Help.SetShowHelp(Me.VolumeDesigner1, CType(resources.GetObject("VolumeDesigner1.ShowHelp"), Boolean))
        '
        'tabHinge
        '
        Me.tabHinge.Controls.Add(Me.grpHingeFit)
        Me.tabHinge.Controls.Add(Me.btnUseHinge)
        Me.tabHinge.Controls.Add(Me.grpStress)
        Me.tabHinge.Controls.Add(Me.grpDimensions)
        Me.tabHinge.Controls.Add(Me.grpBoltMaterial)
        Me.tabHinge.Controls.Add(Me.PictureBox3)
        Me.tabHinge.Controls.Add(Me.txtOperationModeFactor)
        Me.tabHinge.Controls.Add(Me.txtHingeCount)
        Me.tabHinge.Controls.Add(Me.Label28)
        Me.tabHinge.Controls.Add(Me.Label16)
        Me.tabHinge.Controls.Add(Me.Label29)
        Me.tabHinge.Controls.Add(Me.ptxChuckFactor)
        Me.tabHinge.Controls.Add(Me.ptxLoadCapacity)
        Me.tabHinge.Controls.Add(Me.ptxHingeLoad)
        Me.Help.SetHelpKeyword(Me.tabHinge, resources.GetString("tabHinge.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.tabHinge, CType(resources.GetObject("tabHinge.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.tabHinge, "tabHinge")
        Me.tabHinge.Name = "tabHinge"
        Me.Help.SetShowHelp(Me.tabHinge, CType(resources.GetObject("tabHinge.ShowHelp"), Boolean))
        Me.tabHinge.UseVisualStyleBackColor = True
        '
        'grpHingeFit
        '
        Me.grpHingeFit.Controls.Add(Me.rbBoltFixInRod)
        Me.grpHingeFit.Controls.Add(Me.chkSlidingFit)
        Me.grpHingeFit.Controls.Add(Me.rbBoltLoose)
        Me.grpHingeFit.Controls.Add(Me.rbBoltFixInYoke)
        resources.ApplyResources(Me.grpHingeFit, "grpHingeFit")
        Me.grpHingeFit.Name = "grpHingeFit"
        Me.Help.SetShowHelp(Me.grpHingeFit, CType(resources.GetObject("grpHingeFit.ShowHelp"), Boolean))
        Me.grpHingeFit.TabStop = False
        '
        'rbBoltFixInRod
        '
        resources.ApplyResources(Me.rbBoltFixInRod, "rbBoltFixInRod")
        Me.Help.SetHelpKeyword(Me.rbBoltFixInRod, resources.GetString("rbBoltFixInRod.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbBoltFixInRod, CType(resources.GetObject("rbBoltFixInRod.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbBoltFixInRod.Name = "rbBoltFixInRod"
        Me.Help.SetShowHelp(Me.rbBoltFixInRod, CType(resources.GetObject("rbBoltFixInRod.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.rbBoltFixInRod, resources.GetString("rbBoltFixInRod.ToolTip"))
        Me.rbBoltFixInRod.UseVisualStyleBackColor = True
        '
        'chkSlidingFit
        '
        resources.ApplyResources(Me.chkSlidingFit, "chkSlidingFit")
        Me.chkSlidingFit.Checked = True
        Me.chkSlidingFit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Help.SetHelpKeyword(Me.chkSlidingFit, resources.GetString("chkSlidingFit.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.chkSlidingFit, CType(resources.GetObject("chkSlidingFit.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.chkSlidingFit.Name = "chkSlidingFit"
        Me.Help.SetShowHelp(Me.chkSlidingFit, CType(resources.GetObject("chkSlidingFit.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.chkSlidingFit, resources.GetString("chkSlidingFit.ToolTip"))
        Me.chkSlidingFit.UseVisualStyleBackColor = True
        '
        'rbBoltLoose
        '
        resources.ApplyResources(Me.rbBoltLoose, "rbBoltLoose")
        Me.rbBoltLoose.Checked = True
        Me.Help.SetHelpKeyword(Me.rbBoltLoose, resources.GetString("rbBoltLoose.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbBoltLoose, CType(resources.GetObject("rbBoltLoose.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbBoltLoose.Name = "rbBoltLoose"
        Me.Help.SetShowHelp(Me.rbBoltLoose, CType(resources.GetObject("rbBoltLoose.ShowHelp"), Boolean))
        Me.rbBoltLoose.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rbBoltLoose, resources.GetString("rbBoltLoose.ToolTip"))
        Me.rbBoltLoose.UseVisualStyleBackColor = True
        '
        'rbBoltFixInYoke
        '
        resources.ApplyResources(Me.rbBoltFixInYoke, "rbBoltFixInYoke")
        Me.Help.SetHelpKeyword(Me.rbBoltFixInYoke, resources.GetString("rbBoltFixInYoke.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbBoltFixInYoke, CType(resources.GetObject("rbBoltFixInYoke.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbBoltFixInYoke.Name = "rbBoltFixInYoke"
        Me.Help.SetShowHelp(Me.rbBoltFixInYoke, CType(resources.GetObject("rbBoltFixInYoke.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.rbBoltFixInYoke, resources.GetString("rbBoltFixInYoke.ToolTip"))
        Me.rbBoltFixInYoke.UseVisualStyleBackColor = True
        '
        'btnUseHinge
        '
        Me.Help.SetHelpKeyword(Me.btnUseHinge, resources.GetString("btnUseHinge.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnUseHinge, CType(resources.GetObject("btnUseHinge.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.btnUseHinge, "btnUseHinge")
        Me.btnUseHinge.Name = "btnUseHinge"
        Me.Help.SetShowHelp(Me.btnUseHinge, CType(resources.GetObject("btnUseHinge.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnUseHinge, resources.GetString("btnUseHinge.ToolTip"))
        Me.btnUseHinge.UseVisualStyleBackColor = True
        '
        'grpStress
        '
        Me.grpStress.Controls.Add(Me.Label14)
        Me.grpStress.Controls.Add(Me.Label6)
        Me.grpStress.Controls.Add(Me.lblSigma)
        Me.grpStress.Controls.Add(Me.Label12)
        Me.grpStress.Controls.Add(Me.Label43)
        Me.grpStress.Controls.Add(Me.Label42)
        Me.grpStress.Controls.Add(Me.Label36)
        Me.grpStress.Controls.Add(Me.Label37)
        Me.grpStress.Controls.Add(Me.Label38)
        Me.grpStress.Controls.Add(Me.Label39)
        Me.grpStress.Controls.Add(Me.Label40)
        Me.grpStress.Controls.Add(Me.GroupBox5)
        Me.grpStress.Controls.Add(Me.Label41)
        Me.grpStress.Controls.Add(Me.lblP)
        Me.grpStress.Controls.Add(Me.Label44)
        Me.grpStress.Controls.Add(Me.lblTauMax)
        Me.grpStress.Controls.Add(Me.Label45)
        Me.grpStress.Controls.Add(Me.lblSigmaBA)
        Me.grpStress.Controls.Add(Me.Label46)
        resources.ApplyResources(Me.grpStress, "grpStress")
        Me.grpStress.Name = "grpStress"
        Me.Help.SetShowHelp(Me.grpStress, CType(resources.GetObject("grpStress.ShowHelp"), Boolean))
        Me.grpStress.TabStop = False
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        Me.Help.SetShowHelp(Me.Label14, CType(resources.GetObject("Label14.ShowHelp"), Boolean))
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        Me.Help.SetShowHelp(Me.Label6, CType(resources.GetObject("Label6.ShowHelp"), Boolean))
        '
        'lblSigma
        '
        Me.lblSigma.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblSigma, "lblSigma")
        Me.lblSigma.ImageKey = My.Resources.Resources.sPressYoke
        Me.lblSigma.Name = "lblSigma"
        Me.Help.SetShowHelp(Me.lblSigma, CType(resources.GetObject("lblSigma.ShowHelp"), Boolean))
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        Me.Help.SetShowHelp(Me.Label12, CType(resources.GetObject("Label12.ShowHelp"), Boolean))
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.Name = "Label43"
        Me.Help.SetShowHelp(Me.Label43, CType(resources.GetObject("Label43.ShowHelp"), Boolean))
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        Me.Help.SetShowHelp(Me.Label42, CType(resources.GetObject("Label42.ShowHelp"), Boolean))
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        Me.Help.SetShowHelp(Me.Label36, CType(resources.GetObject("Label36.ShowHelp"), Boolean))
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        Me.Help.SetShowHelp(Me.Label37, CType(resources.GetObject("Label37.ShowHelp"), Boolean))
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        Me.Help.SetShowHelp(Me.Label38, CType(resources.GetObject("Label38.ShowHelp"), Boolean))
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.ImageKey = My.Resources.Resources.sPressYoke
        Me.Label39.Name = "Label39"
        Me.Help.SetShowHelp(Me.Label39, CType(resources.GetObject("Label39.ShowHelp"), Boolean))
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.ImageKey = My.Resources.Resources.sPressYoke
        Me.Label40.Name = "Label40"
        Me.Help.SetShowHelp(Me.Label40, CType(resources.GetObject("Label40.ShowHelp"), Boolean))
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lblSigmaZul)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.lblPzul)
        Me.GroupBox5.Controls.Add(Me.lblTauMaxZul)
        Me.GroupBox5.Controls.Add(Me.lblSigmaBAzul)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.Label10)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.Help.SetShowHelp(Me.GroupBox5, CType(resources.GetObject("GroupBox5.ShowHelp"), Boolean))
        Me.GroupBox5.TabStop = False
        '
        'lblSigmaZul
        '
        resources.ApplyResources(Me.lblSigmaZul, "lblSigmaZul")
        Me.lblSigmaZul.Name = "lblSigmaZul"
        Me.Help.SetShowHelp(Me.lblSigmaZul, CType(resources.GetObject("lblSigmaZul.ShowHelp"), Boolean))
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        Me.Help.SetShowHelp(Me.Label5, CType(resources.GetObject("Label5.ShowHelp"), Boolean))
        '
        'lblPzul
        '
        resources.ApplyResources(Me.lblPzul, "lblPzul")
        Me.lblPzul.Name = "lblPzul"
        Me.Help.SetShowHelp(Me.lblPzul, CType(resources.GetObject("lblPzul.ShowHelp"), Boolean))
        '
        'lblTauMaxZul
        '
        resources.ApplyResources(Me.lblTauMaxZul, "lblTauMaxZul")
        Me.lblTauMaxZul.Name = "lblTauMaxZul"
        Me.Help.SetShowHelp(Me.lblTauMaxZul, CType(resources.GetObject("lblTauMaxZul.ShowHelp"), Boolean))
        '
        'lblSigmaBAzul
        '
        resources.ApplyResources(Me.lblSigmaBAzul, "lblSigmaBAzul")
        Me.lblSigmaBAzul.Name = "lblSigmaBAzul"
        Me.Help.SetShowHelp(Me.lblSigmaBAzul, CType(resources.GetObject("lblSigmaBAzul.ShowHelp"), Boolean))
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        Me.Help.SetShowHelp(Me.Label8, CType(resources.GetObject("Label8.ShowHelp"), Boolean))
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        Me.Help.SetShowHelp(Me.Label9, CType(resources.GetObject("Label9.ShowHelp"), Boolean))
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        Me.Help.SetShowHelp(Me.Label10, CType(resources.GetObject("Label10.ShowHelp"), Boolean))
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        Me.Help.SetShowHelp(Me.Label41, CType(resources.GetObject("Label41.ShowHelp"), Boolean))
        '
        'lblP
        '
        Me.lblP.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblP, "lblP")
        Me.lblP.ImageKey = My.Resources.Resources.sPressYoke
        Me.lblP.Name = "lblP"
        Me.Help.SetShowHelp(Me.lblP, CType(resources.GetObject("lblP.ShowHelp"), Boolean))
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        Me.Help.SetShowHelp(Me.Label44, CType(resources.GetObject("Label44.ShowHelp"), Boolean))
        '
        'lblTauMax
        '
        Me.lblTauMax.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblTauMax, "lblTauMax")
        Me.lblTauMax.ImageKey = My.Resources.Resources.sPressYoke
        Me.lblTauMax.Name = "lblTauMax"
        Me.Help.SetShowHelp(Me.lblTauMax, CType(resources.GetObject("lblTauMax.ShowHelp"), Boolean))
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.Name = "Label45"
        Me.Help.SetShowHelp(Me.Label45, CType(resources.GetObject("Label45.ShowHelp"), Boolean))
        '
        'lblSigmaBA
        '
        Me.lblSigmaBA.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblSigmaBA, "lblSigmaBA")
        Me.lblSigmaBA.ImageKey = My.Resources.Resources.sPressYoke
        Me.lblSigmaBA.Name = "lblSigmaBA"
        Me.Help.SetShowHelp(Me.lblSigmaBA, CType(resources.GetObject("lblSigmaBA.ShowHelp"), Boolean))
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.Name = "Label46"
        Me.Help.SetShowHelp(Me.Label46, CType(resources.GetObject("Label46.ShowHelp"), Boolean))
        '
        'grpDimensions
        '
        Me.grpDimensions.Controls.Add(Me.btnStandardHingeBolt)
        Me.grpDimensions.Controls.Add(Me.ptxBoltDiameter)
        Me.grpDimensions.Controls.Add(Me.btnStandardHinge)
        Me.grpDimensions.Controls.Add(Me.ptxHingeD)
        Me.grpDimensions.Controls.Add(Me.ptxHingeB)
        Me.grpDimensions.Controls.Add(Me.ptxHingeA)
        resources.ApplyResources(Me.grpDimensions, "grpDimensions")
        Me.grpDimensions.Name = "grpDimensions"
        Me.Help.SetShowHelp(Me.grpDimensions, CType(resources.GetObject("grpDimensions.ShowHelp"), Boolean))
        Me.grpDimensions.TabStop = False
        '
        'btnStandardHingeBolt
        '
        Me.Help.SetHelpKeyword(Me.btnStandardHingeBolt, resources.GetString("btnStandardHingeBolt.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnStandardHingeBolt, CType(resources.GetObject("btnStandardHingeBolt.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.btnStandardHingeBolt, "btnStandardHingeBolt")
        Me.btnStandardHingeBolt.Name = "btnStandardHingeBolt"
        Me.Help.SetShowHelp(Me.btnStandardHingeBolt, CType(resources.GetObject("btnStandardHingeBolt.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnStandardHingeBolt, resources.GetString("btnStandardHingeBolt.ToolTip"))
        Me.btnStandardHingeBolt.UseVisualStyleBackColor = True
        '
        'ptxBoltDiameter
        '
        Me.Help.SetHelpKeyword(Me.ptxBoltDiameter, resources.GetString("ptxBoltDiameter.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptxBoltDiameter, CType(resources.GetObject("ptxBoltDiameter.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptxBoltDiameter, "ptxBoltDiameter")
        Me.ptxBoltDiameter.Name = "ptxBoltDiameter"
        Me.Help.SetShowHelp(Me.ptxBoltDiameter, CType(resources.GetObject("ptxBoltDiameter.ShowHelp"), Boolean))
        Me.ptxBoltDiameter.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxBoltDiameter.TextUnit = "mm"
        Me.ptxBoltDiameter.TextValue = "0"
        Me.ptxBoltDiameter.TextWidth = 56
        Me.ptxBoltDiameter.UnitWidth = 39
        Me.ptxBoltDiameter.Value = 0.0R
        '
        'btnStandardHinge
        '
        Me.Help.SetHelpKeyword(Me.btnStandardHinge, resources.GetString("btnStandardHinge.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnStandardHinge, CType(resources.GetObject("btnStandardHinge.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.btnStandardHinge, "btnStandardHinge")
        Me.btnStandardHinge.Name = "btnStandardHinge"
        Me.Help.SetShowHelp(Me.btnStandardHinge, CType(resources.GetObject("btnStandardHinge.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnStandardHinge, resources.GetString("btnStandardHinge.ToolTip"))
        Me.btnStandardHinge.UseVisualStyleBackColor = True
        '
        'ptxHingeD
        '
        Me.Help.SetHelpKeyword(Me.ptxHingeD, resources.GetString("ptxHingeD.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptxHingeD, CType(resources.GetObject("ptxHingeD.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptxHingeD, "ptxHingeD")
        Me.ptxHingeD.Name = "ptxHingeD"
        Me.Help.SetShowHelp(Me.ptxHingeD, CType(resources.GetObject("ptxHingeD.ShowHelp"), Boolean))
        Me.ptxHingeD.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxHingeD.TextUnit = "mm"
        Me.ptxHingeD.TextValue = "0"
        Me.ptxHingeD.TextWidth = 56
        Me.ptxHingeD.UnitWidth = 39
        Me.ptxHingeD.Value = 0.0R
        '
        'ptxHingeB
        '
        Me.Help.SetHelpKeyword(Me.ptxHingeB, resources.GetString("ptxHingeB.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptxHingeB, CType(resources.GetObject("ptxHingeB.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptxHingeB, "ptxHingeB")
        Me.ptxHingeB.Name = "ptxHingeB"
        Me.Help.SetShowHelp(Me.ptxHingeB, CType(resources.GetObject("ptxHingeB.ShowHelp"), Boolean))
        Me.ptxHingeB.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxHingeB.TextUnit = "mm"
        Me.ptxHingeB.TextValue = "0"
        Me.ptxHingeB.TextWidth = 56
        Me.ptxHingeB.UnitWidth = 39
        Me.ptxHingeB.Value = 0.0R
        '
        'ptxHingeA
        '
        Me.Help.SetHelpKeyword(Me.ptxHingeA, resources.GetString("ptxHingeA.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptxHingeA, CType(resources.GetObject("ptxHingeA.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptxHingeA, "ptxHingeA")
        Me.ptxHingeA.Name = "ptxHingeA"
        Me.Help.SetShowHelp(Me.ptxHingeA, CType(resources.GetObject("ptxHingeA.ShowHelp"), Boolean))
        Me.ptxHingeA.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxHingeA.TextUnit = "mm"
        Me.ptxHingeA.TextValue = "0"
        Me.ptxHingeA.TextWidth = 56
        Me.ptxHingeA.UnitWidth = 39
        Me.ptxHingeA.Value = 0.0R
        '
        'grpBoltMaterial
        '
        Me.grpBoltMaterial.Controls.Add(Me.btnDelHingeMaterial)
        Me.grpBoltMaterial.Controls.Add(Me.cmbBoltMaterial)
        Me.grpBoltMaterial.Controls.Add(Me.btnSaveHingeMaterial)
        Me.grpBoltMaterial.Controls.Add(Me.ptxRm)
        resources.ApplyResources(Me.grpBoltMaterial, "grpBoltMaterial")
        Me.grpBoltMaterial.Name = "grpBoltMaterial"
        Me.Help.SetShowHelp(Me.grpBoltMaterial, CType(resources.GetObject("grpBoltMaterial.ShowHelp"), Boolean))
        Me.grpBoltMaterial.TabStop = False
        '
        'btnDelHingeMaterial
        '
        Me.Help.SetHelpKeyword(Me.btnDelHingeMaterial, resources.GetString("btnDelHingeMaterial.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnDelHingeMaterial, CType(resources.GetObject("btnDelHingeMaterial.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.btnDelHingeMaterial, "btnDelHingeMaterial")
        Me.btnDelHingeMaterial.Name = "btnDelHingeMaterial"
        Me.Help.SetShowHelp(Me.btnDelHingeMaterial, CType(resources.GetObject("btnDelHingeMaterial.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnDelHingeMaterial, resources.GetString("btnDelHingeMaterial.ToolTip"))
        Me.btnDelHingeMaterial.UseVisualStyleBackColor = True
        '
        'cmbBoltMaterial
        '
        Me.cmbBoltMaterial.FormattingEnabled = True
        Me.Help.SetHelpKeyword(Me.cmbBoltMaterial, resources.GetString("cmbBoltMaterial.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.cmbBoltMaterial, CType(resources.GetObject("cmbBoltMaterial.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.cmbBoltMaterial, "cmbBoltMaterial")
        Me.cmbBoltMaterial.Name = "cmbBoltMaterial"
        Me.Help.SetShowHelp(Me.cmbBoltMaterial, CType(resources.GetObject("cmbBoltMaterial.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.cmbBoltMaterial, resources.GetString("cmbBoltMaterial.ToolTip"))
        '
        'btnSaveHingeMaterial
        '
        resources.ApplyResources(Me.btnSaveHingeMaterial, "btnSaveHingeMaterial")
        Me.Help.SetHelpKeyword(Me.btnSaveHingeMaterial, resources.GetString("btnSaveHingeMaterial.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnSaveHingeMaterial, CType(resources.GetObject("btnSaveHingeMaterial.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.btnSaveHingeMaterial.Name = "btnSaveHingeMaterial"
        Me.Help.SetShowHelp(Me.btnSaveHingeMaterial, CType(resources.GetObject("btnSaveHingeMaterial.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnSaveHingeMaterial, resources.GetString("btnSaveHingeMaterial.ToolTip"))
        Me.btnSaveHingeMaterial.UseVisualStyleBackColor = True
        '
        'ptxRm
        '
        resources.ApplyResources(Me.ptxRm, "ptxRm")
        Me.Help.SetHelpKeyword(Me.ptxRm, resources.GetString("ptxRm.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptxRm, CType(resources.GetObject("ptxRm.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptxRm.Name = "ptxRm"
        Me.Help.SetShowHelp(Me.ptxRm, CType(resources.GetObject("ptxRm.ShowHelp"), Boolean))
        Me.ptxRm.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxRm.TextUnit = "N/mm²"
        Me.ptxRm.TextValue = "0"
        Me.ptxRm.TextWidth = 56
        Me.ptxRm.UnitWidth = 39
        Me.ptxRm.Value = 0.0R
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.Hinge
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.Name = "PictureBox3"
        Me.Help.SetShowHelp(Me.PictureBox3, CType(resources.GetObject("PictureBox3.ShowHelp"), Boolean))
        Me.PictureBox3.TabStop = False
        '
        'txtOperationModeFactor
        '
        Me.Help.SetHelpKeyword(Me.txtOperationModeFactor, resources.GetString("txtOperationModeFactor.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.txtOperationModeFactor, CType(resources.GetObject("txtOperationModeFactor.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.txtOperationModeFactor, "txtOperationModeFactor")
        Me.txtOperationModeFactor.Name = "txtOperationModeFactor"
        Me.Help.SetShowHelp(Me.txtOperationModeFactor, CType(resources.GetObject("txtOperationModeFactor.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.txtOperationModeFactor, resources.GetString("txtOperationModeFactor.ToolTip"))
        '
        'txtHingeCount
        '
        Me.Help.SetHelpKeyword(Me.txtHingeCount, resources.GetString("txtHingeCount.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.txtHingeCount, CType(resources.GetObject("txtHingeCount.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.txtHingeCount, "txtHingeCount")
        Me.txtHingeCount.Name = "txtHingeCount"
        Me.Help.SetShowHelp(Me.txtHingeCount, CType(resources.GetObject("txtHingeCount.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.txtHingeCount, resources.GetString("txtHingeCount.ToolTip"))
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        Me.Help.SetShowHelp(Me.Label28, CType(resources.GetObject("Label28.ShowHelp"), Boolean))
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        Me.Help.SetShowHelp(Me.Label16, CType(resources.GetObject("Label16.ShowHelp"), Boolean))
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.ImageKey = My.Resources.Resources.sPressYoke
        Me.Label29.Name = "Label29"
        Me.Help.SetShowHelp(Me.Label29, CType(resources.GetObject("Label29.ShowHelp"), Boolean))
        '
        'ptxChuckFactor
        '
        resources.ApplyResources(Me.ptxChuckFactor, "ptxChuckFactor")
        Me.Help.SetHelpKeyword(Me.ptxChuckFactor, resources.GetString("ptxChuckFactor.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptxChuckFactor, CType(resources.GetObject("ptxChuckFactor.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptxChuckFactor.Name = "ptxChuckFactor"
        Me.Help.SetShowHelp(Me.ptxChuckFactor, CType(resources.GetObject("ptxChuckFactor.ShowHelp"), Boolean))
        Me.ptxChuckFactor.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxChuckFactor.TextUnit = ""
        Me.ptxChuckFactor.TextValue = "1,9"
        Me.ptxChuckFactor.TextWidth = 40
        Me.ptxChuckFactor.UnitWidth = 5
        Me.ptxChuckFactor.Value = 1.9R
        '
        'ptxLoadCapacity
        '
        resources.ApplyResources(Me.ptxLoadCapacity, "ptxLoadCapacity")
        Me.Help.SetHelpKeyword(Me.ptxLoadCapacity, resources.GetString("ptxLoadCapacity.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptxLoadCapacity, CType(resources.GetObject("ptxLoadCapacity.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptxLoadCapacity.Name = "ptxLoadCapacity"
        Me.Help.SetShowHelp(Me.ptxLoadCapacity, CType(resources.GetObject("ptxLoadCapacity.ShowHelp"), Boolean))
        Me.ptxLoadCapacity.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxLoadCapacity.TextUnit = "kN"
        Me.ptxLoadCapacity.TextValue = "0"
        Me.ptxLoadCapacity.TextWidth = 70
        Me.ptxLoadCapacity.UnitWidth = 30
        Me.ptxLoadCapacity.Value = 0.0R
        '
        'ptxHingeLoad
        '
        resources.ApplyResources(Me.ptxHingeLoad, "ptxHingeLoad")
        Me.Help.SetHelpKeyword(Me.ptxHingeLoad, resources.GetString("ptxHingeLoad.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptxHingeLoad, CType(resources.GetObject("ptxHingeLoad.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptxHingeLoad.Name = "ptxHingeLoad"
        Me.Help.SetShowHelp(Me.ptxHingeLoad, CType(resources.GetObject("ptxHingeLoad.ShowHelp"), Boolean))
        Me.ptxHingeLoad.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptxHingeLoad.TextUnit = "kN"
        Me.ptxHingeLoad.TextValue = "0"
        Me.ptxHingeLoad.TextWidth = 70
        Me.ptxHingeLoad.UnitWidth = 30
        Me.ptxHingeLoad.Value = 0.0R
        '
        'tabRope
        '
        Me.tabRope.Controls.Add(Me.btnCalcRopeLoad)
        Me.tabRope.Controls.Add(Me.Label18)
        Me.tabRope.Controls.Add(Me.btnUseRope)
        Me.tabRope.Controls.Add(Me.chkUseRopeData)
        Me.tabRope.Controls.Add(Me.cmbRopes)
        Me.tabRope.Controls.Add(Me.ptbRopeLoad)
        Me.tabRope.Controls.Add(Me.ptbRopesRm)
        Me.tabRope.Controls.Add(Me.ptbRopeMassPerRope)
        Me.tabRope.Controls.Add(Me.ptbRopeRmPerRope)
        Me.tabRope.Controls.Add(Me.ptbRopeMassPerLength)
        Me.tabRope.Controls.Add(Me.ptbRopeCount)
        Me.tabRope.Controls.Add(Me.ptbRopeLenght)
        Me.tabRope.Controls.Add(Me.ptbRopeDiameter)
        Me.Help.SetHelpKeyword(Me.tabRope, resources.GetString("tabRope.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.tabRope, CType(resources.GetObject("tabRope.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.tabRope, "tabRope")
        Me.tabRope.Name = "tabRope"
        Me.Help.SetShowHelp(Me.tabRope, CType(resources.GetObject("tabRope.ShowHelp"), Boolean))
        Me.tabRope.UseVisualStyleBackColor = True
        '
        'btnCalcRopeLoad
        '
        Me.Help.SetHelpKeyword(Me.btnCalcRopeLoad, resources.GetString("btnCalcRopeLoad.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnCalcRopeLoad, CType(resources.GetObject("btnCalcRopeLoad.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.btnCalcRopeLoad.ImageKey = My.Resources.Resources.sPressYoke
        resources.ApplyResources(Me.btnCalcRopeLoad, "btnCalcRopeLoad")
        Me.btnCalcRopeLoad.Name = "btnCalcRopeLoad"
        Me.Help.SetShowHelp(Me.btnCalcRopeLoad, CType(resources.GetObject("btnCalcRopeLoad.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnCalcRopeLoad, resources.GetString("btnCalcRopeLoad.ToolTip"))
        Me.btnCalcRopeLoad.UseVisualStyleBackColor = True
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label18.Name = "Label18"
        Me.Help.SetShowHelp(Me.Label18, CType(resources.GetObject("Label18.ShowHelp"), Boolean))
        '
        'btnUseRope
        '
        Me.Help.SetHelpKeyword(Me.btnUseRope, resources.GetString("btnUseRope.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnUseRope, CType(resources.GetObject("btnUseRope.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.btnUseRope.ImageKey = My.Resources.Resources.sPressYoke
        resources.ApplyResources(Me.btnUseRope, "btnUseRope")
        Me.btnUseRope.Name = "btnUseRope"
        Me.Help.SetShowHelp(Me.btnUseRope, CType(resources.GetObject("btnUseRope.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnUseRope, resources.GetString("btnUseRope.ToolTip"))
        Me.btnUseRope.UseVisualStyleBackColor = True
        '
        'chkUseRopeData
        '
        resources.ApplyResources(Me.chkUseRopeData, "chkUseRopeData")
        Me.Help.SetHelpKeyword(Me.chkUseRopeData, resources.GetString("chkUseRopeData.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.chkUseRopeData, CType(resources.GetObject("chkUseRopeData.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.chkUseRopeData.ImageKey = My.Resources.Resources.sPressYoke
        Me.chkUseRopeData.Name = "chkUseRopeData"
        Me.Help.SetShowHelp(Me.chkUseRopeData, CType(resources.GetObject("chkUseRopeData.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.chkUseRopeData, resources.GetString("chkUseRopeData.ToolTip"))
        Me.chkUseRopeData.UseVisualStyleBackColor = True
        '
        'cmbRopes
        '
        resources.ApplyResources(Me.cmbRopes, "cmbRopes")
        Me.cmbRopes.FormattingEnabled = True
        Me.Help.SetHelpKeyword(Me.cmbRopes, resources.GetString("cmbRopes.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.cmbRopes, CType(resources.GetObject("cmbRopes.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.cmbRopes.Items.AddRange(New Object() {resources.GetString("cmbRopes.Items"), resources.GetString("cmbRopes.Items1"), resources.GetString("cmbRopes.Items2"), resources.GetString("cmbRopes.Items3"), resources.GetString("cmbRopes.Items4")})
        Me.cmbRopes.Name = "cmbRopes"
        Me.Help.SetShowHelp(Me.cmbRopes, CType(resources.GetObject("cmbRopes.ShowHelp"), Boolean))
        '
        'ptbRopeLoad
        '
        resources.ApplyResources(Me.ptbRopeLoad, "ptbRopeLoad")
        Me.Help.SetHelpKeyword(Me.ptbRopeLoad, resources.GetString("ptbRopeLoad.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbRopeLoad, CType(resources.GetObject("ptbRopeLoad.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbRopeLoad.Name = "ptbRopeLoad"
        Me.Help.SetShowHelp(Me.ptbRopeLoad, CType(resources.GetObject("ptbRopeLoad.ShowHelp"), Boolean))
        Me.ptbRopeLoad.TabStop = False
        Me.ptbRopeLoad.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbRopeLoad.TextUnit = "kN"
        Me.ptbRopeLoad.TextValue = "0"
        Me.ptbRopeLoad.TextWidth = 80
        Me.ptbRopeLoad.UnitWidth = 53
        Me.ptbRopeLoad.Value = 0.0R
        '
        'ptbRopesRm
        '
        resources.ApplyResources(Me.ptbRopesRm, "ptbRopesRm")
        Me.Help.SetHelpKeyword(Me.ptbRopesRm, resources.GetString("ptbRopesRm.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbRopesRm, CType(resources.GetObject("ptbRopesRm.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbRopesRm.Name = "ptbRopesRm"
        Me.Help.SetShowHelp(Me.ptbRopesRm, CType(resources.GetObject("ptbRopesRm.ShowHelp"), Boolean))
        Me.ptbRopesRm.TabStop = False
        Me.ptbRopesRm.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbRopesRm.TextUnit = "kN"
        Me.ptbRopesRm.TextValue = "0"
        Me.ptbRopesRm.TextWidth = 80
        Me.ptbRopesRm.UnitWidth = 53
        Me.ptbRopesRm.Value = 0.0R
        '
        'ptbRopeMassPerRope
        '
        resources.ApplyResources(Me.ptbRopeMassPerRope, "ptbRopeMassPerRope")
        Me.Help.SetHelpKeyword(Me.ptbRopeMassPerRope, resources.GetString("ptbRopeMassPerRope.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbRopeMassPerRope, CType(resources.GetObject("ptbRopeMassPerRope.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbRopeMassPerRope.Name = "ptbRopeMassPerRope"
        Me.Help.SetShowHelp(Me.ptbRopeMassPerRope, CType(resources.GetObject("ptbRopeMassPerRope.ShowHelp"), Boolean))
        Me.ptbRopeMassPerRope.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbRopeMassPerRope.TextUnit = "kg"
        Me.ptbRopeMassPerRope.TextValue = "0"
        Me.ptbRopeMassPerRope.TextWidth = 56
        Me.ptbRopeMassPerRope.UnitWidth = 39
        Me.ptbRopeMassPerRope.Value = 0.0R
        '
        'ptbRopeRmPerRope
        '
        resources.ApplyResources(Me.ptbRopeRmPerRope, "ptbRopeRmPerRope")
        Me.Help.SetHelpKeyword(Me.ptbRopeRmPerRope, resources.GetString("ptbRopeRmPerRope.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbRopeRmPerRope, CType(resources.GetObject("ptbRopeRmPerRope.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbRopeRmPerRope.Name = "ptbRopeRmPerRope"
        Me.Help.SetShowHelp(Me.ptbRopeRmPerRope, CType(resources.GetObject("ptbRopeRmPerRope.ShowHelp"), Boolean))
        Me.ptbRopeRmPerRope.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbRopeRmPerRope.TextUnit = "kN"
        Me.ptbRopeRmPerRope.TextValue = "0"
        Me.ptbRopeRmPerRope.TextWidth = 56
        Me.ptbRopeRmPerRope.UnitWidth = 39
        Me.ptbRopeRmPerRope.Value = 0.0R
        '
        'ptbRopeMassPerLength
        '
        resources.ApplyResources(Me.ptbRopeMassPerLength, "ptbRopeMassPerLength")
        Me.Help.SetHelpKeyword(Me.ptbRopeMassPerLength, resources.GetString("ptbRopeMassPerLength.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbRopeMassPerLength, CType(resources.GetObject("ptbRopeMassPerLength.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbRopeMassPerLength.Name = "ptbRopeMassPerLength"
        Me.Help.SetShowHelp(Me.ptbRopeMassPerLength, CType(resources.GetObject("ptbRopeMassPerLength.ShowHelp"), Boolean))
        Me.ptbRopeMassPerLength.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbRopeMassPerLength.TextUnit = "kg/m"
        Me.ptbRopeMassPerLength.TextValue = "0"
        Me.ptbRopeMassPerLength.TextWidth = 56
        Me.ptbRopeMassPerLength.UnitWidth = 39
        Me.ptbRopeMassPerLength.Value = 0.0R
        '
        'ptbRopeCount
        '
        Me.Help.SetHelpKeyword(Me.ptbRopeCount, resources.GetString("ptbRopeCount.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbRopeCount, CType(resources.GetObject("ptbRopeCount.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbRopeCount, "ptbRopeCount")
        Me.ptbRopeCount.Name = "ptbRopeCount"
        Me.Help.SetShowHelp(Me.ptbRopeCount, CType(resources.GetObject("ptbRopeCount.ShowHelp"), Boolean))
        Me.ptbRopeCount.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbRopeCount.TextUnit = ""
        Me.ptbRopeCount.TextValue = "0"
        Me.ptbRopeCount.TextWidth = 56
        Me.ptbRopeCount.UnitWidth = 39
        Me.ptbRopeCount.Value = 0.0R
        '
        'ptbRopeLenght
        '
        Me.Help.SetHelpKeyword(Me.ptbRopeLenght, resources.GetString("ptbRopeLenght.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbRopeLenght, CType(resources.GetObject("ptbRopeLenght.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbRopeLenght, "ptbRopeLenght")
        Me.ptbRopeLenght.Name = "ptbRopeLenght"
        Me.Help.SetShowHelp(Me.ptbRopeLenght, CType(resources.GetObject("ptbRopeLenght.ShowHelp"), Boolean))
        Me.ptbRopeLenght.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbRopeLenght.TextUnit = "m"
        Me.ptbRopeLenght.TextValue = "0"
        Me.ptbRopeLenght.TextWidth = 56
        Me.ptbRopeLenght.UnitWidth = 39
        Me.ptbRopeLenght.Value = 0.0R
        '
        'ptbRopeDiameter
        '
        Me.Help.SetHelpKeyword(Me.ptbRopeDiameter, resources.GetString("ptbRopeDiameter.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbRopeDiameter, CType(resources.GetObject("ptbRopeDiameter.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbRopeDiameter, "ptbRopeDiameter")
        Me.ptbRopeDiameter.Name = "ptbRopeDiameter"
        Me.Help.SetShowHelp(Me.ptbRopeDiameter, CType(resources.GetObject("ptbRopeDiameter.ShowHelp"), Boolean))
        Me.ptbRopeDiameter.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbRopeDiameter.TextUnit = "mm"
        Me.ptbRopeDiameter.TextValue = "0"
        Me.ptbRopeDiameter.TextWidth = 56
        Me.ptbRopeDiameter.UnitWidth = 39
        Me.ptbRopeDiameter.Value = 0.0R
        '
        'tabFly
        '
        Me.tabFly.Controls.Add(Me.ptbFlySaveDistance)
        Me.tabFly.Controls.Add(Me.ptbFlyDistance)
        Me.tabFly.Controls.Add(Me.GroupBox10)
        Me.tabFly.Controls.Add(Me.btnCalkFly)
        Me.tabFly.Controls.Add(Me.GroupBox7)
        Me.tabFly.Controls.Add(Me.ptbFlyStartHeight)
        Me.tabFly.Controls.Add(Me.plotTrajectory)
        Me.Help.SetHelpKeyword(Me.tabFly, resources.GetString("tabFly.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.tabFly, CType(resources.GetObject("tabFly.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.tabFly.ImageKey = My.Resources.Resources.sPressYoke
        resources.ApplyResources(Me.tabFly, "tabFly")
        Me.tabFly.Name = "tabFly"
        Me.Help.SetShowHelp(Me.tabFly, CType(resources.GetObject("tabFly.ShowHelp"), Boolean))
        Me.tabFly.ToolTipText = My.Resources.Resources.sPressYoke
        Me.tabFly.UseVisualStyleBackColor = True
        '
        'ptbFlySaveDistance
        '
        Me.ptbFlySaveDistance.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.ptbFlySaveDistance, "ptbFlySaveDistance")
        Me.Help.SetHelpKeyword(Me.ptbFlySaveDistance, resources.GetString("ptbFlySaveDistance.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFlySaveDistance, CType(resources.GetObject("ptbFlySaveDistance.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbFlySaveDistance.Name = "ptbFlySaveDistance"
        Me.Help.SetShowHelp(Me.ptbFlySaveDistance, CType(resources.GetObject("ptbFlySaveDistance.ShowHelp"), Boolean))
        Me.ptbFlySaveDistance.TabStop = False
        Me.ptbFlySaveDistance.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFlySaveDistance.TextUnit = "m"
        Me.ptbFlySaveDistance.TextValue = "0"
        Me.ptbFlySaveDistance.TextWidth = 40
        Me.ToolTip1.SetToolTip(Me.ptbFlySaveDistance, resources.GetString("ptbFlySaveDistance.ToolTip"))
        Me.ptbFlySaveDistance.UnitWidth = 39
        Me.ptbFlySaveDistance.Value = 0.0R
        '
        'ptbFlyDistance
        '
        Me.ptbFlyDistance.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.ptbFlyDistance, "ptbFlyDistance")
        Me.Help.SetHelpKeyword(Me.ptbFlyDistance, resources.GetString("ptbFlyDistance.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFlyDistance, CType(resources.GetObject("ptbFlyDistance.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbFlyDistance.Name = "ptbFlyDistance"
        Me.Help.SetShowHelp(Me.ptbFlyDistance, CType(resources.GetObject("ptbFlyDistance.ShowHelp"), Boolean))
        Me.ptbFlyDistance.TabStop = False
        Me.ptbFlyDistance.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFlyDistance.TextUnit = "m"
        Me.ptbFlyDistance.TextValue = "0"
        Me.ptbFlyDistance.TextWidth = 40
        Me.ToolTip1.SetToolTip(Me.ptbFlyDistance, resources.GetString("ptbFlyDistance.ToolTip"))
        Me.ptbFlyDistance.UnitWidth = 39
        Me.ptbFlyDistance.Value = 0.0R
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.ptbFlyRotation)
        Me.GroupBox10.Controls.Add(Me.ptbFlyStartAngle)
        Me.GroupBox10.Controls.Add(Me.ptbFlyStartSpeed)
        resources.ApplyResources(Me.GroupBox10, "GroupBox10")
        Me.GroupBox10.Name = "GroupBox10"
        Me.Help.SetShowHelp(Me.GroupBox10, CType(resources.GetObject("GroupBox10.ShowHelp"), Boolean))
        Me.GroupBox10.TabStop = False
        '
        'ptbFlyRotation
        '
        resources.ApplyResources(Me.ptbFlyRotation, "ptbFlyRotation")
        Me.Help.SetHelpKeyword(Me.ptbFlyRotation, resources.GetString("ptbFlyRotation.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFlyRotation, CType(resources.GetObject("ptbFlyRotation.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbFlyRotation.Name = "ptbFlyRotation"
        Me.Help.SetShowHelp(Me.ptbFlyRotation, CType(resources.GetObject("ptbFlyRotation.ShowHelp"), Boolean))
        Me.ptbFlyRotation.TabStop = False
        Me.ptbFlyRotation.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFlyRotation.TextUnit = "u/s"
        Me.ptbFlyRotation.TextValue = "0"
        Me.ptbFlyRotation.TextWidth = 56
        Me.ToolTip1.SetToolTip(Me.ptbFlyRotation, resources.GetString("ptbFlyRotation.ToolTip"))
        Me.ptbFlyRotation.UnitWidth = 39
        Me.ptbFlyRotation.Value = 0.0R
        '
        'ptbFlyStartAngle
        '
        resources.ApplyResources(Me.ptbFlyStartAngle, "ptbFlyStartAngle")
        Me.Help.SetHelpKeyword(Me.ptbFlyStartAngle, resources.GetString("ptbFlyStartAngle.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFlyStartAngle, CType(resources.GetObject("ptbFlyStartAngle.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbFlyStartAngle.Name = "ptbFlyStartAngle"
        Me.Help.SetShowHelp(Me.ptbFlyStartAngle, CType(resources.GetObject("ptbFlyStartAngle.ShowHelp"), Boolean))
        Me.ptbFlyStartAngle.TabStop = False
        Me.ptbFlyStartAngle.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFlyStartAngle.TextUnit = "°"
        Me.ptbFlyStartAngle.TextValue = "0"
        Me.ptbFlyStartAngle.TextWidth = 56
        Me.ToolTip1.SetToolTip(Me.ptbFlyStartAngle, resources.GetString("ptbFlyStartAngle.ToolTip"))
        Me.ptbFlyStartAngle.UnitWidth = 39
        Me.ptbFlyStartAngle.Value = 0.0R
        '
        'ptbFlyStartSpeed
        '
        resources.ApplyResources(Me.ptbFlyStartSpeed, "ptbFlyStartSpeed")
        Me.Help.SetHelpKeyword(Me.ptbFlyStartSpeed, resources.GetString("ptbFlyStartSpeed.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFlyStartSpeed, CType(resources.GetObject("ptbFlyStartSpeed.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbFlyStartSpeed.Name = "ptbFlyStartSpeed"
        Me.Help.SetShowHelp(Me.ptbFlyStartSpeed, CType(resources.GetObject("ptbFlyStartSpeed.ShowHelp"), Boolean))
        Me.ptbFlyStartSpeed.TabStop = False
        Me.ptbFlyStartSpeed.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFlyStartSpeed.TextUnit = "m/s"
        Me.ptbFlyStartSpeed.TextValue = "0"
        Me.ptbFlyStartSpeed.TextWidth = 56
        Me.ToolTip1.SetToolTip(Me.ptbFlyStartSpeed, resources.GetString("ptbFlyStartSpeed.ToolTip"))
        Me.ptbFlyStartSpeed.UnitWidth = 39
        Me.ptbFlyStartSpeed.Value = 0.0R
        '
        'btnCalkFly
        '
        Me.Help.SetHelpKeyword(Me.btnCalkFly, resources.GetString("btnCalkFly.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnCalkFly, CType(resources.GetObject("btnCalkFly.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.btnCalkFly.ImageKey = My.Resources.Resources.sPressYoke
        resources.ApplyResources(Me.btnCalkFly, "btnCalkFly")
        Me.btnCalkFly.Name = "btnCalkFly"
        Me.Help.SetShowHelp(Me.btnCalkFly, CType(resources.GetObject("btnCalkFly.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnCalkFly, resources.GetString("btnCalkFly.ToolTip"))
        Me.btnCalkFly.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.rbWindAntiParalell)
        Me.GroupBox7.Controls.Add(Me.rbWindParalell)
        Me.GroupBox7.Controls.Add(Me.ptbWindSpeed)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.Help.SetShowHelp(Me.GroupBox7, CType(resources.GetObject("GroupBox7.ShowHelp"), Boolean))
        Me.GroupBox7.TabStop = False
        '
        'rbWindAntiParalell
        '
        resources.ApplyResources(Me.rbWindAntiParalell, "rbWindAntiParalell")
        Me.Help.SetHelpKeyword(Me.rbWindAntiParalell, resources.GetString("rbWindAntiParalell.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbWindAntiParalell, CType(resources.GetObject("rbWindAntiParalell.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbWindAntiParalell.ImageKey = My.Resources.Resources.sPressYoke
        Me.rbWindAntiParalell.Name = "rbWindAntiParalell"
        Me.Help.SetShowHelp(Me.rbWindAntiParalell, CType(resources.GetObject("rbWindAntiParalell.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.rbWindAntiParalell, resources.GetString("rbWindAntiParalell.ToolTip"))
        Me.rbWindAntiParalell.UseVisualStyleBackColor = True
        '
        'rbWindParalell
        '
        resources.ApplyResources(Me.rbWindParalell, "rbWindParalell")
        Me.rbWindParalell.Checked = True
        Me.Help.SetHelpKeyword(Me.rbWindParalell, resources.GetString("rbWindParalell.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbWindParalell, CType(resources.GetObject("rbWindParalell.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbWindParalell.ImageKey = My.Resources.Resources.sPressYoke
        Me.rbWindParalell.Name = "rbWindParalell"
        Me.Help.SetShowHelp(Me.rbWindParalell, CType(resources.GetObject("rbWindParalell.ShowHelp"), Boolean))
        Me.rbWindParalell.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rbWindParalell, resources.GetString("rbWindParalell.ToolTip"))
        Me.rbWindParalell.UseVisualStyleBackColor = True
        '
        'ptbWindSpeed
        '
        Me.Help.SetHelpKeyword(Me.ptbWindSpeed, resources.GetString("ptbWindSpeed.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbWindSpeed, CType(resources.GetObject("ptbWindSpeed.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbWindSpeed, "ptbWindSpeed")
        Me.ptbWindSpeed.Name = "ptbWindSpeed"
        Me.Help.SetShowHelp(Me.ptbWindSpeed, CType(resources.GetObject("ptbWindSpeed.ShowHelp"), Boolean))
        Me.ptbWindSpeed.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbWindSpeed.TextUnit = "m/s"
        Me.ptbWindSpeed.TextValue = "0"
        Me.ptbWindSpeed.TextWidth = 40
        Me.ptbWindSpeed.UnitWidth = 39
        Me.ptbWindSpeed.Value = 0.0R
        '
        'ptbFlyStartHeight
        '
        Me.Help.SetHelpKeyword(Me.ptbFlyStartHeight, resources.GetString("ptbFlyStartHeight.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFlyStartHeight, CType(resources.GetObject("ptbFlyStartHeight.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbFlyStartHeight, "ptbFlyStartHeight")
        Me.ptbFlyStartHeight.Name = "ptbFlyStartHeight"
        Me.Help.SetShowHelp(Me.ptbFlyStartHeight, CType(resources.GetObject("ptbFlyStartHeight.ShowHelp"), Boolean))
        Me.ptbFlyStartHeight.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFlyStartHeight.TextUnit = "m"
        Me.ptbFlyStartHeight.TextValue = "0"
        Me.ptbFlyStartHeight.TextWidth = 40
        Me.ptbFlyStartHeight.UnitWidth = 20
        Me.ptbFlyStartHeight.Value = 0.0R
        '
        'plotTrajectory
        '
        Me.plotTrajectory.AutoPrefix = False
        Me.plotTrajectory.AxesOutside = False
        Me.plotTrajectory.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.plotTrajectory.ConnectPoints = False
        resources.ApplyResources(Me.plotTrajectory, "plotTrajectory")
        Me.plotTrajectory.DrawColor = System.Drawing.Color.Black
        Me.plotTrajectory.DrawSize = 1
        Me.plotTrajectory.FixAxesOnScreen = False
        Me.plotTrajectory.LabelScale = 1.5R
        Me.plotTrajectory.Name = "plotTrajectory"
        Me.plotTrajectory.PicBottom = 50
        Me.plotTrajectory.PicLeft = 80
        Me.plotTrajectory.PicRight = 20
        Me.plotTrajectory.PicTop = 3
        Me.plotTrajectory.PlotBackColor = System.Drawing.Color.White
        Me.plotTrajectory.ShowControlBoxes = False
        Me.plotTrajectory.ShowGrid = False
        Me.Help.SetShowHelp(Me.plotTrajectory, CType(resources.GetObject("plotTrajectory.ShowHelp"), Boolean))
        Me.plotTrajectory.ShowInfo = False
        Me.plotTrajectory.XExponent = 0
        Me.plotTrajectory.XLabel = Nothing
        Me.plotTrajectory.xPrefix = 1.0R
        Me.plotTrajectory.XUnit = Nothing
        Me.plotTrajectory.YExponent = 0
        Me.plotTrajectory.YLabel = Nothing
        Me.plotTrajectory.yPrefix = 1.0R
        Me.plotTrajectory.YUnit = Nothing
        Me.plotTrajectory.ZoomFitExact = False
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = "OpenFileDialog1"
        '
        'ToolTip1
        '
        Me.ToolTip1.ShowAlways = True
        '
        'frmSellafen
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tabSteps)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.Help.SetHelpNavigator(Me, CType(resources.GetObject("$this.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSellafen"
        Me.Help.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.tabSteps.ResumeLayout(False)
        Me.tabOptions.ResumeLayout(False)
        Me.tabSettingsCategories.ResumeLayout(False)
        Me.tabSettingsGeneral.ResumeLayout(False)
        Me.tabSettingsGeneral.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.grpStandardDevice.ResumeLayout(False)
        Me.tabSettingsProtocol.ResumeLayout(False)
        Me.tabSettingsProtocol.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.tabSettingsHinge.ResumeLayout(False)
        Me.tabSettingsHinge.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.tabSettingRopes.ResumeLayout(False)
        Me.tabSettingRopes.PerformLayout()
        Me.tabBasicInput.ResumeLayout(False)
        Me.grpProject.ResumeLayout(False)
        Me.grpProject.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.tabPressure.ResumeLayout(False)
        Me.tabPressure.PerformLayout()
        Me.tabGraphs.ResumeLayout(False)
        Me.tabProtokoll.ResumeLayout(False)
        Me.tabRoundFlap.ResumeLayout(False)
        Me.grpLidsOpt.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpRoundDoorOpt.ResumeLayout(False)
        Me.grpRoundDoorOpt.PerformLayout()
        Me.grpDoorNec.ResumeLayout(False)
        Me.tabRectFlap.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabRoundLid.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabRectLid.ResumeLayout(False)
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCalcAe.ResumeLayout(False)
        Me.tabCalcAe.PerformLayout()
        Me.tabVolDesigner.ResumeLayout(False)
        Me.tabHinge.ResumeLayout(False)
        Me.tabHinge.PerformLayout()
        Me.grpHingeFit.ResumeLayout(False)
        Me.grpHingeFit.PerformLayout()
        Me.grpStress.ResumeLayout(False)
        Me.grpStress.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.grpDimensions.ResumeLayout(False)
        Me.grpBoltMaterial.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabRope.ResumeLayout(False)
        Me.tabRope.PerformLayout()
        Me.tabFly.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
