<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class melnedorPlotBoxNet
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(melnedorPlotBoxNet))
        Me.mnuPic = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuZoomBack = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuZoomForward = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuZoomAuto = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAxesOutside = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFixAxesOnScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShowInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuConnectPoints = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShowGridlines = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.LabelSizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnutxtLabelSize = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.NumberSizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTxtNumberSize = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.LinienstärkeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTxtDrawSize = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.XPrefixToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuXPrefixCombo = New System.Windows.Forms.ToolStripComboBox()
        Me.YPrefixToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuYPrefixCombo = New System.Windows.Forms.ToolStripComboBox()
        Me.mnuAutoPrefix = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopyData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopyGFX = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopyGFXsw = New System.Windows.Forms.ToolStripMenuItem()
        Me.pic = New System.Windows.Forms.PictureBox()
        Me.Help = New System.Windows.Forms.HelpProvider()
        Me.mnuPic.SuspendLayout()
        CType(Me.pic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuPic
        '
        Me.mnuPic.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuZoomBack, Me.mnuZoomForward, Me.mnuZoomAuto, Me.ToolStripMenuItem1, Me.mnuSettings, Me.ToolStripMenuItem4, Me.mnuCopy})
        Me.mnuPic.Name = "ContextMenuStrip1"
        Me.Help.SetShowHelp(Me.mnuPic, CType(resources.GetObject("mnuPic.ShowHelp"), Boolean))
        resources.ApplyResources(Me.mnuPic, "mnuPic")
        '
        'mnuZoomBack
        '
        resources.ApplyResources(Me.mnuZoomBack, "mnuZoomBack")
        Me.mnuZoomBack.Name = "mnuZoomBack"
        '
        'mnuZoomForward
        '
        resources.ApplyResources(Me.mnuZoomForward, "mnuZoomForward")
        Me.mnuZoomForward.Name = "mnuZoomForward"
        '
        'mnuZoomAuto
        '
        Me.mnuZoomAuto.Name = "mnuZoomAuto"
        resources.ApplyResources(Me.mnuZoomAuto, "mnuZoomAuto")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'mnuSettings
        '
        Me.mnuSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAxesOutside, Me.mnuFixAxesOnScreen, Me.mnuShowInfo, Me.mnuConnectPoints, Me.mnuShowGridlines, Me.ToolStripMenuItem2, Me.LabelSizeToolStripMenuItem, Me.mnutxtLabelSize, Me.ToolStripMenuItem3, Me.NumberSizeToolStripMenuItem, Me.mnuTxtNumberSize, Me.ToolStripMenuItem6, Me.LinienstärkeToolStripMenuItem, Me.mnuTxtDrawSize, Me.ToolStripMenuItem5, Me.XPrefixToolStripMenuItem, Me.YPrefixToolStripMenuItem, Me.mnuAutoPrefix})
        Me.mnuSettings.Name = "mnuSettings"
        resources.ApplyResources(Me.mnuSettings, "mnuSettings")
        '
        'mnuAxesOutside
        '
        Me.mnuAxesOutside.Name = "mnuAxesOutside"
        resources.ApplyResources(Me.mnuAxesOutside, "mnuAxesOutside")
        '
        'mnuFixAxesOnScreen
        '
        Me.mnuFixAxesOnScreen.CheckOnClick = True
        Me.mnuFixAxesOnScreen.Name = "mnuFixAxesOnScreen"
        resources.ApplyResources(Me.mnuFixAxesOnScreen, "mnuFixAxesOnScreen")
        '
        'mnuShowInfo
        '
        Me.mnuShowInfo.CheckOnClick = True
        Me.mnuShowInfo.Name = "mnuShowInfo"
        resources.ApplyResources(Me.mnuShowInfo, "mnuShowInfo")
        '
        'mnuConnectPoints
        '
        Me.mnuConnectPoints.Name = "mnuConnectPoints"
        resources.ApplyResources(Me.mnuConnectPoints, "mnuConnectPoints")
        '
        'mnuShowGridlines
        '
        Me.mnuShowGridlines.Name = "mnuShowGridlines"
        resources.ApplyResources(Me.mnuShowGridlines, "mnuShowGridlines")
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'LabelSizeToolStripMenuItem
        '
        Me.LabelSizeToolStripMenuItem.Name = "LabelSizeToolStripMenuItem"
        resources.ApplyResources(Me.LabelSizeToolStripMenuItem, "LabelSizeToolStripMenuItem")
        '
        'mnutxtLabelSize
        '
        Me.mnutxtLabelSize.Name = "mnutxtLabelSize"
        resources.ApplyResources(Me.mnutxtLabelSize, "mnutxtLabelSize")
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        '
        'NumberSizeToolStripMenuItem
        '
        Me.NumberSizeToolStripMenuItem.Name = "NumberSizeToolStripMenuItem"
        resources.ApplyResources(Me.NumberSizeToolStripMenuItem, "NumberSizeToolStripMenuItem")
        '
        'mnuTxtNumberSize
        '
        Me.mnuTxtNumberSize.Name = "mnuTxtNumberSize"
        resources.ApplyResources(Me.mnuTxtNumberSize, "mnuTxtNumberSize")
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        resources.ApplyResources(Me.ToolStripMenuItem6, "ToolStripMenuItem6")
        '
        'LinienstärkeToolStripMenuItem
        '
        Me.LinienstärkeToolStripMenuItem.Name = "LinienstärkeToolStripMenuItem"
        resources.ApplyResources(Me.LinienstärkeToolStripMenuItem, "LinienstärkeToolStripMenuItem")
        '
        'mnuTxtDrawSize
        '
        Me.mnuTxtDrawSize.Name = "mnuTxtDrawSize"
        resources.ApplyResources(Me.mnuTxtDrawSize, "mnuTxtDrawSize")
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        resources.ApplyResources(Me.ToolStripMenuItem5, "ToolStripMenuItem5")
        '
        'XPrefixToolStripMenuItem
        '
        Me.XPrefixToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuXPrefixCombo})
        Me.XPrefixToolStripMenuItem.Name = "XPrefixToolStripMenuItem"
        resources.ApplyResources(Me.XPrefixToolStripMenuItem, "XPrefixToolStripMenuItem")
        '
        'mnuXPrefixCombo
        '
        Me.mnuXPrefixCombo.Items.AddRange(New Object() {resources.GetString("mnuXPrefixCombo.Items"), resources.GetString("mnuXPrefixCombo.Items1"), resources.GetString("mnuXPrefixCombo.Items2"), resources.GetString("mnuXPrefixCombo.Items3"), resources.GetString("mnuXPrefixCombo.Items4"), resources.GetString("mnuXPrefixCombo.Items5"), resources.GetString("mnuXPrefixCombo.Items6"), resources.GetString("mnuXPrefixCombo.Items7"), resources.GetString("mnuXPrefixCombo.Items8"), resources.GetString("mnuXPrefixCombo.Items9")})
        Me.mnuXPrefixCombo.Name = "mnuXPrefixCombo"
        resources.ApplyResources(Me.mnuXPrefixCombo, "mnuXPrefixCombo")
        '
        'YPrefixToolStripMenuItem
        '
        Me.YPrefixToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuYPrefixCombo})
        Me.YPrefixToolStripMenuItem.Name = "YPrefixToolStripMenuItem"
        resources.ApplyResources(Me.YPrefixToolStripMenuItem, "YPrefixToolStripMenuItem")
        '
        'mnuYPrefixCombo
        '
        Me.mnuYPrefixCombo.Items.AddRange(New Object() {resources.GetString("mnuYPrefixCombo.Items"), resources.GetString("mnuYPrefixCombo.Items1"), resources.GetString("mnuYPrefixCombo.Items2"), resources.GetString("mnuYPrefixCombo.Items3"), resources.GetString("mnuYPrefixCombo.Items4"), resources.GetString("mnuYPrefixCombo.Items5"), resources.GetString("mnuYPrefixCombo.Items6"), resources.GetString("mnuYPrefixCombo.Items7"), resources.GetString("mnuYPrefixCombo.Items8"), resources.GetString("mnuYPrefixCombo.Items9")})
        Me.mnuYPrefixCombo.Name = "mnuYPrefixCombo"
        resources.ApplyResources(Me.mnuYPrefixCombo, "mnuYPrefixCombo")
        '
        'mnuAutoPrefix
        '
        Me.mnuAutoPrefix.Name = "mnuAutoPrefix"
        resources.ApplyResources(Me.mnuAutoPrefix, "mnuAutoPrefix")
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        resources.ApplyResources(Me.ToolStripMenuItem4, "ToolStripMenuItem4")
        '
        'mnuCopy
        '
        Me.mnuCopy.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCopyData, Me.mnuCopyGFX, Me.mnuCopyGFXsw})
        Me.mnuCopy.Name = "mnuCopy"
        resources.ApplyResources(Me.mnuCopy, "mnuCopy")
        '
        'mnuCopyData
        '
        Me.mnuCopyData.Name = "mnuCopyData"
        resources.ApplyResources(Me.mnuCopyData, "mnuCopyData")
        '
        'mnuCopyGFX
        '
        Me.mnuCopyGFX.Name = "mnuCopyGFX"
        resources.ApplyResources(Me.mnuCopyGFX, "mnuCopyGFX")
        '
        'mnuCopyGFXsw
        '
        Me.mnuCopyGFXsw.Name = "mnuCopyGFXsw"
        resources.ApplyResources(Me.mnuCopyGFXsw, "mnuCopyGFXsw")
        '
        'pic
        '
        Me.pic.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pic.ContextMenuStrip = Me.mnuPic
        Me.Help.SetHelpKeyword(Me.pic, resources.GetString("pic.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.pic, CType(resources.GetObject("pic.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.pic, "pic")
        Me.pic.Name = "pic"
        Me.Help.SetShowHelp(Me.pic, CType(resources.GetObject("pic.ShowHelp"), Boolean))
        Me.pic.TabStop = False
        '
        'melnedorPlotBoxNet
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Controls.Add(Me.pic)
        Me.DoubleBuffered = True
        Me.Help.SetHelpKeyword(Me, resources.GetString("$this.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me, CType(resources.GetObject("$this.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Name = "melnedorPlotBoxNet"
        Me.Help.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.mnuPic.ResumeLayout(False)
        CType(Me.pic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pic As PictureBox
    Friend WithEvents mnuPic As ContextMenuStrip
    Friend WithEvents mnuZoomBack As ToolStripMenuItem
    Friend WithEvents mnuZoomForward As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem4 As ToolStripSeparator
    Friend WithEvents mnuCopy As ToolStripMenuItem
    Friend WithEvents mnuCopyData As ToolStripMenuItem
    Friend WithEvents mnuCopyGFX As ToolStripMenuItem
    Friend WithEvents mnuSettings As ToolStripMenuItem
    Friend WithEvents mnuFixAxesOnScreen As ToolStripMenuItem
    Friend WithEvents mnuZoomAuto As ToolStripMenuItem
    Friend WithEvents mnuShowInfo As ToolStripMenuItem
    Friend WithEvents mnuConnectPoints As ToolStripMenuItem
    Friend WithEvents mnuShowGridlines As ToolStripMenuItem
    Friend WithEvents mnutxtLabelSize As ToolStripTextBox
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents LabelSizeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuAxesOutside As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripSeparator
    Friend WithEvents NumberSizeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuTxtNumberSize As ToolStripTextBox
    Friend WithEvents XPrefixToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents YPrefixToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuYPrefixCombo As ToolStripComboBox
    Friend WithEvents mnuXPrefixCombo As ToolStripComboBox
    Friend WithEvents mnuAutoPrefix As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As ToolStripSeparator
    Friend WithEvents mnuCopyGFXsw As ToolStripMenuItem
    Friend WithEvents Help As HelpProvider
    Friend WithEvents ToolStripMenuItem6 As ToolStripSeparator
    Friend WithEvents LinienstärkeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuTxtDrawSize As ToolStripTextBox
End Class
