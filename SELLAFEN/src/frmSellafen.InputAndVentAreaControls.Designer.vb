Partial Class frmSellafen
    Inherits System.Windows.Forms.Form


    Friend WithEvents tabSteps As System.Windows.Forms.TabControl
    Friend WithEvents tabBasicInput As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ptxCDust As dortaRa.PhysTextBox
    Friend WithEvents ptxPmax As dortaRa.PhysTextBox
    Friend WithEvents ptxPstat As dortaRa.PhysTextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ptxV As dortaRa.PhysTextBox
    Friend WithEvents ptxKSt As dortaRa.PhysTextBox
    Friend WithEvents ptxAe As dortaRa.PhysTextBox
    Friend WithEvents ptxHzuD As dortaRa.PhysTextBox
    Friend WithEvents ptxAeCount As dortaRa.PhysTextBox
    Friend WithEvents tabPressure As System.Windows.Forms.TabPage
    Friend WithEvents tabGraphs As System.Windows.Forms.TabPage
    Friend WithEvents tabProtokoll As System.Windows.Forms.TabPage
    Friend WithEvents btnCalcAe As System.Windows.Forms.Button
    Friend WithEvents btnVolumeDesigner As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents rbRect As System.Windows.Forms.RadioButton
    Friend WithEvents rbRound As System.Windows.Forms.RadioButton
    Friend WithEvents rbLid As System.Windows.Forms.RadioButton
    Friend WithEvents rbDoor As System.Windows.Forms.RadioButton
    Friend WithEvents tabRoundFlap As System.Windows.Forms.TabPage
    Friend WithEvents tabRectFlap As System.Windows.Forms.TabPage
    Friend WithEvents plotPressure As dortaRa.melnedorPlotBoxNet
    Friend WithEvents tabRoundLid As System.Windows.Forms.TabPage
    Friend WithEvents tabRectLid As System.Windows.Forms.TabPage
    Friend WithEvents plotResult As dortaRa.melnedorPlotBoxNet
    Friend WithEvents tabCalcAe As System.Windows.Forms.TabPage
    Friend WithEvents ptxPredmaxAe As dortaRa.PhysTextBox
    Friend WithEvents lblAeDeviceCount As System.Windows.Forms.Label
    Friend WithEvents lblAeDevice As System.Windows.Forms.Label
    Friend WithEvents lblAe As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents rbSellafenMethod As System.Windows.Forms.RadioButton
    Friend WithEvents btnCancelVentArea As System.Windows.Forms.Button
    Friend WithEvents btnUseVentArea As System.Windows.Forms.Button
    Friend WithEvents rbENMethod As System.Windows.Forms.RadioButton
    Friend WithEvents rbVDIMethod As System.Windows.Forms.RadioButton
    Friend WithEvents rbPosition As System.Windows.Forms.RadioButton
    Friend WithEvents rbForce As System.Windows.Forms.RadioButton
    Friend WithEvents rbPressure As System.Windows.Forms.RadioButton
    Friend WithEvents tabVolDesigner As System.Windows.Forms.TabPage
    Friend WithEvents btnHinge As System.Windows.Forms.Button
    Friend WithEvents btnStandardDoor As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents grpRoundDoorOpt As System.Windows.Forms.GroupBox
    Friend WithEvents ptxInertia As dortaRa.PhysTextBox
    Friend WithEvents ptxCenterOfGravity As dortaRa.PhysTextBox
End Class
