Partial Class frmVent
    Inherits System.Windows.Forms.Form

    Friend WithEvents grpReliefForm As System.Windows.Forms.GroupBox
    Friend WithEvents rbRectRelief As System.Windows.Forms.RadioButton
    Friend WithEvents rbQuadRelief As System.Windows.Forms.RadioButton
    Friend WithEvents rbRoundRelief As System.Windows.Forms.RadioButton
    Friend WithEvents txtReliefSideRatio As System.Windows.Forms.TextBox
    Friend WithEvents lblReliefSideRatio As System.Windows.Forms.Label
    Friend WithEvents ptbFillFraction As dortaRa.PhysTextBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents btnClearVarAnalPlot As System.Windows.Forms.Button
    Friend WithEvents btnCloseVarAnal As System.Windows.Forms.Button
    Friend WithEvents progBarVarAnal As System.Windows.Forms.ProgressBar
    Friend WithEvents btnExitVarAnalLoop As System.Windows.Forms.Button
    Friend WithEvents chkShowVolDesInProtocol As System.Windows.Forms.CheckBox
    Friend WithEvents nudVolDesSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents btnShowAllMethods As System.Windows.Forms.LinkLabel
    Friend WithEvents rbEN14994 As System.Windows.Forms.RadioButton
    Friend WithEvents grpVentingWay As System.Windows.Forms.GroupBox
    Friend WithEvents rbEndVenting As System.Windows.Forms.RadioButton
    Friend WithEvents rbAlongVenting As System.Windows.Forms.RadioButton
    Friend WithEvents ptbAcs As dortaRa.PhysTextBox
    Friend WithEvents ptbVesselDiam As dortaRa.PhysTextBox
    Friend WithEvents ptbDistIgnVent As dortaRa.PhysTextBox
    Friend WithEvents rbNFPA13 As System.Windows.Forms.RadioButton
    Friend WithEvents ptbDLF As dortaRa.PhysTextBox
    Friend WithEvents ptbRhoU As dortaRa.PhysTextBox
    Friend WithEvents ptbDhe As dortaRa.PhysTextBox
    Friend WithEvents ptbAobs As dortaRa.PhysTextBox
    Friend WithEvents ptbPinit As dortaRa.PhysTextBox
    Friend WithEvents pnlDustC As System.Windows.Forms.Panel
    Friend WithEvents ptbGammab As dortaRa.PhysTextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pnlGammab As System.Windows.Forms.Panel
    Friend WithEvents ptbFSH As dortaRa.PhysTextBox
    Friend WithEvents ptbCd As dortaRa.PhysTextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents cbCalcMethod As System.Windows.Forms.ComboBox
    Friend WithEvents rbNFPA18 As System.Windows.Forms.RadioButton
    Friend WithEvents lblRhoU As System.Windows.Forms.Label
End Class
