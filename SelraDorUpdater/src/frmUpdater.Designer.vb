<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdater
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUpdater))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.lvApps = New System.Windows.Forms.ListView
        Me.txtLogging = New System.Windows.Forms.TextBox
        Me.grpProxySettings = New System.Windows.Forms.GroupBox
        Me.txtProxyDomain = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnProxyCancel = New System.Windows.Forms.Button
        Me.btnProxySaveData = New System.Windows.Forms.Button
        Me.chkProxyNeedAccount = New System.Windows.Forms.CheckBox
        Me.chkProxyUse = New System.Windows.Forms.CheckBox
        Me.txtProxyPwd = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtProxyUserName = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtProxyPort = New System.Windows.Forms.TextBox
        Me.txtProxyUrl = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.grpUpdate = New System.Windows.Forms.GroupBox
        Me.btnCheck4Updates = New System.Windows.Forms.Button
        Me.btnProxy = New System.Windows.Forms.Button
        Me.chkLocalHost = New System.Windows.Forms.CheckBox
        Me.txtUpdateServer = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblUpdateInfo = New System.Windows.Forms.Label
        Me.btnStartUpdate = New System.Windows.Forms.Button
        Me.Help = New System.Windows.Forms.HelpProvider
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.grpProxySettings.SuspendLayout()
        Me.grpUpdate.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.lvApps)
        Me.Help.SetShowHelp(Me.SplitContainer1.Panel1, CType(resources.GetObject("SplitContainer1.Panel1.ShowHelp"), Boolean))
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtLogging)
        Me.Help.SetShowHelp(Me.SplitContainer1.Panel2, CType(resources.GetObject("SplitContainer1.Panel2.ShowHelp"), Boolean))
        Me.Help.SetShowHelp(Me.SplitContainer1, CType(resources.GetObject("SplitContainer1.ShowHelp"), Boolean))
        '
        'lvApps
        '
        resources.ApplyResources(Me.lvApps, "lvApps")
        Me.lvApps.Name = "lvApps"
        Me.Help.SetShowHelp(Me.lvApps, CType(resources.GetObject("lvApps.ShowHelp"), Boolean))
        Me.lvApps.UseCompatibleStateImageBehavior = False
        Me.lvApps.View = System.Windows.Forms.View.Details
        '
        'txtLogging
        '
        resources.ApplyResources(Me.txtLogging, "txtLogging")
        Me.txtLogging.Name = "txtLogging"
        Me.Help.SetShowHelp(Me.txtLogging, CType(resources.GetObject("txtLogging.ShowHelp"), Boolean))
        '
        'grpProxySettings
        '
        Me.grpProxySettings.Controls.Add(Me.txtProxyDomain)
        Me.grpProxySettings.Controls.Add(Me.Label5)
        Me.grpProxySettings.Controls.Add(Me.btnProxyCancel)
        Me.grpProxySettings.Controls.Add(Me.btnProxySaveData)
        Me.grpProxySettings.Controls.Add(Me.chkProxyNeedAccount)
        Me.grpProxySettings.Controls.Add(Me.chkProxyUse)
        Me.grpProxySettings.Controls.Add(Me.txtProxyPwd)
        Me.grpProxySettings.Controls.Add(Me.Label4)
        Me.grpProxySettings.Controls.Add(Me.txtProxyUserName)
        Me.grpProxySettings.Controls.Add(Me.Label3)
        Me.grpProxySettings.Controls.Add(Me.txtProxyPort)
        Me.grpProxySettings.Controls.Add(Me.txtProxyUrl)
        Me.grpProxySettings.Controls.Add(Me.Label2)
        Me.grpProxySettings.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.grpProxySettings, "grpProxySettings")
        Me.grpProxySettings.Name = "grpProxySettings"
        Me.Help.SetShowHelp(Me.grpProxySettings, CType(resources.GetObject("grpProxySettings.ShowHelp"), Boolean))
        Me.grpProxySettings.TabStop = False
        '
        'txtProxyDomain
        '
        resources.ApplyResources(Me.txtProxyDomain, "txtProxyDomain")
        Me.txtProxyDomain.Name = "txtProxyDomain"
        Me.Help.SetShowHelp(Me.txtProxyDomain, CType(resources.GetObject("txtProxyDomain.ShowHelp"), Boolean))
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        Me.Help.SetShowHelp(Me.Label5, CType(resources.GetObject("Label5.ShowHelp"), Boolean))
        '
        'btnProxyCancel
        '
        resources.ApplyResources(Me.btnProxyCancel, "btnProxyCancel")
        Me.btnProxyCancel.Name = "btnProxyCancel"
        Me.Help.SetShowHelp(Me.btnProxyCancel, CType(resources.GetObject("btnProxyCancel.ShowHelp"), Boolean))
        Me.btnProxyCancel.UseVisualStyleBackColor = True
        '
        'btnProxySaveData
        '
        resources.ApplyResources(Me.btnProxySaveData, "btnProxySaveData")
        Me.btnProxySaveData.Name = "btnProxySaveData"
        Me.Help.SetShowHelp(Me.btnProxySaveData, CType(resources.GetObject("btnProxySaveData.ShowHelp"), Boolean))
        Me.btnProxySaveData.UseVisualStyleBackColor = True
        '
        'chkProxyNeedAccount
        '
        resources.ApplyResources(Me.chkProxyNeedAccount, "chkProxyNeedAccount")
        Me.chkProxyNeedAccount.Name = "chkProxyNeedAccount"
        Me.Help.SetShowHelp(Me.chkProxyNeedAccount, CType(resources.GetObject("chkProxyNeedAccount.ShowHelp"), Boolean))
        Me.chkProxyNeedAccount.UseVisualStyleBackColor = True
        '
        'chkProxyUse
        '
        resources.ApplyResources(Me.chkProxyUse, "chkProxyUse")
        Me.chkProxyUse.Name = "chkProxyUse"
        Me.Help.SetShowHelp(Me.chkProxyUse, CType(resources.GetObject("chkProxyUse.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.chkProxyUse, resources.GetString("chkProxyUse.ToolTip"))
        Me.chkProxyUse.UseVisualStyleBackColor = True
        '
        'txtProxyPwd
        '
        resources.ApplyResources(Me.txtProxyPwd, "txtProxyPwd")
        Me.txtProxyPwd.Name = "txtProxyPwd"
        Me.Help.SetShowHelp(Me.txtProxyPwd, CType(resources.GetObject("txtProxyPwd.ShowHelp"), Boolean))
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        Me.Help.SetShowHelp(Me.Label4, CType(resources.GetObject("Label4.ShowHelp"), Boolean))
        '
        'txtProxyUserName
        '
        resources.ApplyResources(Me.txtProxyUserName, "txtProxyUserName")
        Me.txtProxyUserName.Name = "txtProxyUserName"
        Me.Help.SetShowHelp(Me.txtProxyUserName, CType(resources.GetObject("txtProxyUserName.ShowHelp"), Boolean))
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        Me.Help.SetShowHelp(Me.Label3, CType(resources.GetObject("Label3.ShowHelp"), Boolean))
        '
        'txtProxyPort
        '
        resources.ApplyResources(Me.txtProxyPort, "txtProxyPort")
        Me.txtProxyPort.Name = "txtProxyPort"
        Me.Help.SetShowHelp(Me.txtProxyPort, CType(resources.GetObject("txtProxyPort.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.txtProxyPort, resources.GetString("txtProxyPort.ToolTip"))
        '
        'txtProxyUrl
        '
        resources.ApplyResources(Me.txtProxyUrl, "txtProxyUrl")
        Me.txtProxyUrl.Name = "txtProxyUrl"
        Me.Help.SetShowHelp(Me.txtProxyUrl, CType(resources.GetObject("txtProxyUrl.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.txtProxyUrl, resources.GetString("txtProxyUrl.ToolTip"))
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
        'grpUpdate
        '
        Me.grpUpdate.Controls.Add(Me.grpProxySettings)
        Me.grpUpdate.Controls.Add(Me.btnCheck4Updates)
        Me.grpUpdate.Controls.Add(Me.btnProxy)
        Me.grpUpdate.Controls.Add(Me.chkLocalHost)
        Me.grpUpdate.Controls.Add(Me.txtUpdateServer)
        Me.grpUpdate.Controls.Add(Me.Label14)
        Me.grpUpdate.Controls.Add(Me.lblUpdateInfo)
        Me.grpUpdate.Controls.Add(Me.SplitContainer1)
        Me.grpUpdate.Controls.Add(Me.btnStartUpdate)
        resources.ApplyResources(Me.grpUpdate, "grpUpdate")
        Me.grpUpdate.Name = "grpUpdate"
        Me.Help.SetShowHelp(Me.grpUpdate, CType(resources.GetObject("grpUpdate.ShowHelp"), Boolean))
        Me.grpUpdate.TabStop = False
        '
        'btnCheck4Updates
        '
        resources.ApplyResources(Me.btnCheck4Updates, "btnCheck4Updates")
        Me.btnCheck4Updates.Name = "btnCheck4Updates"
        Me.Help.SetShowHelp(Me.btnCheck4Updates, CType(resources.GetObject("btnCheck4Updates.ShowHelp"), Boolean))
        Me.btnCheck4Updates.UseVisualStyleBackColor = True
        '
        'btnProxy
        '
        resources.ApplyResources(Me.btnProxy, "btnProxy")
        Me.btnProxy.Name = "btnProxy"
        Me.Help.SetShowHelp(Me.btnProxy, CType(resources.GetObject("btnProxy.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnProxy, resources.GetString("btnProxy.ToolTip"))
        Me.btnProxy.UseVisualStyleBackColor = True
        '
        'chkLocalHost
        '
        resources.ApplyResources(Me.chkLocalHost, "chkLocalHost")
        Me.chkLocalHost.Name = "chkLocalHost"
        Me.Help.SetShowHelp(Me.chkLocalHost, CType(resources.GetObject("chkLocalHost.ShowHelp"), Boolean))
        Me.chkLocalHost.UseVisualStyleBackColor = True
        '
        'txtUpdateServer
        '
        resources.ApplyResources(Me.txtUpdateServer, "txtUpdateServer")
        Me.txtUpdateServer.Name = "txtUpdateServer"
        Me.Help.SetShowHelp(Me.txtUpdateServer, CType(resources.GetObject("txtUpdateServer.ShowHelp"), Boolean))
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        Me.Help.SetShowHelp(Me.Label14, CType(resources.GetObject("Label14.ShowHelp"), Boolean))
        '
        'lblUpdateInfo
        '
        Me.lblUpdateInfo.AutoEllipsis = True
        resources.ApplyResources(Me.lblUpdateInfo, "lblUpdateInfo")
        Me.lblUpdateInfo.Name = "lblUpdateInfo"
        Me.Help.SetShowHelp(Me.lblUpdateInfo, CType(resources.GetObject("lblUpdateInfo.ShowHelp"), Boolean))
        '
        'btnStartUpdate
        '
        resources.ApplyResources(Me.btnStartUpdate, "btnStartUpdate")
        Me.btnStartUpdate.Name = "btnStartUpdate"
        Me.Help.SetShowHelp(Me.btnStartUpdate, CType(resources.GetObject("btnStartUpdate.ShowHelp"), Boolean))
        Me.btnStartUpdate.UseVisualStyleBackColor = True
        '
        'Help
        '
        resources.ApplyResources(Me.Help, "Help")
        '
        'frmUpdater
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpUpdate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Help.SetHelpKeyword(Me, resources.GetString("$this.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me, CType(resources.GetObject("$this.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.MaximizeBox = False
        Me.Name = "frmUpdater"
        Me.Help.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.grpProxySettings.ResumeLayout(False)
        Me.grpProxySettings.PerformLayout()
        Me.grpUpdate.ResumeLayout(False)
        Me.grpUpdate.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpUpdate As System.Windows.Forms.GroupBox
    Friend WithEvents btnCheck4Updates As System.Windows.Forms.Button
    Friend WithEvents btnStartUpdate As System.Windows.Forms.Button
    Friend WithEvents txtUpdateServer As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lvApps As System.Windows.Forms.ListView
    Friend WithEvents txtLogging As System.Windows.Forms.TextBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents lblUpdateInfo As System.Windows.Forms.Label
    Friend WithEvents Help As System.Windows.Forms.HelpProvider
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents btnProxy As System.Windows.Forms.Button
    Friend WithEvents grpProxySettings As System.Windows.Forms.GroupBox
    Friend WithEvents chkProxyUse As System.Windows.Forms.CheckBox
    Friend WithEvents txtProxyPwd As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtProxyUserName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtProxyPort As System.Windows.Forms.TextBox
    Friend WithEvents txtProxyUrl As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkProxyNeedAccount As System.Windows.Forms.CheckBox
    Friend WithEvents btnProxySaveData As System.Windows.Forms.Button
    Friend WithEvents btnProxyCancel As System.Windows.Forms.Button
    Friend WithEvents txtProxyDomain As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkLocalHost As System.Windows.Forms.CheckBox

End Class
