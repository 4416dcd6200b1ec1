' Declares, as part of a user control, the input fields for three apparatus kinds (a vessel, a
' filter and a cyclone), each a set of PhysTextBox fields for its dimensions, plus two radio
' buttons for the filter shape and a picture box among the cyclone fields. Because every field is
' WithEvents, any method of this class with a Handles clause naming a field receives that field's
' events, and assigning a new object to the field moves those handlers to it.
Partial Public Class VolumeDesigner
    Inherits System.Windows.Forms.UserControl


    Friend WithEvents ptbVesselVentToTop As PhysTextBox
    Friend WithEvents ptbVesselHopperDiam As PhysTextBox
    Friend WithEvents ptbVesselHopperHeight As PhysTextBox
    Friend WithEvents ptbVesselVentHeight As PhysTextBox
    Friend WithEvents ptbVesselTopB As PhysTextBox
    Friend WithEvents ptbVesselTopA As PhysTextBox
    Friend WithEvents ptbVesselHopperB As PhysTextBox
    Friend WithEvents ptbVesselHopperA As PhysTextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Radio buttons with the same parent container exclude each other, so if both sit in
    ''' GroupBox7, checking one filter shape unchecks the other.
    ''' </summary>
    Friend WithEvents rbFilterCylinder As System.Windows.Forms.RadioButton
    Friend WithEvents rbFilterCube As System.Windows.Forms.RadioButton
    Friend WithEvents ptbFilterTopB As PhysTextBox
    Friend WithEvents ptbFilterTopA As PhysTextBox
    Friend WithEvents ptbFilterHopperB As PhysTextBox
    Friend WithEvents ptbFilterHopperA As PhysTextBox
    Friend WithEvents ptbFilterVentToTop As PhysTextBox
    Friend WithEvents ptbFilterHopperDiam As PhysTextBox
    Friend WithEvents ptbFilterHopperHeight As PhysTextBox
    Friend WithEvents ptbFilterVentHeight As PhysTextBox
    Friend WithEvents ptbFilterBodyHeight As PhysTextBox
    Friend WithEvents ptbFilterTopDiam As PhysTextBox
    Friend WithEvents ptbCycloneAirOutHeight As PhysTextBox
    Friend WithEvents ptbCycloneAirOutTopHeight As PhysTextBox
    Friend WithEvents ptbCycloneCylinderHeight As PhysTextBox
    Friend WithEvents ptbCycloneConicHeight As PhysTextBox
    Friend WithEvents ptbCycloneSettlingHeight As PhysTextBox
    Friend WithEvents ptbCycloneSettlingDiameterBottom As PhysTextBox
    Friend WithEvents ptbCycloneSettlingDiameterTop As PhysTextBox
    Friend WithEvents ptbCycloneAirOutDiameterBottom As PhysTextBox
    Friend WithEvents ptbCycloneCylinderDiameter As PhysTextBox
    Friend WithEvents ptbCycloneAirOutDiameterTop As PhysTextBox
    Friend WithEvents picCyclone As System.Windows.Forms.PictureBox
    Friend WithEvents ptbCycloneConicDiameter As PhysTextBox
    ''' <summary>
    ''' Each apparatus ends with a group of L, HzuD, V and D fields; the filter group uses Leff and
    ''' Deff in place of L and D.
    ''' </summary>
    Friend WithEvents ptbVesselL As PhysTextBox
    Friend WithEvents ptbVesselHzuD As PhysTextBox
    Friend WithEvents ptbVesselV As PhysTextBox
    Friend WithEvents ptbVesselD As PhysTextBox
    Friend WithEvents ptbFilterLeff As PhysTextBox
    Friend WithEvents ptbFilterHzuD As PhysTextBox
    Friend WithEvents ptbFilterV As PhysTextBox
    Friend WithEvents ptbFilterDeff As PhysTextBox
    Friend WithEvents ptbCycloneL As PhysTextBox
    Friend WithEvents ptbCycloneHzuD As PhysTextBox
    Friend WithEvents ptbCycloneV As PhysTextBox
    Friend WithEvents ptbCycloneD As PhysTextBox
End Class
