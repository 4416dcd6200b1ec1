' Declares the child controls of a UserControl as Friend WithEvents fields: PhysTextBox inputs for
' segment, fraction, cylinder, cube, vessel and filter values, plus a combo box, buttons, tab
' controls and pages, radio buttons, picture boxes, an image list and a help provider. The
' declarations hold no logic, and each field is Nothing until a control instance is assigned to
' it.
Partial Public Class VolumeDesigner
    Inherits System.Windows.Forms.UserControl

#Region " Vom Windows Form Designer generierter Code "

    ''' <summary>
    ''' WithEvents lets any method with a Handles clause on one of these fields receive that
    ''' control's events. Assigning a new control to such a field detaches those handlers from the
    ''' old instance and attaches them to the new one. Friend access makes each field visible to the
    ''' whole assembly, not only to this class.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ptbSegmentVol As DortaRa.PhysTextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ptbFracDen As DortaRa.PhysTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ptbFracNom As DortaRa.PhysTextBox
    Friend WithEvents ptbSegmentSurface As DortaRa.PhysTextBox
    Friend WithEvents ptbSegmentAeDiam As DortaRa.PhysTextBox
    Friend WithEvents ptbSegmentCount As DortaRa.PhysTextBox
    Friend WithEvents cmbSegment As System.Windows.Forms.ComboBox
    Friend WithEvents tabSegment As System.Windows.Forms.TabControl
    Friend WithEvents tabZylinder As System.Windows.Forms.TabPage
    Friend WithEvents btnSubSegment As System.Windows.Forms.Button
    Friend WithEvents btnAddSegment As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents tabCube As System.Windows.Forms.TabPage
    Friend WithEvents ptbZylD0 As DortaRa.PhysTextBox
    Friend WithEvents ptbZylD1 As DortaRa.PhysTextBox
    Friend WithEvents ptbCubeB0 As DortaRa.PhysTextBox
    Friend WithEvents ptbCubeA0 As DortaRa.PhysTextBox
    Friend WithEvents ptbCubeH As DortaRa.PhysTextBox
    Friend WithEvents ptbCubeA1 As DortaRa.PhysTextBox
    Friend WithEvents ptbCubeB1 As DortaRa.PhysTextBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' An ImageList only stores images by index or key, and they are shown only where a control
    ''' references this list.
    ''' </summary>
    Friend WithEvents TabIcons As System.Windows.Forms.ImageList
    Friend WithEvents ptbZylH As DortaRa.PhysTextBox
    Friend WithEvents picAddType As System.Windows.Forms.PictureBox
    Friend WithEvents ptbSegDeff As DortaRa.PhysTextBox
    Friend WithEvents ptbSegAeff As DortaRa.PhysTextBox
    Friend WithEvents ptbSegVeff As DortaRa.PhysTextBox
    Friend WithEvents ptbSegLeff As DortaRa.PhysTextBox
    Friend WithEvents btnDelSegment As System.Windows.Forms.Button
    ''' <summary>
    ''' A HelpProvider adds help text, a keyword and a ShowHelp flag to other controls, and it shows
    ''' that help when F1 is pressed on a control it is set up for.
    ''' </summary>
    Friend WithEvents Help As System.Windows.Forms.HelpProvider
    Friend WithEvents tabVolType As System.Windows.Forms.TabControl
    Friend WithEvents tabVessel As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' RadioButtons that share one parent container uncheck each other automatically, so only one
    ''' of them can be checked at a time.
    ''' </summary>
    Friend WithEvents rbVesselZyl As System.Windows.Forms.RadioButton
    Friend WithEvents rbVesselCube As System.Windows.Forms.RadioButton
    Friend WithEvents picVessel As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents rbVesselTopVenting As System.Windows.Forms.RadioButton
    Friend WithEvents rbVesselSideVenting As System.Windows.Forms.RadioButton
    Friend WithEvents tabFilter As System.Windows.Forms.TabPage
    Friend WithEvents picFilter As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents ptbFilterLength As DortaRa.PhysTextBox
    Friend WithEvents ptbFilterCount As DortaRa.PhysTextBox
    Friend WithEvents ptbFilterDistance As DortaRa.PhysTextBox
    Friend WithEvents ptbFilterRadius As DortaRa.PhysTextBox
    Friend WithEvents tabCyclone As System.Windows.Forms.TabPage
    Friend WithEvents tabCustom As System.Windows.Forms.TabPage
    Friend WithEvents ptbVesselBodyHeight As DortaRa.PhysTextBox
    Friend WithEvents ptbVesselTopDiam As DortaRa.PhysTextBox
#End Region

End Class
