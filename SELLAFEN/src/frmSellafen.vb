Imports System.Math
Imports dortaRa

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSellafen
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is declared Friend WithEvents. Any code in the same assembly can reach
    ''' it, and methods can attach to its events through Handles clauses. A WithEvents field is
    ''' backed by a property, so assigning a different control to it detaches those handlers from
    ''' the old instance and attaches them to the new one. Until a control is assigned, the field
    ''' holds Nothing, and reading a member through it raises a NullReferenceException.
    ''' </summary>
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents lblPzul As System.Windows.Forms.Label
    Friend WithEvents lblTauMaxZul As System.Windows.Forms.Label
    Friend WithEvents lblSigmaBAzul As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' The dortaRa control types here are written with their full namespace, as are the Windows
    ''' Forms types. These declarations therefore resolve the same way whether or not the Imports
    ''' dortaRa at the top of the file stays.
    ''' </summary>
    Friend WithEvents ptxHingeD As dortaRa.PhysTextBox
    Friend WithEvents ptxHingeB As dortaRa.PhysTextBox
    Friend WithEvents ptxHingeA As dortaRa.PhysTextBox
    Friend WithEvents ptxBoltDiameter As dortaRa.PhysTextBox
    Friend WithEvents ptxRm As dortaRa.PhysTextBox
    ''' <summary>
    ''' Windows Forms makes radio buttons mutually exclusive only among buttons that share the same
    ''' parent container. So whether checking rbBoltFixInRod clears another option depends on which
    ''' container holds it.
    ''' </summary>
    Friend WithEvents rbBoltFixInRod As System.Windows.Forms.RadioButton
    Friend WithEvents grpStress As System.Windows.Forms.GroupBox
    Friend WithEvents grpDimensions As System.Windows.Forms.GroupBox
    Friend WithEvents grpBoltMaterial As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A Button raises Click for a mouse click and also for the keyboard when it has focus. A
    ''' handler on these material buttons runs in both cases.
    ''' </summary>
    Friend WithEvents btnSaveHingeMaterial As System.Windows.Forms.Button
    Friend WithEvents btnDelHingeMaterial As System.Windows.Forms.Button
    Friend WithEvents ptxLoadCapacity As dortaRa.PhysTextBox
    Friend WithEvents ptxHingeLoad As dortaRa.PhysTextBox
    Friend WithEvents grpHingeFit As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A CheckBox is constructed with Checked set to False and ThreeState off. Unless something
    ''' changes that, chkSlidingFit reads as a plain two-valued flag that starts unset.
    ''' </summary>
    Friend WithEvents chkSlidingFit As System.Windows.Forms.CheckBox
    Friend WithEvents ptxChuckFactor As dortaRa.PhysTextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblSigma As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblSigmaZul As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ptxSigmaBZulFactor As dortaRa.PhysTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ptxDFactor As dortaRa.PhysTextBox
    Friend WithEvents grpStandardDevice As System.Windows.Forms.GroupBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents ptxPzulFactor As dortaRa.PhysTextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ptxTauZulFactor As dortaRa.PhysTextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents ptxSigmaZulFactor As dortaRa.PhysTextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents btnTrajectory As System.Windows.Forms.Button
    Friend WithEvents tabFly As System.Windows.Forms.TabPage
    Friend WithEvents btnCalkFly As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' rbWindAntiParalell and rbWindParalell both start unchecked. With AutoCheck at its default,
    ''' checking one clears the other only if both sit in the same parent. Code reading them should
    ''' therefore allow for neither being checked.
    ''' </summary>
    Friend WithEvents rbWindAntiParalell As System.Windows.Forms.RadioButton
    Friend WithEvents rbWindParalell As System.Windows.Forms.RadioButton
    Friend WithEvents ptbWindSpeed As dortaRa.PhysTextBox
    Friend WithEvents ptbFlyStartHeight As dortaRa.PhysTextBox
    ''' <summary>
    ''' plotTrajectory is a dortaRa control, and its drawing behaviour is defined in that library.
    ''' Being WithEvents, its events can be handled in this class with Handles plotTrajectory.
    ''' </summary>
    Friend WithEvents plotTrajectory As dortaRa.melnedorPlotBoxNet
    ''' <summary>
    ''' Inside this class the name SaveFileDialog resolves to this field rather than to the type, so
    ''' code here that needs the dialog type itself must write System.Windows.Forms.SaveFileDialog
    ''' in full; the same holds for OpenFileDialog on the next line.
    ''' </summary>
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' A dialog kept in a field keeps its FileName and filter settings between calls to ShowDialog.
    ''' A later open therefore starts from the previous choice unless code resets those properties
    ''' first.
    ''' </summary>
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents grpProject As System.Windows.Forms.GroupBox
    Friend WithEvents txtProjectInfo As System.Windows.Forms.TextBox
    Friend WithEvents btnTemplateReportFileSearch As System.Windows.Forms.Button
    Friend WithEvents txtTemplateReportFile As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtUserAddress As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents VolumeDesigner1 As dortaRa.VolumeDesigner
    Friend WithEvents btnCloseVolumeDesigner As System.Windows.Forms.Button
    Friend WithEvents btnCancelSettings As System.Windows.Forms.Button
    Friend WithEvents btnSettings As System.Windows.Forms.Button
    ''' <summary>
    ''' tabSettingsCategories shows its pages in the order of its TabPages collection. Keeping
    ''' tabSettingsGeneral, tabSettingsProtocol, tabSettingsHinge and tabSettingRopes as their own
    ''' fields lets code select or change a page directly. That way it does not depend on the page's
    ''' index in that collection.
    ''' </summary>
    Friend WithEvents tabSettingsCategories As System.Windows.Forms.TabControl
    Friend WithEvents tabSettingsGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tabSettingsProtocol As System.Windows.Forms.TabPage
    Friend WithEvents tabSettingsHinge As System.Windows.Forms.TabPage
    Friend WithEvents btnReportTemplateExport As System.Windows.Forms.Button
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents btnRopes As System.Windows.Forms.Button
    Friend WithEvents grpLidsOpt As System.Windows.Forms.GroupBox
    Friend WithEvents ptbRopeFBreak As dortaRa.PhysTextBox
    Friend WithEvents ptbEMod As dortaRa.PhysTextBox
    Friend WithEvents chkUseRopeData As System.Windows.Forms.CheckBox
    Friend WithEvents ptbRopeMassPerRope As dortaRa.PhysTextBox
    Friend WithEvents ptbRopeRmPerRope As dortaRa.PhysTextBox
    Friend WithEvents ptbRopeMassPerLength As dortaRa.PhysTextBox
    Friend WithEvents tabSettingRopes As System.Windows.Forms.TabPage
    Friend WithEvents ptbEModulSTD As dortaRa.PhysTextBox
    Friend WithEvents btnRope1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents ptbFlyRotation As dortaRa.PhysTextBox
    Friend WithEvents ptbFlyStartAngle As dortaRa.PhysTextBox
    Friend WithEvents ptbFlyStartSpeed As dortaRa.PhysTextBox
    Friend WithEvents ptbFlyDistance As dortaRa.PhysTextBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' These four report check boxes are independent of each other. Unlike radio buttons, any
    ''' combination of them can be checked at once, including none or all.
    ''' </summary>
    Friend WithEvents chkShowTrajectoryPlotInReport As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowPositionPlotInReport As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowForcePlotInReport As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowPressurePlotInReport As System.Windows.Forms.CheckBox
    Friend WithEvents btnProtokollOptions As System.Windows.Forms.Button
    Friend WithEvents btnSaveReport As System.Windows.Forms.Button
    Friend WithEvents btnDeleteVolSegs As System.Windows.Forms.Button
    ''' <summary>
    ''' This field is named Help, so inside the class the bare name means this HelpProvider; calling
    ''' the shared methods of System.Windows.Forms.Help from here needs the fully qualified type
    ''' name.
    ''' </summary>
    Friend WithEvents Help As System.Windows.Forms.HelpProvider
    Friend WithEvents btnUseHinge As System.Windows.Forms.Button
    Friend WithEvents btnUseRope As System.Windows.Forms.Button
    Friend WithEvents ptxMaxAreaPerVent As dortaRa.PhysTextBox
    Friend WithEvents chkImageAsBase64 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' btnNewDocument, btnSaveDocument and btnLoadDocument are separate WithEvents fields. Each can
    ''' carry its own Click handler.
    ''' </summary>
    Friend WithEvents btnNewDocument As System.Windows.Forms.Button
    Friend WithEvents btnSaveDocument As System.Windows.Forms.Button
    Friend WithEvents btnLoadDocument As System.Windows.Forms.Button
    ''' <summary>
    ''' ToolTip1 is a single component serving many controls. Text is registered per control with
    ''' SetToolTip, and it shows nothing for a control that was never registered with it.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ptbRopeLoad As dortaRa.PhysTextBox
    Friend WithEvents ptbRopesRm As dortaRa.PhysTextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btnCalcRopeLoad As System.Windows.Forms.Button
    ''' <summary>
    ''' chkEditKinematicProps starts unchecked like the other check boxes. Its CheckedChanged event
    ''' fires only when the value actually changes, not when it is set to the value it already has.
    ''' </summary>
    Friend WithEvents chkEditKinematicProps As System.Windows.Forms.CheckBox
    Friend WithEvents lblAeEN As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ptbFlySaveDistance As dortaRa.PhysTextBox
    Friend WithEvents txtSetHelp As System.Windows.Forms.TextBox
    Friend WithEvents txtSetHelpHinge As System.Windows.Forms.TextBox
    Friend WithEvents txtSetHelpRope As System.Windows.Forms.TextBox
    Friend WithEvents lblAutoArea As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtSetHelpPressure As System.Windows.Forms.TextBox
    Friend WithEvents lblTopen As System.Windows.Forms.Label
    ''' <summary>
    ''' From Label47 onward, the type is written as the short name Label. That name resolves only
    ''' through the namespace imports in effect for the project. If the imported dortaRa namespace
    ''' also exposed a type named Label, these declarations would become ambiguous.
    ''' </summary>
    Friend WithEvents Label47 As Label
    Friend WithEvents Label48 As Label
    Friend WithEvents Label49 As Label
    Friend WithEvents lblAutoCount As Label
    Friend WithEvents lblPredError As Label

#Region "Field"

    'Wenn durch zu groﬂe Abmessungen von VentAreas bei kleinem Raumvolumen die Aeff Angaben plausibel werden

    'Document

    'HingeMaterial

    'Graph Fields
    Private bAutoArea As Boolean
    ''' <summary>
    ''' Like bAutoArea just above it, bAutoCount is a Boolean field and starts as False when the
    ''' form is created. Anything keyed to these two flags stays off until code assigns True.
    ''' </summary>
    Private bAutoCount As Boolean
    ''' <summary>
    ''' Starts at 0.0, so before any calculation has assigned it, a zero here cannot be told apart
    ''' from a computed result of zero.
    ''' </summary>
    Private predmax As Double
    'Hinge Fields
    ''' <summary>
    ''' Also starts at 0.0 and carries the same ambiguity between "not yet computed" and a real zero
    ''' load.
    ''' </summary>
    Private MaxLoad As Double
    'Rope Fields

#End Region

End Class
