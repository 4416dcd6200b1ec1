Partial Class frmVent
    Inherits System.Windows.Forms.Form
#Region " Vom Windows Form Designer generierter Code "

    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblVaPred As System.Windows.Forms.Label
    Friend WithEvents btnDeleteVolSegs As System.Windows.Forms.Button
    Friend WithEvents btnShowVarAnal As System.Windows.Forms.Button
    Friend WithEvents grpShowGfxINRepot As System.Windows.Forms.GroupBox
    Friend WithEvents chkShowPextPlotInReport As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowPPPlotInReport As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowAePlotInReport As System.Windows.Forms.CheckBox
    Friend WithEvents chkHFMethod As System.Windows.Forms.CheckBox
    Friend WithEvents Help As System.Windows.Forms.HelpProvider
    Friend WithEvents chkImageAsBase64 As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowPextWPlotInReport As System.Windows.Forms.CheckBox
    Friend WithEvents cmbMethod As System.Windows.Forms.ComboBox
    Friend WithEvents chkOneCurveOnly As System.Windows.Forms.CheckBox
    Friend WithEvents cmbResult As System.Windows.Forms.ComboBox
    Friend WithEvents rbNFPA07 As System.Windows.Forms.RadioButton
    Friend WithEvents ptbVentAreaDensity As dortaRa.PhysTextBox
    Friend WithEvents ptbVentCount As dortaRa.PhysTextBox
    Friend WithEvents btnMoreDustInfo As System.Windows.Forms.Button
    Friend WithEvents ptbSu As dortaRa.PhysTextBox
    Friend WithEvents ptbUeg As dortaRa.PhysTextBox
    Friend WithEvents ptbC As dortaRa.PhysTextBox
    Friend WithEvents ptbDustConc As dortaRa.PhysTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ptbVentDuctK As dortaRa.PhysTextBox
    Friend WithEvents grpProcessSpeed As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbRotProcess As System.Windows.Forms.RadioButton
    Friend WithEvents rbInflowProcess As System.Windows.Forms.RadioButton
    Friend WithEvents ptbRotR As dortaRa.PhysTextBox
    Friend WithEvents ptbRotRev As dortaRa.PhysTextBox
    Friend WithEvents ptbAin As dortaRa.PhysTextBox
    Friend WithEvents ptbQin As dortaRa.PhysTextBox
    Friend WithEvents grpAxialSpeed As System.Windows.Forms.GroupBox
    Friend WithEvents ptbLaxial As dortaRa.PhysTextBox
    Friend WithEvents ptbQair As dortaRa.PhysTextBox
    Friend WithEvents ptbVaxial As dortaRa.PhysTextBox
    Friend WithEvents ptbVtan As dortaRa.PhysTextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnLoadDocument As System.Windows.Forms.Button
#End Region
End Class
