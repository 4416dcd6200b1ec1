Partial Class frmVent
    Inherits System.Windows.Forms.Form

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVent))
        Me.tabSteps = New System.Windows.Forms.TabControl
        Me.tabInput = New System.Windows.Forms.TabPage
        Me.ptbPredmax = New dortaRa.PhysTextBox
        Me.cbCalcMethod = New System.Windows.Forms.ComboBox
        Me.btnShowVarAnal = New System.Windows.Forms.Button
        Me.btnCalculate = New System.Windows.Forms.Button
        Me.lblPredMaxPLabel = New System.Windows.Forms.Label
        Me.grpVentDuct = New System.Windows.Forms.GroupBox
        Me.ptbVentDuctK = New dortaRa.PhysTextBox
        Me.ptbVentDuctLen = New dortaRa.PhysTextBox
        Me.ptbVentDuctDiam = New dortaRa.PhysTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkOnePlotOnly = New System.Windows.Forms.CheckBox
        Me.grpVesselRoom = New System.Windows.Forms.GroupBox
        Me.ptbDhe = New dortaRa.PhysTextBox
        Me.ptbFillFraction = New dortaRa.PhysTextBox
        Me.ptbHzuD = New dortaRa.PhysTextBox
        Me.ptbAs = New dortaRa.PhysTextBox
        Me.ptbV = New dortaRa.PhysTextBox
        Me.ptbL3 = New dortaRa.PhysTextBox
        Me.ptbL2 = New dortaRa.PhysTextBox
        Me.ptbL1 = New dortaRa.PhysTextBox
        Me.btnVolumeDesigner = New System.Windows.Forms.Button
        Me.rbVessel = New System.Windows.Forms.RadioButton
        Me.rbRoom = New System.Windows.Forms.RadioButton
        Me.grpProject = New System.Windows.Forms.GroupBox
        Me.btnNewDocument = New System.Windows.Forms.Button
        Me.btnSaveDocument = New System.Windows.Forms.Button
        Me.txtProjectInfo = New System.Windows.Forms.TextBox
        Me.btnLoadDocument = New System.Windows.Forms.Button
        Me.btnOptions = New System.Windows.Forms.Button
        Me.gbDust = New System.Windows.Forms.GroupBox
        Me.lblRhoU = New System.Windows.Forms.Label
        Me.ptbRhoU = New dortaRa.PhysTextBox
        Me.ptbDustConc = New dortaRa.PhysTextBox
        Me.ptbUeg = New dortaRa.PhysTextBox
        Me.chkGas = New System.Windows.Forms.CheckBox
        Me.ptbKSt = New dortaRa.PhysTextBox
        Me.ptbPmax = New dortaRa.PhysTextBox
        Me.btnDelDust = New System.Windows.Forms.Button
        Me.cmbDust = New System.Windows.Forms.ComboBox
        Me.btnSaveDust = New System.Windows.Forms.Button
        Me.grpVentDevice = New System.Windows.Forms.GroupBox
        Me.ptbDLF = New dortaRa.PhysTextBox
        Me.ptbVentAreaDensity = New dortaRa.PhysTextBox
        Me.ptbVentCount = New dortaRa.PhysTextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.rbHorizontalVenting = New System.Windows.Forms.RadioButton
        Me.rbVerticalVenting = New System.Windows.Forms.RadioButton
        Me.ptbEf = New dortaRa.PhysTextBox
        Me.ptbPstat = New dortaRa.PhysTextBox
        Me.grpHomInhom = New System.Windows.Forms.GroupBox
        Me.ptbProductDischarge = New dortaRa.PhysTextBox
        Me.ptbFillPipeSpeed = New dortaRa.PhysTextBox
        Me.chkHFMethod = New System.Windows.Forms.CheckBox
        Me.lblAirFlow = New System.Windows.Forms.Label
        Me.ptbFillPipeDiam = New dortaRa.PhysTextBox
        Me.rbHomogen = New System.Windows.Forms.RadioButton
        Me.rbFreeFalling = New System.Windows.Forms.RadioButton
        Me.Label27 = New System.Windows.Forms.Label
        Me.rbTangentialRelease = New System.Windows.Forms.RadioButton
        Me.rbAxialRelease = New System.Windows.Forms.RadioButton
        Me.tabResult = New System.Windows.Forms.TabPage
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.rbPextRwPlot = New System.Windows.Forms.RadioButton
        Me.rbPextRPlot = New System.Windows.Forms.RadioButton
        Me.rbPPPlot = New System.Windows.Forms.RadioButton
        Me.rbAePlot = New System.Windows.Forms.RadioButton
        Me.lblImpulse = New System.Windows.Forms.Label
        Me.lblResImp = New System.Windows.Forms.Label
        Me.lblTd = New System.Windows.Forms.Label
        Me.lblResTd = New System.Windows.Forms.Label
        Me.lblFw = New System.Windows.Forms.Label
        Me.lblResFW = New System.Windows.Forms.Label
        Me.lblRs = New System.Windows.Forms.Label
        Me.lblResRs = New System.Windows.Forms.Label
        Me.lblPextMax = New System.Windows.Forms.Label
        Me.lblResPextMax = New System.Windows.Forms.Label
        Me.lblFR = New System.Windows.Forms.Label
        Me.lblResFR = New System.Windows.Forms.Label
        Me.lblFL = New System.Windows.Forms.Label
        Me.lblResFl = New System.Windows.Forms.Label
        Me.lblAe = New System.Windows.Forms.Label
        Me.lblAeLabel = New System.Windows.Forms.Label
        Me.lblPredmax = New System.Windows.Forms.Label
        Me.lblPredMaxLabel = New System.Windows.Forms.Label
        Me.PextRwPlot = New dortaRa.melnedorPlotBoxNet
        Me.PextRPlot = New dortaRa.melnedorPlotBoxNet
        Me.PPPlot = New dortaRa.melnedorPlotBoxNet
        Me.AePlot = New dortaRa.melnedorPlotBoxNet
        Me.tabReport = New System.Windows.Forms.TabPage
        Me.btnProtokollOptions = New System.Windows.Forms.Button
        Me.btnSaveReport = New System.Windows.Forms.Button
        Me.ReportBrowser = New System.Windows.Forms.WebBrowser
        Me.tabOptions = New System.Windows.Forms.TabPage
        Me.btnSaveSettings = New System.Windows.Forms.Button
        Me.btnCancelSettings = New System.Windows.Forms.Button
        Me.tabSubOptions = New System.Windows.Forms.TabControl
        Me.tabSubOptionGeneral = New System.Windows.Forms.TabPage
        Me.cbNoErrMessageBox = New System.Windows.Forms.CheckBox
        Me.cbShowOldCalculations = New System.Windows.Forms.CheckBox
        Me.tabSubOptionGFX = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ptbPStartRoom = New dortaRa.PhysTextBox
        Me.ptbPEndRoom = New dortaRa.PhysTextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ptbPStartVessel = New dortaRa.PhysTextBox
        Me.ptbPEndVessel = New dortaRa.PhysTextBox
        Me.ptbPlotPointCount = New dortaRa.PhysTextBox
        Me.tabSubOptionReport = New System.Windows.Forms.TabPage
        Me.grpShowGfxINRepot = New System.Windows.Forms.GroupBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.chkShowVolDesInProtocol = New System.Windows.Forms.CheckBox
        Me.chkShowPextWPlotInReport = New System.Windows.Forms.CheckBox
        Me.nudVolDesSize = New System.Windows.Forms.NumericUpDown
        Me.chkImageAsBase64 = New System.Windows.Forms.CheckBox
        Me.chkShowPextPlotInReport = New System.Windows.Forms.CheckBox
        Me.chkShowPPPlotInReport = New System.Windows.Forms.CheckBox
        Me.chkShowAePlotInReport = New System.Windows.Forms.CheckBox
        Me.btnReportTemplateExport = New System.Windows.Forms.Button
        Me.btnTemplateReportFileSearch = New System.Windows.Forms.Button
        Me.txtTemplateReportFile = New System.Windows.Forms.TextBox
        Me.txtUserAddress = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.tabErrList = New System.Windows.Forms.TabPage
        Me.lvErrorMessages = New System.Windows.Forms.ListView
        Me.tabVolDes = New System.Windows.Forms.TabPage
        Me.btnDeleteVolSegs = New System.Windows.Forms.Button
        Me.btnCloseVolumeDesigner = New System.Windows.Forms.Button
        Me.VolumeDesigner1 = New dortaRa.VolumeDesigner
        Me.tabVarAnal = New System.Windows.Forms.TabPage
        Me.btnExitVarAnalLoop = New System.Windows.Forms.Button
        Me.progBarVarAnal = New System.Windows.Forms.ProgressBar
        Me.btnCloseVarAnal = New System.Windows.Forms.Button
        Me.btnClearVarAnalPlot = New System.Windows.Forms.Button
        Me.cmbResult = New System.Windows.Forms.ComboBox
        Me.chkOneCurveOnly = New System.Windows.Forms.CheckBox
        Me.cmbMethod = New System.Windows.Forms.ComboBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.lblVaPstat = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.lblVaAs = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.lblVaEf = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.lblVaD = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.lblVaL = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblVaPmax = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.lblVaKSt = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblVaHzuD = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblVaV = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblVaPred = New System.Windows.Forms.Label
        Me.lblVarAnalMethode = New System.Windows.Forms.Label
        Me.chkVarAnalShowErrors = New System.Windows.Forms.CheckBox
        Me.lvVarAnalError = New System.Windows.Forms.ListView
        Me.btnCalcVarAnal = New System.Windows.Forms.Button
        Me.cmbVarAnal = New System.Windows.Forms.ComboBox
        Me.ptbVarAnalTo = New dortaRa.PhysTextBox
        Me.ptbVarAnalFrom = New dortaRa.PhysTextBox
        Me.VarAnalPlot = New dortaRa.melnedorPlotBoxNet
        Me.grpCalcMethods = New System.Windows.Forms.GroupBox
        Me.rbNFPA18 = New System.Windows.Forms.RadioButton
        Me.rbEN14491 = New System.Windows.Forms.RadioButton
        Me.rbNFPA13 = New System.Windows.Forms.RadioButton
        Me.rbRadandt = New System.Windows.Forms.RadioButton
        Me.rbNFPA = New System.Windows.Forms.RadioButton
        Me.rbEN14994 = New System.Windows.Forms.RadioButton
        Me.rbVDI2002 = New System.Windows.Forms.RadioButton
        Me.rbVDI95 = New System.Windows.Forms.RadioButton
        Me.rbNFPA07 = New System.Windows.Forms.RadioButton
        Me.btnShowAllMethods = New System.Windows.Forms.LinkLabel
        Me.Label8 = New System.Windows.Forms.Label
        Me.grpProcessSpeed = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ptbAin = New dortaRa.PhysTextBox
        Me.rbRotProcess = New System.Windows.Forms.RadioButton
        Me.rbInflowProcess = New System.Windows.Forms.RadioButton
        Me.ptbRotR = New dortaRa.PhysTextBox
        Me.ptbRotRev = New dortaRa.PhysTextBox
        Me.ptbQin = New dortaRa.PhysTextBox
        Me.grpAxialSpeed = New System.Windows.Forms.GroupBox
        Me.ptbLaxial = New dortaRa.PhysTextBox
        Me.ptbQair = New dortaRa.PhysTextBox
        Me.ptbVaxial = New dortaRa.PhysTextBox
        Me.ptbVtan = New dortaRa.PhysTextBox
        Me.grpVentingWay = New System.Windows.Forms.GroupBox
        Me.rbEndVenting = New System.Windows.Forms.RadioButton
        Me.rbAlongVenting = New System.Windows.Forms.RadioButton
        Me.grpReliefForm = New System.Windows.Forms.GroupBox
        Me.txtReliefSideRatio = New System.Windows.Forms.TextBox
        Me.lblReliefSideRatio = New System.Windows.Forms.Label
        Me.rbRectRelief = New System.Windows.Forms.RadioButton
        Me.rbQuadRelief = New System.Windows.Forms.RadioButton
        Me.rbRoundRelief = New System.Windows.Forms.RadioButton
        Me.rbFlap = New System.Windows.Forms.RadioButton
        Me.chkInterpolate = New System.Windows.Forms.CheckBox
        Me.rbBurstDisk = New System.Windows.Forms.RadioButton
        Me.btnMoreDustInfo = New System.Windows.Forms.Button
        Me.lblVersion = New System.Windows.Forms.Label
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.Help = New System.Windows.Forms.HelpProvider
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.pnlDustC = New System.Windows.Forms.Panel
        Me.ptbC = New dortaRa.PhysTextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.pnlGammab = New System.Windows.Forms.Panel
        Me.ptbGammab = New dortaRa.PhysTextBox
        Me.ptbCd = New dortaRa.PhysTextBox
        Me.ptbFSH = New dortaRa.PhysTextBox
        Me.ptbPinit = New dortaRa.PhysTextBox
        Me.ptbAobs = New dortaRa.PhysTextBox
        Me.ptbSu = New dortaRa.PhysTextBox
        Me.ptbDistIgnVent = New dortaRa.PhysTextBox
        Me.ptbVesselDiam = New dortaRa.PhysTextBox
        Me.ptbAcs = New dortaRa.PhysTextBox
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.tabSteps.SuspendLayout()
        Me.tabInput.SuspendLayout()
        Me.grpVentDuct.SuspendLayout()
        Me.grpVesselRoom.SuspendLayout()
        Me.grpProject.SuspendLayout()
        Me.gbDust.SuspendLayout()
        Me.grpVentDevice.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.grpHomInhom.SuspendLayout()
        Me.tabResult.SuspendLayout()
        Me.tabReport.SuspendLayout()
        Me.tabOptions.SuspendLayout()
        Me.tabSubOptions.SuspendLayout()
        Me.tabSubOptionGeneral.SuspendLayout()
        Me.tabSubOptionGFX.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tabSubOptionReport.SuspendLayout()
        Me.grpShowGfxINRepot.SuspendLayout()
        CType(Me.nudVolDesSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabErrList.SuspendLayout()
        Me.tabVolDes.SuspendLayout()
        Me.tabVarAnal.SuspendLayout()
        Me.grpCalcMethods.SuspendLayout()
        Me.grpProcessSpeed.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grpAxialSpeed.SuspendLayout()
        Me.grpVentingWay.SuspendLayout()
        Me.grpReliefForm.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.pnlDustC.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlGammab.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabSteps
        '
        Me.tabSteps.Controls.Add(Me.tabInput)
        Me.tabSteps.Controls.Add(Me.tabResult)
        Me.tabSteps.Controls.Add(Me.tabReport)
        Me.tabSteps.Controls.Add(Me.tabOptions)
        Me.tabSteps.Controls.Add(Me.tabErrList)
        Me.tabSteps.Controls.Add(Me.tabVolDes)
        Me.tabSteps.Controls.Add(Me.tabVarAnal)
        resources.ApplyResources(Me.tabSteps, "tabSteps")
        Me.tabSteps.Name = "tabSteps"
        Me.tabSteps.SelectedIndex = 0
        Me.Help.SetShowHelp(Me.tabSteps, CType(resources.GetObject("tabSteps.ShowHelp"), Boolean))
        '
        'tabInput
        '
        Me.tabInput.Controls.Add(Me.ptbPredmax)
        Me.tabInput.Controls.Add(Me.cbCalcMethod)
        Me.tabInput.Controls.Add(Me.btnShowVarAnal)
        Me.tabInput.Controls.Add(Me.btnCalculate)
        Me.tabInput.Controls.Add(Me.lblPredMaxPLabel)
        Me.tabInput.Controls.Add(Me.grpVentDuct)
        Me.tabInput.Controls.Add(Me.Label4)
        Me.tabInput.Controls.Add(Me.chkOnePlotOnly)
        Me.tabInput.Controls.Add(Me.grpVesselRoom)
        Me.tabInput.Controls.Add(Me.grpProject)
        Me.tabInput.Controls.Add(Me.gbDust)
        Me.tabInput.Controls.Add(Me.grpVentDevice)
        Me.tabInput.Controls.Add(Me.grpHomInhom)
        Me.Help.SetHelpKeyword(Me.tabInput, resources.GetString("tabInput.HelpKeyword"))
        resources.ApplyResources(Me.tabInput, "tabInput")
        Me.tabInput.Name = "tabInput"
        Me.Help.SetShowHelp(Me.tabInput, CType(resources.GetObject("tabInput.ShowHelp"), Boolean))
        Me.tabInput.UseVisualStyleBackColor = True
        '
        'ptbPredmax
        '
        resources.ApplyResources(Me.ptbPredmax, "ptbPredmax")
        Me.Help.SetHelpKeyword(Me.ptbPredmax, resources.GetString("ptbPredmax.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbPredmax, CType(resources.GetObject("ptbPredmax.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.ptbPredmax, resources.GetString("ptbPredmax.HelpString"))
        Me.ptbPredmax.Name = "ptbPredmax"
        Me.Help.SetShowHelp(Me.ptbPredmax, CType(resources.GetObject("ptbPredmax.ShowHelp"), Boolean))
        Me.ptbPredmax.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbPredmax.TextUnit = "bar"
        Me.ptbPredmax.TextValue = "0,4"
        Me.ptbPredmax.TextWidth = 50
        Me.ptbPredmax.UnitWidth = 30
        Me.ptbPredmax.Value = 0.4
        '
        'cbCalcMethod
        '
        Me.cbCalcMethod.FormattingEnabled = True
        Me.cbCalcMethod.Items.AddRange(New Object() {resources.GetString("cbCalcMethod.Items"), resources.GetString("cbCalcMethod.Items1"), resources.GetString("cbCalcMethod.Items2"), resources.GetString("cbCalcMethod.Items3"), resources.GetString("cbCalcMethod.Items4"), resources.GetString("cbCalcMethod.Items5"), resources.GetString("cbCalcMethod.Items6"), resources.GetString("cbCalcMethod.Items7"), resources.GetString("cbCalcMethod.Items8")})
        resources.ApplyResources(Me.cbCalcMethod, "cbCalcMethod")
        Me.cbCalcMethod.Name = "cbCalcMethod"
        Me.Help.SetShowHelp(Me.cbCalcMethod, CType(resources.GetObject("cbCalcMethod.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.cbCalcMethod, resources.GetString("cbCalcMethod.ToolTip"))
        '
        'btnShowVarAnal
        '
        Me.Help.SetHelpKeyword(Me.btnShowVarAnal, resources.GetString("btnShowVarAnal.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnShowVarAnal, CType(resources.GetObject("btnShowVarAnal.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.btnShowVarAnal, "btnShowVarAnal")
        Me.btnShowVarAnal.Name = "btnShowVarAnal"
        Me.Help.SetShowHelp(Me.btnShowVarAnal, CType(resources.GetObject("btnShowVarAnal.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnShowVarAnal, resources.GetString("btnShowVarAnal.ToolTip"))
        Me.btnShowVarAnal.UseVisualStyleBackColor = True
        '
        'btnCalculate
        '
        Me.Help.SetHelpKeyword(Me.btnCalculate, resources.GetString("btnCalculate.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnCalculate, CType(resources.GetObject("btnCalculate.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.btnCalculate, "btnCalculate")
        Me.btnCalculate.Name = "btnCalculate"
        Me.Help.SetShowHelp(Me.btnCalculate, CType(resources.GetObject("btnCalculate.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnCalculate, resources.GetString("btnCalculate.ToolTip"))
        Me.btnCalculate.UseVisualStyleBackColor = True
        '
        'lblPredMaxPLabel
        '
        Me.lblPredMaxPLabel.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblPredMaxPLabel, "lblPredMaxPLabel")
        Me.lblPredMaxPLabel.Name = "lblPredMaxPLabel"
        Me.Help.SetShowHelp(Me.lblPredMaxPLabel, CType(resources.GetObject("lblPredMaxPLabel.ShowHelp"), Boolean))
        '
        'grpVentDuct
        '
        Me.grpVentDuct.Controls.Add(Me.ptbVentDuctK)
        Me.grpVentDuct.Controls.Add(Me.ptbVentDuctLen)
        Me.grpVentDuct.Controls.Add(Me.ptbVentDuctDiam)
        resources.ApplyResources(Me.grpVentDuct, "grpVentDuct")
        Me.grpVentDuct.Name = "grpVentDuct"
        Me.Help.SetShowHelp(Me.grpVentDuct, CType(resources.GetObject("grpVentDuct.ShowHelp"), Boolean))
        Me.grpVentDuct.TabStop = False
        '
        'ptbVentDuctK
        '
        Me.Help.SetHelpKeyword(Me.ptbVentDuctK, resources.GetString("ptbVentDuctK.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbVentDuctK, CType(resources.GetObject("ptbVentDuctK.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbVentDuctK, "ptbVentDuctK")
        Me.ptbVentDuctK.Name = "ptbVentDuctK"
        Me.Help.SetShowHelp(Me.ptbVentDuctK, CType(resources.GetObject("ptbVentDuctK.ShowHelp"), Boolean))
        Me.ptbVentDuctK.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbVentDuctK.TextUnit = ""
        Me.ptbVentDuctK.TextValue = "1,5"
        Me.ptbVentDuctK.TextWidth = 56
        Me.ptbVentDuctK.UnitWidth = 3
        Me.ptbVentDuctK.Value = 1.5
        '
        'ptbVentDuctLen
        '
        Me.Help.SetHelpKeyword(Me.ptbVentDuctLen, resources.GetString("ptbVentDuctLen.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbVentDuctLen, CType(resources.GetObject("ptbVentDuctLen.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbVentDuctLen, "ptbVentDuctLen")
        Me.ptbVentDuctLen.Name = "ptbVentDuctLen"
        Me.Help.SetShowHelp(Me.ptbVentDuctLen, CType(resources.GetObject("ptbVentDuctLen.ShowHelp"), Boolean))
        Me.ptbVentDuctLen.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbVentDuctLen.TextUnit = "m"
        Me.ptbVentDuctLen.TextValue = "0"
        Me.ptbVentDuctLen.TextWidth = 56
        Me.ptbVentDuctLen.UnitWidth = 25
        Me.ptbVentDuctLen.Value = 0
        '
        'ptbVentDuctDiam
        '
        Me.Help.SetHelpKeyword(Me.ptbVentDuctDiam, resources.GetString("ptbVentDuctDiam.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbVentDuctDiam, CType(resources.GetObject("ptbVentDuctDiam.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbVentDuctDiam, "ptbVentDuctDiam")
        Me.ptbVentDuctDiam.Name = "ptbVentDuctDiam"
        Me.Help.SetShowHelp(Me.ptbVentDuctDiam, CType(resources.GetObject("ptbVentDuctDiam.ShowHelp"), Boolean))
        Me.ptbVentDuctDiam.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbVentDuctDiam.TextUnit = "m"
        Me.ptbVentDuctDiam.TextValue = "0"
        Me.ptbVentDuctDiam.TextWidth = 56
        Me.ptbVentDuctDiam.UnitWidth = 25
        Me.ptbVentDuctDiam.Value = 0
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        Me.Help.SetShowHelp(Me.Label4, CType(resources.GetObject("Label4.ShowHelp"), Boolean))
        '
        'chkOnePlotOnly
        '
        Me.chkOnePlotOnly.Checked = True
        Me.chkOnePlotOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Help.SetHelpKeyword(Me.chkOnePlotOnly, resources.GetString("chkOnePlotOnly.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.chkOnePlotOnly, CType(resources.GetObject("chkOnePlotOnly.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.chkOnePlotOnly, "chkOnePlotOnly")
        Me.chkOnePlotOnly.Name = "chkOnePlotOnly"
        Me.Help.SetShowHelp(Me.chkOnePlotOnly, CType(resources.GetObject("chkOnePlotOnly.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.chkOnePlotOnly, resources.GetString("chkOnePlotOnly.ToolTip"))
        Me.chkOnePlotOnly.UseVisualStyleBackColor = True
        '
        'grpVesselRoom
        '
        Me.grpVesselRoom.Controls.Add(Me.ptbDhe)
        Me.grpVesselRoom.Controls.Add(Me.ptbFillFraction)
        Me.grpVesselRoom.Controls.Add(Me.ptbHzuD)
        Me.grpVesselRoom.Controls.Add(Me.ptbAs)
        Me.grpVesselRoom.Controls.Add(Me.ptbV)
        Me.grpVesselRoom.Controls.Add(Me.ptbL3)
        Me.grpVesselRoom.Controls.Add(Me.ptbL2)
        Me.grpVesselRoom.Controls.Add(Me.ptbL1)
        Me.grpVesselRoom.Controls.Add(Me.btnVolumeDesigner)
        Me.grpVesselRoom.Controls.Add(Me.rbVessel)
        Me.grpVesselRoom.Controls.Add(Me.rbRoom)
        resources.ApplyResources(Me.grpVesselRoom, "grpVesselRoom")
        Me.grpVesselRoom.Name = "grpVesselRoom"
        Me.Help.SetShowHelp(Me.grpVesselRoom, CType(resources.GetObject("grpVesselRoom.ShowHelp"), Boolean))
        Me.grpVesselRoom.TabStop = False
        '
        'ptbDhe
        '
        Me.Help.SetHelpKeyword(Me.ptbDhe, resources.GetString("ptbDhe.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbDhe, CType(resources.GetObject("ptbDhe.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbDhe, "ptbDhe")
        Me.ptbDhe.Name = "ptbDhe"
        Me.Help.SetShowHelp(Me.ptbDhe, CType(resources.GetObject("ptbDhe.ShowHelp"), Boolean))
        Me.ptbDhe.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbDhe.TextUnit = "m"
        Me.ptbDhe.TextValue = "0"
        Me.ptbDhe.TextWidth = 56
        Me.ptbDhe.UnitWidth = 18
        Me.ptbDhe.Value = 0
        '
        'ptbFillFraction
        '
        Me.Help.SetHelpKeyword(Me.ptbFillFraction, resources.GetString("ptbFillFraction.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFillFraction, CType(resources.GetObject("ptbFillFraction.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbFillFraction, "ptbFillFraction")
        Me.ptbFillFraction.Name = "ptbFillFraction"
        Me.Help.SetShowHelp(Me.ptbFillFraction, CType(resources.GetObject("ptbFillFraction.ShowHelp"), Boolean))
        Me.ptbFillFraction.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFillFraction.TextUnit = " "
        Me.ptbFillFraction.TextValue = "1"
        Me.ptbFillFraction.TextWidth = 56
        Me.ptbFillFraction.UnitWidth = 2
        Me.ptbFillFraction.Value = 1
        '
        'ptbHzuD
        '
        Me.Help.SetHelpKeyword(Me.ptbHzuD, resources.GetString("ptbHzuD.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbHzuD, CType(resources.GetObject("ptbHzuD.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbHzuD, "ptbHzuD")
        Me.ptbHzuD.Name = "ptbHzuD"
        Me.Help.SetShowHelp(Me.ptbHzuD, CType(resources.GetObject("ptbHzuD.ShowHelp"), Boolean))
        Me.ptbHzuD.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbHzuD.TextUnit = ""
        Me.ptbHzuD.TextValue = "1"
        Me.ptbHzuD.TextWidth = 56
        Me.ptbHzuD.UnitWidth = 18
        Me.ptbHzuD.Value = 1
        '
        'ptbAs
        '
        Me.Help.SetHelpKeyword(Me.ptbAs, resources.GetString("ptbAs.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbAs, CType(resources.GetObject("ptbAs.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbAs, "ptbAs")
        Me.ptbAs.Name = "ptbAs"
        Me.Help.SetShowHelp(Me.ptbAs, CType(resources.GetObject("ptbAs.ShowHelp"), Boolean))
        Me.ptbAs.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbAs.TextUnit = "m²"
        Me.ptbAs.TextValue = "0"
        Me.ptbAs.TextWidth = 56
        Me.ptbAs.UnitWidth = 18
        Me.ptbAs.Value = 0
        '
        'ptbV
        '
        Me.Help.SetHelpKeyword(Me.ptbV, resources.GetString("ptbV.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbV, CType(resources.GetObject("ptbV.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbV, "ptbV")
        Me.ptbV.Name = "ptbV"
        Me.Help.SetShowHelp(Me.ptbV, CType(resources.GetObject("ptbV.ShowHelp"), Boolean))
        Me.ptbV.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbV.TextUnit = "m³"
        Me.ptbV.TextValue = "123"
        Me.ptbV.TextWidth = 56
        Me.ptbV.UnitWidth = 18
        Me.ptbV.Value = 123
        '
        'ptbL3
        '
        resources.ApplyResources(Me.ptbL3, "ptbL3")
        Me.Help.SetHelpKeyword(Me.ptbL3, resources.GetString("ptbL3.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbL3, CType(resources.GetObject("ptbL3.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbL3.Name = "ptbL3"
        Me.Help.SetShowHelp(Me.ptbL3, CType(resources.GetObject("ptbL3.ShowHelp"), Boolean))
        Me.ptbL3.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbL3.TextUnit = "m"
        Me.ptbL3.TextValue = "0"
        Me.ptbL3.TextWidth = 56
        Me.ptbL3.UnitWidth = 18
        Me.ptbL3.Value = 0
        '
        'ptbL2
        '
        resources.ApplyResources(Me.ptbL2, "ptbL2")
        Me.Help.SetHelpKeyword(Me.ptbL2, resources.GetString("ptbL2.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbL2, CType(resources.GetObject("ptbL2.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbL2.Name = "ptbL2"
        Me.Help.SetShowHelp(Me.ptbL2, CType(resources.GetObject("ptbL2.ShowHelp"), Boolean))
        Me.ptbL2.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbL2.TextUnit = "m"
        Me.ptbL2.TextValue = "0"
        Me.ptbL2.TextWidth = 56
        Me.ptbL2.UnitWidth = 18
        Me.ptbL2.Value = 0
        '
        'ptbL1
        '
        resources.ApplyResources(Me.ptbL1, "ptbL1")
        Me.Help.SetHelpKeyword(Me.ptbL1, resources.GetString("ptbL1.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbL1, CType(resources.GetObject("ptbL1.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbL1.Name = "ptbL1"
        Me.Help.SetShowHelp(Me.ptbL1, CType(resources.GetObject("ptbL1.ShowHelp"), Boolean))
        Me.ptbL1.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbL1.TextUnit = "m"
        Me.ptbL1.TextValue = "0"
        Me.ptbL1.TextWidth = 56
        Me.ptbL1.UnitWidth = 18
        Me.ptbL1.Value = 0
        '
        'btnVolumeDesigner
        '
        Me.Help.SetHelpNavigator(Me.btnVolumeDesigner, CType(resources.GetObject("btnVolumeDesigner.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.btnVolumeDesigner, "btnVolumeDesigner")
        Me.btnVolumeDesigner.Name = "btnVolumeDesigner"
        Me.Help.SetShowHelp(Me.btnVolumeDesigner, CType(resources.GetObject("btnVolumeDesigner.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnVolumeDesigner, resources.GetString("btnVolumeDesigner.ToolTip"))
        Me.btnVolumeDesigner.UseVisualStyleBackColor = True
        '
        'rbVessel
        '
        resources.ApplyResources(Me.rbVessel, "rbVessel")
        Me.rbVessel.Checked = True
        Me.Help.SetHelpKeyword(Me.rbVessel, resources.GetString("rbVessel.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbVessel, CType(resources.GetObject("rbVessel.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbVessel.Name = "rbVessel"
        Me.Help.SetShowHelp(Me.rbVessel, CType(resources.GetObject("rbVessel.ShowHelp"), Boolean))
        Me.rbVessel.TabStop = True
        Me.ToolTip.SetToolTip(Me.rbVessel, resources.GetString("rbVessel.ToolTip"))
        Me.rbVessel.UseVisualStyleBackColor = True
        '
        'rbRoom
        '
        resources.ApplyResources(Me.rbRoom, "rbRoom")
        Me.Help.SetHelpKeyword(Me.rbRoom, resources.GetString("rbRoom.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbRoom, CType(resources.GetObject("rbRoom.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbRoom.Name = "rbRoom"
        Me.Help.SetShowHelp(Me.rbRoom, CType(resources.GetObject("rbRoom.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.rbRoom, resources.GetString("rbRoom.ToolTip"))
        Me.rbRoom.UseVisualStyleBackColor = True
        '
        'grpProject
        '
        Me.grpProject.Controls.Add(Me.btnNewDocument)
        Me.grpProject.Controls.Add(Me.btnSaveDocument)
        Me.grpProject.Controls.Add(Me.txtProjectInfo)
        Me.grpProject.Controls.Add(Me.btnLoadDocument)
        Me.grpProject.Controls.Add(Me.btnOptions)
        resources.ApplyResources(Me.grpProject, "grpProject")
        Me.grpProject.Name = "grpProject"
        Me.Help.SetShowHelp(Me.grpProject, CType(resources.GetObject("grpProject.ShowHelp"), Boolean))
        Me.grpProject.TabStop = False
        '
        'btnNewDocument
        '
        Me.Help.SetHelpKeyword(Me.btnNewDocument, resources.GetString("btnNewDocument.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnNewDocument, CType(resources.GetObject("btnNewDocument.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.btnNewDocument.Image = My.Resources.Resources.NewFile
        resources.ApplyResources(Me.btnNewDocument, "btnNewDocument")
        Me.btnNewDocument.Name = "btnNewDocument"
        Me.Help.SetShowHelp(Me.btnNewDocument, CType(resources.GetObject("btnNewDocument.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnNewDocument, resources.GetString("btnNewDocument.ToolTip"))
        Me.btnNewDocument.UseVisualStyleBackColor = True
        '
        'btnSaveDocument
        '
        Me.Help.SetHelpKeyword(Me.btnSaveDocument, resources.GetString("btnSaveDocument.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnSaveDocument, CType(resources.GetObject("btnSaveDocument.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.btnSaveDocument.Image = My.Resources.Resources.SaveFile
        resources.ApplyResources(Me.btnSaveDocument, "btnSaveDocument")
        Me.btnSaveDocument.Name = "btnSaveDocument"
        Me.Help.SetShowHelp(Me.btnSaveDocument, CType(resources.GetObject("btnSaveDocument.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnSaveDocument, resources.GetString("btnSaveDocument.ToolTip"))
        Me.btnSaveDocument.UseVisualStyleBackColor = True
        '
        'txtProjectInfo
        '
        Me.Help.SetHelpKeyword(Me.txtProjectInfo, resources.GetString("txtProjectInfo.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.txtProjectInfo, CType(resources.GetObject("txtProjectInfo.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.txtProjectInfo, "txtProjectInfo")
        Me.txtProjectInfo.Name = "txtProjectInfo"
        Me.Help.SetShowHelp(Me.txtProjectInfo, CType(resources.GetObject("txtProjectInfo.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.txtProjectInfo, resources.GetString("txtProjectInfo.ToolTip"))
        '
        'btnLoadDocument
        '
        Me.Help.SetHelpKeyword(Me.btnLoadDocument, resources.GetString("btnLoadDocument.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnLoadDocument, CType(resources.GetObject("btnLoadDocument.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.btnLoadDocument.Image = My.Resources.Resources.LoadFile
        resources.ApplyResources(Me.btnLoadDocument, "btnLoadDocument")
        Me.btnLoadDocument.Name = "btnLoadDocument"
        Me.Help.SetShowHelp(Me.btnLoadDocument, CType(resources.GetObject("btnLoadDocument.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnLoadDocument, resources.GetString("btnLoadDocument.ToolTip"))
        Me.btnLoadDocument.UseVisualStyleBackColor = True
        '
        'btnOptions
        '
        Me.Help.SetHelpKeyword(Me.btnOptions, resources.GetString("btnOptions.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnOptions, CType(resources.GetObject("btnOptions.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.btnOptions.Image = My.Resources.Resources.Config
        resources.ApplyResources(Me.btnOptions, "btnOptions")
        Me.btnOptions.Name = "btnOptions"
        Me.Help.SetShowHelp(Me.btnOptions, CType(resources.GetObject("btnOptions.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnOptions, resources.GetString("btnOptions.ToolTip"))
        Me.btnOptions.UseVisualStyleBackColor = True
        '
        'gbDust
        '
        Me.gbDust.Controls.Add(Me.lblRhoU)
        Me.gbDust.Controls.Add(Me.ptbRhoU)
        Me.gbDust.Controls.Add(Me.ptbDustConc)
        Me.gbDust.Controls.Add(Me.ptbUeg)
        Me.gbDust.Controls.Add(Me.chkGas)
        Me.gbDust.Controls.Add(Me.ptbKSt)
        Me.gbDust.Controls.Add(Me.ptbPmax)
        Me.gbDust.Controls.Add(Me.btnDelDust)
        Me.gbDust.Controls.Add(Me.cmbDust)
        Me.gbDust.Controls.Add(Me.btnSaveDust)
        resources.ApplyResources(Me.gbDust, "gbDust")
        Me.gbDust.Name = "gbDust"
        Me.Help.SetShowHelp(Me.gbDust, CType(resources.GetObject("gbDust.ShowHelp"), Boolean))
        Me.gbDust.TabStop = False
        '
        'lblRhoU
        '
        resources.ApplyResources(Me.lblRhoU, "lblRhoU")
        Me.lblRhoU.Name = "lblRhoU"
        Me.Help.SetShowHelp(Me.lblRhoU, CType(resources.GetObject("lblRhoU.ShowHelp"), Boolean))
        '
        'ptbRhoU
        '
        Me.Help.SetHelpKeyword(Me.ptbRhoU, resources.GetString("ptbRhoU.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbRhoU, CType(resources.GetObject("ptbRhoU.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbRhoU, "ptbRhoU")
        Me.ptbRhoU.Name = "ptbRhoU"
        Me.Help.SetShowHelp(Me.ptbRhoU, CType(resources.GetObject("ptbRhoU.ShowHelp"), Boolean))
        Me.ptbRhoU.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbRhoU.TextUnit = "kg/m³"
        Me.ptbRhoU.TextValue = "1,2"
        Me.ptbRhoU.TextWidth = 56
        Me.ptbRhoU.UnitWidth = 50
        Me.ptbRhoU.Value = 1.2
        '
        'ptbDustConc
        '
        Me.Help.SetHelpKeyword(Me.ptbDustConc, resources.GetString("ptbDustConc.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbDustConc, CType(resources.GetObject("ptbDustConc.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbDustConc, "ptbDustConc")
        Me.ptbDustConc.Name = "ptbDustConc"
        Me.Help.SetShowHelp(Me.ptbDustConc, CType(resources.GetObject("ptbDustConc.ShowHelp"), Boolean))
        Me.ptbDustConc.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbDustConc.TextUnit = "g/m³"
        Me.ptbDustConc.TextValue = "200"
        Me.ptbDustConc.TextWidth = 56
        Me.ptbDustConc.UnitWidth = 30
        Me.ptbDustConc.Value = 200
        '
        'ptbUeg
        '
        Me.Help.SetHelpKeyword(Me.ptbUeg, resources.GetString("ptbUeg.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbUeg, CType(resources.GetObject("ptbUeg.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbUeg, "ptbUeg")
        Me.ptbUeg.Name = "ptbUeg"
        Me.Help.SetShowHelp(Me.ptbUeg, CType(resources.GetObject("ptbUeg.ShowHelp"), Boolean))
        Me.ptbUeg.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbUeg.TextUnit = "g/m³"
        Me.ptbUeg.TextValue = "200"
        Me.ptbUeg.TextWidth = 56
        Me.ptbUeg.UnitWidth = 30
        Me.ptbUeg.Value = 200
        '
        'chkGas
        '
        resources.ApplyResources(Me.chkGas, "chkGas")
        Me.Help.SetHelpKeyword(Me.chkGas, resources.GetString("chkGas.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.chkGas, CType(resources.GetObject("chkGas.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.chkGas.Name = "chkGas"
        Me.Help.SetShowHelp(Me.chkGas, CType(resources.GetObject("chkGas.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.chkGas, resources.GetString("chkGas.ToolTip"))
        Me.chkGas.UseVisualStyleBackColor = True
        '
        'ptbKSt
        '
        Me.Help.SetHelpKeyword(Me.ptbKSt, resources.GetString("ptbKSt.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbKSt, CType(resources.GetObject("ptbKSt.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbKSt, "ptbKSt")
        Me.ptbKSt.Name = "ptbKSt"
        Me.Help.SetShowHelp(Me.ptbKSt, CType(resources.GetObject("ptbKSt.ShowHelp"), Boolean))
        Me.ptbKSt.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbKSt.TextUnit = "bar·m/s"
        Me.ptbKSt.TextValue = "0"
        Me.ptbKSt.TextWidth = 56
        Me.ptbKSt.UnitWidth = 50
        Me.ptbKSt.Value = 0
        '
        'ptbPmax
        '
        Me.Help.SetHelpKeyword(Me.ptbPmax, resources.GetString("ptbPmax.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbPmax, CType(resources.GetObject("ptbPmax.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbPmax, "ptbPmax")
        Me.ptbPmax.Name = "ptbPmax"
        Me.Help.SetShowHelp(Me.ptbPmax, CType(resources.GetObject("ptbPmax.ShowHelp"), Boolean))
        Me.ptbPmax.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbPmax.TextUnit = "bar"
        Me.ptbPmax.TextValue = "0"
        Me.ptbPmax.TextWidth = 56
        Me.ptbPmax.UnitWidth = 50
        Me.ptbPmax.Value = 0
        '
        'btnDelDust
        '
        resources.ApplyResources(Me.btnDelDust, "btnDelDust")
        Me.Help.SetHelpKeyword(Me.btnDelDust, resources.GetString("btnDelDust.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnDelDust, CType(resources.GetObject("btnDelDust.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.btnDelDust.Image = My.Resources.Resources.DelFile24
        Me.btnDelDust.Name = "btnDelDust"
        Me.Help.SetShowHelp(Me.btnDelDust, CType(resources.GetObject("btnDelDust.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnDelDust, resources.GetString("btnDelDust.ToolTip"))
        Me.btnDelDust.UseVisualStyleBackColor = True
        '
        'cmbDust
        '
        Me.cmbDust.FormattingEnabled = True
        Me.Help.SetHelpKeyword(Me.cmbDust, resources.GetString("cmbDust.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.cmbDust, CType(resources.GetObject("cmbDust.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.cmbDust, "cmbDust")
        Me.cmbDust.Name = "cmbDust"
        Me.Help.SetShowHelp(Me.cmbDust, CType(resources.GetObject("cmbDust.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.cmbDust, resources.GetString("cmbDust.ToolTip"))
        '
        'btnSaveDust
        '
        resources.ApplyResources(Me.btnSaveDust, "btnSaveDust")
        Me.Help.SetHelpKeyword(Me.btnSaveDust, resources.GetString("btnSaveDust.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnSaveDust, CType(resources.GetObject("btnSaveDust.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.btnSaveDust.Image = My.Resources.Resources.SaveFile24
        Me.btnSaveDust.Name = "btnSaveDust"
        Me.Help.SetShowHelp(Me.btnSaveDust, CType(resources.GetObject("btnSaveDust.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnSaveDust, resources.GetString("btnSaveDust.ToolTip"))
        Me.btnSaveDust.UseVisualStyleBackColor = True
        '
        'grpVentDevice
        '
        Me.grpVentDevice.Controls.Add(Me.ptbDLF)
        Me.grpVentDevice.Controls.Add(Me.ptbVentAreaDensity)
        Me.grpVentDevice.Controls.Add(Me.ptbVentCount)
        Me.grpVentDevice.Controls.Add(Me.GroupBox5)
        Me.grpVentDevice.Controls.Add(Me.ptbEf)
        Me.grpVentDevice.Controls.Add(Me.ptbPstat)
        resources.ApplyResources(Me.grpVentDevice, "grpVentDevice")
        Me.grpVentDevice.Name = "grpVentDevice"
        Me.Help.SetShowHelp(Me.grpVentDevice, CType(resources.GetObject("grpVentDevice.ShowHelp"), Boolean))
        Me.grpVentDevice.TabStop = False
        '
        'ptbDLF
        '
        Me.Help.SetHelpKeyword(Me.ptbDLF, resources.GetString("ptbDLF.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbDLF, CType(resources.GetObject("ptbDLF.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbDLF, "ptbDLF")
        Me.ptbDLF.Name = "ptbDLF"
        Me.Help.SetShowHelp(Me.ptbDLF, CType(resources.GetObject("ptbDLF.ShowHelp"), Boolean))
        Me.ptbDLF.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbDLF.TextUnit = ""
        Me.ptbDLF.TextValue = "1,2"
        Me.ptbDLF.TextWidth = 56
        Me.ptbDLF.UnitWidth = 40
        Me.ptbDLF.Value = 1.2
        '
        'ptbVentAreaDensity
        '
        Me.Help.SetHelpKeyword(Me.ptbVentAreaDensity, resources.GetString("ptbVentAreaDensity.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbVentAreaDensity, CType(resources.GetObject("ptbVentAreaDensity.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbVentAreaDensity, "ptbVentAreaDensity")
        Me.ptbVentAreaDensity.Name = "ptbVentAreaDensity"
        Me.Help.SetShowHelp(Me.ptbVentAreaDensity, CType(resources.GetObject("ptbVentAreaDensity.ShowHelp"), Boolean))
        Me.ptbVentAreaDensity.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbVentAreaDensity.TextUnit = "kg/m²"
        Me.ptbVentAreaDensity.TextValue = "0"
        Me.ptbVentAreaDensity.TextWidth = 56
        Me.ptbVentAreaDensity.UnitWidth = 40
        Me.ptbVentAreaDensity.Value = 0
        '
        'ptbVentCount
        '
        Me.Help.SetHelpKeyword(Me.ptbVentCount, resources.GetString("ptbVentCount.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbVentCount, CType(resources.GetObject("ptbVentCount.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbVentCount, "ptbVentCount")
        Me.ptbVentCount.Name = "ptbVentCount"
        Me.Help.SetShowHelp(Me.ptbVentCount, CType(resources.GetObject("ptbVentCount.ShowHelp"), Boolean))
        Me.ptbVentCount.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbVentCount.TextUnit = ""
        Me.ptbVentCount.TextValue = "0"
        Me.ptbVentCount.TextWidth = 56
        Me.ptbVentCount.UnitWidth = 40
        Me.ptbVentCount.Value = 0
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rbHorizontalVenting)
        Me.GroupBox5.Controls.Add(Me.rbVerticalVenting)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.Help.SetShowHelp(Me.GroupBox5, CType(resources.GetObject("GroupBox5.ShowHelp"), Boolean))
        Me.GroupBox5.TabStop = False
        '
        'rbHorizontalVenting
        '
        resources.ApplyResources(Me.rbHorizontalVenting, "rbHorizontalVenting")
        Me.rbHorizontalVenting.Checked = True
        Me.Help.SetHelpKeyword(Me.rbHorizontalVenting, resources.GetString("rbHorizontalVenting.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbHorizontalVenting, CType(resources.GetObject("rbHorizontalVenting.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbHorizontalVenting.Name = "rbHorizontalVenting"
        Me.Help.SetShowHelp(Me.rbHorizontalVenting, CType(resources.GetObject("rbHorizontalVenting.ShowHelp"), Boolean))
        Me.rbHorizontalVenting.TabStop = True
        Me.ToolTip.SetToolTip(Me.rbHorizontalVenting, resources.GetString("rbHorizontalVenting.ToolTip"))
        Me.rbHorizontalVenting.UseVisualStyleBackColor = True
        '
        'rbVerticalVenting
        '
        resources.ApplyResources(Me.rbVerticalVenting, "rbVerticalVenting")
        Me.Help.SetHelpKeyword(Me.rbVerticalVenting, resources.GetString("rbVerticalVenting.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbVerticalVenting, CType(resources.GetObject("rbVerticalVenting.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbVerticalVenting.Name = "rbVerticalVenting"
        Me.Help.SetShowHelp(Me.rbVerticalVenting, CType(resources.GetObject("rbVerticalVenting.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.rbVerticalVenting, resources.GetString("rbVerticalVenting.ToolTip"))
        Me.rbVerticalVenting.UseVisualStyleBackColor = True
        '
        'ptbEf
        '
        Me.Help.SetHelpKeyword(Me.ptbEf, resources.GetString("ptbEf.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbEf, CType(resources.GetObject("ptbEf.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbEf, "ptbEf")
        Me.ptbEf.Name = "ptbEf"
        Me.Help.SetShowHelp(Me.ptbEf, CType(resources.GetObject("ptbEf.ShowHelp"), Boolean))
        Me.ptbEf.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbEf.TextUnit = "%"
        Me.ptbEf.TextValue = "100"
        Me.ptbEf.TextWidth = 56
        Me.ptbEf.UnitWidth = 18
        Me.ptbEf.Value = 100
        '
        'ptbPstat
        '
        Me.Help.SetHelpKeyword(Me.ptbPstat, resources.GetString("ptbPstat.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbPstat, CType(resources.GetObject("ptbPstat.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbPstat, "ptbPstat")
        Me.ptbPstat.Name = "ptbPstat"
        Me.Help.SetShowHelp(Me.ptbPstat, CType(resources.GetObject("ptbPstat.ShowHelp"), Boolean))
        Me.ptbPstat.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbPstat.TextUnit = "bar"
        Me.ptbPstat.TextValue = "0,1"
        Me.ptbPstat.TextWidth = 56
        Me.ptbPstat.UnitWidth = 25
        Me.ptbPstat.Value = 0.1
        '
        'grpHomInhom
        '
        Me.grpHomInhom.Controls.Add(Me.ptbProductDischarge)
        Me.grpHomInhom.Controls.Add(Me.ptbFillPipeSpeed)
        Me.grpHomInhom.Controls.Add(Me.chkHFMethod)
        Me.grpHomInhom.Controls.Add(Me.lblAirFlow)
        Me.grpHomInhom.Controls.Add(Me.ptbFillPipeDiam)
        Me.grpHomInhom.Controls.Add(Me.rbHomogen)
        Me.grpHomInhom.Controls.Add(Me.rbFreeFalling)
        Me.grpHomInhom.Controls.Add(Me.Label27)
        Me.grpHomInhom.Controls.Add(Me.rbTangentialRelease)
        Me.grpHomInhom.Controls.Add(Me.rbAxialRelease)
        resources.ApplyResources(Me.grpHomInhom, "grpHomInhom")
        Me.grpHomInhom.Name = "grpHomInhom"
        Me.Help.SetShowHelp(Me.grpHomInhom, CType(resources.GetObject("grpHomInhom.ShowHelp"), Boolean))
        Me.grpHomInhom.TabStop = False
        '
        'ptbProductDischarge
        '
        resources.ApplyResources(Me.ptbProductDischarge, "ptbProductDischarge")
        Me.Help.SetHelpKeyword(Me.ptbProductDischarge, resources.GetString("ptbProductDischarge.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbProductDischarge, CType(resources.GetObject("ptbProductDischarge.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbProductDischarge.Name = "ptbProductDischarge"
        Me.Help.SetShowHelp(Me.ptbProductDischarge, CType(resources.GetObject("ptbProductDischarge.ShowHelp"), Boolean))
        Me.ptbProductDischarge.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbProductDischarge.TextUnit = "kg/h"
        Me.ptbProductDischarge.TextValue = "0"
        Me.ptbProductDischarge.TextWidth = 56
        Me.ptbProductDischarge.UnitWidth = 30
        Me.ptbProductDischarge.Value = 0
        '
        'ptbFillPipeSpeed
        '
        Me.Help.SetHelpKeyword(Me.ptbFillPipeSpeed, resources.GetString("ptbFillPipeSpeed.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFillPipeSpeed, CType(resources.GetObject("ptbFillPipeSpeed.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbFillPipeSpeed, "ptbFillPipeSpeed")
        Me.ptbFillPipeSpeed.Name = "ptbFillPipeSpeed"
        Me.Help.SetShowHelp(Me.ptbFillPipeSpeed, CType(resources.GetObject("ptbFillPipeSpeed.ShowHelp"), Boolean))
        Me.ptbFillPipeSpeed.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFillPipeSpeed.TextUnit = "m/s"
        Me.ptbFillPipeSpeed.TextValue = "0"
        Me.ptbFillPipeSpeed.TextWidth = 56
        Me.ptbFillPipeSpeed.UnitWidth = 25
        Me.ptbFillPipeSpeed.Value = 0
        '
        'chkHFMethod
        '
        resources.ApplyResources(Me.chkHFMethod, "chkHFMethod")
        Me.Help.SetHelpKeyword(Me.chkHFMethod, resources.GetString("chkHFMethod.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.chkHFMethod, CType(resources.GetObject("chkHFMethod.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.chkHFMethod.Name = "chkHFMethod"
        Me.Help.SetShowHelp(Me.chkHFMethod, CType(resources.GetObject("chkHFMethod.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.chkHFMethod, resources.GetString("chkHFMethod.ToolTip"))
        Me.chkHFMethod.UseVisualStyleBackColor = True
        '
        'lblAirFlow
        '
        resources.ApplyResources(Me.lblAirFlow, "lblAirFlow")
        Me.lblAirFlow.Name = "lblAirFlow"
        Me.Help.SetShowHelp(Me.lblAirFlow, CType(resources.GetObject("lblAirFlow.ShowHelp"), Boolean))
        '
        'ptbFillPipeDiam
        '
        Me.Help.SetHelpKeyword(Me.ptbFillPipeDiam, resources.GetString("ptbFillPipeDiam.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFillPipeDiam, CType(resources.GetObject("ptbFillPipeDiam.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbFillPipeDiam, "ptbFillPipeDiam")
        Me.ptbFillPipeDiam.Name = "ptbFillPipeDiam"
        Me.Help.SetShowHelp(Me.ptbFillPipeDiam, CType(resources.GetObject("ptbFillPipeDiam.ShowHelp"), Boolean))
        Me.ptbFillPipeDiam.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFillPipeDiam.TextUnit = "m"
        Me.ptbFillPipeDiam.TextValue = "0"
        Me.ptbFillPipeDiam.TextWidth = 56
        Me.ptbFillPipeDiam.UnitWidth = 25
        Me.ptbFillPipeDiam.Value = 0
        '
        'rbHomogen
        '
        resources.ApplyResources(Me.rbHomogen, "rbHomogen")
        Me.rbHomogen.Checked = True
        Me.Help.SetHelpKeyword(Me.rbHomogen, resources.GetString("rbHomogen.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbHomogen, CType(resources.GetObject("rbHomogen.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbHomogen.Name = "rbHomogen"
        Me.Help.SetShowHelp(Me.rbHomogen, CType(resources.GetObject("rbHomogen.ShowHelp"), Boolean))
        Me.rbHomogen.TabStop = True
        Me.ToolTip.SetToolTip(Me.rbHomogen, resources.GetString("rbHomogen.ToolTip"))
        Me.rbHomogen.UseVisualStyleBackColor = True
        '
        'rbFreeFalling
        '
        resources.ApplyResources(Me.rbFreeFalling, "rbFreeFalling")
        Me.Help.SetHelpKeyword(Me.rbFreeFalling, resources.GetString("rbFreeFalling.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbFreeFalling, CType(resources.GetObject("rbFreeFalling.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbFreeFalling.Name = "rbFreeFalling"
        Me.Help.SetShowHelp(Me.rbFreeFalling, CType(resources.GetObject("rbFreeFalling.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.rbFreeFalling, resources.GetString("rbFreeFalling.ToolTip"))
        Me.rbFreeFalling.UseVisualStyleBackColor = True
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        Me.Help.SetShowHelp(Me.Label27, CType(resources.GetObject("Label27.ShowHelp"), Boolean))
        '
        'rbTangentialRelease
        '
        resources.ApplyResources(Me.rbTangentialRelease, "rbTangentialRelease")
        Me.Help.SetHelpKeyword(Me.rbTangentialRelease, resources.GetString("rbTangentialRelease.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbTangentialRelease, CType(resources.GetObject("rbTangentialRelease.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbTangentialRelease.Name = "rbTangentialRelease"
        Me.Help.SetShowHelp(Me.rbTangentialRelease, CType(resources.GetObject("rbTangentialRelease.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.rbTangentialRelease, resources.GetString("rbTangentialRelease.ToolTip"))
        Me.rbTangentialRelease.UseVisualStyleBackColor = True
        '
        'rbAxialRelease
        '
        resources.ApplyResources(Me.rbAxialRelease, "rbAxialRelease")
        Me.Help.SetHelpKeyword(Me.rbAxialRelease, resources.GetString("rbAxialRelease.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbAxialRelease, CType(resources.GetObject("rbAxialRelease.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbAxialRelease.Name = "rbAxialRelease"
        Me.Help.SetShowHelp(Me.rbAxialRelease, CType(resources.GetObject("rbAxialRelease.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.rbAxialRelease, resources.GetString("rbAxialRelease.ToolTip"))
        Me.rbAxialRelease.UseVisualStyleBackColor = True
        '
        'tabResult
        '
        Me.tabResult.Controls.Add(Me.Label23)
        Me.tabResult.Controls.Add(Me.Label22)
        Me.tabResult.Controls.Add(Me.Label21)
        Me.tabResult.Controls.Add(Me.Label20)
        Me.tabResult.Controls.Add(Me.Label17)
        Me.tabResult.Controls.Add(Me.Label14)
        Me.tabResult.Controls.Add(Me.Label11)
        Me.tabResult.Controls.Add(Me.rbPextRwPlot)
        Me.tabResult.Controls.Add(Me.rbPextRPlot)
        Me.tabResult.Controls.Add(Me.rbPPPlot)
        Me.tabResult.Controls.Add(Me.rbAePlot)
        Me.tabResult.Controls.Add(Me.lblImpulse)
        Me.tabResult.Controls.Add(Me.lblResImp)
        Me.tabResult.Controls.Add(Me.lblTd)
        Me.tabResult.Controls.Add(Me.lblResTd)
        Me.tabResult.Controls.Add(Me.lblFw)
        Me.tabResult.Controls.Add(Me.lblResFW)
        Me.tabResult.Controls.Add(Me.lblRs)
        Me.tabResult.Controls.Add(Me.lblResRs)
        Me.tabResult.Controls.Add(Me.lblPextMax)
        Me.tabResult.Controls.Add(Me.lblResPextMax)
        Me.tabResult.Controls.Add(Me.lblFR)
        Me.tabResult.Controls.Add(Me.lblResFR)
        Me.tabResult.Controls.Add(Me.lblFL)
        Me.tabResult.Controls.Add(Me.lblResFl)
        Me.tabResult.Controls.Add(Me.lblAe)
        Me.tabResult.Controls.Add(Me.lblAeLabel)
        Me.tabResult.Controls.Add(Me.lblPredmax)
        Me.tabResult.Controls.Add(Me.lblPredMaxLabel)
        Me.tabResult.Controls.Add(Me.PextRwPlot)
        Me.tabResult.Controls.Add(Me.PextRPlot)
        Me.tabResult.Controls.Add(Me.PPPlot)
        Me.tabResult.Controls.Add(Me.AePlot)
        Me.Help.SetHelpKeyword(Me.tabResult, resources.GetString("tabResult.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.tabResult, CType(resources.GetObject("tabResult.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.tabResult, "tabResult")
        Me.tabResult.Name = "tabResult"
        Me.Help.SetShowHelp(Me.tabResult, CType(resources.GetObject("tabResult.ShowHelp"), Boolean))
        Me.tabResult.UseVisualStyleBackColor = True
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        Me.Help.SetShowHelp(Me.Label23, CType(resources.GetObject("Label23.ShowHelp"), Boolean))
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        Me.Help.SetShowHelp(Me.Label22, CType(resources.GetObject("Label22.ShowHelp"), Boolean))
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        Me.Help.SetShowHelp(Me.Label21, CType(resources.GetObject("Label21.ShowHelp"), Boolean))
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        Me.Help.SetShowHelp(Me.Label20, CType(resources.GetObject("Label20.ShowHelp"), Boolean))
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        Me.Help.SetShowHelp(Me.Label17, CType(resources.GetObject("Label17.ShowHelp"), Boolean))
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        Me.Help.SetShowHelp(Me.Label14, CType(resources.GetObject("Label14.ShowHelp"), Boolean))
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        Me.Help.SetShowHelp(Me.Label11, CType(resources.GetObject("Label11.ShowHelp"), Boolean))
        '
        'rbPextRwPlot
        '
        resources.ApplyResources(Me.rbPextRwPlot, "rbPextRwPlot")
        Me.Help.SetHelpKeyword(Me.rbPextRwPlot, resources.GetString("rbPextRwPlot.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbPextRwPlot, CType(resources.GetObject("rbPextRwPlot.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbPextRwPlot.Name = "rbPextRwPlot"
        Me.Help.SetShowHelp(Me.rbPextRwPlot, CType(resources.GetObject("rbPextRwPlot.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.rbPextRwPlot, resources.GetString("rbPextRwPlot.ToolTip"))
        Me.rbPextRwPlot.UseVisualStyleBackColor = True
        '
        'rbPextRPlot
        '
        resources.ApplyResources(Me.rbPextRPlot, "rbPextRPlot")
        Me.Help.SetHelpKeyword(Me.rbPextRPlot, resources.GetString("rbPextRPlot.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbPextRPlot, CType(resources.GetObject("rbPextRPlot.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbPextRPlot.Name = "rbPextRPlot"
        Me.Help.SetShowHelp(Me.rbPextRPlot, CType(resources.GetObject("rbPextRPlot.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.rbPextRPlot, resources.GetString("rbPextRPlot.ToolTip"))
        Me.rbPextRPlot.UseVisualStyleBackColor = True
        '
        'rbPPPlot
        '
        resources.ApplyResources(Me.rbPPPlot, "rbPPPlot")
        Me.Help.SetHelpKeyword(Me.rbPPPlot, resources.GetString("rbPPPlot.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbPPPlot, CType(resources.GetObject("rbPPPlot.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbPPPlot.Name = "rbPPPlot"
        Me.Help.SetShowHelp(Me.rbPPPlot, CType(resources.GetObject("rbPPPlot.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.rbPPPlot, resources.GetString("rbPPPlot.ToolTip"))
        Me.rbPPPlot.UseVisualStyleBackColor = True
        '
        'rbAePlot
        '
        resources.ApplyResources(Me.rbAePlot, "rbAePlot")
        Me.rbAePlot.Checked = True
        Me.Help.SetHelpKeyword(Me.rbAePlot, resources.GetString("rbAePlot.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbAePlot, CType(resources.GetObject("rbAePlot.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbAePlot.Name = "rbAePlot"
        Me.Help.SetShowHelp(Me.rbAePlot, CType(resources.GetObject("rbAePlot.ShowHelp"), Boolean))
        Me.rbAePlot.TabStop = True
        Me.ToolTip.SetToolTip(Me.rbAePlot, resources.GetString("rbAePlot.ToolTip"))
        Me.rbAePlot.UseVisualStyleBackColor = True
        '
        'lblImpulse
        '
        resources.ApplyResources(Me.lblImpulse, "lblImpulse")
        Me.lblImpulse.Name = "lblImpulse"
        Me.Help.SetShowHelp(Me.lblImpulse, CType(resources.GetObject("lblImpulse.ShowHelp"), Boolean))
        '
        'lblResImp
        '
        resources.ApplyResources(Me.lblResImp, "lblResImp")
        Me.lblResImp.Name = "lblResImp"
        Me.Help.SetShowHelp(Me.lblResImp, CType(resources.GetObject("lblResImp.ShowHelp"), Boolean))
        '
        'lblTd
        '
        resources.ApplyResources(Me.lblTd, "lblTd")
        Me.lblTd.Name = "lblTd"
        Me.Help.SetShowHelp(Me.lblTd, CType(resources.GetObject("lblTd.ShowHelp"), Boolean))
        '
        'lblResTd
        '
        resources.ApplyResources(Me.lblResTd, "lblResTd")
        Me.lblResTd.Name = "lblResTd"
        Me.Help.SetShowHelp(Me.lblResTd, CType(resources.GetObject("lblResTd.ShowHelp"), Boolean))
        '
        'lblFw
        '
        resources.ApplyResources(Me.lblFw, "lblFw")
        Me.lblFw.Name = "lblFw"
        Me.Help.SetShowHelp(Me.lblFw, CType(resources.GetObject("lblFw.ShowHelp"), Boolean))
        '
        'lblResFW
        '
        resources.ApplyResources(Me.lblResFW, "lblResFW")
        Me.lblResFW.Name = "lblResFW"
        Me.Help.SetShowHelp(Me.lblResFW, CType(resources.GetObject("lblResFW.ShowHelp"), Boolean))
        '
        'lblRs
        '
        resources.ApplyResources(Me.lblRs, "lblRs")
        Me.lblRs.Name = "lblRs"
        Me.Help.SetShowHelp(Me.lblRs, CType(resources.GetObject("lblRs.ShowHelp"), Boolean))
        '
        'lblResRs
        '
        resources.ApplyResources(Me.lblResRs, "lblResRs")
        Me.lblResRs.Name = "lblResRs"
        Me.Help.SetShowHelp(Me.lblResRs, CType(resources.GetObject("lblResRs.ShowHelp"), Boolean))
        '
        'lblPextMax
        '
        resources.ApplyResources(Me.lblPextMax, "lblPextMax")
        Me.lblPextMax.Name = "lblPextMax"
        Me.Help.SetShowHelp(Me.lblPextMax, CType(resources.GetObject("lblPextMax.ShowHelp"), Boolean))
        '
        'lblResPextMax
        '
        resources.ApplyResources(Me.lblResPextMax, "lblResPextMax")
        Me.lblResPextMax.Name = "lblResPextMax"
        Me.Help.SetShowHelp(Me.lblResPextMax, CType(resources.GetObject("lblResPextMax.ShowHelp"), Boolean))
        '
        'lblFR
        '
        resources.ApplyResources(Me.lblFR, "lblFR")
        Me.lblFR.Name = "lblFR"
        Me.Help.SetShowHelp(Me.lblFR, CType(resources.GetObject("lblFR.ShowHelp"), Boolean))
        '
        'lblResFR
        '
        resources.ApplyResources(Me.lblResFR, "lblResFR")
        Me.lblResFR.Name = "lblResFR"
        Me.Help.SetShowHelp(Me.lblResFR, CType(resources.GetObject("lblResFR.ShowHelp"), Boolean))
        '
        'lblFL
        '
        resources.ApplyResources(Me.lblFL, "lblFL")
        Me.lblFL.Name = "lblFL"
        Me.Help.SetShowHelp(Me.lblFL, CType(resources.GetObject("lblFL.ShowHelp"), Boolean))
        '
        'lblResFl
        '
        resources.ApplyResources(Me.lblResFl, "lblResFl")
        Me.lblResFl.Name = "lblResFl"
        Me.Help.SetShowHelp(Me.lblResFl, CType(resources.GetObject("lblResFl.ShowHelp"), Boolean))
        '
        'lblAe
        '
        resources.ApplyResources(Me.lblAe, "lblAe")
        Me.lblAe.Name = "lblAe"
        Me.Help.SetShowHelp(Me.lblAe, CType(resources.GetObject("lblAe.ShowHelp"), Boolean))
        '
        'lblAeLabel
        '
        resources.ApplyResources(Me.lblAeLabel, "lblAeLabel")
        Me.lblAeLabel.Name = "lblAeLabel"
        Me.Help.SetShowHelp(Me.lblAeLabel, CType(resources.GetObject("lblAeLabel.ShowHelp"), Boolean))
        '
        'lblPredmax
        '
        resources.ApplyResources(Me.lblPredmax, "lblPredmax")
        Me.lblPredmax.Name = "lblPredmax"
        Me.Help.SetShowHelp(Me.lblPredmax, CType(resources.GetObject("lblPredmax.ShowHelp"), Boolean))
        '
        'lblPredMaxLabel
        '
        resources.ApplyResources(Me.lblPredMaxLabel, "lblPredMaxLabel")
        Me.lblPredMaxLabel.Name = "lblPredMaxLabel"
        Me.Help.SetShowHelp(Me.lblPredMaxLabel, CType(resources.GetObject("lblPredMaxLabel.ShowHelp"), Boolean))
        '
        'PextRwPlot
        '
        Me.PextRwPlot.AutoPrefix = True
        Me.PextRwPlot.AxesOutside = True
        Me.PextRwPlot.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.PextRwPlot.ConnectPoints = True
        Me.PextRwPlot.DrawColor = System.Drawing.Color.Black
        Me.PextRwPlot.DrawSize = 1
        Me.PextRwPlot.FixAxesOnScreen = False
        Me.PextRwPlot.LabelScale = 1.5
        resources.ApplyResources(Me.PextRwPlot, "PextRwPlot")
        Me.PextRwPlot.Name = "PextRwPlot"
        Me.PextRwPlot.PicBottom = 50
        Me.PextRwPlot.PicLeft = 70
        Me.PextRwPlot.PicRight = 10
        Me.PextRwPlot.PicTop = 30
        Me.PextRwPlot.PlotBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PextRwPlot.ShowControlBoxes = False
        Me.PextRwPlot.ShowGrid = True
        Me.Help.SetShowHelp(Me.PextRwPlot, CType(resources.GetObject("PextRwPlot.ShowHelp"), Boolean))
        Me.PextRwPlot.ShowInfo = False
        Me.PextRwPlot.XExponent = CType(1, Short)
        Me.PextRwPlot.XLabel = "Predmax"
        Me.PextRwPlot.xPrefix = 1
        Me.PextRwPlot.XUnit = "bar"
        Me.PextRwPlot.YExponent = CType(1, Short)
        Me.PextRwPlot.YLabel = "P'redmax"
        Me.PextRwPlot.yPrefix = 1
        Me.PextRwPlot.YUnit = "bar"
        Me.PextRwPlot.ZoomFitExact = False
        '
        'PextRPlot
        '
        Me.PextRPlot.AutoPrefix = True
        Me.PextRPlot.AxesOutside = True
        Me.PextRPlot.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.PextRPlot.ConnectPoints = True
        Me.PextRPlot.DrawColor = System.Drawing.Color.Black
        Me.PextRPlot.DrawSize = 1
        Me.PextRPlot.FixAxesOnScreen = False
        Me.PextRPlot.LabelScale = 1.5
        resources.ApplyResources(Me.PextRPlot, "PextRPlot")
        Me.PextRPlot.Name = "PextRPlot"
        Me.PextRPlot.PicBottom = 50
        Me.PextRPlot.PicLeft = 70
        Me.PextRPlot.PicRight = 10
        Me.PextRPlot.PicTop = 30
        Me.PextRPlot.PlotBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PextRPlot.ShowControlBoxes = False
        Me.PextRPlot.ShowGrid = True
        Me.Help.SetShowHelp(Me.PextRPlot, CType(resources.GetObject("PextRPlot.ShowHelp"), Boolean))
        Me.PextRPlot.ShowInfo = False
        Me.PextRPlot.XExponent = CType(1, Short)
        Me.PextRPlot.XLabel = "Predmax"
        Me.PextRPlot.xPrefix = 1
        Me.PextRPlot.XUnit = "bar"
        Me.PextRPlot.YExponent = CType(1, Short)
        Me.PextRPlot.YLabel = "P'redmax"
        Me.PextRPlot.yPrefix = 1
        Me.PextRPlot.YUnit = "bar"
        Me.PextRPlot.ZoomFitExact = False
        '
        'PPPlot
        '
        Me.PPPlot.AutoPrefix = True
        Me.PPPlot.AxesOutside = True
        Me.PPPlot.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.PPPlot.ConnectPoints = True
        Me.PPPlot.DrawColor = System.Drawing.Color.Black
        Me.PPPlot.DrawSize = 1
        Me.PPPlot.FixAxesOnScreen = False
        Me.PPPlot.LabelScale = 1.5
        resources.ApplyResources(Me.PPPlot, "PPPlot")
        Me.PPPlot.Name = "PPPlot"
        Me.PPPlot.PicBottom = 50
        Me.PPPlot.PicLeft = 70
        Me.PPPlot.PicRight = 10
        Me.PPPlot.PicTop = 30
        Me.PPPlot.PlotBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PPPlot.ShowControlBoxes = False
        Me.PPPlot.ShowGrid = True
        Me.Help.SetShowHelp(Me.PPPlot, CType(resources.GetObject("PPPlot.ShowHelp"), Boolean))
        Me.PPPlot.ShowInfo = False
        Me.PPPlot.XExponent = CType(1, Short)
        Me.PPPlot.XLabel = "Predmax"
        Me.PPPlot.xPrefix = 1
        Me.PPPlot.XUnit = "bar"
        Me.PPPlot.YExponent = CType(1, Short)
        Me.PPPlot.YLabel = "P'redmax"
        Me.PPPlot.yPrefix = 1
        Me.PPPlot.YUnit = "bar"
        Me.PPPlot.ZoomFitExact = False
        '
        'AePlot
        '
        Me.AePlot.AutoPrefix = False
        Me.AePlot.AxesOutside = False
        Me.AePlot.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.AePlot.ConnectPoints = False
        Me.AePlot.DrawColor = System.Drawing.Color.Black
        Me.AePlot.DrawSize = 1
        Me.AePlot.FixAxesOnScreen = False
        Me.AePlot.LabelScale = 1.5
        resources.ApplyResources(Me.AePlot, "AePlot")
        Me.AePlot.Name = "AePlot"
        Me.AePlot.PicBottom = 50
        Me.AePlot.PicLeft = 70
        Me.AePlot.PicRight = 10
        Me.AePlot.PicTop = 30
        Me.AePlot.PlotBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AePlot.ShowControlBoxes = False
        Me.AePlot.ShowGrid = False
        Me.Help.SetShowHelp(Me.AePlot, CType(resources.GetObject("AePlot.ShowHelp"), Boolean))
        Me.AePlot.ShowInfo = False
        Me.AePlot.XExponent = CType(1, Short)
        Me.AePlot.XLabel = "Predmax"
        Me.AePlot.xPrefix = 1
        Me.AePlot.XUnit = "bar"
        Me.AePlot.YExponent = CType(2, Short)
        Me.AePlot.YLabel = "Ae"
        Me.AePlot.yPrefix = 1
        Me.AePlot.YUnit = "m²"
        Me.AePlot.ZoomFitExact = False
        '
        'tabReport
        '
        Me.tabReport.Controls.Add(Me.btnProtokollOptions)
        Me.tabReport.Controls.Add(Me.btnSaveReport)
        Me.tabReport.Controls.Add(Me.ReportBrowser)
        Me.Help.SetHelpKeyword(Me.tabReport, resources.GetString("tabReport.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.tabReport, CType(resources.GetObject("tabReport.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.tabReport, "tabReport")
        Me.tabReport.Name = "tabReport"
        Me.Help.SetShowHelp(Me.tabReport, CType(resources.GetObject("tabReport.ShowHelp"), Boolean))
        Me.tabReport.UseVisualStyleBackColor = True
        '
        'btnProtokollOptions
        '
        resources.ApplyResources(Me.btnProtokollOptions, "btnProtokollOptions")
        Me.btnProtokollOptions.Name = "btnProtokollOptions"
        Me.Help.SetShowHelp(Me.btnProtokollOptions, CType(resources.GetObject("btnProtokollOptions.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnProtokollOptions, resources.GetString("btnProtokollOptions.ToolTip"))
        Me.btnProtokollOptions.UseVisualStyleBackColor = True
        '
        'btnSaveReport
        '
        resources.ApplyResources(Me.btnSaveReport, "btnSaveReport")
        Me.btnSaveReport.Name = "btnSaveReport"
        Me.Help.SetShowHelp(Me.btnSaveReport, CType(resources.GetObject("btnSaveReport.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnSaveReport, resources.GetString("btnSaveReport.ToolTip"))
        Me.btnSaveReport.UseVisualStyleBackColor = True
        '
        'ReportBrowser
        '
        resources.ApplyResources(Me.ReportBrowser, "ReportBrowser")
        Me.ReportBrowser.Name = "ReportBrowser"
        Me.Help.SetShowHelp(Me.ReportBrowser, CType(resources.GetObject("ReportBrowser.ShowHelp"), Boolean))
        Me.ReportBrowser.Url = New System.Uri("", System.UriKind.Relative)
        '
        'tabOptions
        '
        Me.tabOptions.Controls.Add(Me.btnSaveSettings)
        Me.tabOptions.Controls.Add(Me.btnCancelSettings)
        Me.tabOptions.Controls.Add(Me.tabSubOptions)
        resources.ApplyResources(Me.tabOptions, "tabOptions")
        Me.tabOptions.Name = "tabOptions"
        Me.Help.SetShowHelp(Me.tabOptions, CType(resources.GetObject("tabOptions.ShowHelp"), Boolean))
        Me.tabOptions.UseVisualStyleBackColor = True
        '
        'btnSaveSettings
        '
        resources.ApplyResources(Me.btnSaveSettings, "btnSaveSettings")
        Me.btnSaveSettings.Name = "btnSaveSettings"
        Me.Help.SetShowHelp(Me.btnSaveSettings, CType(resources.GetObject("btnSaveSettings.ShowHelp"), Boolean))
        Me.btnSaveSettings.UseVisualStyleBackColor = True
        '
        'btnCancelSettings
        '
        resources.ApplyResources(Me.btnCancelSettings, "btnCancelSettings")
        Me.btnCancelSettings.Name = "btnCancelSettings"
        Me.Help.SetShowHelp(Me.btnCancelSettings, CType(resources.GetObject("btnCancelSettings.ShowHelp"), Boolean))
        Me.btnCancelSettings.UseVisualStyleBackColor = True
        '
        'tabSubOptions
        '
        Me.tabSubOptions.Controls.Add(Me.tabSubOptionGeneral)
        Me.tabSubOptions.Controls.Add(Me.tabSubOptionGFX)
        Me.tabSubOptions.Controls.Add(Me.tabSubOptionReport)
        resources.ApplyResources(Me.tabSubOptions, "tabSubOptions")
        Me.tabSubOptions.Name = "tabSubOptions"
        Me.tabSubOptions.SelectedIndex = 0
        Me.Help.SetShowHelp(Me.tabSubOptions, CType(resources.GetObject("tabSubOptions.ShowHelp"), Boolean))
        '
        'tabSubOptionGeneral
        '
        Me.tabSubOptionGeneral.Controls.Add(Me.cbNoErrMessageBox)
        Me.tabSubOptionGeneral.Controls.Add(Me.cbShowOldCalculations)
        Me.Help.SetHelpKeyword(Me.tabSubOptionGeneral, resources.GetString("tabSubOptionGeneral.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.tabSubOptionGeneral, CType(resources.GetObject("tabSubOptionGeneral.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.tabSubOptionGeneral, "tabSubOptionGeneral")
        Me.tabSubOptionGeneral.Name = "tabSubOptionGeneral"
        Me.Help.SetShowHelp(Me.tabSubOptionGeneral, CType(resources.GetObject("tabSubOptionGeneral.ShowHelp"), Boolean))
        Me.tabSubOptionGeneral.UseVisualStyleBackColor = True
        '
        'cbNoErrMessageBox
        '
        Me.cbNoErrMessageBox.Checked = True
        Me.cbNoErrMessageBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Help.SetHelpKeyword(Me.cbNoErrMessageBox, resources.GetString("cbNoErrMessageBox.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.cbNoErrMessageBox, CType(resources.GetObject("cbNoErrMessageBox.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.cbNoErrMessageBox, "cbNoErrMessageBox")
        Me.cbNoErrMessageBox.Name = "cbNoErrMessageBox"
        Me.Help.SetShowHelp(Me.cbNoErrMessageBox, CType(resources.GetObject("cbNoErrMessageBox.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.cbNoErrMessageBox, resources.GetString("cbNoErrMessageBox.ToolTip"))
        Me.cbNoErrMessageBox.UseVisualStyleBackColor = True
        '
        'cbShowOldCalculations
        '
        resources.ApplyResources(Me.cbShowOldCalculations, "cbShowOldCalculations")
        Me.cbShowOldCalculations.Checked = True
        Me.cbShowOldCalculations.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Help.SetHelpKeyword(Me.cbShowOldCalculations, resources.GetString("cbShowOldCalculations.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.cbShowOldCalculations, CType(resources.GetObject("cbShowOldCalculations.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.cbShowOldCalculations.Name = "cbShowOldCalculations"
        Me.Help.SetShowHelp(Me.cbShowOldCalculations, CType(resources.GetObject("cbShowOldCalculations.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.cbShowOldCalculations, resources.GetString("cbShowOldCalculations.ToolTip"))
        Me.cbShowOldCalculations.UseVisualStyleBackColor = True
        '
        'tabSubOptionGFX
        '
        Me.tabSubOptionGFX.Controls.Add(Me.GroupBox4)
        Me.tabSubOptionGFX.Controls.Add(Me.GroupBox3)
        Me.tabSubOptionGFX.Controls.Add(Me.ptbPlotPointCount)
        Me.Help.SetHelpKeyword(Me.tabSubOptionGFX, resources.GetString("tabSubOptionGFX.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.tabSubOptionGFX, CType(resources.GetObject("tabSubOptionGFX.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.tabSubOptionGFX, "tabSubOptionGFX")
        Me.tabSubOptionGFX.Name = "tabSubOptionGFX"
        Me.Help.SetShowHelp(Me.tabSubOptionGFX, CType(resources.GetObject("tabSubOptionGFX.ShowHelp"), Boolean))
        Me.tabSubOptionGFX.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ptbPStartRoom)
        Me.GroupBox4.Controls.Add(Me.ptbPEndRoom)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.Help.SetShowHelp(Me.GroupBox4, CType(resources.GetObject("GroupBox4.ShowHelp"), Boolean))
        Me.GroupBox4.TabStop = False
        '
        'ptbPStartRoom
        '
        Me.Help.SetHelpKeyword(Me.ptbPStartRoom, resources.GetString("ptbPStartRoom.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbPStartRoom, CType(resources.GetObject("ptbPStartRoom.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbPStartRoom, "ptbPStartRoom")
        Me.ptbPStartRoom.Name = "ptbPStartRoom"
        Me.Help.SetShowHelp(Me.ptbPStartRoom, CType(resources.GetObject("ptbPStartRoom.ShowHelp"), Boolean))
        Me.ptbPStartRoom.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbPStartRoom.TextUnit = "bar"
        Me.ptbPStartRoom.TextValue = "0,02"
        Me.ptbPStartRoom.TextWidth = 56
        Me.ToolTip.SetToolTip(Me.ptbPStartRoom, resources.GetString("ptbPStartRoom.ToolTip"))
        Me.ptbPStartRoom.UnitWidth = 39
        Me.ptbPStartRoom.Value = 0.02
        '
        'ptbPEndRoom
        '
        Me.Help.SetHelpKeyword(Me.ptbPEndRoom, resources.GetString("ptbPEndRoom.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbPEndRoom, CType(resources.GetObject("ptbPEndRoom.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbPEndRoom, "ptbPEndRoom")
        Me.ptbPEndRoom.Name = "ptbPEndRoom"
        Me.Help.SetShowHelp(Me.ptbPEndRoom, CType(resources.GetObject("ptbPEndRoom.ShowHelp"), Boolean))
        Me.ptbPEndRoom.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbPEndRoom.TextUnit = "bar"
        Me.ptbPEndRoom.TextValue = "0,1"
        Me.ptbPEndRoom.TextWidth = 56
        Me.ToolTip.SetToolTip(Me.ptbPEndRoom, resources.GetString("ptbPEndRoom.ToolTip"))
        Me.ptbPEndRoom.UnitWidth = 39
        Me.ptbPEndRoom.Value = 0.1
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ptbPStartVessel)
        Me.GroupBox3.Controls.Add(Me.ptbPEndVessel)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.Help.SetShowHelp(Me.GroupBox3, CType(resources.GetObject("GroupBox3.ShowHelp"), Boolean))
        Me.GroupBox3.TabStop = False
        '
        'ptbPStartVessel
        '
        Me.Help.SetHelpKeyword(Me.ptbPStartVessel, resources.GetString("ptbPStartVessel.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbPStartVessel, CType(resources.GetObject("ptbPStartVessel.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbPStartVessel, "ptbPStartVessel")
        Me.ptbPStartVessel.Name = "ptbPStartVessel"
        Me.Help.SetShowHelp(Me.ptbPStartVessel, CType(resources.GetObject("ptbPStartVessel.ShowHelp"), Boolean))
        Me.ptbPStartVessel.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbPStartVessel.TextUnit = "bar"
        Me.ptbPStartVessel.TextValue = "0,1"
        Me.ptbPStartVessel.TextWidth = 56
        Me.ToolTip.SetToolTip(Me.ptbPStartVessel, resources.GetString("ptbPStartVessel.ToolTip"))
        Me.ptbPStartVessel.UnitWidth = 39
        Me.ptbPStartVessel.Value = 0.1
        '
        'ptbPEndVessel
        '
        Me.Help.SetHelpKeyword(Me.ptbPEndVessel, resources.GetString("ptbPEndVessel.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbPEndVessel, CType(resources.GetObject("ptbPEndVessel.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbPEndVessel, "ptbPEndVessel")
        Me.ptbPEndVessel.Name = "ptbPEndVessel"
        Me.Help.SetShowHelp(Me.ptbPEndVessel, CType(resources.GetObject("ptbPEndVessel.ShowHelp"), Boolean))
        Me.ptbPEndVessel.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbPEndVessel.TextUnit = "bar"
        Me.ptbPEndVessel.TextValue = "2"
        Me.ptbPEndVessel.TextWidth = 56
        Me.ptbPEndVessel.UnitWidth = 39
        Me.ptbPEndVessel.Value = 2
        '
        'ptbPlotPointCount
        '
        Me.Help.SetHelpKeyword(Me.ptbPlotPointCount, resources.GetString("ptbPlotPointCount.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbPlotPointCount, CType(resources.GetObject("ptbPlotPointCount.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbPlotPointCount, "ptbPlotPointCount")
        Me.ptbPlotPointCount.Name = "ptbPlotPointCount"
        Me.Help.SetShowHelp(Me.ptbPlotPointCount, CType(resources.GetObject("ptbPlotPointCount.ShowHelp"), Boolean))
        Me.ptbPlotPointCount.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbPlotPointCount.TextUnit = ""
        Me.ptbPlotPointCount.TextValue = "100"
        Me.ptbPlotPointCount.TextWidth = 56
        Me.ToolTip.SetToolTip(Me.ptbPlotPointCount, resources.GetString("ptbPlotPointCount.ToolTip"))
        Me.ptbPlotPointCount.UnitWidth = 39
        Me.ptbPlotPointCount.Value = 100
        '
        'tabSubOptionReport
        '
        Me.tabSubOptionReport.Controls.Add(Me.grpShowGfxINRepot)
        Me.tabSubOptionReport.Controls.Add(Me.btnReportTemplateExport)
        Me.tabSubOptionReport.Controls.Add(Me.btnTemplateReportFileSearch)
        Me.tabSubOptionReport.Controls.Add(Me.txtTemplateReportFile)
        Me.tabSubOptionReport.Controls.Add(Me.txtUserAddress)
        Me.tabSubOptionReport.Controls.Add(Me.Label2)
        Me.tabSubOptionReport.Controls.Add(Me.Label1)
        Me.Help.SetHelpKeyword(Me.tabSubOptionReport, resources.GetString("tabSubOptionReport.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.tabSubOptionReport, CType(resources.GetObject("tabSubOptionReport.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.tabSubOptionReport, "tabSubOptionReport")
        Me.tabSubOptionReport.Name = "tabSubOptionReport"
        Me.Help.SetShowHelp(Me.tabSubOptionReport, CType(resources.GetObject("tabSubOptionReport.ShowHelp"), Boolean))
        Me.tabSubOptionReport.UseVisualStyleBackColor = True
        '
        'grpShowGfxINRepot
        '
        Me.grpShowGfxINRepot.Controls.Add(Me.Label30)
        Me.grpShowGfxINRepot.Controls.Add(Me.Label29)
        Me.grpShowGfxINRepot.Controls.Add(Me.chkShowVolDesInProtocol)
        Me.grpShowGfxINRepot.Controls.Add(Me.chkShowPextWPlotInReport)
        Me.grpShowGfxINRepot.Controls.Add(Me.nudVolDesSize)
        Me.grpShowGfxINRepot.Controls.Add(Me.chkImageAsBase64)
        Me.grpShowGfxINRepot.Controls.Add(Me.chkShowPextPlotInReport)
        Me.grpShowGfxINRepot.Controls.Add(Me.chkShowPPPlotInReport)
        Me.grpShowGfxINRepot.Controls.Add(Me.chkShowAePlotInReport)
        resources.ApplyResources(Me.grpShowGfxINRepot, "grpShowGfxINRepot")
        Me.grpShowGfxINRepot.Name = "grpShowGfxINRepot"
        Me.Help.SetShowHelp(Me.grpShowGfxINRepot, CType(resources.GetObject("grpShowGfxINRepot.ShowHelp"), Boolean))
        Me.grpShowGfxINRepot.TabStop = False
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        Me.Help.SetShowHelp(Me.Label30, CType(resources.GetObject("Label30.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.Label30, resources.GetString("Label30.ToolTip"))
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        Me.Help.SetShowHelp(Me.Label29, CType(resources.GetObject("Label29.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.Label29, resources.GetString("Label29.ToolTip"))
        '
        'chkShowVolDesInProtocol
        '
        resources.ApplyResources(Me.chkShowVolDesInProtocol, "chkShowVolDesInProtocol")
        Me.chkShowVolDesInProtocol.Checked = True
        Me.chkShowVolDesInProtocol.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Help.SetHelpKeyword(Me.chkShowVolDesInProtocol, resources.GetString("chkShowVolDesInProtocol.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.chkShowVolDesInProtocol, CType(resources.GetObject("chkShowVolDesInProtocol.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.chkShowVolDesInProtocol.Name = "chkShowVolDesInProtocol"
        Me.Help.SetShowHelp(Me.chkShowVolDesInProtocol, CType(resources.GetObject("chkShowVolDesInProtocol.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.chkShowVolDesInProtocol, resources.GetString("chkShowVolDesInProtocol.ToolTip"))
        Me.chkShowVolDesInProtocol.UseVisualStyleBackColor = True
        '
        'chkShowPextWPlotInReport
        '
        resources.ApplyResources(Me.chkShowPextWPlotInReport, "chkShowPextWPlotInReport")
        Me.chkShowPextWPlotInReport.Checked = True
        Me.chkShowPextWPlotInReport.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Help.SetHelpKeyword(Me.chkShowPextWPlotInReport, resources.GetString("chkShowPextWPlotInReport.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.chkShowPextWPlotInReport, CType(resources.GetObject("chkShowPextWPlotInReport.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.chkShowPextWPlotInReport.Name = "chkShowPextWPlotInReport"
        Me.Help.SetShowHelp(Me.chkShowPextWPlotInReport, CType(resources.GetObject("chkShowPextWPlotInReport.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.chkShowPextWPlotInReport, resources.GetString("chkShowPextWPlotInReport.ToolTip"))
        Me.chkShowPextWPlotInReport.UseVisualStyleBackColor = True
        '
        'nudVolDesSize
        '
        Me.nudVolDesSize.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.nudVolDesSize, "nudVolDesSize")
        Me.nudVolDesSize.Minimum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudVolDesSize.Name = "nudVolDesSize"
        Me.Help.SetShowHelp(Me.nudVolDesSize, CType(resources.GetObject("nudVolDesSize.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.nudVolDesSize, resources.GetString("nudVolDesSize.ToolTip"))
        Me.nudVolDesSize.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'chkImageAsBase64
        '
        Me.chkImageAsBase64.Checked = True
        Me.chkImageAsBase64.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Help.SetHelpKeyword(Me.chkImageAsBase64, resources.GetString("chkImageAsBase64.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.chkImageAsBase64, CType(resources.GetObject("chkImageAsBase64.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.chkImageAsBase64, "chkImageAsBase64")
        Me.chkImageAsBase64.Name = "chkImageAsBase64"
        Me.Help.SetShowHelp(Me.chkImageAsBase64, CType(resources.GetObject("chkImageAsBase64.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.chkImageAsBase64, resources.GetString("chkImageAsBase64.ToolTip"))
        Me.chkImageAsBase64.UseVisualStyleBackColor = True
        '
        'chkShowPextPlotInReport
        '
        resources.ApplyResources(Me.chkShowPextPlotInReport, "chkShowPextPlotInReport")
        Me.chkShowPextPlotInReport.Checked = True
        Me.chkShowPextPlotInReport.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Help.SetHelpKeyword(Me.chkShowPextPlotInReport, resources.GetString("chkShowPextPlotInReport.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.chkShowPextPlotInReport, CType(resources.GetObject("chkShowPextPlotInReport.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.chkShowPextPlotInReport.Name = "chkShowPextPlotInReport"
        Me.Help.SetShowHelp(Me.chkShowPextPlotInReport, CType(resources.GetObject("chkShowPextPlotInReport.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.chkShowPextPlotInReport, resources.GetString("chkShowPextPlotInReport.ToolTip"))
        Me.chkShowPextPlotInReport.UseVisualStyleBackColor = True
        '
        'chkShowPPPlotInReport
        '
        resources.ApplyResources(Me.chkShowPPPlotInReport, "chkShowPPPlotInReport")
        Me.chkShowPPPlotInReport.Checked = True
        Me.chkShowPPPlotInReport.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Help.SetHelpKeyword(Me.chkShowPPPlotInReport, resources.GetString("chkShowPPPlotInReport.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.chkShowPPPlotInReport, CType(resources.GetObject("chkShowPPPlotInReport.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.chkShowPPPlotInReport.Name = "chkShowPPPlotInReport"
        Me.Help.SetShowHelp(Me.chkShowPPPlotInReport, CType(resources.GetObject("chkShowPPPlotInReport.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.chkShowPPPlotInReport, resources.GetString("chkShowPPPlotInReport.ToolTip"))
        Me.chkShowPPPlotInReport.UseVisualStyleBackColor = True
        '
        'chkShowAePlotInReport
        '
        resources.ApplyResources(Me.chkShowAePlotInReport, "chkShowAePlotInReport")
        Me.chkShowAePlotInReport.Checked = True
        Me.chkShowAePlotInReport.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Help.SetHelpKeyword(Me.chkShowAePlotInReport, resources.GetString("chkShowAePlotInReport.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.chkShowAePlotInReport, CType(resources.GetObject("chkShowAePlotInReport.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.chkShowAePlotInReport.Name = "chkShowAePlotInReport"
        Me.Help.SetShowHelp(Me.chkShowAePlotInReport, CType(resources.GetObject("chkShowAePlotInReport.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.chkShowAePlotInReport, resources.GetString("chkShowAePlotInReport.ToolTip"))
        Me.chkShowAePlotInReport.UseVisualStyleBackColor = True
        '
        'btnReportTemplateExport
        '
        Me.Help.SetHelpKeyword(Me.btnReportTemplateExport, resources.GetString("btnReportTemplateExport.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnReportTemplateExport, CType(resources.GetObject("btnReportTemplateExport.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.btnReportTemplateExport, "btnReportTemplateExport")
        Me.btnReportTemplateExport.Name = "btnReportTemplateExport"
        Me.Help.SetShowHelp(Me.btnReportTemplateExport, CType(resources.GetObject("btnReportTemplateExport.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnReportTemplateExport, resources.GetString("btnReportTemplateExport.ToolTip"))
        Me.btnReportTemplateExport.UseVisualStyleBackColor = True
        '
        'btnTemplateReportFileSearch
        '
        Me.Help.SetHelpKeyword(Me.btnTemplateReportFileSearch, resources.GetString("btnTemplateReportFileSearch.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnTemplateReportFileSearch, CType(resources.GetObject("btnTemplateReportFileSearch.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.btnTemplateReportFileSearch, "btnTemplateReportFileSearch")
        Me.btnTemplateReportFileSearch.Name = "btnTemplateReportFileSearch"
        Me.Help.SetShowHelp(Me.btnTemplateReportFileSearch, CType(resources.GetObject("btnTemplateReportFileSearch.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnTemplateReportFileSearch, resources.GetString("btnTemplateReportFileSearch.ToolTip"))
        Me.btnTemplateReportFileSearch.UseVisualStyleBackColor = True
        '
        'txtTemplateReportFile
        '
        Me.Help.SetHelpKeyword(Me.txtTemplateReportFile, resources.GetString("txtTemplateReportFile.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.txtTemplateReportFile, CType(resources.GetObject("txtTemplateReportFile.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.txtTemplateReportFile, "txtTemplateReportFile")
        Me.txtTemplateReportFile.Name = "txtTemplateReportFile"
        Me.Help.SetShowHelp(Me.txtTemplateReportFile, CType(resources.GetObject("txtTemplateReportFile.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.txtTemplateReportFile, resources.GetString("txtTemplateReportFile.ToolTip"))
        '
        'txtUserAddress
        '
        Me.Help.SetHelpKeyword(Me.txtUserAddress, resources.GetString("txtUserAddress.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.txtUserAddress, CType(resources.GetObject("txtUserAddress.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.txtUserAddress, "txtUserAddress")
        Me.txtUserAddress.Name = "txtUserAddress"
        Me.Help.SetShowHelp(Me.txtUserAddress, CType(resources.GetObject("txtUserAddress.ShowHelp"), Boolean))
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        Me.Help.SetShowHelp(Me.Label2, CType(resources.GetObject("Label2.ShowHelp"), Boolean))
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        Me.Help.SetShowHelp(Me.Label1, CType(resources.GetObject("Label1.ShowHelp"), Boolean))
        '
        'tabErrList
        '
        Me.tabErrList.Controls.Add(Me.lvErrorMessages)
        resources.ApplyResources(Me.tabErrList, "tabErrList")
        Me.tabErrList.Name = "tabErrList"
        Me.Help.SetShowHelp(Me.tabErrList, CType(resources.GetObject("tabErrList.ShowHelp"), Boolean))
        Me.tabErrList.UseVisualStyleBackColor = True
        '
        'lvErrorMessages
        '
        resources.ApplyResources(Me.lvErrorMessages, "lvErrorMessages")
        Me.Help.SetHelpKeyword(Me.lvErrorMessages, resources.GetString("lvErrorMessages.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.lvErrorMessages, CType(resources.GetObject("lvErrorMessages.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.lvErrorMessages.HideSelection = False
        Me.lvErrorMessages.Name = "lvErrorMessages"
        Me.Help.SetShowHelp(Me.lvErrorMessages, CType(resources.GetObject("lvErrorMessages.ShowHelp"), Boolean))
        Me.lvErrorMessages.ShowItemToolTips = True
        Me.lvErrorMessages.UseCompatibleStateImageBehavior = False
        '
        'tabVolDes
        '
        Me.tabVolDes.Controls.Add(Me.btnDeleteVolSegs)
        Me.tabVolDes.Controls.Add(Me.btnCloseVolumeDesigner)
        Me.tabVolDes.Controls.Add(Me.VolumeDesigner1)
        resources.ApplyResources(Me.tabVolDes, "tabVolDes")
        Me.tabVolDes.Name = "tabVolDes"
        Me.Help.SetShowHelp(Me.tabVolDes, CType(resources.GetObject("tabVolDes.ShowHelp"), Boolean))
        Me.tabVolDes.UseVisualStyleBackColor = True
        '
        'btnDeleteVolSegs
        '
        resources.ApplyResources(Me.btnDeleteVolSegs, "btnDeleteVolSegs")
        Me.btnDeleteVolSegs.Name = "btnDeleteVolSegs"
        Me.Help.SetShowHelp(Me.btnDeleteVolSegs, CType(resources.GetObject("btnDeleteVolSegs.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnDeleteVolSegs, resources.GetString("btnDeleteVolSegs.ToolTip"))
        Me.btnDeleteVolSegs.UseVisualStyleBackColor = True
        '
        'btnCloseVolumeDesigner
        '
        resources.ApplyResources(Me.btnCloseVolumeDesigner, "btnCloseVolumeDesigner")
        Me.btnCloseVolumeDesigner.Name = "btnCloseVolumeDesigner"
        Me.Help.SetShowHelp(Me.btnCloseVolumeDesigner, CType(resources.GetObject("btnCloseVolumeDesigner.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnCloseVolumeDesigner, resources.GetString("btnCloseVolumeDesigner.ToolTip"))
        Me.btnCloseVolumeDesigner.UseVisualStyleBackColor = True
        '
        'VolumeDesigner1
        '
        Me.VolumeDesigner1.ConicalThird = True
        Me.VolumeDesigner1.IsRoom = False
        resources.ApplyResources(Me.VolumeDesigner1, "VolumeDesigner1")
        Me.VolumeDesigner1.Name = "VolumeDesigner1"
        Me.VolumeDesigner1.NFPA_Type = False
        Me.VolumeDesigner1.RoomL1 = 0
        Me.VolumeDesigner1.RoomL2 = 0
        Me.VolumeDesigner1.RoomL3 = 0
        Me.Help.SetShowHelp(Me.VolumeDesigner1, CType(resources.GetObject("VolumeDesigner1.ShowHelp"), Boolean))
        '
        'tabVarAnal
        '
        Me.tabVarAnal.Controls.Add(Me.btnExitVarAnalLoop)
        Me.tabVarAnal.Controls.Add(Me.progBarVarAnal)
        Me.tabVarAnal.Controls.Add(Me.btnCloseVarAnal)
        Me.tabVarAnal.Controls.Add(Me.btnClearVarAnalPlot)
        Me.tabVarAnal.Controls.Add(Me.cmbResult)
        Me.tabVarAnal.Controls.Add(Me.chkOneCurveOnly)
        Me.tabVarAnal.Controls.Add(Me.cmbMethod)
        Me.tabVarAnal.Controls.Add(Me.Label38)
        Me.tabVarAnal.Controls.Add(Me.Label39)
        Me.tabVarAnal.Controls.Add(Me.lblVaPstat)
        Me.tabVarAnal.Controls.Add(Me.Label35)
        Me.tabVarAnal.Controls.Add(Me.Label36)
        Me.tabVarAnal.Controls.Add(Me.lblVaAs)
        Me.tabVarAnal.Controls.Add(Me.Label32)
        Me.tabVarAnal.Controls.Add(Me.Label33)
        Me.tabVarAnal.Controls.Add(Me.lblVaEf)
        Me.tabVarAnal.Controls.Add(Me.Label25)
        Me.tabVarAnal.Controls.Add(Me.Label26)
        Me.tabVarAnal.Controls.Add(Me.lblVaD)
        Me.tabVarAnal.Controls.Add(Me.Label18)
        Me.tabVarAnal.Controls.Add(Me.Label19)
        Me.tabVarAnal.Controls.Add(Me.lblVaL)
        Me.tabVarAnal.Controls.Add(Me.Label15)
        Me.tabVarAnal.Controls.Add(Me.Label16)
        Me.tabVarAnal.Controls.Add(Me.lblVaPmax)
        Me.tabVarAnal.Controls.Add(Me.Label12)
        Me.tabVarAnal.Controls.Add(Me.Label13)
        Me.tabVarAnal.Controls.Add(Me.lblVaKSt)
        Me.tabVarAnal.Controls.Add(Me.Label9)
        Me.tabVarAnal.Controls.Add(Me.Label10)
        Me.tabVarAnal.Controls.Add(Me.lblVaHzuD)
        Me.tabVarAnal.Controls.Add(Me.Label6)
        Me.tabVarAnal.Controls.Add(Me.Label7)
        Me.tabVarAnal.Controls.Add(Me.lblVaV)
        Me.tabVarAnal.Controls.Add(Me.Label5)
        Me.tabVarAnal.Controls.Add(Me.Label3)
        Me.tabVarAnal.Controls.Add(Me.lblVaPred)
        Me.tabVarAnal.Controls.Add(Me.lblVarAnalMethode)
        Me.tabVarAnal.Controls.Add(Me.chkVarAnalShowErrors)
        Me.tabVarAnal.Controls.Add(Me.lvVarAnalError)
        Me.tabVarAnal.Controls.Add(Me.btnCalcVarAnal)
        Me.tabVarAnal.Controls.Add(Me.cmbVarAnal)
        Me.tabVarAnal.Controls.Add(Me.ptbVarAnalTo)
        Me.tabVarAnal.Controls.Add(Me.ptbVarAnalFrom)
        Me.tabVarAnal.Controls.Add(Me.VarAnalPlot)
        resources.ApplyResources(Me.tabVarAnal, "tabVarAnal")
        Me.tabVarAnal.Name = "tabVarAnal"
        Me.Help.SetShowHelp(Me.tabVarAnal, CType(resources.GetObject("tabVarAnal.ShowHelp"), Boolean))
        Me.tabVarAnal.Tag = ","
        Me.tabVarAnal.UseVisualStyleBackColor = True
        '
        'btnExitVarAnalLoop
        '
        resources.ApplyResources(Me.btnExitVarAnalLoop, "btnExitVarAnalLoop")
        Me.btnExitVarAnalLoop.Name = "btnExitVarAnalLoop"
        Me.Help.SetShowHelp(Me.btnExitVarAnalLoop, CType(resources.GetObject("btnExitVarAnalLoop.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnExitVarAnalLoop, resources.GetString("btnExitVarAnalLoop.ToolTip"))
        Me.btnExitVarAnalLoop.UseVisualStyleBackColor = True
        '
        'progBarVarAnal
        '
        resources.ApplyResources(Me.progBarVarAnal, "progBarVarAnal")
        Me.progBarVarAnal.Name = "progBarVarAnal"
        Me.Help.SetShowHelp(Me.progBarVarAnal, CType(resources.GetObject("progBarVarAnal.ShowHelp"), Boolean))
        '
        'btnCloseVarAnal
        '
        Me.Help.SetHelpKeyword(Me.btnCloseVarAnal, resources.GetString("btnCloseVarAnal.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnCloseVarAnal, CType(resources.GetObject("btnCloseVarAnal.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.btnCloseVarAnal, "btnCloseVarAnal")
        Me.btnCloseVarAnal.Name = "btnCloseVarAnal"
        Me.Help.SetShowHelp(Me.btnCloseVarAnal, CType(resources.GetObject("btnCloseVarAnal.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnCloseVarAnal, resources.GetString("btnCloseVarAnal.ToolTip"))
        Me.btnCloseVarAnal.UseVisualStyleBackColor = True
        '
        'btnClearVarAnalPlot
        '
        Me.Help.SetHelpKeyword(Me.btnClearVarAnalPlot, resources.GetString("btnClearVarAnalPlot.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnClearVarAnalPlot, CType(resources.GetObject("btnClearVarAnalPlot.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.btnClearVarAnalPlot, "btnClearVarAnalPlot")
        Me.btnClearVarAnalPlot.Name = "btnClearVarAnalPlot"
        Me.Help.SetShowHelp(Me.btnClearVarAnalPlot, CType(resources.GetObject("btnClearVarAnalPlot.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnClearVarAnalPlot, resources.GetString("btnClearVarAnalPlot.ToolTip"))
        Me.btnClearVarAnalPlot.UseVisualStyleBackColor = True
        '
        'cmbResult
        '
        Me.cmbResult.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbResult.FormattingEnabled = True
        Me.Help.SetHelpKeyword(Me.cmbResult, resources.GetString("cmbResult.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.cmbResult, CType(resources.GetObject("cmbResult.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.cmbResult, "cmbResult")
        Me.cmbResult.Name = "cmbResult"
        Me.Help.SetShowHelp(Me.cmbResult, CType(resources.GetObject("cmbResult.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.cmbResult, resources.GetString("cmbResult.ToolTip"))
        '
        'chkOneCurveOnly
        '
        resources.ApplyResources(Me.chkOneCurveOnly, "chkOneCurveOnly")
        Me.Help.SetHelpKeyword(Me.chkOneCurveOnly, resources.GetString("chkOneCurveOnly.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.chkOneCurveOnly, CType(resources.GetObject("chkOneCurveOnly.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.chkOneCurveOnly.Name = "chkOneCurveOnly"
        Me.Help.SetShowHelp(Me.chkOneCurveOnly, CType(resources.GetObject("chkOneCurveOnly.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.chkOneCurveOnly, resources.GetString("chkOneCurveOnly.ToolTip"))
        Me.chkOneCurveOnly.UseVisualStyleBackColor = True
        '
        'cmbMethod
        '
        Me.cmbMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMethod.FormattingEnabled = True
        Me.Help.SetHelpKeyword(Me.cmbMethod, resources.GetString("cmbMethod.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.cmbMethod, CType(resources.GetObject("cmbMethod.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.cmbMethod, "cmbMethod")
        Me.cmbMethod.Name = "cmbMethod"
        Me.Help.SetShowHelp(Me.cmbMethod, CType(resources.GetObject("cmbMethod.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.cmbMethod, resources.GetString("cmbMethod.ToolTip"))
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
        Me.Label39.Name = "Label39"
        Me.Help.SetShowHelp(Me.Label39, CType(resources.GetObject("Label39.ShowHelp"), Boolean))
        '
        'lblVaPstat
        '
        resources.ApplyResources(Me.lblVaPstat, "lblVaPstat")
        Me.lblVaPstat.Name = "lblVaPstat"
        Me.Help.SetShowHelp(Me.lblVaPstat, CType(resources.GetObject("lblVaPstat.ShowHelp"), Boolean))
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        Me.Help.SetShowHelp(Me.Label35, CType(resources.GetObject("Label35.ShowHelp"), Boolean))
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        Me.Help.SetShowHelp(Me.Label36, CType(resources.GetObject("Label36.ShowHelp"), Boolean))
        '
        'lblVaAs
        '
        resources.ApplyResources(Me.lblVaAs, "lblVaAs")
        Me.lblVaAs.Name = "lblVaAs"
        Me.Help.SetShowHelp(Me.lblVaAs, CType(resources.GetObject("lblVaAs.ShowHelp"), Boolean))
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        Me.Help.SetShowHelp(Me.Label32, CType(resources.GetObject("Label32.ShowHelp"), Boolean))
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        Me.Help.SetShowHelp(Me.Label33, CType(resources.GetObject("Label33.ShowHelp"), Boolean))
        '
        'lblVaEf
        '
        resources.ApplyResources(Me.lblVaEf, "lblVaEf")
        Me.lblVaEf.Name = "lblVaEf"
        Me.Help.SetShowHelp(Me.lblVaEf, CType(resources.GetObject("lblVaEf.ShowHelp"), Boolean))
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        Me.Help.SetShowHelp(Me.Label25, CType(resources.GetObject("Label25.ShowHelp"), Boolean))
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        Me.Help.SetShowHelp(Me.Label26, CType(resources.GetObject("Label26.ShowHelp"), Boolean))
        '
        'lblVaD
        '
        resources.ApplyResources(Me.lblVaD, "lblVaD")
        Me.lblVaD.Name = "lblVaD"
        Me.Help.SetShowHelp(Me.lblVaD, CType(resources.GetObject("lblVaD.ShowHelp"), Boolean))
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        Me.Help.SetShowHelp(Me.Label18, CType(resources.GetObject("Label18.ShowHelp"), Boolean))
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        Me.Help.SetShowHelp(Me.Label19, CType(resources.GetObject("Label19.ShowHelp"), Boolean))
        '
        'lblVaL
        '
        resources.ApplyResources(Me.lblVaL, "lblVaL")
        Me.lblVaL.Name = "lblVaL"
        Me.Help.SetShowHelp(Me.lblVaL, CType(resources.GetObject("lblVaL.ShowHelp"), Boolean))
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        Me.Help.SetShowHelp(Me.Label15, CType(resources.GetObject("Label15.ShowHelp"), Boolean))
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        Me.Help.SetShowHelp(Me.Label16, CType(resources.GetObject("Label16.ShowHelp"), Boolean))
        '
        'lblVaPmax
        '
        resources.ApplyResources(Me.lblVaPmax, "lblVaPmax")
        Me.lblVaPmax.Name = "lblVaPmax"
        Me.Help.SetShowHelp(Me.lblVaPmax, CType(resources.GetObject("lblVaPmax.ShowHelp"), Boolean))
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        Me.Help.SetShowHelp(Me.Label12, CType(resources.GetObject("Label12.ShowHelp"), Boolean))
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        Me.Help.SetShowHelp(Me.Label13, CType(resources.GetObject("Label13.ShowHelp"), Boolean))
        '
        'lblVaKSt
        '
        resources.ApplyResources(Me.lblVaKSt, "lblVaKSt")
        Me.lblVaKSt.Name = "lblVaKSt"
        Me.Help.SetShowHelp(Me.lblVaKSt, CType(resources.GetObject("lblVaKSt.ShowHelp"), Boolean))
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
        'lblVaHzuD
        '
        resources.ApplyResources(Me.lblVaHzuD, "lblVaHzuD")
        Me.lblVaHzuD.Name = "lblVaHzuD"
        Me.Help.SetShowHelp(Me.lblVaHzuD, CType(resources.GetObject("lblVaHzuD.ShowHelp"), Boolean))
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        Me.Help.SetShowHelp(Me.Label6, CType(resources.GetObject("Label6.ShowHelp"), Boolean))
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        Me.Help.SetShowHelp(Me.Label7, CType(resources.GetObject("Label7.ShowHelp"), Boolean))
        '
        'lblVaV
        '
        resources.ApplyResources(Me.lblVaV, "lblVaV")
        Me.lblVaV.Name = "lblVaV"
        Me.Help.SetShowHelp(Me.lblVaV, CType(resources.GetObject("lblVaV.ShowHelp"), Boolean))
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        Me.Help.SetShowHelp(Me.Label5, CType(resources.GetObject("Label5.ShowHelp"), Boolean))
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        Me.Help.SetShowHelp(Me.Label3, CType(resources.GetObject("Label3.ShowHelp"), Boolean))
        '
        'lblVaPred
        '
        resources.ApplyResources(Me.lblVaPred, "lblVaPred")
        Me.lblVaPred.Name = "lblVaPred"
        Me.Help.SetShowHelp(Me.lblVaPred, CType(resources.GetObject("lblVaPred.ShowHelp"), Boolean))
        '
        'lblVarAnalMethode
        '
        resources.ApplyResources(Me.lblVarAnalMethode, "lblVarAnalMethode")
        Me.lblVarAnalMethode.Name = "lblVarAnalMethode"
        Me.Help.SetShowHelp(Me.lblVarAnalMethode, CType(resources.GetObject("lblVarAnalMethode.ShowHelp"), Boolean))
        '
        'chkVarAnalShowErrors
        '
        resources.ApplyResources(Me.chkVarAnalShowErrors, "chkVarAnalShowErrors")
        Me.Help.SetHelpKeyword(Me.chkVarAnalShowErrors, resources.GetString("chkVarAnalShowErrors.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.chkVarAnalShowErrors, CType(resources.GetObject("chkVarAnalShowErrors.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.chkVarAnalShowErrors.Name = "chkVarAnalShowErrors"
        Me.Help.SetShowHelp(Me.chkVarAnalShowErrors, CType(resources.GetObject("chkVarAnalShowErrors.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.chkVarAnalShowErrors, resources.GetString("chkVarAnalShowErrors.ToolTip"))
        Me.chkVarAnalShowErrors.UseVisualStyleBackColor = True
        '
        'lvVarAnalError
        '
        Me.lvVarAnalError.HideSelection = False
        resources.ApplyResources(Me.lvVarAnalError, "lvVarAnalError")
        Me.lvVarAnalError.Name = "lvVarAnalError"
        Me.Help.SetShowHelp(Me.lvVarAnalError, CType(resources.GetObject("lvVarAnalError.ShowHelp"), Boolean))
        Me.lvVarAnalError.ShowItemToolTips = True
        Me.lvVarAnalError.UseCompatibleStateImageBehavior = False
        '
        'btnCalcVarAnal
        '
        Me.Help.SetHelpKeyword(Me.btnCalcVarAnal, resources.GetString("btnCalcVarAnal.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnCalcVarAnal, CType(resources.GetObject("btnCalcVarAnal.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.btnCalcVarAnal, "btnCalcVarAnal")
        Me.btnCalcVarAnal.Name = "btnCalcVarAnal"
        Me.Help.SetShowHelp(Me.btnCalcVarAnal, CType(resources.GetObject("btnCalcVarAnal.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnCalcVarAnal, resources.GetString("btnCalcVarAnal.ToolTip"))
        Me.btnCalcVarAnal.UseVisualStyleBackColor = True
        '
        'cmbVarAnal
        '
        Me.cmbVarAnal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarAnal.FormattingEnabled = True
        Me.Help.SetHelpKeyword(Me.cmbVarAnal, resources.GetString("cmbVarAnal.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.cmbVarAnal, CType(resources.GetObject("cmbVarAnal.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.cmbVarAnal, "cmbVarAnal")
        Me.cmbVarAnal.Name = "cmbVarAnal"
        Me.Help.SetShowHelp(Me.cmbVarAnal, CType(resources.GetObject("cmbVarAnal.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.cmbVarAnal, resources.GetString("cmbVarAnal.ToolTip"))
        '
        'ptbVarAnalTo
        '
        Me.Help.SetHelpKeyword(Me.ptbVarAnalTo, resources.GetString("ptbVarAnalTo.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbVarAnalTo, CType(resources.GetObject("ptbVarAnalTo.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbVarAnalTo, "ptbVarAnalTo")
        Me.ptbVarAnalTo.Name = "ptbVarAnalTo"
        Me.Help.SetShowHelp(Me.ptbVarAnalTo, CType(resources.GetObject("ptbVarAnalTo.ShowHelp"), Boolean))
        Me.ptbVarAnalTo.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbVarAnalTo.TextUnit = ""
        Me.ptbVarAnalTo.TextValue = "0"
        Me.ptbVarAnalTo.TextWidth = 56
        Me.ptbVarAnalTo.UnitWidth = 50
        Me.ptbVarAnalTo.Value = 0
        '
        'ptbVarAnalFrom
        '
        Me.Help.SetHelpKeyword(Me.ptbVarAnalFrom, resources.GetString("ptbVarAnalFrom.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbVarAnalFrom, CType(resources.GetObject("ptbVarAnalFrom.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbVarAnalFrom, "ptbVarAnalFrom")
        Me.ptbVarAnalFrom.Name = "ptbVarAnalFrom"
        Me.Help.SetShowHelp(Me.ptbVarAnalFrom, CType(resources.GetObject("ptbVarAnalFrom.ShowHelp"), Boolean))
        Me.ptbVarAnalFrom.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbVarAnalFrom.TextUnit = ""
        Me.ptbVarAnalFrom.TextValue = "0"
        Me.ptbVarAnalFrom.TextWidth = 56
        Me.ptbVarAnalFrom.UnitWidth = 50
        Me.ptbVarAnalFrom.Value = 0
        '
        'VarAnalPlot
        '
        Me.VarAnalPlot.AutoPrefix = False
        Me.VarAnalPlot.AxesOutside = False
        Me.VarAnalPlot.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.VarAnalPlot.ConnectPoints = False
        Me.VarAnalPlot.DrawColor = System.Drawing.Color.Black
        Me.VarAnalPlot.DrawSize = 1
        Me.VarAnalPlot.FixAxesOnScreen = False
        Me.VarAnalPlot.LabelScale = 1.5
        resources.ApplyResources(Me.VarAnalPlot, "VarAnalPlot")
        Me.VarAnalPlot.Name = "VarAnalPlot"
        Me.VarAnalPlot.PicBottom = 50
        Me.VarAnalPlot.PicLeft = 70
        Me.VarAnalPlot.PicRight = 10
        Me.VarAnalPlot.PicTop = 5
        Me.VarAnalPlot.PlotBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.VarAnalPlot.ShowControlBoxes = False
        Me.VarAnalPlot.ShowGrid = False
        Me.Help.SetShowHelp(Me.VarAnalPlot, CType(resources.GetObject("VarAnalPlot.ShowHelp"), Boolean))
        Me.VarAnalPlot.ShowInfo = False
        Me.VarAnalPlot.XExponent = CType(1, Short)
        Me.VarAnalPlot.XLabel = "Predmax"
        Me.VarAnalPlot.xPrefix = 1
        Me.VarAnalPlot.XUnit = "bar"
        Me.VarAnalPlot.YExponent = CType(2, Short)
        Me.VarAnalPlot.YLabel = "Ae"
        Me.VarAnalPlot.yPrefix = 1
        Me.VarAnalPlot.YUnit = "m²"
        Me.VarAnalPlot.ZoomFitExact = False
        '
        'grpCalcMethods
        '
        Me.grpCalcMethods.Controls.Add(Me.rbNFPA18)
        Me.grpCalcMethods.Controls.Add(Me.rbEN14491)
        Me.grpCalcMethods.Controls.Add(Me.rbNFPA13)
        Me.grpCalcMethods.Controls.Add(Me.rbRadandt)
        Me.grpCalcMethods.Controls.Add(Me.rbNFPA)
        Me.grpCalcMethods.Controls.Add(Me.rbEN14994)
        Me.grpCalcMethods.Controls.Add(Me.rbVDI2002)
        Me.grpCalcMethods.Controls.Add(Me.rbVDI95)
        Me.grpCalcMethods.Controls.Add(Me.rbNFPA07)
        resources.ApplyResources(Me.grpCalcMethods, "grpCalcMethods")
        Me.grpCalcMethods.Name = "grpCalcMethods"
        Me.Help.SetShowHelp(Me.grpCalcMethods, CType(resources.GetObject("grpCalcMethods.ShowHelp"), Boolean))
        Me.grpCalcMethods.TabStop = False
        '
        'rbNFPA18
        '
        resources.ApplyResources(Me.rbNFPA18, "rbNFPA18")
        Me.Help.SetHelpKeyword(Me.rbNFPA18, resources.GetString("rbNFPA18.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbNFPA18, CType(resources.GetObject("rbNFPA18.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbNFPA18.Name = "rbNFPA18"
        Me.Help.SetShowHelp(Me.rbNFPA18, CType(resources.GetObject("rbNFPA18.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.rbNFPA18, resources.GetString("rbNFPA18.ToolTip"))
        Me.rbNFPA18.UseVisualStyleBackColor = True
        '
        'rbEN14491
        '
        resources.ApplyResources(Me.rbEN14491, "rbEN14491")
        Me.rbEN14491.Checked = True
        Me.Help.SetHelpKeyword(Me.rbEN14491, resources.GetString("rbEN14491.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbEN14491, CType(resources.GetObject("rbEN14491.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbEN14491.Name = "rbEN14491"
        Me.Help.SetShowHelp(Me.rbEN14491, CType(resources.GetObject("rbEN14491.ShowHelp"), Boolean))
        Me.rbEN14491.TabStop = True
        Me.ToolTip.SetToolTip(Me.rbEN14491, resources.GetString("rbEN14491.ToolTip"))
        Me.rbEN14491.UseVisualStyleBackColor = True
        '
        'rbNFPA13
        '
        resources.ApplyResources(Me.rbNFPA13, "rbNFPA13")
        Me.Help.SetHelpKeyword(Me.rbNFPA13, resources.GetString("rbNFPA13.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbNFPA13, CType(resources.GetObject("rbNFPA13.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbNFPA13.Name = "rbNFPA13"
        Me.Help.SetShowHelp(Me.rbNFPA13, CType(resources.GetObject("rbNFPA13.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.rbNFPA13, resources.GetString("rbNFPA13.ToolTip"))
        Me.rbNFPA13.UseVisualStyleBackColor = True
        '
        'rbRadandt
        '
        resources.ApplyResources(Me.rbRadandt, "rbRadandt")
        Me.Help.SetHelpKeyword(Me.rbRadandt, resources.GetString("rbRadandt.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbRadandt, CType(resources.GetObject("rbRadandt.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbRadandt.Name = "rbRadandt"
        Me.Help.SetShowHelp(Me.rbRadandt, CType(resources.GetObject("rbRadandt.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.rbRadandt, resources.GetString("rbRadandt.ToolTip"))
        Me.rbRadandt.UseVisualStyleBackColor = True
        '
        'rbNFPA
        '
        resources.ApplyResources(Me.rbNFPA, "rbNFPA")
        Me.Help.SetHelpKeyword(Me.rbNFPA, resources.GetString("rbNFPA.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbNFPA, CType(resources.GetObject("rbNFPA.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbNFPA.Name = "rbNFPA"
        Me.Help.SetShowHelp(Me.rbNFPA, CType(resources.GetObject("rbNFPA.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.rbNFPA, resources.GetString("rbNFPA.ToolTip"))
        Me.rbNFPA.UseVisualStyleBackColor = True
        '
        'rbEN14994
        '
        resources.ApplyResources(Me.rbEN14994, "rbEN14994")
        Me.Help.SetHelpKeyword(Me.rbEN14994, resources.GetString("rbEN14994.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbEN14994, CType(resources.GetObject("rbEN14994.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbEN14994.Name = "rbEN14994"
        Me.Help.SetShowHelp(Me.rbEN14994, CType(resources.GetObject("rbEN14994.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.rbEN14994, resources.GetString("rbEN14994.ToolTip"))
        Me.rbEN14994.UseVisualStyleBackColor = True
        '
        'rbVDI2002
        '
        resources.ApplyResources(Me.rbVDI2002, "rbVDI2002")
        Me.Help.SetHelpKeyword(Me.rbVDI2002, resources.GetString("rbVDI2002.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbVDI2002, CType(resources.GetObject("rbVDI2002.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbVDI2002.Name = "rbVDI2002"
        Me.Help.SetShowHelp(Me.rbVDI2002, CType(resources.GetObject("rbVDI2002.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.rbVDI2002, resources.GetString("rbVDI2002.ToolTip"))
        Me.rbVDI2002.UseVisualStyleBackColor = True
        '
        'rbVDI95
        '
        resources.ApplyResources(Me.rbVDI95, "rbVDI95")
        Me.Help.SetHelpKeyword(Me.rbVDI95, resources.GetString("rbVDI95.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbVDI95, CType(resources.GetObject("rbVDI95.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbVDI95.Name = "rbVDI95"
        Me.Help.SetShowHelp(Me.rbVDI95, CType(resources.GetObject("rbVDI95.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.rbVDI95, resources.GetString("rbVDI95.ToolTip"))
        Me.rbVDI95.UseVisualStyleBackColor = True
        '
        'rbNFPA07
        '
        resources.ApplyResources(Me.rbNFPA07, "rbNFPA07")
        Me.Help.SetHelpKeyword(Me.rbNFPA07, resources.GetString("rbNFPA07.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbNFPA07, CType(resources.GetObject("rbNFPA07.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbNFPA07.Name = "rbNFPA07"
        Me.Help.SetShowHelp(Me.rbNFPA07, CType(resources.GetObject("rbNFPA07.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.rbNFPA07, resources.GetString("rbNFPA07.ToolTip"))
        Me.rbNFPA07.UseVisualStyleBackColor = True
        '
        'btnShowAllMethods
        '
        resources.ApplyResources(Me.btnShowAllMethods, "btnShowAllMethods")
        Me.btnShowAllMethods.Name = "btnShowAllMethods"
        Me.Help.SetShowHelp(Me.btnShowAllMethods, CType(resources.GetObject("btnShowAllMethods.ShowHelp"), Boolean))
        Me.btnShowAllMethods.TabStop = True
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        Me.Help.SetShowHelp(Me.Label8, CType(resources.GetObject("Label8.ShowHelp"), Boolean))
        '
        'grpProcessSpeed
        '
        Me.grpProcessSpeed.Controls.Add(Me.GroupBox2)
        Me.grpProcessSpeed.Controls.Add(Me.grpAxialSpeed)
        Me.grpProcessSpeed.Controls.Add(Me.ptbVaxial)
        Me.grpProcessSpeed.Controls.Add(Me.ptbVtan)
        resources.ApplyResources(Me.grpProcessSpeed, "grpProcessSpeed")
        Me.grpProcessSpeed.Name = "grpProcessSpeed"
        Me.Help.SetShowHelp(Me.grpProcessSpeed, CType(resources.GetObject("grpProcessSpeed.ShowHelp"), Boolean))
        Me.grpProcessSpeed.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ptbAin)
        Me.GroupBox2.Controls.Add(Me.rbRotProcess)
        Me.GroupBox2.Controls.Add(Me.rbInflowProcess)
        Me.GroupBox2.Controls.Add(Me.ptbRotR)
        Me.GroupBox2.Controls.Add(Me.ptbRotRev)
        Me.GroupBox2.Controls.Add(Me.ptbQin)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.Help.SetShowHelp(Me.GroupBox2, CType(resources.GetObject("GroupBox2.ShowHelp"), Boolean))
        Me.GroupBox2.TabStop = False
        '
        'ptbAin
        '
        resources.ApplyResources(Me.ptbAin, "ptbAin")
        Me.ptbAin.Name = "ptbAin"
        Me.Help.SetShowHelp(Me.ptbAin, CType(resources.GetObject("ptbAin.ShowHelp"), Boolean))
        Me.ptbAin.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbAin.TextUnit = "m²"
        Me.ptbAin.TextValue = "0"
        Me.ptbAin.TextWidth = 56
        Me.ptbAin.UnitWidth = 39
        Me.ptbAin.Value = 0
        '
        'rbRotProcess
        '
        resources.ApplyResources(Me.rbRotProcess, "rbRotProcess")
        Me.rbRotProcess.Name = "rbRotProcess"
        Me.Help.SetShowHelp(Me.rbRotProcess, CType(resources.GetObject("rbRotProcess.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.rbRotProcess, resources.GetString("rbRotProcess.ToolTip"))
        Me.rbRotProcess.UseVisualStyleBackColor = True
        '
        'rbInflowProcess
        '
        resources.ApplyResources(Me.rbInflowProcess, "rbInflowProcess")
        Me.rbInflowProcess.Checked = True
        Me.rbInflowProcess.Name = "rbInflowProcess"
        Me.Help.SetShowHelp(Me.rbInflowProcess, CType(resources.GetObject("rbInflowProcess.ShowHelp"), Boolean))
        Me.rbInflowProcess.TabStop = True
        Me.ToolTip.SetToolTip(Me.rbInflowProcess, resources.GetString("rbInflowProcess.ToolTip"))
        Me.rbInflowProcess.UseVisualStyleBackColor = True
        '
        'ptbRotR
        '
        resources.ApplyResources(Me.ptbRotR, "ptbRotR")
        Me.ptbRotR.Name = "ptbRotR"
        Me.Help.SetShowHelp(Me.ptbRotR, CType(resources.GetObject("ptbRotR.ShowHelp"), Boolean))
        Me.ptbRotR.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbRotR.TextUnit = "m"
        Me.ptbRotR.TextValue = "0"
        Me.ptbRotR.TextWidth = 56
        Me.ptbRotR.UnitWidth = 39
        Me.ptbRotR.Value = 0
        '
        'ptbRotRev
        '
        resources.ApplyResources(Me.ptbRotRev, "ptbRotRev")
        Me.ptbRotRev.Name = "ptbRotRev"
        Me.Help.SetShowHelp(Me.ptbRotRev, CType(resources.GetObject("ptbRotRev.ShowHelp"), Boolean))
        Me.ptbRotRev.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbRotRev.TextUnit = "1/min"
        Me.ptbRotRev.TextValue = "0"
        Me.ptbRotRev.TextWidth = 56
        Me.ptbRotRev.UnitWidth = 45
        Me.ptbRotRev.Value = 0
        '
        'ptbQin
        '
        resources.ApplyResources(Me.ptbQin, "ptbQin")
        Me.ptbQin.Name = "ptbQin"
        Me.Help.SetShowHelp(Me.ptbQin, CType(resources.GetObject("ptbQin.ShowHelp"), Boolean))
        Me.ptbQin.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbQin.TextUnit = "m³/s"
        Me.ptbQin.TextValue = "0"
        Me.ptbQin.TextWidth = 56
        Me.ptbQin.UnitWidth = 39
        Me.ptbQin.Value = 0
        '
        'grpAxialSpeed
        '
        Me.grpAxialSpeed.Controls.Add(Me.ptbLaxial)
        Me.grpAxialSpeed.Controls.Add(Me.ptbQair)
        resources.ApplyResources(Me.grpAxialSpeed, "grpAxialSpeed")
        Me.grpAxialSpeed.Name = "grpAxialSpeed"
        Me.Help.SetShowHelp(Me.grpAxialSpeed, CType(resources.GetObject("grpAxialSpeed.ShowHelp"), Boolean))
        Me.grpAxialSpeed.TabStop = False
        '
        'ptbLaxial
        '
        resources.ApplyResources(Me.ptbLaxial, "ptbLaxial")
        Me.ptbLaxial.Name = "ptbLaxial"
        Me.Help.SetShowHelp(Me.ptbLaxial, CType(resources.GetObject("ptbLaxial.ShowHelp"), Boolean))
        Me.ptbLaxial.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbLaxial.TextUnit = "m"
        Me.ptbLaxial.TextValue = "0"
        Me.ptbLaxial.TextWidth = 56
        Me.ptbLaxial.UnitWidth = 39
        Me.ptbLaxial.Value = 0
        '
        'ptbQair
        '
        resources.ApplyResources(Me.ptbQair, "ptbQair")
        Me.ptbQair.Name = "ptbQair"
        Me.Help.SetShowHelp(Me.ptbQair, CType(resources.GetObject("ptbQair.ShowHelp"), Boolean))
        Me.ptbQair.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbQair.TextUnit = "m³/s"
        Me.ptbQair.TextValue = "0"
        Me.ptbQair.TextWidth = 56
        Me.ptbQair.UnitWidth = 39
        Me.ptbQair.Value = 0
        '
        'ptbVaxial
        '
        resources.ApplyResources(Me.ptbVaxial, "ptbVaxial")
        Me.ptbVaxial.Name = "ptbVaxial"
        Me.Help.SetShowHelp(Me.ptbVaxial, CType(resources.GetObject("ptbVaxial.ShowHelp"), Boolean))
        Me.ptbVaxial.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbVaxial.TextUnit = "m/s"
        Me.ptbVaxial.TextValue = "0"
        Me.ptbVaxial.TextWidth = 56
        Me.ptbVaxial.UnitWidth = 39
        Me.ptbVaxial.Value = 0
        '
        'ptbVtan
        '
        resources.ApplyResources(Me.ptbVtan, "ptbVtan")
        Me.ptbVtan.Name = "ptbVtan"
        Me.Help.SetShowHelp(Me.ptbVtan, CType(resources.GetObject("ptbVtan.ShowHelp"), Boolean))
        Me.ptbVtan.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbVtan.TextUnit = "m/s"
        Me.ptbVtan.TextValue = "0"
        Me.ptbVtan.TextWidth = 56
        Me.ptbVtan.UnitWidth = 39
        Me.ptbVtan.Value = 0
        '
        'grpVentingWay
        '
        Me.grpVentingWay.Controls.Add(Me.rbEndVenting)
        Me.grpVentingWay.Controls.Add(Me.rbAlongVenting)
        resources.ApplyResources(Me.grpVentingWay, "grpVentingWay")
        Me.grpVentingWay.Name = "grpVentingWay"
        Me.Help.SetShowHelp(Me.grpVentingWay, CType(resources.GetObject("grpVentingWay.ShowHelp"), Boolean))
        Me.grpVentingWay.TabStop = False
        '
        'rbEndVenting
        '
        resources.ApplyResources(Me.rbEndVenting, "rbEndVenting")
        Me.rbEndVenting.Checked = True
        Me.Help.SetHelpKeyword(Me.rbEndVenting, resources.GetString("rbEndVenting.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbEndVenting, CType(resources.GetObject("rbEndVenting.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbEndVenting.Name = "rbEndVenting"
        Me.Help.SetShowHelp(Me.rbEndVenting, CType(resources.GetObject("rbEndVenting.ShowHelp"), Boolean))
        Me.rbEndVenting.TabStop = True
        Me.ToolTip.SetToolTip(Me.rbEndVenting, resources.GetString("rbEndVenting.ToolTip"))
        Me.rbEndVenting.UseVisualStyleBackColor = True
        '
        'rbAlongVenting
        '
        resources.ApplyResources(Me.rbAlongVenting, "rbAlongVenting")
        Me.Help.SetHelpKeyword(Me.rbAlongVenting, resources.GetString("rbAlongVenting.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbAlongVenting, CType(resources.GetObject("rbAlongVenting.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbAlongVenting.Name = "rbAlongVenting"
        Me.Help.SetShowHelp(Me.rbAlongVenting, CType(resources.GetObject("rbAlongVenting.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.rbAlongVenting, resources.GetString("rbAlongVenting.ToolTip"))
        Me.rbAlongVenting.UseVisualStyleBackColor = True
        '
        'grpReliefForm
        '
        Me.grpReliefForm.Controls.Add(Me.txtReliefSideRatio)
        Me.grpReliefForm.Controls.Add(Me.lblReliefSideRatio)
        Me.grpReliefForm.Controls.Add(Me.rbRectRelief)
        Me.grpReliefForm.Controls.Add(Me.rbQuadRelief)
        Me.grpReliefForm.Controls.Add(Me.rbRoundRelief)
        resources.ApplyResources(Me.grpReliefForm, "grpReliefForm")
        Me.grpReliefForm.Name = "grpReliefForm"
        Me.Help.SetShowHelp(Me.grpReliefForm, CType(resources.GetObject("grpReliefForm.ShowHelp"), Boolean))
        Me.grpReliefForm.TabStop = False
        '
        'txtReliefSideRatio
        '
        resources.ApplyResources(Me.txtReliefSideRatio, "txtReliefSideRatio")
        Me.Help.SetHelpKeyword(Me.txtReliefSideRatio, resources.GetString("txtReliefSideRatio.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.txtReliefSideRatio, CType(resources.GetObject("txtReliefSideRatio.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.txtReliefSideRatio.Name = "txtReliefSideRatio"
        Me.Help.SetShowHelp(Me.txtReliefSideRatio, CType(resources.GetObject("txtReliefSideRatio.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.txtReliefSideRatio, resources.GetString("txtReliefSideRatio.ToolTip"))
        '
        'lblReliefSideRatio
        '
        resources.ApplyResources(Me.lblReliefSideRatio, "lblReliefSideRatio")
        Me.lblReliefSideRatio.Name = "lblReliefSideRatio"
        Me.Help.SetShowHelp(Me.lblReliefSideRatio, CType(resources.GetObject("lblReliefSideRatio.ShowHelp"), Boolean))
        '
        'rbRectRelief
        '
        resources.ApplyResources(Me.rbRectRelief, "rbRectRelief")
        Me.Help.SetHelpKeyword(Me.rbRectRelief, resources.GetString("rbRectRelief.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbRectRelief, CType(resources.GetObject("rbRectRelief.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbRectRelief.Name = "rbRectRelief"
        Me.Help.SetShowHelp(Me.rbRectRelief, CType(resources.GetObject("rbRectRelief.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.rbRectRelief, resources.GetString("rbRectRelief.ToolTip"))
        Me.rbRectRelief.UseVisualStyleBackColor = True
        '
        'rbQuadRelief
        '
        resources.ApplyResources(Me.rbQuadRelief, "rbQuadRelief")
        Me.Help.SetHelpKeyword(Me.rbQuadRelief, resources.GetString("rbQuadRelief.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbQuadRelief, CType(resources.GetObject("rbQuadRelief.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbQuadRelief.Name = "rbQuadRelief"
        Me.Help.SetShowHelp(Me.rbQuadRelief, CType(resources.GetObject("rbQuadRelief.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.rbQuadRelief, resources.GetString("rbQuadRelief.ToolTip"))
        Me.rbQuadRelief.UseVisualStyleBackColor = True
        '
        'rbRoundRelief
        '
        resources.ApplyResources(Me.rbRoundRelief, "rbRoundRelief")
        Me.rbRoundRelief.Checked = True
        Me.Help.SetHelpKeyword(Me.rbRoundRelief, resources.GetString("rbRoundRelief.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbRoundRelief, CType(resources.GetObject("rbRoundRelief.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbRoundRelief.Name = "rbRoundRelief"
        Me.Help.SetShowHelp(Me.rbRoundRelief, CType(resources.GetObject("rbRoundRelief.ShowHelp"), Boolean))
        Me.rbRoundRelief.TabStop = True
        Me.ToolTip.SetToolTip(Me.rbRoundRelief, resources.GetString("rbRoundRelief.ToolTip"))
        Me.rbRoundRelief.UseVisualStyleBackColor = True
        '
        'rbFlap
        '
        resources.ApplyResources(Me.rbFlap, "rbFlap")
        Me.rbFlap.Name = "rbFlap"
        Me.Help.SetShowHelp(Me.rbFlap, CType(resources.GetObject("rbFlap.ShowHelp"), Boolean))
        Me.rbFlap.UseVisualStyleBackColor = True
        '
        'chkInterpolate
        '
        resources.ApplyResources(Me.chkInterpolate, "chkInterpolate")
        Me.chkInterpolate.Checked = True
        Me.chkInterpolate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Help.SetHelpKeyword(Me.chkInterpolate, resources.GetString("chkInterpolate.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.chkInterpolate, CType(resources.GetObject("chkInterpolate.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.chkInterpolate.Name = "chkInterpolate"
        Me.Help.SetShowHelp(Me.chkInterpolate, CType(resources.GetObject("chkInterpolate.ShowHelp"), Boolean))
        Me.chkInterpolate.UseVisualStyleBackColor = True
        '
        'rbBurstDisk
        '
        resources.ApplyResources(Me.rbBurstDisk, "rbBurstDisk")
        Me.rbBurstDisk.Checked = True
        Me.rbBurstDisk.Name = "rbBurstDisk"
        Me.Help.SetShowHelp(Me.rbBurstDisk, CType(resources.GetObject("rbBurstDisk.ShowHelp"), Boolean))
        Me.rbBurstDisk.TabStop = True
        Me.rbBurstDisk.UseVisualStyleBackColor = True
        '
        'btnMoreDustInfo
        '
        Me.Help.SetHelpKeyword(Me.btnMoreDustInfo, resources.GetString("btnMoreDustInfo.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnMoreDustInfo, CType(resources.GetObject("btnMoreDustInfo.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.btnMoreDustInfo, "btnMoreDustInfo")
        Me.btnMoreDustInfo.Name = "btnMoreDustInfo"
        Me.Help.SetShowHelp(Me.btnMoreDustInfo, CType(resources.GetObject("btnMoreDustInfo.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnMoreDustInfo, resources.GetString("btnMoreDustInfo.ToolTip"))
        Me.btnMoreDustInfo.UseVisualStyleBackColor = True
        '
        'lblVersion
        '
        resources.ApplyResources(Me.lblVersion, "lblVersion")
        Me.lblVersion.Name = "lblVersion"
        Me.Help.SetShowHelp(Me.lblVersion, CType(resources.GetObject("lblVersion.ShowHelp"), Boolean))
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = "OpenFileDialog1"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.lblVersion)
        Me.GroupBox6.Controls.Add(Me.chkInterpolate)
        Me.GroupBox6.Controls.Add(Me.btnMoreDustInfo)
        Me.GroupBox6.Controls.Add(Me.rbBurstDisk)
        Me.GroupBox6.Controls.Add(Me.rbFlap)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.Help.SetShowHelp(Me.GroupBox6, CType(resources.GetObject("GroupBox6.ShowHelp"), Boolean))
        Me.GroupBox6.TabStop = False
        '
        'pnlDustC
        '
        Me.pnlDustC.Controls.Add(Me.Label8)
        Me.pnlDustC.Controls.Add(Me.ptbC)
        resources.ApplyResources(Me.pnlDustC, "pnlDustC")
        Me.pnlDustC.Name = "pnlDustC"
        Me.Help.SetShowHelp(Me.pnlDustC, CType(resources.GetObject("pnlDustC.ShowHelp"), Boolean))
        '
        'ptbC
        '
        Me.Help.SetHelpKeyword(Me.ptbC, resources.GetString("ptbC.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbC, CType(resources.GetObject("ptbC.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbC, "ptbC")
        Me.ptbC.Name = "ptbC"
        Me.Help.SetShowHelp(Me.ptbC, CType(resources.GetObject("ptbC.ShowHelp"), Boolean))
        Me.ptbC.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbC.TextUnit = "bar"
        Me.ptbC.TextValue = "200"
        Me.ptbC.TextWidth = 56
        Me.ToolTip.SetToolTip(Me.ptbC, resources.GetString("ptbC.ToolTip"))
        Me.ptbC.UnitWidth = 30
        Me.ptbC.Value = 200
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        Me.Help.SetShowHelp(Me.Label24, CType(resources.GetObject("Label24.ShowHelp"), Boolean))
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        Me.Help.SetShowHelp(Me.Label28, CType(resources.GetObject("Label28.ShowHelp"), Boolean))
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.Label28)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        Me.Help.SetShowHelp(Me.Panel1, CType(resources.GetObject("Panel1.ShowHelp"), Boolean))
        '
        'pnlGammab
        '
        Me.pnlGammab.Controls.Add(Me.Panel1)
        Me.pnlGammab.Controls.Add(Me.ptbGammab)
        resources.ApplyResources(Me.pnlGammab, "pnlGammab")
        Me.pnlGammab.Name = "pnlGammab"
        Me.Help.SetShowHelp(Me.pnlGammab, CType(resources.GetObject("pnlGammab.ShowHelp"), Boolean))
        '
        'ptbGammab
        '
        Me.Help.SetHelpKeyword(Me.ptbGammab, resources.GetString("ptbGammab.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbGammab, CType(resources.GetObject("ptbGammab.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbGammab, "ptbGammab")
        Me.ptbGammab.Name = "ptbGammab"
        Me.Help.SetShowHelp(Me.ptbGammab, CType(resources.GetObject("ptbGammab.ShowHelp"), Boolean))
        Me.ptbGammab.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbGammab.TextUnit = "-"
        Me.ptbGammab.TextValue = "1,1"
        Me.ptbGammab.TextWidth = 56
        Me.ToolTip.SetToolTip(Me.ptbGammab, resources.GetString("ptbGammab.ToolTip"))
        Me.ptbGammab.UnitWidth = 35
        Me.ptbGammab.Value = 1.1
        '
        'ptbCd
        '
        Me.Help.SetHelpKeyword(Me.ptbCd, resources.GetString("ptbCd.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbCd, CType(resources.GetObject("ptbCd.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbCd, "ptbCd")
        Me.ptbCd.Name = "ptbCd"
        Me.Help.SetShowHelp(Me.ptbCd, CType(resources.GetObject("ptbCd.ShowHelp"), Boolean))
        Me.ptbCd.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbCd.TextUnit = ""
        Me.ptbCd.TextValue = "0,7"
        Me.ptbCd.TextWidth = 56
        Me.ptbCd.UnitWidth = 40
        Me.ptbCd.Value = 0.7
        '
        'ptbFSH
        '
        Me.Help.SetHelpKeyword(Me.ptbFSH, resources.GetString("ptbFSH.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFSH, CType(resources.GetObject("ptbFSH.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbFSH, "ptbFSH")
        Me.ptbFSH.Name = "ptbFSH"
        Me.Help.SetShowHelp(Me.ptbFSH, CType(resources.GetObject("ptbFSH.ShowHelp"), Boolean))
        Me.ptbFSH.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFSH.TextUnit = ""
        Me.ptbFSH.TextValue = "1,1"
        Me.ptbFSH.TextWidth = 56
        Me.ptbFSH.UnitWidth = 25
        Me.ptbFSH.Value = 1.1
        '
        'ptbPinit
        '
        Me.Help.SetHelpKeyword(Me.ptbPinit, resources.GetString("ptbPinit.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbPinit, CType(resources.GetObject("ptbPinit.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbPinit, "ptbPinit")
        Me.ptbPinit.Name = "ptbPinit"
        Me.Help.SetShowHelp(Me.ptbPinit, CType(resources.GetObject("ptbPinit.ShowHelp"), Boolean))
        Me.ptbPinit.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbPinit.TextUnit = "bar"
        Me.ptbPinit.TextValue = "0"
        Me.ptbPinit.TextWidth = 56
        Me.ptbPinit.UnitWidth = 23
        Me.ptbPinit.Value = 0
        '
        'ptbAobs
        '
        Me.Help.SetHelpKeyword(Me.ptbAobs, resources.GetString("ptbAobs.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbAobs, CType(resources.GetObject("ptbAobs.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbAobs, "ptbAobs")
        Me.ptbAobs.Name = "ptbAobs"
        Me.Help.SetShowHelp(Me.ptbAobs, CType(resources.GetObject("ptbAobs.ShowHelp"), Boolean))
        Me.ptbAobs.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbAobs.TextUnit = "m²"
        Me.ptbAobs.TextValue = "0"
        Me.ptbAobs.TextWidth = 56
        Me.ptbAobs.UnitWidth = 18
        Me.ptbAobs.Value = 0
        '
        'ptbSu
        '
        Me.Help.SetHelpKeyword(Me.ptbSu, resources.GetString("ptbSu.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbSu, CType(resources.GetObject("ptbSu.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbSu, "ptbSu")
        Me.ptbSu.Name = "ptbSu"
        Me.Help.SetShowHelp(Me.ptbSu, CType(resources.GetObject("ptbSu.ShowHelp"), Boolean))
        Me.ptbSu.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbSu.TextUnit = "cm/s"
        Me.ptbSu.TextValue = "200"
        Me.ptbSu.TextWidth = 56
        Me.ToolTip.SetToolTip(Me.ptbSu, resources.GetString("ptbSu.ToolTip"))
        Me.ptbSu.UnitWidth = 35
        Me.ptbSu.Value = 200
        '
        'ptbDistIgnVent
        '
        Me.Help.SetHelpKeyword(Me.ptbDistIgnVent, resources.GetString("ptbDistIgnVent.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbDistIgnVent, CType(resources.GetObject("ptbDistIgnVent.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbDistIgnVent, "ptbDistIgnVent")
        Me.ptbDistIgnVent.Name = "ptbDistIgnVent"
        Me.Help.SetShowHelp(Me.ptbDistIgnVent, CType(resources.GetObject("ptbDistIgnVent.ShowHelp"), Boolean))
        Me.ptbDistIgnVent.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbDistIgnVent.TextUnit = "m"
        Me.ptbDistIgnVent.TextValue = "0"
        Me.ptbDistIgnVent.TextWidth = 56
        Me.ptbDistIgnVent.UnitWidth = 40
        Me.ptbDistIgnVent.Value = 0
        '
        'ptbVesselDiam
        '
        Me.Help.SetHelpKeyword(Me.ptbVesselDiam, resources.GetString("ptbVesselDiam.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbVesselDiam, CType(resources.GetObject("ptbVesselDiam.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbVesselDiam, "ptbVesselDiam")
        Me.ptbVesselDiam.Name = "ptbVesselDiam"
        Me.Help.SetShowHelp(Me.ptbVesselDiam, CType(resources.GetObject("ptbVesselDiam.ShowHelp"), Boolean))
        Me.ptbVesselDiam.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbVesselDiam.TextUnit = "m"
        Me.ptbVesselDiam.TextValue = "0"
        Me.ptbVesselDiam.TextWidth = 56
        Me.ptbVesselDiam.UnitWidth = 18
        Me.ptbVesselDiam.Value = 0
        '
        'ptbAcs
        '
        Me.Help.SetHelpKeyword(Me.ptbAcs, resources.GetString("ptbAcs.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbAcs, CType(resources.GetObject("ptbAcs.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbAcs, "ptbAcs")
        Me.ptbAcs.Name = "ptbAcs"
        Me.Help.SetShowHelp(Me.ptbAcs, CType(resources.GetObject("ptbAcs.ShowHelp"), Boolean))
        Me.ptbAcs.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbAcs.TextUnit = "m²"
        Me.ptbAcs.TextValue = "0"
        Me.ptbAcs.TextWidth = 56
        Me.ptbAcs.UnitWidth = 18
        Me.ptbAcs.Value = 0
        '
        'frmVent
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnShowAllMethods)
        Me.Controls.Add(Me.grpCalcMethods)
        Me.Controls.Add(Me.ptbCd)
        Me.Controls.Add(Me.ptbFSH)
        Me.Controls.Add(Me.pnlGammab)
        Me.Controls.Add(Me.pnlDustC)
        Me.Controls.Add(Me.ptbPinit)
        Me.Controls.Add(Me.ptbAobs)
        Me.Controls.Add(Me.ptbSu)
        Me.Controls.Add(Me.grpReliefForm)
        Me.Controls.Add(Me.grpVentingWay)
        Me.Controls.Add(Me.ptbDistIgnVent)
        Me.Controls.Add(Me.ptbVesselDiam)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.ptbAcs)
        Me.Controls.Add(Me.tabSteps)
        Me.Controls.Add(Me.grpProcessSpeed)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVent"
        Me.Help.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.tabSteps.ResumeLayout(False)
        Me.tabInput.ResumeLayout(False)
        Me.tabInput.PerformLayout()
        Me.grpVentDuct.ResumeLayout(False)
        Me.grpVesselRoom.ResumeLayout(False)
        Me.grpVesselRoom.PerformLayout()
        Me.grpProject.ResumeLayout(False)
        Me.grpProject.PerformLayout()
        Me.gbDust.ResumeLayout(False)
        Me.gbDust.PerformLayout()
        Me.grpVentDevice.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.grpHomInhom.ResumeLayout(False)
        Me.grpHomInhom.PerformLayout()
        Me.tabResult.ResumeLayout(False)
        Me.tabResult.PerformLayout()
        Me.tabReport.ResumeLayout(False)
        Me.tabOptions.ResumeLayout(False)
        Me.tabSubOptions.ResumeLayout(False)
        Me.tabSubOptionGeneral.ResumeLayout(False)
        Me.tabSubOptionGeneral.PerformLayout()
        Me.tabSubOptionGFX.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.tabSubOptionReport.ResumeLayout(False)
        Me.tabSubOptionReport.PerformLayout()
        Me.grpShowGfxINRepot.ResumeLayout(False)
        Me.grpShowGfxINRepot.PerformLayout()
        CType(Me.nudVolDesSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabErrList.ResumeLayout(False)
        Me.tabVolDes.ResumeLayout(False)
        Me.tabVarAnal.ResumeLayout(False)
        Me.tabVarAnal.PerformLayout()
        Me.grpCalcMethods.ResumeLayout(False)
        Me.grpCalcMethods.PerformLayout()
        Me.grpProcessSpeed.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.grpAxialSpeed.ResumeLayout(False)
        Me.grpVentingWay.ResumeLayout(False)
        Me.grpVentingWay.PerformLayout()
        Me.grpReliefForm.ResumeLayout(False)
        Me.grpReliefForm.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.pnlDustC.ResumeLayout(False)
        Me.pnlDustC.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.pnlGammab.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
