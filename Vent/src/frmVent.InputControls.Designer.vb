Partial Class frmVent
    Inherits System.Windows.Forms.Form

    Friend WithEvents tabSteps As System.Windows.Forms.TabControl
    Friend WithEvents tabInput As System.Windows.Forms.TabPage
    Friend WithEvents tabResult As System.Windows.Forms.TabPage
    Friend WithEvents ptbPredmax As dortaRa.PhysTextBox
    Friend WithEvents rbRadandt As System.Windows.Forms.RadioButton
    Friend WithEvents rbNFPA As System.Windows.Forms.RadioButton
    Friend WithEvents rbVDI2002 As System.Windows.Forms.RadioButton
    Friend WithEvents rbVDI95 As System.Windows.Forms.RadioButton
    Friend WithEvents rbEN14491 As System.Windows.Forms.RadioButton
    Friend WithEvents lblPredMaxPLabel As System.Windows.Forms.Label
    Friend WithEvents gbDust As System.Windows.Forms.GroupBox
    Friend WithEvents ptbKSt As dortaRa.PhysTextBox
    Friend WithEvents ptbPmax As dortaRa.PhysTextBox
    Friend WithEvents btnDelDust As System.Windows.Forms.Button
    Friend WithEvents btnSaveDust As System.Windows.Forms.Button
    Friend WithEvents cmbDust As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnCalculate As System.Windows.Forms.Button
    Friend WithEvents btnOptions As System.Windows.Forms.Button
    Friend WithEvents grpVentDuct As System.Windows.Forms.GroupBox
    Friend WithEvents ptbVentDuctDiam As dortaRa.PhysTextBox
    Friend WithEvents ptbVentDuctLen As dortaRa.PhysTextBox
    Friend WithEvents grpVesselRoom As System.Windows.Forms.GroupBox
    Friend WithEvents ptbHzuD As dortaRa.PhysTextBox
    Friend WithEvents ptbAs As dortaRa.PhysTextBox
    Friend WithEvents ptbV As dortaRa.PhysTextBox
    Friend WithEvents ptbL3 As dortaRa.PhysTextBox
    Friend WithEvents ptbL2 As dortaRa.PhysTextBox
    Friend WithEvents ptbL1 As dortaRa.PhysTextBox
    Friend WithEvents chkInterpolate As System.Windows.Forms.CheckBox
    Friend WithEvents btnVolumeDesigner As System.Windows.Forms.Button
    Friend WithEvents rbVessel As System.Windows.Forms.RadioButton
    Friend WithEvents rbRoom As System.Windows.Forms.RadioButton
    Friend WithEvents grpVentDevice As System.Windows.Forms.GroupBox
    Friend WithEvents ptbEf As dortaRa.PhysTextBox
    Friend WithEvents ptbPstat As dortaRa.PhysTextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rbHorizontalVenting As System.Windows.Forms.RadioButton
    Friend WithEvents rbVerticalVenting As System.Windows.Forms.RadioButton
End Class
