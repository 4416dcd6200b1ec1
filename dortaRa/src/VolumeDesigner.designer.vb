Partial Class VolumeDesigner
    Inherits System.Windows.Forms.UserControl

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VolumeDesigner))
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.dgWarnings = New System.Windows.Forms.DataGridView()
        Me.clIcon = New System.Windows.Forms.DataGridViewImageColumn()
        Me.clText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnAcceptWarnings = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.picAddType = New System.Windows.Forms.PictureBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ptbFracDen = New dortaRa.PhysTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ptbFracNom = New dortaRa.PhysTextBox()
        Me.btnDelSegment = New System.Windows.Forms.Button()
        Me.ptbSegDeff = New dortaRa.PhysTextBox()
        Me.ptbSegAeff = New dortaRa.PhysTextBox()
        Me.ptbSegVeff = New dortaRa.PhysTextBox()
        Me.ptbSegLeff = New dortaRa.PhysTextBox()
        Me.btnSubSegment = New System.Windows.Forms.Button()
        Me.btnAddSegment = New System.Windows.Forms.Button()
        Me.ptbSegmentVol = New dortaRa.PhysTextBox()
        Me.ptbSegmentSurface = New dortaRa.PhysTextBox()
        Me.ptbSegmentAeDiam = New dortaRa.PhysTextBox()
        Me.ptbSegmentCount = New dortaRa.PhysTextBox()
        Me.cmbSegment = New System.Windows.Forms.ComboBox()
        Me.tabSegment = New System.Windows.Forms.TabControl()
        Me.tabZylinder = New System.Windows.Forms.TabPage()
        Me.ptbZylH = New dortaRa.PhysTextBox()
        Me.ptbZylD0 = New dortaRa.PhysTextBox()
        Me.ptbZylD1 = New dortaRa.PhysTextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.tabCube = New System.Windows.Forms.TabPage()
        Me.ptbCubeB0 = New dortaRa.PhysTextBox()
        Me.ptbCubeA0 = New dortaRa.PhysTextBox()
        Me.ptbCubeH = New dortaRa.PhysTextBox()
        Me.ptbCubeA1 = New dortaRa.PhysTextBox()
        Me.ptbCubeB1 = New dortaRa.PhysTextBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.TabIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.Help = New System.Windows.Forms.HelpProvider()
        Me.tabCustom = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ptbDeff = New dortaRa.PhysTextBox()
        Me.ptbAeff = New dortaRa.PhysTextBox()
        Me.ptbVeff = New dortaRa.PhysTextBox()
        Me.ptbLeff = New dortaRa.PhysTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ptbL = New dortaRa.PhysTextBox()
        Me.ptbHzuD = New dortaRa.PhysTextBox()
        Me.ptbVolume = New dortaRa.PhysTextBox()
        Me.ptbDe = New dortaRa.PhysTextBox()
        Me.rbVesselSideVenting = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.rbVesselZyl = New System.Windows.Forms.RadioButton()
        Me.rbVesselCube = New System.Windows.Forms.RadioButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rbFilterBagsSquare = New System.Windows.Forms.RadioButton()
        Me.rbFilterBagsRound = New System.Windows.Forms.RadioButton()
        Me.nudFC2 = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nudFC1 = New System.Windows.Forms.NumericUpDown()
        Me.ptbFilterLength = New dortaRa.PhysTextBox()
        Me.ptbFilterCount = New dortaRa.PhysTextBox()
        Me.ptbFilterDistance = New dortaRa.PhysTextBox()
        Me.ptbFilterRadius = New dortaRa.PhysTextBox()
        Me.picFilter = New System.Windows.Forms.PictureBox()
        Me.tabVolType = New System.Windows.Forms.TabControl()
        Me.tabVessel = New System.Windows.Forms.TabPage()
        Me.ptbVesselAeff = New dortaRa.PhysTextBox()
        Me.ptbVesselVeff = New dortaRa.PhysTextBox()
        Me.ptbVesselSideFl = New dortaRa.PhysTextBox()
        Me.lblFlameDirectionVessel = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ptbVesselTopFl = New dortaRa.PhysTextBox()
        Me.ptbVesselL = New dortaRa.PhysTextBox()
        Me.ptbVesselHzuD = New dortaRa.PhysTextBox()
        Me.ptbVesselV = New dortaRa.PhysTextBox()
        Me.ptbVesselD = New dortaRa.PhysTextBox()
        Me.ptbVesselTopB = New dortaRa.PhysTextBox()
        Me.ptbVesselTopA = New dortaRa.PhysTextBox()
        Me.ptbVesselHopperB = New dortaRa.PhysTextBox()
        Me.ptbVesselHopperA = New dortaRa.PhysTextBox()
        Me.ptbVesselVentToTop = New dortaRa.PhysTextBox()
        Me.ptbVesselHopperDiam = New dortaRa.PhysTextBox()
        Me.ptbVesselHopperHeight = New dortaRa.PhysTextBox()
        Me.ptbVesselVentHeight = New dortaRa.PhysTextBox()
        Me.ptbVesselBodyHeight = New dortaRa.PhysTextBox()
        Me.ptbVesselTopDiam = New dortaRa.PhysTextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkSideVentingSymmetric = New System.Windows.Forms.CheckBox()
        Me.rbVesselTopVenting = New System.Windows.Forms.RadioButton()
        Me.picVessel = New System.Windows.Forms.PictureBox()
        Me.tabFilter = New System.Windows.Forms.TabPage()
        Me.ptbFilterVolume = New dortaRa.PhysTextBox()
        Me.lblFullEnvelop = New System.Windows.Forms.Label()
        Me.lblFlameDirectionFilter = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.chkFilterSymmetricVenting = New System.Windows.Forms.CheckBox()
        Me.rbFilterCylinder = New System.Windows.Forms.RadioButton()
        Me.rbFilterCube = New System.Windows.Forms.RadioButton()
        Me.ptbFilterVeff = New dortaRa.PhysTextBox()
        Me.ptbRH = New dortaRa.PhysTextBox()
        Me.ptbL2 = New dortaRa.PhysTextBox()
        Me.ptbL1 = New dortaRa.PhysTextBox()
        Me.ptbEnvelopVolume = New dortaRa.PhysTextBox()
        Me.ptbFilterFl = New dortaRa.PhysTextBox()
        Me.ptbDirtyAirVolume = New dortaRa.PhysTextBox()
        Me.ptbCleanAirVolume = New dortaRa.PhysTextBox()
        Me.ptbFilterCleanHeight = New dortaRa.PhysTextBox()
        Me.ptbFilterLeff = New dortaRa.PhysTextBox()
        Me.ptbFilterHzuD = New dortaRa.PhysTextBox()
        Me.ptbFilterV = New dortaRa.PhysTextBox()
        Me.ptbFilterDeff = New dortaRa.PhysTextBox()
        Me.ptbFilterTopB = New dortaRa.PhysTextBox()
        Me.ptbFilterTopA = New dortaRa.PhysTextBox()
        Me.ptbFilterHopperB = New dortaRa.PhysTextBox()
        Me.ptbFilterHopperA = New dortaRa.PhysTextBox()
        Me.ptbFilterVentToTop = New dortaRa.PhysTextBox()
        Me.ptbFilterHopperDiam = New dortaRa.PhysTextBox()
        Me.ptbFilterHopperHeight = New dortaRa.PhysTextBox()
        Me.ptbFilterVentHeight = New dortaRa.PhysTextBox()
        Me.ptbFilterBodyHeight = New dortaRa.PhysTextBox()
        Me.ptbFilterTopDiam = New dortaRa.PhysTextBox()
        Me.tabCyclone = New System.Windows.Forms.TabPage()
        Me.rbCycloneTopVenting = New System.Windows.Forms.RadioButton()
        Me.rbCycloneSideVenting = New System.Windows.Forms.RadioButton()
        Me.rbCycloneTubeVenting = New System.Windows.Forms.RadioButton()
        Me.ptbCycloneVentToTop = New dortaRa.PhysTextBox()
        Me.ptbCycloneVentHeight = New dortaRa.PhysTextBox()
        Me.ptbCycloneAe = New dortaRa.PhysTextBox()
        Me.ptbCycloneVentDuctLength = New dortaRa.PhysTextBox()
        Me.ptbCycloneL = New dortaRa.PhysTextBox()
        Me.ptbCycloneHzuD = New dortaRa.PhysTextBox()
        Me.ptbCycloneV = New dortaRa.PhysTextBox()
        Me.ptbCycloneD = New dortaRa.PhysTextBox()
        Me.ptbCycloneAirOutHeight = New dortaRa.PhysTextBox()
        Me.ptbCycloneAirOutTopHeight = New dortaRa.PhysTextBox()
        Me.ptbCycloneCylinderHeight = New dortaRa.PhysTextBox()
        Me.ptbCycloneConicHeight = New dortaRa.PhysTextBox()
        Me.ptbCycloneSettlingHeight = New dortaRa.PhysTextBox()
        Me.ptbCycloneSettlingDiameterBottom = New dortaRa.PhysTextBox()
        Me.ptbCycloneConicDiameter = New dortaRa.PhysTextBox()
        Me.ptbCycloneSettlingDiameterTop = New dortaRa.PhysTextBox()
        Me.ptbCycloneAirOutDiameterBottom = New dortaRa.PhysTextBox()
        Me.ptbCycloneCylinderDiameter = New dortaRa.PhysTextBox()
        Me.ptbCycloneAirOutDiameterTop = New dortaRa.PhysTextBox()
        Me.picCyclone = New System.Windows.Forms.PictureBox()
        Me.tabRoom = New System.Windows.Forms.TabPage()
        Me.ptbRoomAs = New dortaRa.PhysTextBox()
        Me.ptbRoomAeff = New dortaRa.PhysTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblFlamePathRoom = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.chkRoomVentFrontSym = New System.Windows.Forms.CheckBox()
        Me.chkRoomVentFront = New System.Windows.Forms.CheckBox()
        Me.chkRoomVentSideSym = New System.Windows.Forms.CheckBox()
        Me.chkRoomVentTop = New System.Windows.Forms.CheckBox()
        Me.chkRoomVentSide = New System.Windows.Forms.CheckBox()
        Me.ptbRoomVeff = New dortaRa.PhysTextBox()
        Me.ptbRoomLeff = New dortaRa.PhysTextBox()
        Me.ptbRoomHzuD = New dortaRa.PhysTextBox()
        Me.ptbRoomV = New dortaRa.PhysTextBox()
        Me.ptbRoomDeff = New dortaRa.PhysTextBox()
        Me.ptbRoomTopFLy = New dortaRa.PhysTextBox()
        Me.ptbRoomFrontFLHor = New dortaRa.PhysTextBox()
        Me.ptbRoomFrontFLVer = New dortaRa.PhysTextBox()
        Me.ptbRoomTopFLx = New dortaRa.PhysTextBox()
        Me.ptbRoomSideFLHor = New dortaRa.PhysTextBox()
        Me.ptbRoomSideFLVer = New dortaRa.PhysTextBox()
        Me.ptbRoomRoof = New dortaRa.PhysTextBox()
        Me.ptbRoomHeight = New dortaRa.PhysTextBox()
        Me.ptbRoomSide = New dortaRa.PhysTextBox()
        Me.ptbRoomFront = New dortaRa.PhysTextBox()
        Me.picRoom = New System.Windows.Forms.PictureBox()
        Me.chkConicalThird = New System.Windows.Forms.CheckBox()
        Me.gbWarnings = New System.Windows.Forms.GroupBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgWarnings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.picAddType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.tabSegment.SuspendLayout()
        Me.tabZylinder.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCube.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCustom.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.nudFC2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFC1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabVolType.SuspendLayout()
        Me.tabVessel.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.picVessel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabFilter.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.tabCyclone.SuspendLayout()
        CType(Me.picCyclone, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabRoom.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.picRoom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbWarnings.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer2
        '
        resources.ApplyResources(Me.SplitContainer2, "SplitContainer2")
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.Help.SetShowHelp(Me.SplitContainer2.Panel1, CType(resources.GetObject("SplitContainer2.Panel1.ShowHelp"), Boolean))
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer1)
        Me.Help.SetShowHelp(Me.SplitContainer2.Panel2, CType(resources.GetObject("SplitContainer2.Panel2.ShowHelp"), Boolean))
        Me.Help.SetShowHelp(Me.SplitContainer2, CType(resources.GetObject("SplitContainer2.ShowHelp"), Boolean))
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgWarnings)
        Me.Help.SetShowHelp(Me.SplitContainer1.Panel1, CType(resources.GetObject("SplitContainer1.Panel1.ShowHelp"), Boolean))
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnAcceptWarnings)
        Me.Help.SetShowHelp(Me.SplitContainer1.Panel2, CType(resources.GetObject("SplitContainer1.Panel2.ShowHelp"), Boolean))
        Me.Help.SetShowHelp(Me.SplitContainer1, CType(resources.GetObject("SplitContainer1.ShowHelp"), Boolean))
        '
        'dgWarnings
        '
        Me.dgWarnings.AllowUserToAddRows = False
        Me.dgWarnings.AllowUserToDeleteRows = False
        Me.dgWarnings.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgWarnings.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgWarnings.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clIcon, Me.clText})
        resources.ApplyResources(Me.dgWarnings, "dgWarnings")
        Me.dgWarnings.Name = "dgWarnings"
        Me.Help.SetShowHelp(Me.dgWarnings, CType(resources.GetObject("dgWarnings.ShowHelp"), Boolean))
        '
        'clIcon
        '
        Me.clIcon.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        resources.ApplyResources(Me.clIcon, "clIcon")
        Me.clIcon.Name = "clIcon"
        '
        'clText
        '
        resources.ApplyResources(Me.clText, "clText")
        Me.clText.Name = "clText"
        '
        'btnAcceptWarnings
        '
        resources.ApplyResources(Me.btnAcceptWarnings, "btnAcceptWarnings")
        Me.btnAcceptWarnings.Name = "btnAcceptWarnings"
        Me.Help.SetShowHelp(Me.btnAcceptWarnings, CType(resources.GetObject("btnAcceptWarnings.ShowHelp"), Boolean))
        Me.btnAcceptWarnings.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.picAddType)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.btnDelSegment)
        Me.GroupBox1.Controls.Add(Me.ptbSegDeff)
        Me.GroupBox1.Controls.Add(Me.ptbSegAeff)
        Me.GroupBox1.Controls.Add(Me.ptbSegVeff)
        Me.GroupBox1.Controls.Add(Me.ptbSegLeff)
        Me.GroupBox1.Controls.Add(Me.btnSubSegment)
        Me.GroupBox1.Controls.Add(Me.btnAddSegment)
        Me.GroupBox1.Controls.Add(Me.ptbSegmentVol)
        Me.GroupBox1.Controls.Add(Me.ptbSegmentSurface)
        Me.GroupBox1.Controls.Add(Me.ptbSegmentAeDiam)
        Me.GroupBox1.Controls.Add(Me.ptbSegmentCount)
        Me.GroupBox1.Controls.Add(Me.cmbSegment)
        Me.Help.SetHelpKeyword(Me.GroupBox1, resources.GetString("GroupBox1.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.GroupBox1, CType(resources.GetObject("GroupBox1.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.Help.SetShowHelp(Me.GroupBox1, CType(resources.GetObject("GroupBox1.ShowHelp"), Boolean))
        Me.GroupBox1.TabStop = False
        '
        'picAddType
        '
        Me.Help.SetHelpKeyword(Me.picAddType, resources.GetString("picAddType.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.picAddType, CType(resources.GetObject("picAddType.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.picAddType, "picAddType")
        Me.picAddType.Name = "picAddType"
        Me.Help.SetShowHelp(Me.picAddType, CType(resources.GetObject("picAddType.ShowHelp"), Boolean))
        Me.picAddType.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ptbFracDen)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.ptbFracNom)
        Me.Help.SetHelpKeyword(Me.GroupBox2, resources.GetString("GroupBox2.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.GroupBox2, CType(resources.GetObject("GroupBox2.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.Help.SetShowHelp(Me.GroupBox2, CType(resources.GetObject("GroupBox2.ShowHelp"), Boolean))
        Me.GroupBox2.TabStop = False
        '
        'ptbFracDen
        '
        resources.ApplyResources(Me.ptbFracDen, "ptbFracDen")
        Me.ptbFracDen.Name = "ptbFracDen"
        Me.Help.SetShowHelp(Me.ptbFracDen, CType(resources.GetObject("ptbFracDen.ShowHelp"), Boolean))
        Me.ptbFracDen.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFracDen.TextUnit = ""
        Me.ptbFracDen.TextValue = "1"
        Me.ptbFracDen.TextWidth = 30
        Me.ptbFracDen.UnitWidth = 0
        Me.ptbFracDen.Value = 1.0R
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        Me.Help.SetShowHelp(Me.Label2, CType(resources.GetObject("Label2.ShowHelp"), Boolean))
        '
        'ptbFracNom
        '
        resources.ApplyResources(Me.ptbFracNom, "ptbFracNom")
        Me.ptbFracNom.Name = "ptbFracNom"
        Me.Help.SetShowHelp(Me.ptbFracNom, CType(resources.GetObject("ptbFracNom.ShowHelp"), Boolean))
        Me.ptbFracNom.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFracNom.TextUnit = ""
        Me.ptbFracNom.TextValue = "1"
        Me.ptbFracNom.TextWidth = 30
        Me.ptbFracNom.UnitWidth = 0
        Me.ptbFracNom.Value = 1.0R
        '
        'btnDelSegment
        '
        resources.ApplyResources(Me.btnDelSegment, "btnDelSegment")
        Me.Help.SetHelpKeyword(Me.btnDelSegment, resources.GetString("btnDelSegment.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnDelSegment, CType(resources.GetObject("btnDelSegment.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.btnDelSegment.Name = "btnDelSegment"
        Me.Help.SetShowHelp(Me.btnDelSegment, CType(resources.GetObject("btnDelSegment.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnDelSegment, resources.GetString("btnDelSegment.ToolTip"))
        Me.btnDelSegment.UseVisualStyleBackColor = True
        '
        'ptbSegDeff
        '
        resources.ApplyResources(Me.ptbSegDeff, "ptbSegDeff")
        Me.Help.SetHelpKeyword(Me.ptbSegDeff, resources.GetString("ptbSegDeff.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbSegDeff, CType(resources.GetObject("ptbSegDeff.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbSegDeff.Name = "ptbSegDeff"
        Me.Help.SetShowHelp(Me.ptbSegDeff, CType(resources.GetObject("ptbSegDeff.ShowHelp"), Boolean))
        Me.ptbSegDeff.TabStop = False
        Me.ptbSegDeff.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbSegDeff.TextUnit = "m"
        Me.ptbSegDeff.TextValue = "0"
        Me.ptbSegDeff.TextWidth = 50
        Me.ptbSegDeff.UnitWidth = 20
        Me.ptbSegDeff.Value = 0.0R
        '
        'ptbSegAeff
        '
        resources.ApplyResources(Me.ptbSegAeff, "ptbSegAeff")
        Me.Help.SetHelpKeyword(Me.ptbSegAeff, resources.GetString("ptbSegAeff.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbSegAeff, CType(resources.GetObject("ptbSegAeff.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbSegAeff.Name = "ptbSegAeff"
        Me.Help.SetShowHelp(Me.ptbSegAeff, CType(resources.GetObject("ptbSegAeff.ShowHelp"), Boolean))
        Me.ptbSegAeff.TabStop = False
        Me.ptbSegAeff.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbSegAeff.TextUnit = "m²"
        Me.ptbSegAeff.TextValue = "0"
        Me.ptbSegAeff.TextWidth = 50
        Me.ptbSegAeff.UnitWidth = 20
        Me.ptbSegAeff.Value = 0.0R
        '
        'ptbSegVeff
        '
        resources.ApplyResources(Me.ptbSegVeff, "ptbSegVeff")
        Me.Help.SetHelpKeyword(Me.ptbSegVeff, resources.GetString("ptbSegVeff.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbSegVeff, CType(resources.GetObject("ptbSegVeff.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbSegVeff.Name = "ptbSegVeff"
        Me.Help.SetShowHelp(Me.ptbSegVeff, CType(resources.GetObject("ptbSegVeff.ShowHelp"), Boolean))
        Me.ptbSegVeff.TabStop = False
        Me.ptbSegVeff.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbSegVeff.TextUnit = "m³"
        Me.ptbSegVeff.TextValue = "0"
        Me.ptbSegVeff.TextWidth = 50
        Me.ptbSegVeff.UnitWidth = 20
        Me.ptbSegVeff.Value = 0.0R
        '
        'ptbSegLeff
        '
        resources.ApplyResources(Me.ptbSegLeff, "ptbSegLeff")
        Me.Help.SetHelpKeyword(Me.ptbSegLeff, resources.GetString("ptbSegLeff.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbSegLeff, CType(resources.GetObject("ptbSegLeff.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbSegLeff.Name = "ptbSegLeff"
        Me.Help.SetShowHelp(Me.ptbSegLeff, CType(resources.GetObject("ptbSegLeff.ShowHelp"), Boolean))
        Me.ptbSegLeff.TabStop = False
        Me.ptbSegLeff.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbSegLeff.TextUnit = "m"
        Me.ptbSegLeff.TextValue = "0"
        Me.ptbSegLeff.TextWidth = 50
        Me.ptbSegLeff.UnitWidth = 20
        Me.ptbSegLeff.Value = 0.0R
        '
        'btnSubSegment
        '
        resources.ApplyResources(Me.btnSubSegment, "btnSubSegment")
        Me.Help.SetHelpKeyword(Me.btnSubSegment, resources.GetString("btnSubSegment.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnSubSegment, CType(resources.GetObject("btnSubSegment.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.btnSubSegment.Image = My.Resources.Resources.minus16
        Me.btnSubSegment.Name = "btnSubSegment"
        Me.Help.SetShowHelp(Me.btnSubSegment, CType(resources.GetObject("btnSubSegment.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnSubSegment, resources.GetString("btnSubSegment.ToolTip"))
        Me.btnSubSegment.UseVisualStyleBackColor = True
        '
        'btnAddSegment
        '
        resources.ApplyResources(Me.btnAddSegment, "btnAddSegment")
        Me.Help.SetHelpKeyword(Me.btnAddSegment, resources.GetString("btnAddSegment.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnAddSegment, CType(resources.GetObject("btnAddSegment.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.btnAddSegment.Image = My.Resources.Resources.plus16
        Me.btnAddSegment.Name = "btnAddSegment"
        Me.Help.SetShowHelp(Me.btnAddSegment, CType(resources.GetObject("btnAddSegment.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnAddSegment, resources.GetString("btnAddSegment.ToolTip"))
        Me.btnAddSegment.UseVisualStyleBackColor = True
        '
        'ptbSegmentVol
        '
        resources.ApplyResources(Me.ptbSegmentVol, "ptbSegmentVol")
        Me.Help.SetHelpKeyword(Me.ptbSegmentVol, resources.GetString("ptbSegmentVol.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbSegmentVol, CType(resources.GetObject("ptbSegmentVol.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbSegmentVol.Name = "ptbSegmentVol"
        Me.Help.SetShowHelp(Me.ptbSegmentVol, CType(resources.GetObject("ptbSegmentVol.ShowHelp"), Boolean))
        Me.ptbSegmentVol.TabStop = False
        Me.ptbSegmentVol.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbSegmentVol.TextUnit = "m³"
        Me.ptbSegmentVol.TextValue = "0"
        Me.ptbSegmentVol.TextWidth = 50
        Me.ptbSegmentVol.UnitWidth = 20
        Me.ptbSegmentVol.Value = 0.0R
        '
        'ptbSegmentSurface
        '
        resources.ApplyResources(Me.ptbSegmentSurface, "ptbSegmentSurface")
        Me.Help.SetHelpKeyword(Me.ptbSegmentSurface, resources.GetString("ptbSegmentSurface.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbSegmentSurface, CType(resources.GetObject("ptbSegmentSurface.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbSegmentSurface.Name = "ptbSegmentSurface"
        Me.Help.SetShowHelp(Me.ptbSegmentSurface, CType(resources.GetObject("ptbSegmentSurface.ShowHelp"), Boolean))
        Me.ptbSegmentSurface.TabStop = False
        Me.ptbSegmentSurface.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbSegmentSurface.TextUnit = "m²"
        Me.ptbSegmentSurface.TextValue = "0"
        Me.ptbSegmentSurface.TextWidth = 50
        Me.ptbSegmentSurface.UnitWidth = 20
        Me.ptbSegmentSurface.Value = 0.0R
        '
        'ptbSegmentAeDiam
        '
        resources.ApplyResources(Me.ptbSegmentAeDiam, "ptbSegmentAeDiam")
        Me.Help.SetHelpKeyword(Me.ptbSegmentAeDiam, resources.GetString("ptbSegmentAeDiam.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbSegmentAeDiam, CType(resources.GetObject("ptbSegmentAeDiam.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbSegmentAeDiam.Name = "ptbSegmentAeDiam"
        Me.Help.SetShowHelp(Me.ptbSegmentAeDiam, CType(resources.GetObject("ptbSegmentAeDiam.ShowHelp"), Boolean))
        Me.ptbSegmentAeDiam.TabStop = False
        Me.ptbSegmentAeDiam.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbSegmentAeDiam.TextUnit = "m"
        Me.ptbSegmentAeDiam.TextValue = "0"
        Me.ptbSegmentAeDiam.TextWidth = 50
        Me.ptbSegmentAeDiam.UnitWidth = 20
        Me.ptbSegmentAeDiam.Value = 0.0R
        '
        'ptbSegmentCount
        '
        resources.ApplyResources(Me.ptbSegmentCount, "ptbSegmentCount")
        Me.Help.SetHelpKeyword(Me.ptbSegmentCount, resources.GetString("ptbSegmentCount.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbSegmentCount, CType(resources.GetObject("ptbSegmentCount.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbSegmentCount.Name = "ptbSegmentCount"
        Me.Help.SetShowHelp(Me.ptbSegmentCount, CType(resources.GetObject("ptbSegmentCount.ShowHelp"), Boolean))
        Me.ptbSegmentCount.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbSegmentCount.TextUnit = ""
        Me.ptbSegmentCount.TextValue = "0"
        Me.ptbSegmentCount.TextWidth = 30
        Me.ptbSegmentCount.UnitWidth = 5
        Me.ptbSegmentCount.Value = 0.0R
        '
        'cmbSegment
        '
        Me.cmbSegment.FormattingEnabled = True
        Me.Help.SetHelpKeyword(Me.cmbSegment, resources.GetString("cmbSegment.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.cmbSegment, CType(resources.GetObject("cmbSegment.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.cmbSegment, "cmbSegment")
        Me.cmbSegment.Name = "cmbSegment"
        Me.Help.SetShowHelp(Me.cmbSegment, CType(resources.GetObject("cmbSegment.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.cmbSegment, resources.GetString("cmbSegment.ToolTip"))
        '
        'tabSegment
        '
        Me.tabSegment.Controls.Add(Me.tabZylinder)
        Me.tabSegment.Controls.Add(Me.tabCube)
        Me.Help.SetHelpKeyword(Me.tabSegment, resources.GetString("tabSegment.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.tabSegment, CType(resources.GetObject("tabSegment.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.tabSegment.ImageList = Me.TabIcons
        resources.ApplyResources(Me.tabSegment, "tabSegment")
        Me.tabSegment.Name = "tabSegment"
        Me.tabSegment.SelectedIndex = 0
        Me.Help.SetShowHelp(Me.tabSegment, CType(resources.GetObject("tabSegment.ShowHelp"), Boolean))
        '
        'tabZylinder
        '
        Me.tabZylinder.BackColor = System.Drawing.Color.White
        Me.tabZylinder.Controls.Add(Me.ptbZylH)
        Me.tabZylinder.Controls.Add(Me.ptbZylD0)
        Me.tabZylinder.Controls.Add(Me.ptbZylD1)
        Me.tabZylinder.Controls.Add(Me.PictureBox1)
        resources.ApplyResources(Me.tabZylinder, "tabZylinder")
        Me.tabZylinder.Name = "tabZylinder"
        Me.Help.SetShowHelp(Me.tabZylinder, CType(resources.GetObject("tabZylinder.ShowHelp"), Boolean))
        '
        'ptbZylH
        '
        Me.Help.SetHelpKeyword(Me.ptbZylH, resources.GetString("ptbZylH.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbZylH, CType(resources.GetObject("ptbZylH.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbZylH, "ptbZylH")
        Me.ptbZylH.Name = "ptbZylH"
        Me.Help.SetShowHelp(Me.ptbZylH, CType(resources.GetObject("ptbZylH.ShowHelp"), Boolean))
        Me.ptbZylH.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbZylH.TextUnit = ""
        Me.ptbZylH.TextValue = "0"
        Me.ptbZylH.TextWidth = 56
        Me.ptbZylH.UnitWidth = 0
        Me.ptbZylH.Value = 0.0R
        '
        'ptbZylD0
        '
        Me.Help.SetHelpKeyword(Me.ptbZylD0, resources.GetString("ptbZylD0.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbZylD0, CType(resources.GetObject("ptbZylD0.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbZylD0, "ptbZylD0")
        Me.ptbZylD0.Name = "ptbZylD0"
        Me.Help.SetShowHelp(Me.ptbZylD0, CType(resources.GetObject("ptbZylD0.ShowHelp"), Boolean))
        Me.ptbZylD0.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbZylD0.TextUnit = ""
        Me.ptbZylD0.TextValue = "0"
        Me.ptbZylD0.TextWidth = 56
        Me.ptbZylD0.UnitWidth = 0
        Me.ptbZylD0.Value = 0.0R
        '
        'ptbZylD1
        '
        Me.Help.SetHelpKeyword(Me.ptbZylD1, resources.GetString("ptbZylD1.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbZylD1, CType(resources.GetObject("ptbZylD1.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbZylD1, "ptbZylD1")
        Me.ptbZylD1.Name = "ptbZylD1"
        Me.Help.SetShowHelp(Me.ptbZylD1, CType(resources.GetObject("ptbZylD1.ShowHelp"), Boolean))
        Me.ptbZylD1.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbZylD1.TextUnit = ""
        Me.ptbZylD1.TextValue = "0"
        Me.ptbZylD1.TextWidth = 56
        Me.ptbZylD1.UnitWidth = 0
        Me.ptbZylD1.Value = 0.0R
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.Help.SetHelpKeyword(Me.PictureBox1, resources.GetString("PictureBox1.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.PictureBox1, CType(resources.GetObject("PictureBox1.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.PictureBox1.Image = My.Resources.Resources.VESSZYL
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.Help.SetShowHelp(Me.PictureBox1, CType(resources.GetObject("PictureBox1.ShowHelp"), Boolean))
        Me.PictureBox1.TabStop = False
        '
        'tabCube
        '
        Me.tabCube.Controls.Add(Me.ptbCubeB0)
        Me.tabCube.Controls.Add(Me.ptbCubeA0)
        Me.tabCube.Controls.Add(Me.ptbCubeH)
        Me.tabCube.Controls.Add(Me.ptbCubeA1)
        Me.tabCube.Controls.Add(Me.ptbCubeB1)
        Me.tabCube.Controls.Add(Me.PictureBox2)
        resources.ApplyResources(Me.tabCube, "tabCube")
        Me.tabCube.Name = "tabCube"
        Me.Help.SetShowHelp(Me.tabCube, CType(resources.GetObject("tabCube.ShowHelp"), Boolean))
        Me.tabCube.UseVisualStyleBackColor = True
        '
        'ptbCubeB0
        '
        Me.ptbCubeB0.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.ptbCubeB0, "ptbCubeB0")
        Me.ptbCubeB0.Name = "ptbCubeB0"
        Me.Help.SetShowHelp(Me.ptbCubeB0, CType(resources.GetObject("ptbCubeB0.ShowHelp"), Boolean))
        Me.ptbCubeB0.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbCubeB0.TextUnit = ""
        Me.ptbCubeB0.TextValue = "0"
        Me.ptbCubeB0.TextWidth = 56
        Me.ptbCubeB0.UnitWidth = 0
        Me.ptbCubeB0.Value = 0.0R
        '
        'ptbCubeA0
        '
        Me.ptbCubeA0.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.ptbCubeA0, "ptbCubeA0")
        Me.ptbCubeA0.Name = "ptbCubeA0"
        Me.Help.SetShowHelp(Me.ptbCubeA0, CType(resources.GetObject("ptbCubeA0.ShowHelp"), Boolean))
        Me.ptbCubeA0.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbCubeA0.TextUnit = ""
        Me.ptbCubeA0.TextValue = "0"
        Me.ptbCubeA0.TextWidth = 56
        Me.ptbCubeA0.UnitWidth = 0
        Me.ptbCubeA0.Value = 0.0R
        '
        'ptbCubeH
        '
        Me.ptbCubeH.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.ptbCubeH, "ptbCubeH")
        Me.ptbCubeH.Name = "ptbCubeH"
        Me.Help.SetShowHelp(Me.ptbCubeH, CType(resources.GetObject("ptbCubeH.ShowHelp"), Boolean))
        Me.ptbCubeH.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbCubeH.TextUnit = ""
        Me.ptbCubeH.TextValue = "0"
        Me.ptbCubeH.TextWidth = 56
        Me.ptbCubeH.UnitWidth = 0
        Me.ptbCubeH.Value = 0.0R
        '
        'ptbCubeA1
        '
        Me.ptbCubeA1.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.ptbCubeA1, "ptbCubeA1")
        Me.ptbCubeA1.Name = "ptbCubeA1"
        Me.Help.SetShowHelp(Me.ptbCubeA1, CType(resources.GetObject("ptbCubeA1.ShowHelp"), Boolean))
        Me.ptbCubeA1.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbCubeA1.TextUnit = ""
        Me.ptbCubeA1.TextValue = "0"
        Me.ptbCubeA1.TextWidth = 56
        Me.ptbCubeA1.UnitWidth = 0
        Me.ptbCubeA1.Value = 0.0R
        '
        'ptbCubeB1
        '
        Me.ptbCubeB1.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.ptbCubeB1, "ptbCubeB1")
        Me.ptbCubeB1.Name = "ptbCubeB1"
        Me.Help.SetShowHelp(Me.ptbCubeB1, CType(resources.GetObject("ptbCubeB1.ShowHelp"), Boolean))
        Me.ptbCubeB1.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbCubeB1.TextUnit = ""
        Me.ptbCubeB1.TextValue = "0"
        Me.ptbCubeB1.TextWidth = 56
        Me.ptbCubeB1.UnitWidth = 0
        Me.ptbCubeB1.Value = 0.0R
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.Image = My.Resources.Resources.VESSCUB
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.Help.SetShowHelp(Me.PictureBox2, CType(resources.GetObject("PictureBox2.ShowHelp"), Boolean))
        Me.PictureBox2.TabStop = False
        '
        'TabIcons
        '
        Me.TabIcons.ImageStream = CType(resources.GetObject("TabIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.TabIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.TabIcons.Images.SetKeyName(0, "Vesselobjcub.ICO")
        Me.TabIcons.Images.SetKeyName(1, "VesselObjZyl.ICO")
        '
        'tabCustom
        '
        Me.tabCustom.Controls.Add(Me.GroupBox3)
        Me.tabCustom.Controls.Add(Me.GroupBox1)
        Me.tabCustom.Controls.Add(Me.tabSegment)
        Me.Help.SetHelpKeyword(Me.tabCustom, resources.GetString("tabCustom.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.tabCustom, CType(resources.GetObject("tabCustom.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.tabCustom, "tabCustom")
        Me.tabCustom.Name = "tabCustom"
        Me.Help.SetShowHelp(Me.tabCustom, CType(resources.GetObject("tabCustom.ShowHelp"), Boolean))
        Me.tabCustom.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ptbDeff)
        Me.GroupBox3.Controls.Add(Me.ptbAeff)
        Me.GroupBox3.Controls.Add(Me.ptbVeff)
        Me.GroupBox3.Controls.Add(Me.ptbLeff)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.ptbL)
        Me.GroupBox3.Controls.Add(Me.ptbHzuD)
        Me.GroupBox3.Controls.Add(Me.ptbVolume)
        Me.GroupBox3.Controls.Add(Me.ptbDe)
        Me.Help.SetHelpKeyword(Me.GroupBox3, resources.GetString("GroupBox3.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.GroupBox3, CType(resources.GetObject("GroupBox3.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.Help.SetShowHelp(Me.GroupBox3, CType(resources.GetObject("GroupBox3.ShowHelp"), Boolean))
        Me.GroupBox3.TabStop = False
        '
        'ptbDeff
        '
        resources.ApplyResources(Me.ptbDeff, "ptbDeff")
        Me.Help.SetHelpKeyword(Me.ptbDeff, resources.GetString("ptbDeff.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbDeff, CType(resources.GetObject("ptbDeff.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbDeff.Name = "ptbDeff"
        Me.Help.SetShowHelp(Me.ptbDeff, CType(resources.GetObject("ptbDeff.ShowHelp"), Boolean))
        Me.ptbDeff.TabStop = False
        Me.ptbDeff.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbDeff.TextUnit = "m"
        Me.ptbDeff.TextValue = "0"
        Me.ptbDeff.TextWidth = 50
        Me.ptbDeff.UnitWidth = 20
        Me.ptbDeff.Value = 0.0R
        '
        'ptbAeff
        '
        resources.ApplyResources(Me.ptbAeff, "ptbAeff")
        Me.Help.SetHelpKeyword(Me.ptbAeff, resources.GetString("ptbAeff.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbAeff, CType(resources.GetObject("ptbAeff.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbAeff.Name = "ptbAeff"
        Me.Help.SetShowHelp(Me.ptbAeff, CType(resources.GetObject("ptbAeff.ShowHelp"), Boolean))
        Me.ptbAeff.TabStop = False
        Me.ptbAeff.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbAeff.TextUnit = "m²"
        Me.ptbAeff.TextValue = "0"
        Me.ptbAeff.TextWidth = 50
        Me.ptbAeff.UnitWidth = 20
        Me.ptbAeff.Value = 0.0R
        '
        'ptbVeff
        '
        resources.ApplyResources(Me.ptbVeff, "ptbVeff")
        Me.Help.SetHelpKeyword(Me.ptbVeff, resources.GetString("ptbVeff.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbVeff, CType(resources.GetObject("ptbVeff.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbVeff.Name = "ptbVeff"
        Me.Help.SetShowHelp(Me.ptbVeff, CType(resources.GetObject("ptbVeff.ShowHelp"), Boolean))
        Me.ptbVeff.TabStop = False
        Me.ptbVeff.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbVeff.TextUnit = "m³"
        Me.ptbVeff.TextValue = "0"
        Me.ptbVeff.TextWidth = 50
        Me.ptbVeff.UnitWidth = 20
        Me.ptbVeff.Value = 0.0R
        '
        'ptbLeff
        '
        resources.ApplyResources(Me.ptbLeff, "ptbLeff")
        Me.Help.SetHelpKeyword(Me.ptbLeff, resources.GetString("ptbLeff.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbLeff, CType(resources.GetObject("ptbLeff.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbLeff.Name = "ptbLeff"
        Me.Help.SetShowHelp(Me.ptbLeff, CType(resources.GetObject("ptbLeff.ShowHelp"), Boolean))
        Me.ptbLeff.TabStop = False
        Me.ptbLeff.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbLeff.TextUnit = "m"
        Me.ptbLeff.TextValue = "0"
        Me.ptbLeff.TextWidth = 50
        Me.ptbLeff.UnitWidth = 20
        Me.ptbLeff.Value = 0.0R
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Help.SetHelpKeyword(Me.Label4, resources.GetString("Label4.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.Label4, CType(resources.GetObject("Label4.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Label4.Name = "Label4"
        Me.Help.SetShowHelp(Me.Label4, CType(resources.GetObject("Label4.ShowHelp"), Boolean))
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Help.SetHelpKeyword(Me.Label3, resources.GetString("Label3.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.Label3, CType(resources.GetObject("Label3.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Label3.Name = "Label3"
        Me.Help.SetShowHelp(Me.Label3, CType(resources.GetObject("Label3.ShowHelp"), Boolean))
        '
        'ptbL
        '
        resources.ApplyResources(Me.ptbL, "ptbL")
        Me.Help.SetHelpKeyword(Me.ptbL, resources.GetString("ptbL.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbL, CType(resources.GetObject("ptbL.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbL.Name = "ptbL"
        Me.Help.SetShowHelp(Me.ptbL, CType(resources.GetObject("ptbL.ShowHelp"), Boolean))
        Me.ptbL.TabStop = False
        Me.ptbL.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbL.TextUnit = "m"
        Me.ptbL.TextValue = "0"
        Me.ptbL.TextWidth = 40
        Me.ptbL.UnitWidth = 20
        Me.ptbL.Value = 0.0R
        '
        'ptbHzuD
        '
        resources.ApplyResources(Me.ptbHzuD, "ptbHzuD")
        Me.Help.SetHelpKeyword(Me.ptbHzuD, resources.GetString("ptbHzuD.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbHzuD, CType(resources.GetObject("ptbHzuD.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbHzuD.Name = "ptbHzuD"
        Me.Help.SetShowHelp(Me.ptbHzuD, CType(resources.GetObject("ptbHzuD.ShowHelp"), Boolean))
        Me.ptbHzuD.TabStop = False
        Me.ptbHzuD.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbHzuD.TextUnit = ""
        Me.ptbHzuD.TextValue = "0"
        Me.ptbHzuD.TextWidth = 40
        Me.ptbHzuD.UnitWidth = 20
        Me.ptbHzuD.Value = 0.0R
        '
        'ptbVolume
        '
        resources.ApplyResources(Me.ptbVolume, "ptbVolume")
        Me.Help.SetHelpKeyword(Me.ptbVolume, resources.GetString("ptbVolume.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbVolume, CType(resources.GetObject("ptbVolume.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbVolume.Name = "ptbVolume"
        Me.Help.SetShowHelp(Me.ptbVolume, CType(resources.GetObject("ptbVolume.ShowHelp"), Boolean))
        Me.ptbVolume.TabStop = False
        Me.ptbVolume.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbVolume.TextUnit = "m³"
        Me.ptbVolume.TextValue = "0"
        Me.ptbVolume.TextWidth = 40
        Me.ptbVolume.UnitWidth = 20
        Me.ptbVolume.Value = 0.0R
        '
        'ptbDe
        '
        resources.ApplyResources(Me.ptbDe, "ptbDe")
        Me.Help.SetHelpKeyword(Me.ptbDe, resources.GetString("ptbDe.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbDe, CType(resources.GetObject("ptbDe.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbDe.Name = "ptbDe"
        Me.Help.SetShowHelp(Me.ptbDe, CType(resources.GetObject("ptbDe.ShowHelp"), Boolean))
        Me.ptbDe.TabStop = False
        Me.ptbDe.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbDe.TextUnit = "m"
        Me.ptbDe.TextValue = "0"
        Me.ptbDe.TextWidth = 40
        Me.ptbDe.UnitWidth = 20
        Me.ptbDe.Value = 0.0R
        '
        'rbVesselSideVenting
        '
        resources.ApplyResources(Me.rbVesselSideVenting, "rbVesselSideVenting")
        Me.Help.SetHelpKeyword(Me.rbVesselSideVenting, resources.GetString("rbVesselSideVenting.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbVesselSideVenting, CType(resources.GetObject("rbVesselSideVenting.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbVesselSideVenting.Name = "rbVesselSideVenting"
        Me.Help.SetShowHelp(Me.rbVesselSideVenting, CType(resources.GetObject("rbVesselSideVenting.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.rbVesselSideVenting, resources.GetString("rbVesselSideVenting.ToolTip"))
        Me.rbVesselSideVenting.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.rbVesselZyl)
        Me.GroupBox6.Controls.Add(Me.rbVesselCube)
        Me.Help.SetHelpKeyword(Me.GroupBox6, resources.GetString("GroupBox6.HelpKeyword"))
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.Help.SetShowHelp(Me.GroupBox6, CType(resources.GetObject("GroupBox6.ShowHelp"), Boolean))
        Me.GroupBox6.TabStop = False
        '
        'rbVesselZyl
        '
        resources.ApplyResources(Me.rbVesselZyl, "rbVesselZyl")
        Me.rbVesselZyl.Checked = True
        Me.Help.SetHelpKeyword(Me.rbVesselZyl, resources.GetString("rbVesselZyl.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbVesselZyl, CType(resources.GetObject("rbVesselZyl.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbVesselZyl.Name = "rbVesselZyl"
        Me.Help.SetShowHelp(Me.rbVesselZyl, CType(resources.GetObject("rbVesselZyl.ShowHelp"), Boolean))
        Me.rbVesselZyl.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rbVesselZyl, resources.GetString("rbVesselZyl.ToolTip"))
        Me.rbVesselZyl.UseVisualStyleBackColor = True
        '
        'rbVesselCube
        '
        resources.ApplyResources(Me.rbVesselCube, "rbVesselCube")
        Me.Help.SetHelpKeyword(Me.rbVesselCube, resources.GetString("rbVesselCube.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbVesselCube, CType(resources.GetObject("rbVesselCube.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbVesselCube.Name = "rbVesselCube"
        Me.Help.SetShowHelp(Me.rbVesselCube, CType(resources.GetObject("rbVesselCube.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.rbVesselCube, resources.GetString("rbVesselCube.ToolTip"))
        Me.rbVesselCube.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rbFilterBagsSquare)
        Me.GroupBox5.Controls.Add(Me.rbFilterBagsRound)
        Me.GroupBox5.Controls.Add(Me.nudFC2)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.nudFC1)
        Me.GroupBox5.Controls.Add(Me.ptbFilterLength)
        Me.GroupBox5.Controls.Add(Me.ptbFilterCount)
        Me.GroupBox5.Controls.Add(Me.ptbFilterDistance)
        Me.GroupBox5.Controls.Add(Me.ptbFilterRadius)
        Me.Help.SetHelpKeyword(Me.GroupBox5, resources.GetString("GroupBox5.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.GroupBox5, CType(resources.GetObject("GroupBox5.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.Help.SetShowHelp(Me.GroupBox5, CType(resources.GetObject("GroupBox5.ShowHelp"), Boolean))
        Me.GroupBox5.TabStop = False
        '
        'rbFilterBagsSquare
        '
        Me.Help.SetHelpKeyword(Me.rbFilterBagsSquare, resources.GetString("rbFilterBagsSquare.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbFilterBagsSquare, CType(resources.GetObject("rbFilterBagsSquare.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.rbFilterBagsSquare, "rbFilterBagsSquare")
        Me.rbFilterBagsSquare.Name = "rbFilterBagsSquare"
        Me.Help.SetShowHelp(Me.rbFilterBagsSquare, CType(resources.GetObject("rbFilterBagsSquare.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.rbFilterBagsSquare, resources.GetString("rbFilterBagsSquare.ToolTip"))
        Me.rbFilterBagsSquare.UseVisualStyleBackColor = True
        '
        'rbFilterBagsRound
        '
        Me.rbFilterBagsRound.Checked = True
        Me.Help.SetHelpKeyword(Me.rbFilterBagsRound, resources.GetString("rbFilterBagsRound.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbFilterBagsRound, CType(resources.GetObject("rbFilterBagsRound.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.rbFilterBagsRound, "rbFilterBagsRound")
        Me.rbFilterBagsRound.Name = "rbFilterBagsRound"
        Me.Help.SetShowHelp(Me.rbFilterBagsRound, CType(resources.GetObject("rbFilterBagsRound.ShowHelp"), Boolean))
        Me.rbFilterBagsRound.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rbFilterBagsRound, resources.GetString("rbFilterBagsRound.ToolTip"))
        Me.rbFilterBagsRound.UseVisualStyleBackColor = True
        '
        'nudFC2
        '
        Me.Help.SetHelpKeyword(Me.nudFC2, resources.GetString("nudFC2.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.nudFC2, CType(resources.GetObject("nudFC2.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.nudFC2, "nudFC2")
        Me.nudFC2.Name = "nudFC2"
        Me.Help.SetShowHelp(Me.nudFC2, CType(resources.GetObject("nudFC2.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.nudFC2, resources.GetString("nudFC2.ToolTip"))
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Help.SetHelpKeyword(Me.Label5, resources.GetString("Label5.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.Label5, CType(resources.GetObject("Label5.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Label5.Name = "Label5"
        Me.Help.SetShowHelp(Me.Label5, CType(resources.GetObject("Label5.ShowHelp"), Boolean))
        '
        'nudFC1
        '
        Me.Help.SetHelpKeyword(Me.nudFC1, resources.GetString("nudFC1.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.nudFC1, CType(resources.GetObject("nudFC1.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.nudFC1, "nudFC1")
        Me.nudFC1.Name = "nudFC1"
        Me.Help.SetShowHelp(Me.nudFC1, CType(resources.GetObject("nudFC1.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.nudFC1, resources.GetString("nudFC1.ToolTip"))
        '
        'ptbFilterLength
        '
        Me.Help.SetHelpKeyword(Me.ptbFilterLength, resources.GetString("ptbFilterLength.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFilterLength, CType(resources.GetObject("ptbFilterLength.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbFilterLength, "ptbFilterLength")
        Me.ptbFilterLength.Name = "ptbFilterLength"
        Me.Help.SetShowHelp(Me.ptbFilterLength, CType(resources.GetObject("ptbFilterLength.ShowHelp"), Boolean))
        Me.ptbFilterLength.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFilterLength.TextUnit = "m"
        Me.ptbFilterLength.TextValue = "0"
        Me.ptbFilterLength.TextWidth = 50
        Me.ptbFilterLength.UnitWidth = 20
        Me.ptbFilterLength.Value = 0.0R
        '
        'ptbFilterCount
        '
        Me.Help.SetHelpKeyword(Me.ptbFilterCount, resources.GetString("ptbFilterCount.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFilterCount, CType(resources.GetObject("ptbFilterCount.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbFilterCount, "ptbFilterCount")
        Me.ptbFilterCount.Name = "ptbFilterCount"
        Me.Help.SetShowHelp(Me.ptbFilterCount, CType(resources.GetObject("ptbFilterCount.ShowHelp"), Boolean))
        Me.ptbFilterCount.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFilterCount.TextUnit = ""
        Me.ptbFilterCount.TextValue = "0"
        Me.ptbFilterCount.TextWidth = 50
        Me.ptbFilterCount.UnitWidth = 20
        Me.ptbFilterCount.Value = 0.0R
        '
        'ptbFilterDistance
        '
        Me.Help.SetHelpKeyword(Me.ptbFilterDistance, resources.GetString("ptbFilterDistance.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFilterDistance, CType(resources.GetObject("ptbFilterDistance.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbFilterDistance, "ptbFilterDistance")
        Me.ptbFilterDistance.Name = "ptbFilterDistance"
        Me.Help.SetShowHelp(Me.ptbFilterDistance, CType(resources.GetObject("ptbFilterDistance.ShowHelp"), Boolean))
        Me.ptbFilterDistance.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFilterDistance.TextUnit = "m"
        Me.ptbFilterDistance.TextValue = "0"
        Me.ptbFilterDistance.TextWidth = 50
        Me.ptbFilterDistance.UnitWidth = 20
        Me.ptbFilterDistance.Value = 0.0R
        '
        'ptbFilterRadius
        '
        Me.Help.SetHelpKeyword(Me.ptbFilterRadius, resources.GetString("ptbFilterRadius.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFilterRadius, CType(resources.GetObject("ptbFilterRadius.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbFilterRadius, "ptbFilterRadius")
        Me.ptbFilterRadius.Name = "ptbFilterRadius"
        Me.Help.SetShowHelp(Me.ptbFilterRadius, CType(resources.GetObject("ptbFilterRadius.ShowHelp"), Boolean))
        Me.ptbFilterRadius.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFilterRadius.TextUnit = "m"
        Me.ptbFilterRadius.TextValue = "0"
        Me.ptbFilterRadius.TextWidth = 50
        Me.ptbFilterRadius.UnitWidth = 20
        Me.ptbFilterRadius.Value = 0.0R
        '
        'picFilter
        '
        Me.picFilter.BackColor = System.Drawing.Color.White
        Me.Help.SetHelpKeyword(Me.picFilter, resources.GetString("picFilter.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.picFilter, CType(resources.GetObject("picFilter.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.picFilter.Image = My.Resources.Resources.ZylFilter
        resources.ApplyResources(Me.picFilter, "picFilter")
        Me.picFilter.Name = "picFilter"
        Me.Help.SetShowHelp(Me.picFilter, CType(resources.GetObject("picFilter.ShowHelp"), Boolean))
        Me.picFilter.TabStop = False
        '
        'tabVolType
        '
        Me.tabVolType.Controls.Add(Me.tabVessel)
        Me.tabVolType.Controls.Add(Me.tabFilter)
        Me.tabVolType.Controls.Add(Me.tabCyclone)
        Me.tabVolType.Controls.Add(Me.tabRoom)
        Me.tabVolType.Controls.Add(Me.tabCustom)
        Me.Help.SetHelpKeyword(Me.tabVolType, resources.GetString("tabVolType.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.tabVolType, CType(resources.GetObject("tabVolType.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.tabVolType, "tabVolType")
        Me.tabVolType.Name = "tabVolType"
        Me.tabVolType.SelectedIndex = 0
        Me.Help.SetShowHelp(Me.tabVolType, CType(resources.GetObject("tabVolType.ShowHelp"), Boolean))
        '
        'tabVessel
        '
        Me.tabVessel.Controls.Add(Me.ptbVesselAeff)
        Me.tabVessel.Controls.Add(Me.ptbVesselVeff)
        Me.tabVessel.Controls.Add(Me.ptbVesselSideFl)
        Me.tabVessel.Controls.Add(Me.lblFlameDirectionVessel)
        Me.tabVessel.Controls.Add(Me.Label1)
        Me.tabVessel.Controls.Add(Me.ptbVesselTopFl)
        Me.tabVessel.Controls.Add(Me.ptbVesselL)
        Me.tabVessel.Controls.Add(Me.ptbVesselHzuD)
        Me.tabVessel.Controls.Add(Me.ptbVesselV)
        Me.tabVessel.Controls.Add(Me.ptbVesselD)
        Me.tabVessel.Controls.Add(Me.ptbVesselTopB)
        Me.tabVessel.Controls.Add(Me.ptbVesselTopA)
        Me.tabVessel.Controls.Add(Me.ptbVesselHopperB)
        Me.tabVessel.Controls.Add(Me.ptbVesselHopperA)
        Me.tabVessel.Controls.Add(Me.ptbVesselVentToTop)
        Me.tabVessel.Controls.Add(Me.ptbVesselHopperDiam)
        Me.tabVessel.Controls.Add(Me.ptbVesselHopperHeight)
        Me.tabVessel.Controls.Add(Me.ptbVesselVentHeight)
        Me.tabVessel.Controls.Add(Me.ptbVesselBodyHeight)
        Me.tabVessel.Controls.Add(Me.ptbVesselTopDiam)
        Me.tabVessel.Controls.Add(Me.GroupBox6)
        Me.tabVessel.Controls.Add(Me.GroupBox4)
        Me.tabVessel.Controls.Add(Me.picVessel)
        Me.Help.SetHelpKeyword(Me.tabVessel, resources.GetString("tabVessel.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.tabVessel, CType(resources.GetObject("tabVessel.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.tabVessel, "tabVessel")
        Me.tabVessel.Name = "tabVessel"
        Me.Help.SetShowHelp(Me.tabVessel, CType(resources.GetObject("tabVessel.ShowHelp"), Boolean))
        Me.tabVessel.UseVisualStyleBackColor = True
        '
        'ptbVesselAeff
        '
        Me.Help.SetHelpKeyword(Me.ptbVesselAeff, resources.GetString("ptbVesselAeff.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbVesselAeff, CType(resources.GetObject("ptbVesselAeff.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbVesselAeff, "ptbVesselAeff")
        Me.ptbVesselAeff.Name = "ptbVesselAeff"
        Me.Help.SetShowHelp(Me.ptbVesselAeff, CType(resources.GetObject("ptbVesselAeff.ShowHelp"), Boolean))
        Me.ptbVesselAeff.TabStop = False
        Me.ptbVesselAeff.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbVesselAeff.TextUnit = "m²"
        Me.ptbVesselAeff.TextValue = "0"
        Me.ptbVesselAeff.TextWidth = 40
        Me.ptbVesselAeff.UnitWidth = 20
        Me.ptbVesselAeff.Value = 0.0R
        '
        'ptbVesselVeff
        '
        Me.Help.SetHelpKeyword(Me.ptbVesselVeff, resources.GetString("ptbVesselVeff.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbVesselVeff, CType(resources.GetObject("ptbVesselVeff.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbVesselVeff, "ptbVesselVeff")
        Me.ptbVesselVeff.Name = "ptbVesselVeff"
        Me.Help.SetShowHelp(Me.ptbVesselVeff, CType(resources.GetObject("ptbVesselVeff.ShowHelp"), Boolean))
        Me.ptbVesselVeff.TabStop = False
        Me.ptbVesselVeff.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbVesselVeff.TextUnit = "m³"
        Me.ptbVesselVeff.TextValue = "0"
        Me.ptbVesselVeff.TextWidth = 40
        Me.ptbVesselVeff.UnitWidth = 20
        Me.ptbVesselVeff.Value = 0.0R
        '
        'ptbVesselSideFl
        '
        Me.ptbVesselSideFl.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbVesselSideFl, resources.GetString("ptbVesselSideFl.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbVesselSideFl, CType(resources.GetObject("ptbVesselSideFl.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbVesselSideFl, "ptbVesselSideFl")
        Me.ptbVesselSideFl.Name = "ptbVesselSideFl"
        Me.Help.SetShowHelp(Me.ptbVesselSideFl, CType(resources.GetObject("ptbVesselSideFl.ShowHelp"), Boolean))
        Me.ptbVesselSideFl.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbVesselSideFl.TextUnit = "m"
        Me.ptbVesselSideFl.TextValue = "0"
        Me.ptbVesselSideFl.TextWidth = 56
        Me.ptbVesselSideFl.UnitWidth = 15
        Me.ptbVesselSideFl.Value = 0.0R
        '
        'lblFlameDirectionVessel
        '
        resources.ApplyResources(Me.lblFlameDirectionVessel, "lblFlameDirectionVessel")
        Me.Help.SetHelpKeyword(Me.lblFlameDirectionVessel, resources.GetString("lblFlameDirectionVessel.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.lblFlameDirectionVessel, CType(resources.GetObject("lblFlameDirectionVessel.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.lblFlameDirectionVessel.Name = "lblFlameDirectionVessel"
        Me.Help.SetShowHelp(Me.lblFlameDirectionVessel, CType(resources.GetObject("lblFlameDirectionVessel.ShowHelp"), Boolean))
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Help.SetHelpKeyword(Me.Label1, resources.GetString("Label1.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.Label1, CType(resources.GetObject("Label1.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Label1.Name = "Label1"
        Me.Help.SetShowHelp(Me.Label1, CType(resources.GetObject("Label1.ShowHelp"), Boolean))
        '
        'ptbVesselTopFl
        '
        Me.ptbVesselTopFl.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbVesselTopFl, resources.GetString("ptbVesselTopFl.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbVesselTopFl, CType(resources.GetObject("ptbVesselTopFl.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbVesselTopFl, "ptbVesselTopFl")
        Me.ptbVesselTopFl.Name = "ptbVesselTopFl"
        Me.Help.SetShowHelp(Me.ptbVesselTopFl, CType(resources.GetObject("ptbVesselTopFl.ShowHelp"), Boolean))
        Me.ptbVesselTopFl.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbVesselTopFl.TextUnit = "m"
        Me.ptbVesselTopFl.TextValue = "0"
        Me.ptbVesselTopFl.TextWidth = 56
        Me.ptbVesselTopFl.UnitWidth = 15
        Me.ptbVesselTopFl.Value = 0.0R
        '
        'ptbVesselL
        '
        resources.ApplyResources(Me.ptbVesselL, "ptbVesselL")
        Me.Help.SetHelpKeyword(Me.ptbVesselL, resources.GetString("ptbVesselL.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbVesselL, CType(resources.GetObject("ptbVesselL.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbVesselL.Name = "ptbVesselL"
        Me.Help.SetShowHelp(Me.ptbVesselL, CType(resources.GetObject("ptbVesselL.ShowHelp"), Boolean))
        Me.ptbVesselL.TabStop = False
        Me.ptbVesselL.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbVesselL.TextUnit = "m"
        Me.ptbVesselL.TextValue = "0"
        Me.ptbVesselL.TextWidth = 40
        Me.ptbVesselL.UnitWidth = 20
        Me.ptbVesselL.Value = 0.0R
        '
        'ptbVesselHzuD
        '
        resources.ApplyResources(Me.ptbVesselHzuD, "ptbVesselHzuD")
        Me.Help.SetHelpKeyword(Me.ptbVesselHzuD, resources.GetString("ptbVesselHzuD.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbVesselHzuD, CType(resources.GetObject("ptbVesselHzuD.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbVesselHzuD.Name = "ptbVesselHzuD"
        Me.Help.SetShowHelp(Me.ptbVesselHzuD, CType(resources.GetObject("ptbVesselHzuD.ShowHelp"), Boolean))
        Me.ptbVesselHzuD.TabStop = False
        Me.ptbVesselHzuD.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbVesselHzuD.TextUnit = ""
        Me.ptbVesselHzuD.TextValue = "0"
        Me.ptbVesselHzuD.TextWidth = 40
        Me.ptbVesselHzuD.UnitWidth = 20
        Me.ptbVesselHzuD.Value = 0.0R
        '
        'ptbVesselV
        '
        resources.ApplyResources(Me.ptbVesselV, "ptbVesselV")
        Me.Help.SetHelpKeyword(Me.ptbVesselV, resources.GetString("ptbVesselV.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbVesselV, CType(resources.GetObject("ptbVesselV.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbVesselV.Name = "ptbVesselV"
        Me.Help.SetShowHelp(Me.ptbVesselV, CType(resources.GetObject("ptbVesselV.ShowHelp"), Boolean))
        Me.ptbVesselV.TabStop = False
        Me.ptbVesselV.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbVesselV.TextUnit = "m³"
        Me.ptbVesselV.TextValue = "0"
        Me.ptbVesselV.TextWidth = 40
        Me.ptbVesselV.UnitWidth = 20
        Me.ptbVesselV.Value = 0.0R
        '
        'ptbVesselD
        '
        resources.ApplyResources(Me.ptbVesselD, "ptbVesselD")
        Me.Help.SetHelpKeyword(Me.ptbVesselD, resources.GetString("ptbVesselD.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbVesselD, CType(resources.GetObject("ptbVesselD.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbVesselD.Name = "ptbVesselD"
        Me.Help.SetShowHelp(Me.ptbVesselD, CType(resources.GetObject("ptbVesselD.ShowHelp"), Boolean))
        Me.ptbVesselD.TabStop = False
        Me.ptbVesselD.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbVesselD.TextUnit = "m"
        Me.ptbVesselD.TextValue = "0"
        Me.ptbVesselD.TextWidth = 40
        Me.ptbVesselD.UnitWidth = 20
        Me.ptbVesselD.Value = 0.0R
        '
        'ptbVesselTopB
        '
        Me.ptbVesselTopB.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbVesselTopB, resources.GetString("ptbVesselTopB.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbVesselTopB, CType(resources.GetObject("ptbVesselTopB.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbVesselTopB, "ptbVesselTopB")
        Me.ptbVesselTopB.Name = "ptbVesselTopB"
        Me.Help.SetShowHelp(Me.ptbVesselTopB, CType(resources.GetObject("ptbVesselTopB.ShowHelp"), Boolean))
        Me.ptbVesselTopB.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbVesselTopB.TextUnit = "m"
        Me.ptbVesselTopB.TextValue = "0"
        Me.ptbVesselTopB.TextWidth = 56
        Me.ptbVesselTopB.UnitWidth = 15
        Me.ptbVesselTopB.Value = 0.0R
        '
        'ptbVesselTopA
        '
        Me.ptbVesselTopA.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbVesselTopA, resources.GetString("ptbVesselTopA.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbVesselTopA, CType(resources.GetObject("ptbVesselTopA.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbVesselTopA, "ptbVesselTopA")
        Me.ptbVesselTopA.Name = "ptbVesselTopA"
        Me.Help.SetShowHelp(Me.ptbVesselTopA, CType(resources.GetObject("ptbVesselTopA.ShowHelp"), Boolean))
        Me.ptbVesselTopA.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbVesselTopA.TextUnit = "m"
        Me.ptbVesselTopA.TextValue = "0"
        Me.ptbVesselTopA.TextWidth = 56
        Me.ptbVesselTopA.UnitWidth = 15
        Me.ptbVesselTopA.Value = 0.0R
        '
        'ptbVesselHopperB
        '
        Me.ptbVesselHopperB.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbVesselHopperB, resources.GetString("ptbVesselHopperB.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbVesselHopperB, CType(resources.GetObject("ptbVesselHopperB.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbVesselHopperB, "ptbVesselHopperB")
        Me.ptbVesselHopperB.Name = "ptbVesselHopperB"
        Me.Help.SetShowHelp(Me.ptbVesselHopperB, CType(resources.GetObject("ptbVesselHopperB.ShowHelp"), Boolean))
        Me.ptbVesselHopperB.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbVesselHopperB.TextUnit = "m"
        Me.ptbVesselHopperB.TextValue = "0"
        Me.ptbVesselHopperB.TextWidth = 56
        Me.ptbVesselHopperB.UnitWidth = 15
        Me.ptbVesselHopperB.Value = 0.0R
        '
        'ptbVesselHopperA
        '
        Me.ptbVesselHopperA.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbVesselHopperA, resources.GetString("ptbVesselHopperA.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbVesselHopperA, CType(resources.GetObject("ptbVesselHopperA.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbVesselHopperA, "ptbVesselHopperA")
        Me.ptbVesselHopperA.Name = "ptbVesselHopperA"
        Me.Help.SetShowHelp(Me.ptbVesselHopperA, CType(resources.GetObject("ptbVesselHopperA.ShowHelp"), Boolean))
        Me.ptbVesselHopperA.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbVesselHopperA.TextUnit = "m"
        Me.ptbVesselHopperA.TextValue = "0"
        Me.ptbVesselHopperA.TextWidth = 56
        Me.ptbVesselHopperA.UnitWidth = 15
        Me.ptbVesselHopperA.Value = 0.0R
        '
        'ptbVesselVentToTop
        '
        Me.ptbVesselVentToTop.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbVesselVentToTop, resources.GetString("ptbVesselVentToTop.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbVesselVentToTop, CType(resources.GetObject("ptbVesselVentToTop.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbVesselVentToTop, "ptbVesselVentToTop")
        Me.ptbVesselVentToTop.Name = "ptbVesselVentToTop"
        Me.Help.SetShowHelp(Me.ptbVesselVentToTop, CType(resources.GetObject("ptbVesselVentToTop.ShowHelp"), Boolean))
        Me.ptbVesselVentToTop.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbVesselVentToTop.TextUnit = "m"
        Me.ptbVesselVentToTop.TextValue = "0"
        Me.ptbVesselVentToTop.TextWidth = 56
        Me.ptbVesselVentToTop.UnitWidth = 15
        Me.ptbVesselVentToTop.Value = 0.0R
        '
        'ptbVesselHopperDiam
        '
        Me.ptbVesselHopperDiam.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbVesselHopperDiam, resources.GetString("ptbVesselHopperDiam.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbVesselHopperDiam, CType(resources.GetObject("ptbVesselHopperDiam.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbVesselHopperDiam, "ptbVesselHopperDiam")
        Me.ptbVesselHopperDiam.Name = "ptbVesselHopperDiam"
        Me.Help.SetShowHelp(Me.ptbVesselHopperDiam, CType(resources.GetObject("ptbVesselHopperDiam.ShowHelp"), Boolean))
        Me.ptbVesselHopperDiam.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbVesselHopperDiam.TextUnit = "m"
        Me.ptbVesselHopperDiam.TextValue = "0"
        Me.ptbVesselHopperDiam.TextWidth = 56
        Me.ptbVesselHopperDiam.UnitWidth = 15
        Me.ptbVesselHopperDiam.Value = 0.0R
        '
        'ptbVesselHopperHeight
        '
        Me.ptbVesselHopperHeight.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbVesselHopperHeight, resources.GetString("ptbVesselHopperHeight.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbVesselHopperHeight, CType(resources.GetObject("ptbVesselHopperHeight.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbVesselHopperHeight, "ptbVesselHopperHeight")
        Me.ptbVesselHopperHeight.Name = "ptbVesselHopperHeight"
        Me.Help.SetShowHelp(Me.ptbVesselHopperHeight, CType(resources.GetObject("ptbVesselHopperHeight.ShowHelp"), Boolean))
        Me.ptbVesselHopperHeight.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbVesselHopperHeight.TextUnit = "m"
        Me.ptbVesselHopperHeight.TextValue = "0"
        Me.ptbVesselHopperHeight.TextWidth = 56
        Me.ptbVesselHopperHeight.UnitWidth = 15
        Me.ptbVesselHopperHeight.Value = 0.0R
        '
        'ptbVesselVentHeight
        '
        Me.ptbVesselVentHeight.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbVesselVentHeight, resources.GetString("ptbVesselVentHeight.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbVesselVentHeight, CType(resources.GetObject("ptbVesselVentHeight.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbVesselVentHeight, "ptbVesselVentHeight")
        Me.ptbVesselVentHeight.Name = "ptbVesselVentHeight"
        Me.Help.SetShowHelp(Me.ptbVesselVentHeight, CType(resources.GetObject("ptbVesselVentHeight.ShowHelp"), Boolean))
        Me.ptbVesselVentHeight.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbVesselVentHeight.TextUnit = "m"
        Me.ptbVesselVentHeight.TextValue = "0"
        Me.ptbVesselVentHeight.TextWidth = 56
        Me.ptbVesselVentHeight.UnitWidth = 15
        Me.ptbVesselVentHeight.Value = 0.0R
        '
        'ptbVesselBodyHeight
        '
        Me.ptbVesselBodyHeight.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbVesselBodyHeight, resources.GetString("ptbVesselBodyHeight.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbVesselBodyHeight, CType(resources.GetObject("ptbVesselBodyHeight.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbVesselBodyHeight, "ptbVesselBodyHeight")
        Me.ptbVesselBodyHeight.Name = "ptbVesselBodyHeight"
        Me.Help.SetShowHelp(Me.ptbVesselBodyHeight, CType(resources.GetObject("ptbVesselBodyHeight.ShowHelp"), Boolean))
        Me.ptbVesselBodyHeight.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbVesselBodyHeight.TextUnit = "m"
        Me.ptbVesselBodyHeight.TextValue = "0"
        Me.ptbVesselBodyHeight.TextWidth = 56
        Me.ptbVesselBodyHeight.UnitWidth = 15
        Me.ptbVesselBodyHeight.Value = 0.0R
        '
        'ptbVesselTopDiam
        '
        Me.ptbVesselTopDiam.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbVesselTopDiam, resources.GetString("ptbVesselTopDiam.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbVesselTopDiam, CType(resources.GetObject("ptbVesselTopDiam.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbVesselTopDiam, "ptbVesselTopDiam")
        Me.ptbVesselTopDiam.Name = "ptbVesselTopDiam"
        Me.Help.SetShowHelp(Me.ptbVesselTopDiam, CType(resources.GetObject("ptbVesselTopDiam.ShowHelp"), Boolean))
        Me.ptbVesselTopDiam.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbVesselTopDiam.TextUnit = "m"
        Me.ptbVesselTopDiam.TextValue = "0"
        Me.ptbVesselTopDiam.TextWidth = 56
        Me.ptbVesselTopDiam.UnitWidth = 15
        Me.ptbVesselTopDiam.Value = 0.0R
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkSideVentingSymmetric)
        Me.GroupBox4.Controls.Add(Me.rbVesselTopVenting)
        Me.GroupBox4.Controls.Add(Me.rbVesselSideVenting)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.Help.SetShowHelp(Me.GroupBox4, CType(resources.GetObject("GroupBox4.ShowHelp"), Boolean))
        Me.GroupBox4.TabStop = False
        '
        'chkSideVentingSymmetric
        '
        resources.ApplyResources(Me.chkSideVentingSymmetric, "chkSideVentingSymmetric")
        Me.chkSideVentingSymmetric.Name = "chkSideVentingSymmetric"
        Me.Help.SetShowHelp(Me.chkSideVentingSymmetric, CType(resources.GetObject("chkSideVentingSymmetric.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.chkSideVentingSymmetric, resources.GetString("chkSideVentingSymmetric.ToolTip"))
        Me.chkSideVentingSymmetric.UseVisualStyleBackColor = True
        '
        'rbVesselTopVenting
        '
        resources.ApplyResources(Me.rbVesselTopVenting, "rbVesselTopVenting")
        Me.rbVesselTopVenting.Checked = True
        Me.Help.SetHelpKeyword(Me.rbVesselTopVenting, resources.GetString("rbVesselTopVenting.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbVesselTopVenting, CType(resources.GetObject("rbVesselTopVenting.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.rbVesselTopVenting.Name = "rbVesselTopVenting"
        Me.Help.SetShowHelp(Me.rbVesselTopVenting, CType(resources.GetObject("rbVesselTopVenting.ShowHelp"), Boolean))
        Me.rbVesselTopVenting.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rbVesselTopVenting, resources.GetString("rbVesselTopVenting.ToolTip"))
        Me.rbVesselTopVenting.UseVisualStyleBackColor = True
        '
        'picVessel
        '
        Me.picVessel.BackColor = System.Drawing.Color.White
        Me.Help.SetHelpKeyword(Me.picVessel, resources.GetString("picVessel.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.picVessel, CType(resources.GetObject("picVessel.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.picVessel.Image = My.Resources.Resources.CylVesselTopVenting
        resources.ApplyResources(Me.picVessel, "picVessel")
        Me.picVessel.Name = "picVessel"
        Me.Help.SetShowHelp(Me.picVessel, CType(resources.GetObject("picVessel.ShowHelp"), Boolean))
        Me.picVessel.TabStop = False
        '
        'tabFilter
        '
        Me.tabFilter.Controls.Add(Me.ptbFilterVolume)
        Me.tabFilter.Controls.Add(Me.lblFullEnvelop)
        Me.tabFilter.Controls.Add(Me.lblFlameDirectionFilter)
        Me.tabFilter.Controls.Add(Me.Label6)
        Me.tabFilter.Controls.Add(Me.GroupBox7)
        Me.tabFilter.Controls.Add(Me.GroupBox5)
        Me.tabFilter.Controls.Add(Me.ptbFilterVeff)
        Me.tabFilter.Controls.Add(Me.ptbRH)
        Me.tabFilter.Controls.Add(Me.ptbL2)
        Me.tabFilter.Controls.Add(Me.ptbL1)
        Me.tabFilter.Controls.Add(Me.ptbEnvelopVolume)
        Me.tabFilter.Controls.Add(Me.ptbFilterFl)
        Me.tabFilter.Controls.Add(Me.ptbDirtyAirVolume)
        Me.tabFilter.Controls.Add(Me.ptbCleanAirVolume)
        Me.tabFilter.Controls.Add(Me.ptbFilterCleanHeight)
        Me.tabFilter.Controls.Add(Me.ptbFilterLeff)
        Me.tabFilter.Controls.Add(Me.ptbFilterHzuD)
        Me.tabFilter.Controls.Add(Me.ptbFilterV)
        Me.tabFilter.Controls.Add(Me.ptbFilterDeff)
        Me.tabFilter.Controls.Add(Me.ptbFilterTopB)
        Me.tabFilter.Controls.Add(Me.ptbFilterTopA)
        Me.tabFilter.Controls.Add(Me.ptbFilterHopperB)
        Me.tabFilter.Controls.Add(Me.ptbFilterHopperA)
        Me.tabFilter.Controls.Add(Me.ptbFilterVentToTop)
        Me.tabFilter.Controls.Add(Me.ptbFilterHopperDiam)
        Me.tabFilter.Controls.Add(Me.ptbFilterHopperHeight)
        Me.tabFilter.Controls.Add(Me.ptbFilterVentHeight)
        Me.tabFilter.Controls.Add(Me.ptbFilterBodyHeight)
        Me.tabFilter.Controls.Add(Me.ptbFilterTopDiam)
        Me.tabFilter.Controls.Add(Me.picFilter)
        Me.Help.SetHelpKeyword(Me.tabFilter, resources.GetString("tabFilter.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.tabFilter, CType(resources.GetObject("tabFilter.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.tabFilter, "tabFilter")
        Me.tabFilter.Name = "tabFilter"
        Me.Help.SetShowHelp(Me.tabFilter, CType(resources.GetObject("tabFilter.ShowHelp"), Boolean))
        Me.tabFilter.UseVisualStyleBackColor = True
        '
        'ptbFilterVolume
        '
        resources.ApplyResources(Me.ptbFilterVolume, "ptbFilterVolume")
        Me.Help.SetHelpKeyword(Me.ptbFilterVolume, resources.GetString("ptbFilterVolume.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFilterVolume, CType(resources.GetObject("ptbFilterVolume.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbFilterVolume.Name = "ptbFilterVolume"
        Me.Help.SetShowHelp(Me.ptbFilterVolume, CType(resources.GetObject("ptbFilterVolume.ShowHelp"), Boolean))
        Me.ptbFilterVolume.TabStop = False
        Me.ptbFilterVolume.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFilterVolume.TextUnit = "m³"
        Me.ptbFilterVolume.TextValue = "0"
        Me.ptbFilterVolume.TextWidth = 40
        Me.ptbFilterVolume.UnitWidth = 20
        Me.ptbFilterVolume.Value = 0.0R
        '
        'lblFullEnvelop
        '
        resources.ApplyResources(Me.lblFullEnvelop, "lblFullEnvelop")
        Me.lblFullEnvelop.Name = "lblFullEnvelop"
        Me.Help.SetShowHelp(Me.lblFullEnvelop, CType(resources.GetObject("lblFullEnvelop.ShowHelp"), Boolean))
        '
        'lblFlameDirectionFilter
        '
        resources.ApplyResources(Me.lblFlameDirectionFilter, "lblFlameDirectionFilter")
        Me.Help.SetHelpKeyword(Me.lblFlameDirectionFilter, resources.GetString("lblFlameDirectionFilter.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.lblFlameDirectionFilter, CType(resources.GetObject("lblFlameDirectionFilter.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.lblFlameDirectionFilter.Name = "lblFlameDirectionFilter"
        Me.Help.SetShowHelp(Me.lblFlameDirectionFilter, CType(resources.GetObject("lblFlameDirectionFilter.ShowHelp"), Boolean))
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Help.SetHelpKeyword(Me.Label6, resources.GetString("Label6.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.Label6, CType(resources.GetObject("Label6.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Label6.Name = "Label6"
        Me.Help.SetShowHelp(Me.Label6, CType(resources.GetObject("Label6.ShowHelp"), Boolean))
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.chkFilterSymmetricVenting)
        Me.GroupBox7.Controls.Add(Me.rbFilterCylinder)
        Me.GroupBox7.Controls.Add(Me.rbFilterCube)
        Me.Help.SetHelpKeyword(Me.GroupBox7, resources.GetString("GroupBox7.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.GroupBox7, CType(resources.GetObject("GroupBox7.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.Help.SetShowHelp(Me.GroupBox7, CType(resources.GetObject("GroupBox7.ShowHelp"), Boolean))
        Me.GroupBox7.TabStop = False
        '
        'chkFilterSymmetricVenting
        '
        resources.ApplyResources(Me.chkFilterSymmetricVenting, "chkFilterSymmetricVenting")
        Me.chkFilterSymmetricVenting.Name = "chkFilterSymmetricVenting"
        Me.Help.SetShowHelp(Me.chkFilterSymmetricVenting, CType(resources.GetObject("chkFilterSymmetricVenting.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.chkFilterSymmetricVenting, resources.GetString("chkFilterSymmetricVenting.ToolTip"))
        Me.chkFilterSymmetricVenting.UseVisualStyleBackColor = True
        '
        'rbFilterCylinder
        '
        resources.ApplyResources(Me.rbFilterCylinder, "rbFilterCylinder")
        Me.rbFilterCylinder.Checked = True
        Me.rbFilterCylinder.Name = "rbFilterCylinder"
        Me.Help.SetShowHelp(Me.rbFilterCylinder, CType(resources.GetObject("rbFilterCylinder.ShowHelp"), Boolean))
        Me.rbFilterCylinder.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rbFilterCylinder, resources.GetString("rbFilterCylinder.ToolTip"))
        Me.rbFilterCylinder.UseVisualStyleBackColor = True
        '
        'rbFilterCube
        '
        resources.ApplyResources(Me.rbFilterCube, "rbFilterCube")
        Me.rbFilterCube.Name = "rbFilterCube"
        Me.Help.SetShowHelp(Me.rbFilterCube, CType(resources.GetObject("rbFilterCube.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.rbFilterCube, resources.GetString("rbFilterCube.ToolTip"))
        Me.rbFilterCube.UseVisualStyleBackColor = True
        '
        'ptbFilterVeff
        '
        resources.ApplyResources(Me.ptbFilterVeff, "ptbFilterVeff")
        Me.Help.SetHelpKeyword(Me.ptbFilterVeff, resources.GetString("ptbFilterVeff.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFilterVeff, CType(resources.GetObject("ptbFilterVeff.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbFilterVeff.Name = "ptbFilterVeff"
        Me.Help.SetShowHelp(Me.ptbFilterVeff, CType(resources.GetObject("ptbFilterVeff.ShowHelp"), Boolean))
        Me.ptbFilterVeff.TabStop = False
        Me.ptbFilterVeff.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFilterVeff.TextUnit = "m³"
        Me.ptbFilterVeff.TextValue = "0"
        Me.ptbFilterVeff.TextWidth = 40
        Me.ptbFilterVeff.UnitWidth = 20
        Me.ptbFilterVeff.Value = 0.0R
        '
        'ptbRH
        '
        Me.Help.SetHelpKeyword(Me.ptbRH, resources.GetString("ptbRH.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbRH, CType(resources.GetObject("ptbRH.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbRH, "ptbRH")
        Me.ptbRH.Name = "ptbRH"
        Me.Help.SetShowHelp(Me.ptbRH, CType(resources.GetObject("ptbRH.ShowHelp"), Boolean))
        Me.ptbRH.TabStop = False
        Me.ptbRH.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbRH.TextUnit = "m"
        Me.ptbRH.TextValue = "0"
        Me.ptbRH.TextWidth = 40
        Me.ptbRH.UnitWidth = 20
        Me.ptbRH.Value = 0.0R
        '
        'ptbL2
        '
        Me.Help.SetHelpKeyword(Me.ptbL2, resources.GetString("ptbL2.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbL2, CType(resources.GetObject("ptbL2.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbL2, "ptbL2")
        Me.ptbL2.Name = "ptbL2"
        Me.Help.SetShowHelp(Me.ptbL2, CType(resources.GetObject("ptbL2.ShowHelp"), Boolean))
        Me.ptbL2.TabStop = False
        Me.ptbL2.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbL2.TextUnit = "m"
        Me.ptbL2.TextValue = "0"
        Me.ptbL2.TextWidth = 40
        Me.ptbL2.UnitWidth = 20
        Me.ptbL2.Value = 0.0R
        '
        'ptbL1
        '
        Me.Help.SetHelpKeyword(Me.ptbL1, resources.GetString("ptbL1.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbL1, CType(resources.GetObject("ptbL1.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbL1, "ptbL1")
        Me.ptbL1.Name = "ptbL1"
        Me.Help.SetShowHelp(Me.ptbL1, CType(resources.GetObject("ptbL1.ShowHelp"), Boolean))
        Me.ptbL1.TabStop = False
        Me.ptbL1.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbL1.TextUnit = "m"
        Me.ptbL1.TextValue = "0"
        Me.ptbL1.TextWidth = 40
        Me.ptbL1.UnitWidth = 20
        Me.ptbL1.Value = 0.0R
        '
        'ptbEnvelopVolume
        '
        resources.ApplyResources(Me.ptbEnvelopVolume, "ptbEnvelopVolume")
        Me.Help.SetHelpKeyword(Me.ptbEnvelopVolume, resources.GetString("ptbEnvelopVolume.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbEnvelopVolume, CType(resources.GetObject("ptbEnvelopVolume.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbEnvelopVolume.Name = "ptbEnvelopVolume"
        Me.Help.SetShowHelp(Me.ptbEnvelopVolume, CType(resources.GetObject("ptbEnvelopVolume.ShowHelp"), Boolean))
        Me.ptbEnvelopVolume.TabStop = False
        Me.ptbEnvelopVolume.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbEnvelopVolume.TextUnit = "m³"
        Me.ptbEnvelopVolume.TextValue = "0"
        Me.ptbEnvelopVolume.TextWidth = 40
        Me.ptbEnvelopVolume.UnitWidth = 20
        Me.ptbEnvelopVolume.Value = 0.0R
        '
        'ptbFilterFl
        '
        Me.ptbFilterFl.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbFilterFl, resources.GetString("ptbFilterFl.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFilterFl, CType(resources.GetObject("ptbFilterFl.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbFilterFl, "ptbFilterFl")
        Me.ptbFilterFl.Name = "ptbFilterFl"
        Me.Help.SetShowHelp(Me.ptbFilterFl, CType(resources.GetObject("ptbFilterFl.ShowHelp"), Boolean))
        Me.ptbFilterFl.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFilterFl.TextUnit = "m"
        Me.ptbFilterFl.TextValue = "0"
        Me.ptbFilterFl.TextWidth = 56
        Me.ptbFilterFl.UnitWidth = 15
        Me.ptbFilterFl.Value = 0.0R
        '
        'ptbDirtyAirVolume
        '
        resources.ApplyResources(Me.ptbDirtyAirVolume, "ptbDirtyAirVolume")
        Me.Help.SetHelpKeyword(Me.ptbDirtyAirVolume, resources.GetString("ptbDirtyAirVolume.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbDirtyAirVolume, CType(resources.GetObject("ptbDirtyAirVolume.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbDirtyAirVolume.Name = "ptbDirtyAirVolume"
        Me.Help.SetShowHelp(Me.ptbDirtyAirVolume, CType(resources.GetObject("ptbDirtyAirVolume.ShowHelp"), Boolean))
        Me.ptbDirtyAirVolume.TabStop = False
        Me.ptbDirtyAirVolume.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbDirtyAirVolume.TextUnit = "m³"
        Me.ptbDirtyAirVolume.TextValue = "0"
        Me.ptbDirtyAirVolume.TextWidth = 40
        Me.ptbDirtyAirVolume.UnitWidth = 20
        Me.ptbDirtyAirVolume.Value = 0.0R
        '
        'ptbCleanAirVolume
        '
        resources.ApplyResources(Me.ptbCleanAirVolume, "ptbCleanAirVolume")
        Me.Help.SetHelpKeyword(Me.ptbCleanAirVolume, resources.GetString("ptbCleanAirVolume.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbCleanAirVolume, CType(resources.GetObject("ptbCleanAirVolume.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbCleanAirVolume.Name = "ptbCleanAirVolume"
        Me.Help.SetShowHelp(Me.ptbCleanAirVolume, CType(resources.GetObject("ptbCleanAirVolume.ShowHelp"), Boolean))
        Me.ptbCleanAirVolume.TabStop = False
        Me.ptbCleanAirVolume.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbCleanAirVolume.TextUnit = "m³"
        Me.ptbCleanAirVolume.TextValue = "0"
        Me.ptbCleanAirVolume.TextWidth = 40
        Me.ptbCleanAirVolume.UnitWidth = 20
        Me.ptbCleanAirVolume.Value = 0.0R
        '
        'ptbFilterCleanHeight
        '
        Me.ptbFilterCleanHeight.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbFilterCleanHeight, resources.GetString("ptbFilterCleanHeight.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFilterCleanHeight, CType(resources.GetObject("ptbFilterCleanHeight.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbFilterCleanHeight, "ptbFilterCleanHeight")
        Me.ptbFilterCleanHeight.Name = "ptbFilterCleanHeight"
        Me.Help.SetShowHelp(Me.ptbFilterCleanHeight, CType(resources.GetObject("ptbFilterCleanHeight.ShowHelp"), Boolean))
        Me.ptbFilterCleanHeight.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFilterCleanHeight.TextUnit = "m"
        Me.ptbFilterCleanHeight.TextValue = "0"
        Me.ptbFilterCleanHeight.TextWidth = 56
        Me.ptbFilterCleanHeight.UnitWidth = 15
        Me.ptbFilterCleanHeight.Value = 0.0R
        '
        'ptbFilterLeff
        '
        resources.ApplyResources(Me.ptbFilterLeff, "ptbFilterLeff")
        Me.Help.SetHelpKeyword(Me.ptbFilterLeff, resources.GetString("ptbFilterLeff.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFilterLeff, CType(resources.GetObject("ptbFilterLeff.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbFilterLeff.Name = "ptbFilterLeff"
        Me.Help.SetShowHelp(Me.ptbFilterLeff, CType(resources.GetObject("ptbFilterLeff.ShowHelp"), Boolean))
        Me.ptbFilterLeff.TabStop = False
        Me.ptbFilterLeff.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFilterLeff.TextUnit = "m"
        Me.ptbFilterLeff.TextValue = "0"
        Me.ptbFilterLeff.TextWidth = 40
        Me.ptbFilterLeff.UnitWidth = 20
        Me.ptbFilterLeff.Value = 0.0R
        '
        'ptbFilterHzuD
        '
        resources.ApplyResources(Me.ptbFilterHzuD, "ptbFilterHzuD")
        Me.Help.SetHelpKeyword(Me.ptbFilterHzuD, resources.GetString("ptbFilterHzuD.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFilterHzuD, CType(resources.GetObject("ptbFilterHzuD.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbFilterHzuD.Name = "ptbFilterHzuD"
        Me.Help.SetShowHelp(Me.ptbFilterHzuD, CType(resources.GetObject("ptbFilterHzuD.ShowHelp"), Boolean))
        Me.ptbFilterHzuD.TabStop = False
        Me.ptbFilterHzuD.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFilterHzuD.TextUnit = ""
        Me.ptbFilterHzuD.TextValue = "0"
        Me.ptbFilterHzuD.TextWidth = 40
        Me.ptbFilterHzuD.UnitWidth = 20
        Me.ptbFilterHzuD.Value = 0.0R
        '
        'ptbFilterV
        '
        resources.ApplyResources(Me.ptbFilterV, "ptbFilterV")
        Me.Help.SetHelpKeyword(Me.ptbFilterV, resources.GetString("ptbFilterV.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFilterV, CType(resources.GetObject("ptbFilterV.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbFilterV.Name = "ptbFilterV"
        Me.Help.SetShowHelp(Me.ptbFilterV, CType(resources.GetObject("ptbFilterV.ShowHelp"), Boolean))
        Me.ptbFilterV.TabStop = False
        Me.ptbFilterV.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFilterV.TextUnit = "m³"
        Me.ptbFilterV.TextValue = "0"
        Me.ptbFilterV.TextWidth = 40
        Me.ptbFilterV.UnitWidth = 20
        Me.ptbFilterV.Value = 0.0R
        '
        'ptbFilterDeff
        '
        resources.ApplyResources(Me.ptbFilterDeff, "ptbFilterDeff")
        Me.Help.SetHelpKeyword(Me.ptbFilterDeff, resources.GetString("ptbFilterDeff.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFilterDeff, CType(resources.GetObject("ptbFilterDeff.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbFilterDeff.Name = "ptbFilterDeff"
        Me.Help.SetShowHelp(Me.ptbFilterDeff, CType(resources.GetObject("ptbFilterDeff.ShowHelp"), Boolean))
        Me.ptbFilterDeff.TabStop = False
        Me.ptbFilterDeff.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFilterDeff.TextUnit = "m"
        Me.ptbFilterDeff.TextValue = "0"
        Me.ptbFilterDeff.TextWidth = 40
        Me.ptbFilterDeff.UnitWidth = 20
        Me.ptbFilterDeff.Value = 0.0R
        '
        'ptbFilterTopB
        '
        Me.ptbFilterTopB.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbFilterTopB, resources.GetString("ptbFilterTopB.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFilterTopB, CType(resources.GetObject("ptbFilterTopB.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbFilterTopB, "ptbFilterTopB")
        Me.ptbFilterTopB.Name = "ptbFilterTopB"
        Me.Help.SetShowHelp(Me.ptbFilterTopB, CType(resources.GetObject("ptbFilterTopB.ShowHelp"), Boolean))
        Me.ptbFilterTopB.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFilterTopB.TextUnit = "m"
        Me.ptbFilterTopB.TextValue = "0"
        Me.ptbFilterTopB.TextWidth = 56
        Me.ptbFilterTopB.UnitWidth = 15
        Me.ptbFilterTopB.Value = 0.0R
        '
        'ptbFilterTopA
        '
        Me.ptbFilterTopA.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbFilterTopA, resources.GetString("ptbFilterTopA.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFilterTopA, CType(resources.GetObject("ptbFilterTopA.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbFilterTopA, "ptbFilterTopA")
        Me.ptbFilterTopA.Name = "ptbFilterTopA"
        Me.Help.SetShowHelp(Me.ptbFilterTopA, CType(resources.GetObject("ptbFilterTopA.ShowHelp"), Boolean))
        Me.ptbFilterTopA.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFilterTopA.TextUnit = "m"
        Me.ptbFilterTopA.TextValue = "0"
        Me.ptbFilterTopA.TextWidth = 56
        Me.ptbFilterTopA.UnitWidth = 15
        Me.ptbFilterTopA.Value = 0.0R
        '
        'ptbFilterHopperB
        '
        Me.ptbFilterHopperB.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbFilterHopperB, resources.GetString("ptbFilterHopperB.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFilterHopperB, CType(resources.GetObject("ptbFilterHopperB.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbFilterHopperB, "ptbFilterHopperB")
        Me.ptbFilterHopperB.Name = "ptbFilterHopperB"
        Me.Help.SetShowHelp(Me.ptbFilterHopperB, CType(resources.GetObject("ptbFilterHopperB.ShowHelp"), Boolean))
        Me.ptbFilterHopperB.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFilterHopperB.TextUnit = "m"
        Me.ptbFilterHopperB.TextValue = "0"
        Me.ptbFilterHopperB.TextWidth = 56
        Me.ptbFilterHopperB.UnitWidth = 15
        Me.ptbFilterHopperB.Value = 0.0R
        '
        'ptbFilterHopperA
        '
        Me.ptbFilterHopperA.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbFilterHopperA, resources.GetString("ptbFilterHopperA.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFilterHopperA, CType(resources.GetObject("ptbFilterHopperA.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbFilterHopperA, "ptbFilterHopperA")
        Me.ptbFilterHopperA.Name = "ptbFilterHopperA"
        Me.Help.SetShowHelp(Me.ptbFilterHopperA, CType(resources.GetObject("ptbFilterHopperA.ShowHelp"), Boolean))
        Me.ptbFilterHopperA.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFilterHopperA.TextUnit = "m"
        Me.ptbFilterHopperA.TextValue = "0"
        Me.ptbFilterHopperA.TextWidth = 56
        Me.ptbFilterHopperA.UnitWidth = 15
        Me.ptbFilterHopperA.Value = 0.0R
        '
        'ptbFilterVentToTop
        '
        Me.ptbFilterVentToTop.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbFilterVentToTop, resources.GetString("ptbFilterVentToTop.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFilterVentToTop, CType(resources.GetObject("ptbFilterVentToTop.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbFilterVentToTop, "ptbFilterVentToTop")
        Me.ptbFilterVentToTop.Name = "ptbFilterVentToTop"
        Me.Help.SetShowHelp(Me.ptbFilterVentToTop, CType(resources.GetObject("ptbFilterVentToTop.ShowHelp"), Boolean))
        Me.ptbFilterVentToTop.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFilterVentToTop.TextUnit = "m"
        Me.ptbFilterVentToTop.TextValue = "0"
        Me.ptbFilterVentToTop.TextWidth = 56
        Me.ptbFilterVentToTop.UnitWidth = 15
        Me.ptbFilterVentToTop.Value = 0.0R
        '
        'ptbFilterHopperDiam
        '
        Me.ptbFilterHopperDiam.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbFilterHopperDiam, resources.GetString("ptbFilterHopperDiam.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFilterHopperDiam, CType(resources.GetObject("ptbFilterHopperDiam.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbFilterHopperDiam, "ptbFilterHopperDiam")
        Me.ptbFilterHopperDiam.Name = "ptbFilterHopperDiam"
        Me.Help.SetShowHelp(Me.ptbFilterHopperDiam, CType(resources.GetObject("ptbFilterHopperDiam.ShowHelp"), Boolean))
        Me.ptbFilterHopperDiam.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFilterHopperDiam.TextUnit = "m"
        Me.ptbFilterHopperDiam.TextValue = "0"
        Me.ptbFilterHopperDiam.TextWidth = 56
        Me.ptbFilterHopperDiam.UnitWidth = 15
        Me.ptbFilterHopperDiam.Value = 0.0R
        '
        'ptbFilterHopperHeight
        '
        Me.ptbFilterHopperHeight.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbFilterHopperHeight, resources.GetString("ptbFilterHopperHeight.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFilterHopperHeight, CType(resources.GetObject("ptbFilterHopperHeight.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbFilterHopperHeight, "ptbFilterHopperHeight")
        Me.ptbFilterHopperHeight.Name = "ptbFilterHopperHeight"
        Me.Help.SetShowHelp(Me.ptbFilterHopperHeight, CType(resources.GetObject("ptbFilterHopperHeight.ShowHelp"), Boolean))
        Me.ptbFilterHopperHeight.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFilterHopperHeight.TextUnit = "m"
        Me.ptbFilterHopperHeight.TextValue = "0"
        Me.ptbFilterHopperHeight.TextWidth = 56
        Me.ptbFilterHopperHeight.UnitWidth = 15
        Me.ptbFilterHopperHeight.Value = 0.0R
        '
        'ptbFilterVentHeight
        '
        Me.ptbFilterVentHeight.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbFilterVentHeight, resources.GetString("ptbFilterVentHeight.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFilterVentHeight, CType(resources.GetObject("ptbFilterVentHeight.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbFilterVentHeight, "ptbFilterVentHeight")
        Me.ptbFilterVentHeight.Name = "ptbFilterVentHeight"
        Me.Help.SetShowHelp(Me.ptbFilterVentHeight, CType(resources.GetObject("ptbFilterVentHeight.ShowHelp"), Boolean))
        Me.ptbFilterVentHeight.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFilterVentHeight.TextUnit = "m"
        Me.ptbFilterVentHeight.TextValue = "0"
        Me.ptbFilterVentHeight.TextWidth = 56
        Me.ptbFilterVentHeight.UnitWidth = 15
        Me.ptbFilterVentHeight.Value = 0.0R
        '
        'ptbFilterBodyHeight
        '
        Me.ptbFilterBodyHeight.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbFilterBodyHeight, resources.GetString("ptbFilterBodyHeight.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFilterBodyHeight, CType(resources.GetObject("ptbFilterBodyHeight.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbFilterBodyHeight, "ptbFilterBodyHeight")
        Me.ptbFilterBodyHeight.Name = "ptbFilterBodyHeight"
        Me.Help.SetShowHelp(Me.ptbFilterBodyHeight, CType(resources.GetObject("ptbFilterBodyHeight.ShowHelp"), Boolean))
        Me.ptbFilterBodyHeight.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFilterBodyHeight.TextUnit = "m"
        Me.ptbFilterBodyHeight.TextValue = "0"
        Me.ptbFilterBodyHeight.TextWidth = 56
        Me.ptbFilterBodyHeight.UnitWidth = 15
        Me.ptbFilterBodyHeight.Value = 0.0R
        '
        'ptbFilterTopDiam
        '
        Me.ptbFilterTopDiam.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbFilterTopDiam, resources.GetString("ptbFilterTopDiam.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbFilterTopDiam, CType(resources.GetObject("ptbFilterTopDiam.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbFilterTopDiam, "ptbFilterTopDiam")
        Me.ptbFilterTopDiam.Name = "ptbFilterTopDiam"
        Me.Help.SetShowHelp(Me.ptbFilterTopDiam, CType(resources.GetObject("ptbFilterTopDiam.ShowHelp"), Boolean))
        Me.ptbFilterTopDiam.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbFilterTopDiam.TextUnit = "m"
        Me.ptbFilterTopDiam.TextValue = "0"
        Me.ptbFilterTopDiam.TextWidth = 56
        Me.ptbFilterTopDiam.UnitWidth = 15
        Me.ptbFilterTopDiam.Value = 0.0R
        '
        'tabCyclone
        '
        Me.tabCyclone.Controls.Add(Me.rbCycloneTopVenting)
        Me.tabCyclone.Controls.Add(Me.rbCycloneSideVenting)
        Me.tabCyclone.Controls.Add(Me.rbCycloneTubeVenting)
        Me.tabCyclone.Controls.Add(Me.ptbCycloneVentToTop)
        Me.tabCyclone.Controls.Add(Me.ptbCycloneVentHeight)
        Me.tabCyclone.Controls.Add(Me.ptbCycloneAe)
        Me.tabCyclone.Controls.Add(Me.ptbCycloneVentDuctLength)
        Me.tabCyclone.Controls.Add(Me.ptbCycloneL)
        Me.tabCyclone.Controls.Add(Me.ptbCycloneHzuD)
        Me.tabCyclone.Controls.Add(Me.ptbCycloneV)
        Me.tabCyclone.Controls.Add(Me.ptbCycloneD)
        Me.tabCyclone.Controls.Add(Me.ptbCycloneAirOutHeight)
        Me.tabCyclone.Controls.Add(Me.ptbCycloneAirOutTopHeight)
        Me.tabCyclone.Controls.Add(Me.ptbCycloneCylinderHeight)
        Me.tabCyclone.Controls.Add(Me.ptbCycloneConicHeight)
        Me.tabCyclone.Controls.Add(Me.ptbCycloneSettlingHeight)
        Me.tabCyclone.Controls.Add(Me.ptbCycloneSettlingDiameterBottom)
        Me.tabCyclone.Controls.Add(Me.ptbCycloneConicDiameter)
        Me.tabCyclone.Controls.Add(Me.ptbCycloneSettlingDiameterTop)
        Me.tabCyclone.Controls.Add(Me.ptbCycloneAirOutDiameterBottom)
        Me.tabCyclone.Controls.Add(Me.ptbCycloneCylinderDiameter)
        Me.tabCyclone.Controls.Add(Me.ptbCycloneAirOutDiameterTop)
        Me.tabCyclone.Controls.Add(Me.picCyclone)
        Me.Help.SetHelpKeyword(Me.tabCyclone, resources.GetString("tabCyclone.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.tabCyclone, CType(resources.GetObject("tabCyclone.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.tabCyclone, "tabCyclone")
        Me.tabCyclone.Name = "tabCyclone"
        Me.Help.SetShowHelp(Me.tabCyclone, CType(resources.GetObject("tabCyclone.ShowHelp"), Boolean))
        Me.tabCyclone.UseVisualStyleBackColor = True
        '
        'rbCycloneTopVenting
        '
        resources.ApplyResources(Me.rbCycloneTopVenting, "rbCycloneTopVenting")
        Me.rbCycloneTopVenting.Name = "rbCycloneTopVenting"
        Me.Help.SetShowHelp(Me.rbCycloneTopVenting, CType(resources.GetObject("rbCycloneTopVenting.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.rbCycloneTopVenting, resources.GetString("rbCycloneTopVenting.ToolTip"))
        Me.rbCycloneTopVenting.UseVisualStyleBackColor = True
        '
        'rbCycloneSideVenting
        '
        resources.ApplyResources(Me.rbCycloneSideVenting, "rbCycloneSideVenting")
        Me.rbCycloneSideVenting.Name = "rbCycloneSideVenting"
        Me.Help.SetShowHelp(Me.rbCycloneSideVenting, CType(resources.GetObject("rbCycloneSideVenting.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.rbCycloneSideVenting, resources.GetString("rbCycloneSideVenting.ToolTip"))
        Me.rbCycloneSideVenting.UseVisualStyleBackColor = True
        '
        'rbCycloneTubeVenting
        '
        resources.ApplyResources(Me.rbCycloneTubeVenting, "rbCycloneTubeVenting")
        Me.rbCycloneTubeVenting.Checked = True
        Me.rbCycloneTubeVenting.Name = "rbCycloneTubeVenting"
        Me.Help.SetShowHelp(Me.rbCycloneTubeVenting, CType(resources.GetObject("rbCycloneTubeVenting.ShowHelp"), Boolean))
        Me.rbCycloneTubeVenting.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rbCycloneTubeVenting, resources.GetString("rbCycloneTubeVenting.ToolTip"))
        Me.rbCycloneTubeVenting.UseVisualStyleBackColor = True
        '
        'ptbCycloneVentToTop
        '
        Me.ptbCycloneVentToTop.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbCycloneVentToTop, resources.GetString("ptbCycloneVentToTop.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbCycloneVentToTop, CType(resources.GetObject("ptbCycloneVentToTop.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbCycloneVentToTop, "ptbCycloneVentToTop")
        Me.ptbCycloneVentToTop.Name = "ptbCycloneVentToTop"
        Me.Help.SetShowHelp(Me.ptbCycloneVentToTop, CType(resources.GetObject("ptbCycloneVentToTop.ShowHelp"), Boolean))
        Me.ptbCycloneVentToTop.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbCycloneVentToTop.TextUnit = "m"
        Me.ptbCycloneVentToTop.TextValue = "0"
        Me.ptbCycloneVentToTop.TextWidth = 56
        Me.ptbCycloneVentToTop.UnitWidth = 15
        Me.ptbCycloneVentToTop.Value = 0.0R
        '
        'ptbCycloneVentHeight
        '
        Me.ptbCycloneVentHeight.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbCycloneVentHeight, resources.GetString("ptbCycloneVentHeight.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbCycloneVentHeight, CType(resources.GetObject("ptbCycloneVentHeight.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbCycloneVentHeight, "ptbCycloneVentHeight")
        Me.ptbCycloneVentHeight.Name = "ptbCycloneVentHeight"
        Me.Help.SetShowHelp(Me.ptbCycloneVentHeight, CType(resources.GetObject("ptbCycloneVentHeight.ShowHelp"), Boolean))
        Me.ptbCycloneVentHeight.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbCycloneVentHeight.TextUnit = "m"
        Me.ptbCycloneVentHeight.TextValue = "0"
        Me.ptbCycloneVentHeight.TextWidth = 56
        Me.ptbCycloneVentHeight.UnitWidth = 15
        Me.ptbCycloneVentHeight.Value = 0.0R
        '
        'ptbCycloneAe
        '
        resources.ApplyResources(Me.ptbCycloneAe, "ptbCycloneAe")
        Me.Help.SetHelpKeyword(Me.ptbCycloneAe, resources.GetString("ptbCycloneAe.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbCycloneAe, CType(resources.GetObject("ptbCycloneAe.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbCycloneAe.Name = "ptbCycloneAe"
        Me.Help.SetShowHelp(Me.ptbCycloneAe, CType(resources.GetObject("ptbCycloneAe.ShowHelp"), Boolean))
        Me.ptbCycloneAe.TabStop = False
        Me.ptbCycloneAe.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbCycloneAe.TextUnit = "m²"
        Me.ptbCycloneAe.TextValue = "0"
        Me.ptbCycloneAe.TextWidth = 40
        Me.ptbCycloneAe.UnitWidth = 20
        Me.ptbCycloneAe.Value = 0.0R
        '
        'ptbCycloneVentDuctLength
        '
        resources.ApplyResources(Me.ptbCycloneVentDuctLength, "ptbCycloneVentDuctLength")
        Me.Help.SetHelpKeyword(Me.ptbCycloneVentDuctLength, resources.GetString("ptbCycloneVentDuctLength.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbCycloneVentDuctLength, CType(resources.GetObject("ptbCycloneVentDuctLength.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbCycloneVentDuctLength.Name = "ptbCycloneVentDuctLength"
        Me.Help.SetShowHelp(Me.ptbCycloneVentDuctLength, CType(resources.GetObject("ptbCycloneVentDuctLength.ShowHelp"), Boolean))
        Me.ptbCycloneVentDuctLength.TabStop = False
        Me.ptbCycloneVentDuctLength.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbCycloneVentDuctLength.TextUnit = "m"
        Me.ptbCycloneVentDuctLength.TextValue = "0"
        Me.ptbCycloneVentDuctLength.TextWidth = 40
        Me.ptbCycloneVentDuctLength.UnitWidth = 20
        Me.ptbCycloneVentDuctLength.Value = 0.0R
        '
        'ptbCycloneL
        '
        resources.ApplyResources(Me.ptbCycloneL, "ptbCycloneL")
        Me.Help.SetHelpKeyword(Me.ptbCycloneL, resources.GetString("ptbCycloneL.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbCycloneL, CType(resources.GetObject("ptbCycloneL.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbCycloneL.Name = "ptbCycloneL"
        Me.Help.SetShowHelp(Me.ptbCycloneL, CType(resources.GetObject("ptbCycloneL.ShowHelp"), Boolean))
        Me.ptbCycloneL.TabStop = False
        Me.ptbCycloneL.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbCycloneL.TextUnit = "m"
        Me.ptbCycloneL.TextValue = "0"
        Me.ptbCycloneL.TextWidth = 40
        Me.ptbCycloneL.UnitWidth = 20
        Me.ptbCycloneL.Value = 0.0R
        '
        'ptbCycloneHzuD
        '
        resources.ApplyResources(Me.ptbCycloneHzuD, "ptbCycloneHzuD")
        Me.Help.SetHelpKeyword(Me.ptbCycloneHzuD, resources.GetString("ptbCycloneHzuD.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbCycloneHzuD, CType(resources.GetObject("ptbCycloneHzuD.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbCycloneHzuD.Name = "ptbCycloneHzuD"
        Me.Help.SetShowHelp(Me.ptbCycloneHzuD, CType(resources.GetObject("ptbCycloneHzuD.ShowHelp"), Boolean))
        Me.ptbCycloneHzuD.TabStop = False
        Me.ptbCycloneHzuD.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbCycloneHzuD.TextUnit = ""
        Me.ptbCycloneHzuD.TextValue = "0"
        Me.ptbCycloneHzuD.TextWidth = 40
        Me.ptbCycloneHzuD.UnitWidth = 20
        Me.ptbCycloneHzuD.Value = 0.0R
        '
        'ptbCycloneV
        '
        resources.ApplyResources(Me.ptbCycloneV, "ptbCycloneV")
        Me.Help.SetHelpKeyword(Me.ptbCycloneV, resources.GetString("ptbCycloneV.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbCycloneV, CType(resources.GetObject("ptbCycloneV.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbCycloneV.Name = "ptbCycloneV"
        Me.Help.SetShowHelp(Me.ptbCycloneV, CType(resources.GetObject("ptbCycloneV.ShowHelp"), Boolean))
        Me.ptbCycloneV.TabStop = False
        Me.ptbCycloneV.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbCycloneV.TextUnit = "m³"
        Me.ptbCycloneV.TextValue = "0"
        Me.ptbCycloneV.TextWidth = 40
        Me.ptbCycloneV.UnitWidth = 20
        Me.ptbCycloneV.Value = 0.0R
        '
        'ptbCycloneD
        '
        resources.ApplyResources(Me.ptbCycloneD, "ptbCycloneD")
        Me.Help.SetHelpKeyword(Me.ptbCycloneD, resources.GetString("ptbCycloneD.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbCycloneD, CType(resources.GetObject("ptbCycloneD.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbCycloneD.Name = "ptbCycloneD"
        Me.Help.SetShowHelp(Me.ptbCycloneD, CType(resources.GetObject("ptbCycloneD.ShowHelp"), Boolean))
        Me.ptbCycloneD.TabStop = False
        Me.ptbCycloneD.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbCycloneD.TextUnit = "m"
        Me.ptbCycloneD.TextValue = "0"
        Me.ptbCycloneD.TextWidth = 40
        Me.ptbCycloneD.UnitWidth = 20
        Me.ptbCycloneD.Value = 0.0R
        '
        'ptbCycloneAirOutHeight
        '
        Me.ptbCycloneAirOutHeight.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbCycloneAirOutHeight, resources.GetString("ptbCycloneAirOutHeight.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbCycloneAirOutHeight, CType(resources.GetObject("ptbCycloneAirOutHeight.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbCycloneAirOutHeight, "ptbCycloneAirOutHeight")
        Me.ptbCycloneAirOutHeight.Name = "ptbCycloneAirOutHeight"
        Me.Help.SetShowHelp(Me.ptbCycloneAirOutHeight, CType(resources.GetObject("ptbCycloneAirOutHeight.ShowHelp"), Boolean))
        Me.ptbCycloneAirOutHeight.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbCycloneAirOutHeight.TextUnit = "m"
        Me.ptbCycloneAirOutHeight.TextValue = "0"
        Me.ptbCycloneAirOutHeight.TextWidth = 56
        Me.ptbCycloneAirOutHeight.UnitWidth = 15
        Me.ptbCycloneAirOutHeight.Value = 0.0R
        '
        'ptbCycloneAirOutTopHeight
        '
        Me.ptbCycloneAirOutTopHeight.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbCycloneAirOutTopHeight, resources.GetString("ptbCycloneAirOutTopHeight.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbCycloneAirOutTopHeight, CType(resources.GetObject("ptbCycloneAirOutTopHeight.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbCycloneAirOutTopHeight, "ptbCycloneAirOutTopHeight")
        Me.ptbCycloneAirOutTopHeight.Name = "ptbCycloneAirOutTopHeight"
        Me.Help.SetShowHelp(Me.ptbCycloneAirOutTopHeight, CType(resources.GetObject("ptbCycloneAirOutTopHeight.ShowHelp"), Boolean))
        Me.ptbCycloneAirOutTopHeight.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbCycloneAirOutTopHeight.TextUnit = "m"
        Me.ptbCycloneAirOutTopHeight.TextValue = "0"
        Me.ptbCycloneAirOutTopHeight.TextWidth = 56
        Me.ptbCycloneAirOutTopHeight.UnitWidth = 15
        Me.ptbCycloneAirOutTopHeight.Value = 0.0R
        '
        'ptbCycloneCylinderHeight
        '
        Me.ptbCycloneCylinderHeight.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbCycloneCylinderHeight, resources.GetString("ptbCycloneCylinderHeight.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbCycloneCylinderHeight, CType(resources.GetObject("ptbCycloneCylinderHeight.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbCycloneCylinderHeight, "ptbCycloneCylinderHeight")
        Me.ptbCycloneCylinderHeight.Name = "ptbCycloneCylinderHeight"
        Me.Help.SetShowHelp(Me.ptbCycloneCylinderHeight, CType(resources.GetObject("ptbCycloneCylinderHeight.ShowHelp"), Boolean))
        Me.ptbCycloneCylinderHeight.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbCycloneCylinderHeight.TextUnit = "m"
        Me.ptbCycloneCylinderHeight.TextValue = "0"
        Me.ptbCycloneCylinderHeight.TextWidth = 56
        Me.ptbCycloneCylinderHeight.UnitWidth = 15
        Me.ptbCycloneCylinderHeight.Value = 0.0R
        '
        'ptbCycloneConicHeight
        '
        Me.ptbCycloneConicHeight.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbCycloneConicHeight, resources.GetString("ptbCycloneConicHeight.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbCycloneConicHeight, CType(resources.GetObject("ptbCycloneConicHeight.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbCycloneConicHeight, "ptbCycloneConicHeight")
        Me.ptbCycloneConicHeight.Name = "ptbCycloneConicHeight"
        Me.Help.SetShowHelp(Me.ptbCycloneConicHeight, CType(resources.GetObject("ptbCycloneConicHeight.ShowHelp"), Boolean))
        Me.ptbCycloneConicHeight.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbCycloneConicHeight.TextUnit = "m"
        Me.ptbCycloneConicHeight.TextValue = "0"
        Me.ptbCycloneConicHeight.TextWidth = 56
        Me.ptbCycloneConicHeight.UnitWidth = 15
        Me.ptbCycloneConicHeight.Value = 0.0R
        '
        'ptbCycloneSettlingHeight
        '
        Me.ptbCycloneSettlingHeight.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbCycloneSettlingHeight, resources.GetString("ptbCycloneSettlingHeight.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbCycloneSettlingHeight, CType(resources.GetObject("ptbCycloneSettlingHeight.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbCycloneSettlingHeight, "ptbCycloneSettlingHeight")
        Me.ptbCycloneSettlingHeight.Name = "ptbCycloneSettlingHeight"
        Me.Help.SetShowHelp(Me.ptbCycloneSettlingHeight, CType(resources.GetObject("ptbCycloneSettlingHeight.ShowHelp"), Boolean))
        Me.ptbCycloneSettlingHeight.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbCycloneSettlingHeight.TextUnit = "m"
        Me.ptbCycloneSettlingHeight.TextValue = "0"
        Me.ptbCycloneSettlingHeight.TextWidth = 56
        Me.ptbCycloneSettlingHeight.UnitWidth = 15
        Me.ptbCycloneSettlingHeight.Value = 0.0R
        '
        'ptbCycloneSettlingDiameterBottom
        '
        Me.ptbCycloneSettlingDiameterBottom.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbCycloneSettlingDiameterBottom, resources.GetString("ptbCycloneSettlingDiameterBottom.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbCycloneSettlingDiameterBottom, CType(resources.GetObject("ptbCycloneSettlingDiameterBottom.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbCycloneSettlingDiameterBottom, "ptbCycloneSettlingDiameterBottom")
        Me.ptbCycloneSettlingDiameterBottom.Name = "ptbCycloneSettlingDiameterBottom"
        Me.Help.SetShowHelp(Me.ptbCycloneSettlingDiameterBottom, CType(resources.GetObject("ptbCycloneSettlingDiameterBottom.ShowHelp"), Boolean))
        Me.ptbCycloneSettlingDiameterBottom.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbCycloneSettlingDiameterBottom.TextUnit = "m"
        Me.ptbCycloneSettlingDiameterBottom.TextValue = "0"
        Me.ptbCycloneSettlingDiameterBottom.TextWidth = 56
        Me.ptbCycloneSettlingDiameterBottom.UnitWidth = 15
        Me.ptbCycloneSettlingDiameterBottom.Value = 0.0R
        '
        'ptbCycloneConicDiameter
        '
        Me.ptbCycloneConicDiameter.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbCycloneConicDiameter, resources.GetString("ptbCycloneConicDiameter.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbCycloneConicDiameter, CType(resources.GetObject("ptbCycloneConicDiameter.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbCycloneConicDiameter, "ptbCycloneConicDiameter")
        Me.ptbCycloneConicDiameter.Name = "ptbCycloneConicDiameter"
        Me.Help.SetShowHelp(Me.ptbCycloneConicDiameter, CType(resources.GetObject("ptbCycloneConicDiameter.ShowHelp"), Boolean))
        Me.ptbCycloneConicDiameter.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbCycloneConicDiameter.TextUnit = "m"
        Me.ptbCycloneConicDiameter.TextValue = "0"
        Me.ptbCycloneConicDiameter.TextWidth = 56
        Me.ptbCycloneConicDiameter.UnitWidth = 15
        Me.ptbCycloneConicDiameter.Value = 0.0R
        '
        'ptbCycloneSettlingDiameterTop
        '
        Me.ptbCycloneSettlingDiameterTop.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbCycloneSettlingDiameterTop, resources.GetString("ptbCycloneSettlingDiameterTop.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbCycloneSettlingDiameterTop, CType(resources.GetObject("ptbCycloneSettlingDiameterTop.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbCycloneSettlingDiameterTop, "ptbCycloneSettlingDiameterTop")
        Me.ptbCycloneSettlingDiameterTop.Name = "ptbCycloneSettlingDiameterTop"
        Me.Help.SetShowHelp(Me.ptbCycloneSettlingDiameterTop, CType(resources.GetObject("ptbCycloneSettlingDiameterTop.ShowHelp"), Boolean))
        Me.ptbCycloneSettlingDiameterTop.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbCycloneSettlingDiameterTop.TextUnit = "m"
        Me.ptbCycloneSettlingDiameterTop.TextValue = "0"
        Me.ptbCycloneSettlingDiameterTop.TextWidth = 56
        Me.ptbCycloneSettlingDiameterTop.UnitWidth = 15
        Me.ptbCycloneSettlingDiameterTop.Value = 0.0R
        '
        'ptbCycloneAirOutDiameterBottom
        '
        Me.ptbCycloneAirOutDiameterBottom.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbCycloneAirOutDiameterBottom, resources.GetString("ptbCycloneAirOutDiameterBottom.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbCycloneAirOutDiameterBottom, CType(resources.GetObject("ptbCycloneAirOutDiameterBottom.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbCycloneAirOutDiameterBottom, "ptbCycloneAirOutDiameterBottom")
        Me.ptbCycloneAirOutDiameterBottom.Name = "ptbCycloneAirOutDiameterBottom"
        Me.Help.SetShowHelp(Me.ptbCycloneAirOutDiameterBottom, CType(resources.GetObject("ptbCycloneAirOutDiameterBottom.ShowHelp"), Boolean))
        Me.ptbCycloneAirOutDiameterBottom.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbCycloneAirOutDiameterBottom.TextUnit = "m"
        Me.ptbCycloneAirOutDiameterBottom.TextValue = "0"
        Me.ptbCycloneAirOutDiameterBottom.TextWidth = 56
        Me.ptbCycloneAirOutDiameterBottom.UnitWidth = 15
        Me.ptbCycloneAirOutDiameterBottom.Value = 0.0R
        '
        'ptbCycloneCylinderDiameter
        '
        Me.ptbCycloneCylinderDiameter.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbCycloneCylinderDiameter, resources.GetString("ptbCycloneCylinderDiameter.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbCycloneCylinderDiameter, CType(resources.GetObject("ptbCycloneCylinderDiameter.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbCycloneCylinderDiameter, "ptbCycloneCylinderDiameter")
        Me.ptbCycloneCylinderDiameter.Name = "ptbCycloneCylinderDiameter"
        Me.Help.SetShowHelp(Me.ptbCycloneCylinderDiameter, CType(resources.GetObject("ptbCycloneCylinderDiameter.ShowHelp"), Boolean))
        Me.ptbCycloneCylinderDiameter.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbCycloneCylinderDiameter.TextUnit = "m"
        Me.ptbCycloneCylinderDiameter.TextValue = "0"
        Me.ptbCycloneCylinderDiameter.TextWidth = 56
        Me.ptbCycloneCylinderDiameter.UnitWidth = 15
        Me.ptbCycloneCylinderDiameter.Value = 0.0R
        '
        'ptbCycloneAirOutDiameterTop
        '
        Me.ptbCycloneAirOutDiameterTop.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbCycloneAirOutDiameterTop, resources.GetString("ptbCycloneAirOutDiameterTop.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbCycloneAirOutDiameterTop, CType(resources.GetObject("ptbCycloneAirOutDiameterTop.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbCycloneAirOutDiameterTop, "ptbCycloneAirOutDiameterTop")
        Me.ptbCycloneAirOutDiameterTop.Name = "ptbCycloneAirOutDiameterTop"
        Me.Help.SetShowHelp(Me.ptbCycloneAirOutDiameterTop, CType(resources.GetObject("ptbCycloneAirOutDiameterTop.ShowHelp"), Boolean))
        Me.ptbCycloneAirOutDiameterTop.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbCycloneAirOutDiameterTop.TextUnit = "m"
        Me.ptbCycloneAirOutDiameterTop.TextValue = "0"
        Me.ptbCycloneAirOutDiameterTop.TextWidth = 56
        Me.ptbCycloneAirOutDiameterTop.UnitWidth = 15
        Me.ptbCycloneAirOutDiameterTop.Value = 0.0R
        '
        'picCyclone
        '
        Me.picCyclone.BackColor = System.Drawing.Color.White
        Me.Help.SetHelpKeyword(Me.picCyclone, resources.GetString("picCyclone.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.picCyclone, CType(resources.GetObject("picCyclone.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.picCyclone.Image = My.Resources.Resources.Cyclone
        resources.ApplyResources(Me.picCyclone, "picCyclone")
        Me.picCyclone.Name = "picCyclone"
        Me.Help.SetShowHelp(Me.picCyclone, CType(resources.GetObject("picCyclone.ShowHelp"), Boolean))
        Me.picCyclone.TabStop = False
        '
        'tabRoom
        '
        Me.tabRoom.Controls.Add(Me.ptbRoomAs)
        Me.tabRoom.Controls.Add(Me.ptbRoomAeff)
        Me.tabRoom.Controls.Add(Me.Label7)
        Me.tabRoom.Controls.Add(Me.lblFlamePathRoom)
        Me.tabRoom.Controls.Add(Me.GroupBox8)
        Me.tabRoom.Controls.Add(Me.ptbRoomVeff)
        Me.tabRoom.Controls.Add(Me.ptbRoomLeff)
        Me.tabRoom.Controls.Add(Me.ptbRoomHzuD)
        Me.tabRoom.Controls.Add(Me.ptbRoomV)
        Me.tabRoom.Controls.Add(Me.ptbRoomDeff)
        Me.tabRoom.Controls.Add(Me.ptbRoomTopFLy)
        Me.tabRoom.Controls.Add(Me.ptbRoomFrontFLHor)
        Me.tabRoom.Controls.Add(Me.ptbRoomFrontFLVer)
        Me.tabRoom.Controls.Add(Me.ptbRoomTopFLx)
        Me.tabRoom.Controls.Add(Me.ptbRoomSideFLHor)
        Me.tabRoom.Controls.Add(Me.ptbRoomSideFLVer)
        Me.tabRoom.Controls.Add(Me.ptbRoomRoof)
        Me.tabRoom.Controls.Add(Me.ptbRoomHeight)
        Me.tabRoom.Controls.Add(Me.ptbRoomSide)
        Me.tabRoom.Controls.Add(Me.ptbRoomFront)
        Me.tabRoom.Controls.Add(Me.picRoom)
        Me.Help.SetHelpKeyword(Me.tabRoom, resources.GetString("tabRoom.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.tabRoom, CType(resources.GetObject("tabRoom.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.tabRoom, "tabRoom")
        Me.tabRoom.Name = "tabRoom"
        Me.Help.SetShowHelp(Me.tabRoom, CType(resources.GetObject("tabRoom.ShowHelp"), Boolean))
        Me.tabRoom.UseVisualStyleBackColor = True
        '
        'ptbRoomAs
        '
        resources.ApplyResources(Me.ptbRoomAs, "ptbRoomAs")
        Me.Help.SetHelpKeyword(Me.ptbRoomAs, resources.GetString("ptbRoomAs.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbRoomAs, CType(resources.GetObject("ptbRoomAs.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbRoomAs.Name = "ptbRoomAs"
        Me.Help.SetShowHelp(Me.ptbRoomAs, CType(resources.GetObject("ptbRoomAs.ShowHelp"), Boolean))
        Me.ptbRoomAs.TabStop = False
        Me.ptbRoomAs.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbRoomAs.TextUnit = "m³"
        Me.ptbRoomAs.TextValue = "0"
        Me.ptbRoomAs.TextWidth = 40
        Me.ptbRoomAs.UnitWidth = 20
        Me.ptbRoomAs.Value = 0.0R
        '
        'ptbRoomAeff
        '
        resources.ApplyResources(Me.ptbRoomAeff, "ptbRoomAeff")
        Me.Help.SetHelpKeyword(Me.ptbRoomAeff, resources.GetString("ptbRoomAeff.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbRoomAeff, CType(resources.GetObject("ptbRoomAeff.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbRoomAeff.Name = "ptbRoomAeff"
        Me.Help.SetShowHelp(Me.ptbRoomAeff, CType(resources.GetObject("ptbRoomAeff.ShowHelp"), Boolean))
        Me.ptbRoomAeff.TabStop = False
        Me.ptbRoomAeff.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbRoomAeff.TextUnit = "m²"
        Me.ptbRoomAeff.TextValue = "0"
        Me.ptbRoomAeff.TextWidth = 40
        Me.ptbRoomAeff.UnitWidth = 20
        Me.ptbRoomAeff.Value = 0.0R
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        Me.Help.SetShowHelp(Me.Label7, CType(resources.GetObject("Label7.ShowHelp"), Boolean))
        '
        'lblFlamePathRoom
        '
        resources.ApplyResources(Me.lblFlamePathRoom, "lblFlamePathRoom")
        Me.lblFlamePathRoom.Name = "lblFlamePathRoom"
        Me.Help.SetShowHelp(Me.lblFlamePathRoom, CType(resources.GetObject("lblFlamePathRoom.ShowHelp"), Boolean))
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.chkRoomVentFrontSym)
        Me.GroupBox8.Controls.Add(Me.chkRoomVentFront)
        Me.GroupBox8.Controls.Add(Me.chkRoomVentSideSym)
        Me.GroupBox8.Controls.Add(Me.chkRoomVentTop)
        Me.GroupBox8.Controls.Add(Me.chkRoomVentSide)
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.Name = "GroupBox8"
        Me.Help.SetShowHelp(Me.GroupBox8, CType(resources.GetObject("GroupBox8.ShowHelp"), Boolean))
        Me.GroupBox8.TabStop = False
        '
        'chkRoomVentFrontSym
        '
        resources.ApplyResources(Me.chkRoomVentFrontSym, "chkRoomVentFrontSym")
        Me.chkRoomVentFrontSym.Checked = True
        Me.chkRoomVentFrontSym.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Help.SetHelpKeyword(Me.chkRoomVentFrontSym, resources.GetString("chkRoomVentFrontSym.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.chkRoomVentFrontSym, CType(resources.GetObject("chkRoomVentFrontSym.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.chkRoomVentFrontSym.Name = "chkRoomVentFrontSym"
        Me.Help.SetShowHelp(Me.chkRoomVentFrontSym, CType(resources.GetObject("chkRoomVentFrontSym.ShowHelp"), Boolean))
        Me.chkRoomVentFrontSym.UseVisualStyleBackColor = True
        '
        'chkRoomVentFront
        '
        resources.ApplyResources(Me.chkRoomVentFront, "chkRoomVentFront")
        Me.chkRoomVentFront.Checked = True
        Me.chkRoomVentFront.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Help.SetHelpKeyword(Me.chkRoomVentFront, resources.GetString("chkRoomVentFront.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.chkRoomVentFront, CType(resources.GetObject("chkRoomVentFront.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.chkRoomVentFront.Name = "chkRoomVentFront"
        Me.Help.SetShowHelp(Me.chkRoomVentFront, CType(resources.GetObject("chkRoomVentFront.ShowHelp"), Boolean))
        Me.chkRoomVentFront.UseVisualStyleBackColor = True
        '
        'chkRoomVentSideSym
        '
        resources.ApplyResources(Me.chkRoomVentSideSym, "chkRoomVentSideSym")
        Me.chkRoomVentSideSym.Checked = True
        Me.chkRoomVentSideSym.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Help.SetHelpKeyword(Me.chkRoomVentSideSym, resources.GetString("chkRoomVentSideSym.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.chkRoomVentSideSym, CType(resources.GetObject("chkRoomVentSideSym.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.chkRoomVentSideSym.Name = "chkRoomVentSideSym"
        Me.Help.SetShowHelp(Me.chkRoomVentSideSym, CType(resources.GetObject("chkRoomVentSideSym.ShowHelp"), Boolean))
        Me.chkRoomVentSideSym.UseVisualStyleBackColor = True
        '
        'chkRoomVentTop
        '
        resources.ApplyResources(Me.chkRoomVentTop, "chkRoomVentTop")
        Me.chkRoomVentTop.Checked = True
        Me.chkRoomVentTop.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Help.SetHelpKeyword(Me.chkRoomVentTop, resources.GetString("chkRoomVentTop.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.chkRoomVentTop, CType(resources.GetObject("chkRoomVentTop.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.chkRoomVentTop.Name = "chkRoomVentTop"
        Me.Help.SetShowHelp(Me.chkRoomVentTop, CType(resources.GetObject("chkRoomVentTop.ShowHelp"), Boolean))
        Me.chkRoomVentTop.UseVisualStyleBackColor = True
        '
        'chkRoomVentSide
        '
        resources.ApplyResources(Me.chkRoomVentSide, "chkRoomVentSide")
        Me.chkRoomVentSide.Checked = True
        Me.chkRoomVentSide.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Help.SetHelpKeyword(Me.chkRoomVentSide, resources.GetString("chkRoomVentSide.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.chkRoomVentSide, CType(resources.GetObject("chkRoomVentSide.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.chkRoomVentSide.Name = "chkRoomVentSide"
        Me.Help.SetShowHelp(Me.chkRoomVentSide, CType(resources.GetObject("chkRoomVentSide.ShowHelp"), Boolean))
        Me.chkRoomVentSide.UseVisualStyleBackColor = True
        '
        'ptbRoomVeff
        '
        resources.ApplyResources(Me.ptbRoomVeff, "ptbRoomVeff")
        Me.Help.SetHelpKeyword(Me.ptbRoomVeff, resources.GetString("ptbRoomVeff.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbRoomVeff, CType(resources.GetObject("ptbRoomVeff.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbRoomVeff.Name = "ptbRoomVeff"
        Me.Help.SetShowHelp(Me.ptbRoomVeff, CType(resources.GetObject("ptbRoomVeff.ShowHelp"), Boolean))
        Me.ptbRoomVeff.TabStop = False
        Me.ptbRoomVeff.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbRoomVeff.TextUnit = "m³"
        Me.ptbRoomVeff.TextValue = "0"
        Me.ptbRoomVeff.TextWidth = 40
        Me.ptbRoomVeff.UnitWidth = 20
        Me.ptbRoomVeff.Value = 0.0R
        '
        'ptbRoomLeff
        '
        resources.ApplyResources(Me.ptbRoomLeff, "ptbRoomLeff")
        Me.Help.SetHelpKeyword(Me.ptbRoomLeff, resources.GetString("ptbRoomLeff.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbRoomLeff, CType(resources.GetObject("ptbRoomLeff.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbRoomLeff.Name = "ptbRoomLeff"
        Me.Help.SetShowHelp(Me.ptbRoomLeff, CType(resources.GetObject("ptbRoomLeff.ShowHelp"), Boolean))
        Me.ptbRoomLeff.TabStop = False
        Me.ptbRoomLeff.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbRoomLeff.TextUnit = "m"
        Me.ptbRoomLeff.TextValue = "0"
        Me.ptbRoomLeff.TextWidth = 40
        Me.ptbRoomLeff.UnitWidth = 20
        Me.ptbRoomLeff.Value = 0.0R
        '
        'ptbRoomHzuD
        '
        resources.ApplyResources(Me.ptbRoomHzuD, "ptbRoomHzuD")
        Me.Help.SetHelpKeyword(Me.ptbRoomHzuD, resources.GetString("ptbRoomHzuD.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbRoomHzuD, CType(resources.GetObject("ptbRoomHzuD.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbRoomHzuD.Name = "ptbRoomHzuD"
        Me.Help.SetShowHelp(Me.ptbRoomHzuD, CType(resources.GetObject("ptbRoomHzuD.ShowHelp"), Boolean))
        Me.ptbRoomHzuD.TabStop = False
        Me.ptbRoomHzuD.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbRoomHzuD.TextUnit = ""
        Me.ptbRoomHzuD.TextValue = "0"
        Me.ptbRoomHzuD.TextWidth = 40
        Me.ptbRoomHzuD.UnitWidth = 20
        Me.ptbRoomHzuD.Value = 0.0R
        '
        'ptbRoomV
        '
        resources.ApplyResources(Me.ptbRoomV, "ptbRoomV")
        Me.Help.SetHelpKeyword(Me.ptbRoomV, resources.GetString("ptbRoomV.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbRoomV, CType(resources.GetObject("ptbRoomV.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbRoomV.Name = "ptbRoomV"
        Me.Help.SetShowHelp(Me.ptbRoomV, CType(resources.GetObject("ptbRoomV.ShowHelp"), Boolean))
        Me.ptbRoomV.TabStop = False
        Me.ptbRoomV.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbRoomV.TextUnit = "m³"
        Me.ptbRoomV.TextValue = "0"
        Me.ptbRoomV.TextWidth = 40
        Me.ptbRoomV.UnitWidth = 20
        Me.ptbRoomV.Value = 0.0R
        '
        'ptbRoomDeff
        '
        resources.ApplyResources(Me.ptbRoomDeff, "ptbRoomDeff")
        Me.Help.SetHelpKeyword(Me.ptbRoomDeff, resources.GetString("ptbRoomDeff.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbRoomDeff, CType(resources.GetObject("ptbRoomDeff.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.ptbRoomDeff.Name = "ptbRoomDeff"
        Me.Help.SetShowHelp(Me.ptbRoomDeff, CType(resources.GetObject("ptbRoomDeff.ShowHelp"), Boolean))
        Me.ptbRoomDeff.TabStop = False
        Me.ptbRoomDeff.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbRoomDeff.TextUnit = "m"
        Me.ptbRoomDeff.TextValue = "0"
        Me.ptbRoomDeff.TextWidth = 40
        Me.ptbRoomDeff.UnitWidth = 20
        Me.ptbRoomDeff.Value = 0.0R
        '
        'ptbRoomTopFLy
        '
        Me.ptbRoomTopFLy.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbRoomTopFLy, resources.GetString("ptbRoomTopFLy.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbRoomTopFLy, CType(resources.GetObject("ptbRoomTopFLy.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbRoomTopFLy, "ptbRoomTopFLy")
        Me.ptbRoomTopFLy.Name = "ptbRoomTopFLy"
        Me.Help.SetShowHelp(Me.ptbRoomTopFLy, CType(resources.GetObject("ptbRoomTopFLy.ShowHelp"), Boolean))
        Me.ptbRoomTopFLy.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbRoomTopFLy.TextUnit = "m"
        Me.ptbRoomTopFLy.TextValue = "0"
        Me.ptbRoomTopFLy.TextWidth = 56
        Me.ptbRoomTopFLy.UnitWidth = 15
        Me.ptbRoomTopFLy.Value = 0.0R
        '
        'ptbRoomFrontFLHor
        '
        Me.ptbRoomFrontFLHor.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbRoomFrontFLHor, resources.GetString("ptbRoomFrontFLHor.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbRoomFrontFLHor, CType(resources.GetObject("ptbRoomFrontFLHor.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbRoomFrontFLHor, "ptbRoomFrontFLHor")
        Me.ptbRoomFrontFLHor.Name = "ptbRoomFrontFLHor"
        Me.Help.SetShowHelp(Me.ptbRoomFrontFLHor, CType(resources.GetObject("ptbRoomFrontFLHor.ShowHelp"), Boolean))
        Me.ptbRoomFrontFLHor.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbRoomFrontFLHor.TextUnit = "m"
        Me.ptbRoomFrontFLHor.TextValue = "0"
        Me.ptbRoomFrontFLHor.TextWidth = 56
        Me.ptbRoomFrontFLHor.UnitWidth = 15
        Me.ptbRoomFrontFLHor.Value = 0.0R
        '
        'ptbRoomFrontFLVer
        '
        Me.ptbRoomFrontFLVer.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbRoomFrontFLVer, resources.GetString("ptbRoomFrontFLVer.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbRoomFrontFLVer, CType(resources.GetObject("ptbRoomFrontFLVer.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbRoomFrontFLVer, "ptbRoomFrontFLVer")
        Me.ptbRoomFrontFLVer.Name = "ptbRoomFrontFLVer"
        Me.Help.SetShowHelp(Me.ptbRoomFrontFLVer, CType(resources.GetObject("ptbRoomFrontFLVer.ShowHelp"), Boolean))
        Me.ptbRoomFrontFLVer.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbRoomFrontFLVer.TextUnit = "m"
        Me.ptbRoomFrontFLVer.TextValue = "0"
        Me.ptbRoomFrontFLVer.TextWidth = 56
        Me.ptbRoomFrontFLVer.UnitWidth = 15
        Me.ptbRoomFrontFLVer.Value = 0.0R
        '
        'ptbRoomTopFLx
        '
        Me.ptbRoomTopFLx.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbRoomTopFLx, resources.GetString("ptbRoomTopFLx.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbRoomTopFLx, CType(resources.GetObject("ptbRoomTopFLx.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbRoomTopFLx, "ptbRoomTopFLx")
        Me.ptbRoomTopFLx.Name = "ptbRoomTopFLx"
        Me.Help.SetShowHelp(Me.ptbRoomTopFLx, CType(resources.GetObject("ptbRoomTopFLx.ShowHelp"), Boolean))
        Me.ptbRoomTopFLx.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbRoomTopFLx.TextUnit = "m"
        Me.ptbRoomTopFLx.TextValue = "0"
        Me.ptbRoomTopFLx.TextWidth = 56
        Me.ptbRoomTopFLx.UnitWidth = 15
        Me.ptbRoomTopFLx.Value = 0.0R
        '
        'ptbRoomSideFLHor
        '
        Me.ptbRoomSideFLHor.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbRoomSideFLHor, resources.GetString("ptbRoomSideFLHor.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbRoomSideFLHor, CType(resources.GetObject("ptbRoomSideFLHor.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbRoomSideFLHor, "ptbRoomSideFLHor")
        Me.ptbRoomSideFLHor.Name = "ptbRoomSideFLHor"
        Me.Help.SetShowHelp(Me.ptbRoomSideFLHor, CType(resources.GetObject("ptbRoomSideFLHor.ShowHelp"), Boolean))
        Me.ptbRoomSideFLHor.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbRoomSideFLHor.TextUnit = "m"
        Me.ptbRoomSideFLHor.TextValue = "0"
        Me.ptbRoomSideFLHor.TextWidth = 56
        Me.ptbRoomSideFLHor.UnitWidth = 15
        Me.ptbRoomSideFLHor.Value = 0.0R
        '
        'ptbRoomSideFLVer
        '
        Me.ptbRoomSideFLVer.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbRoomSideFLVer, resources.GetString("ptbRoomSideFLVer.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbRoomSideFLVer, CType(resources.GetObject("ptbRoomSideFLVer.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbRoomSideFLVer, "ptbRoomSideFLVer")
        Me.ptbRoomSideFLVer.Name = "ptbRoomSideFLVer"
        Me.Help.SetShowHelp(Me.ptbRoomSideFLVer, CType(resources.GetObject("ptbRoomSideFLVer.ShowHelp"), Boolean))
        Me.ptbRoomSideFLVer.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbRoomSideFLVer.TextUnit = "m"
        Me.ptbRoomSideFLVer.TextValue = "0"
        Me.ptbRoomSideFLVer.TextWidth = 56
        Me.ptbRoomSideFLVer.UnitWidth = 15
        Me.ptbRoomSideFLVer.Value = 0.0R
        '
        'ptbRoomRoof
        '
        Me.ptbRoomRoof.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbRoomRoof, resources.GetString("ptbRoomRoof.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbRoomRoof, CType(resources.GetObject("ptbRoomRoof.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbRoomRoof, "ptbRoomRoof")
        Me.ptbRoomRoof.Name = "ptbRoomRoof"
        Me.Help.SetShowHelp(Me.ptbRoomRoof, CType(resources.GetObject("ptbRoomRoof.ShowHelp"), Boolean))
        Me.ptbRoomRoof.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbRoomRoof.TextUnit = "m"
        Me.ptbRoomRoof.TextValue = "0"
        Me.ptbRoomRoof.TextWidth = 56
        Me.ptbRoomRoof.UnitWidth = 15
        Me.ptbRoomRoof.Value = 0.0R
        '
        'ptbRoomHeight
        '
        Me.ptbRoomHeight.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbRoomHeight, resources.GetString("ptbRoomHeight.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbRoomHeight, CType(resources.GetObject("ptbRoomHeight.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbRoomHeight, "ptbRoomHeight")
        Me.ptbRoomHeight.Name = "ptbRoomHeight"
        Me.Help.SetShowHelp(Me.ptbRoomHeight, CType(resources.GetObject("ptbRoomHeight.ShowHelp"), Boolean))
        Me.ptbRoomHeight.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbRoomHeight.TextUnit = "m"
        Me.ptbRoomHeight.TextValue = "0"
        Me.ptbRoomHeight.TextWidth = 56
        Me.ptbRoomHeight.UnitWidth = 15
        Me.ptbRoomHeight.Value = 0.0R
        '
        'ptbRoomSide
        '
        Me.ptbRoomSide.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbRoomSide, resources.GetString("ptbRoomSide.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbRoomSide, CType(resources.GetObject("ptbRoomSide.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbRoomSide, "ptbRoomSide")
        Me.ptbRoomSide.Name = "ptbRoomSide"
        Me.Help.SetShowHelp(Me.ptbRoomSide, CType(resources.GetObject("ptbRoomSide.ShowHelp"), Boolean))
        Me.ptbRoomSide.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbRoomSide.TextUnit = "m"
        Me.ptbRoomSide.TextValue = "0"
        Me.ptbRoomSide.TextWidth = 56
        Me.ptbRoomSide.UnitWidth = 15
        Me.ptbRoomSide.Value = 0.0R
        '
        'ptbRoomFront
        '
        Me.ptbRoomFront.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help.SetHelpKeyword(Me.ptbRoomFront, resources.GetString("ptbRoomFront.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.ptbRoomFront, CType(resources.GetObject("ptbRoomFront.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.ptbRoomFront, "ptbRoomFront")
        Me.ptbRoomFront.Name = "ptbRoomFront"
        Me.Help.SetShowHelp(Me.ptbRoomFront, CType(resources.GetObject("ptbRoomFront.ShowHelp"), Boolean))
        Me.ptbRoomFront.TextBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ptbRoomFront.TextUnit = "m"
        Me.ptbRoomFront.TextValue = "0"
        Me.ptbRoomFront.TextWidth = 56
        Me.ptbRoomFront.UnitWidth = 15
        Me.ptbRoomFront.Value = 0.0R
        '
        'picRoom
        '
        Me.picRoom.Image = My.Resources.Resources.roomF2S2T
        resources.ApplyResources(Me.picRoom, "picRoom")
        Me.picRoom.InitialImage = My.Resources.Resources.roomF2S2
        Me.picRoom.Name = "picRoom"
        Me.Help.SetShowHelp(Me.picRoom, CType(resources.GetObject("picRoom.ShowHelp"), Boolean))
        Me.picRoom.TabStop = False
        '
        'chkConicalThird
        '
        resources.ApplyResources(Me.chkConicalThird, "chkConicalThird")
        Me.chkConicalThird.Checked = True
        Me.chkConicalThird.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkConicalThird.Name = "chkConicalThird"
        Me.Help.SetShowHelp(Me.chkConicalThird, CType(resources.GetObject("chkConicalThird.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.chkConicalThird, resources.GetString("chkConicalThird.ToolTip"))
        Me.chkConicalThird.UseVisualStyleBackColor = True
        '
        'gbWarnings
        '
        Me.gbWarnings.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.gbWarnings.Controls.Add(Me.SplitContainer2)
        resources.ApplyResources(Me.gbWarnings, "gbWarnings")
        Me.gbWarnings.Name = "gbWarnings"
        Me.Help.SetShowHelp(Me.gbWarnings, CType(resources.GetObject("gbWarnings.ShowHelp"), Boolean))
        Me.gbWarnings.TabStop = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 100
        '
        'VolumeDesigner
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gbWarnings)
        Me.Controls.Add(Me.chkConicalThird)
        Me.Controls.Add(Me.tabVolType)
        Me.Help.SetHelpKeyword(Me, resources.GetString("$this.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me, CType(resources.GetObject("$this.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Name = "VolumeDesigner"
        Me.Help.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgWarnings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.picAddType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tabSegment.ResumeLayout(False)
        Me.tabZylinder.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCube.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCustom.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.nudFC2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFC1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFilter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabVolType.ResumeLayout(False)
        Me.tabVessel.ResumeLayout(False)
        Me.tabVessel.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.picVessel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabFilter.ResumeLayout(False)
        Me.tabFilter.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.tabCyclone.ResumeLayout(False)
        Me.tabCyclone.PerformLayout()
        CType(Me.picCyclone, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabRoom.ResumeLayout(False)
        Me.tabRoom.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.picRoom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbWarnings.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
