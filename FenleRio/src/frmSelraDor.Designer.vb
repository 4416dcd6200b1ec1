<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelraDor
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelraDor))
        Me.grpLanguage = New System.Windows.Forms.GroupBox()
        Me.rbGerman = New System.Windows.Forms.RadioButton()
        Me.btnCancelLanguage = New System.Windows.Forms.Button()
        Me.rbEnglish = New System.Windows.Forms.RadioButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.grpLicencing = New System.Windows.Forms.GroupBox()
        Me.btnDisconnectLicense = New System.Windows.Forms.Button()
        Me.btnEmailRequestLic = New System.Windows.Forms.Button()
        Me.lblExpiryDate = New System.Windows.Forms.Label()
        Me.lblExpiryDateInfo = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lvLics = New System.Windows.Forms.ListView()
        Me.btnCloseLicencing = New System.Windows.Forms.Button()
        Me.btnLoadLicFile = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblControlCode = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grpMain = New System.Windows.Forms.GroupBox()
        Me.grpUpdates = New System.Windows.Forms.GroupBox()
        Me.pbDownload = New System.Windows.Forms.ProgressBar()
        Me.chkUseLocalHost = New System.Windows.Forms.CheckBox()
        Me.lnkUpdateInfo = New System.Windows.Forms.LinkLabel()
        Me.btnUpdateSearch = New System.Windows.Forms.Button()
        Me.btnUpdates = New System.Windows.Forms.Button()
        Me.lblUpdateInfo = New System.Windows.Forms.Label()
        Me.btnUpdateSettings = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblVersionNumber = New System.Windows.Forms.Label()
        Me.btnLicense = New System.Windows.Forms.Button()
        Me.btnShowOptions = New System.Windows.Forms.Button()
        Me.btnLanguage = New System.Windows.Forms.Button()
        Me.btnShowINfo = New System.Windows.Forms.Button()
        Me.lvApps = New System.Windows.Forms.ListView()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.lblTitel = New System.Windows.Forms.Label()
        Me.lblAppInfo = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grpUserInfo = New System.Windows.Forms.GroupBox()
        Me.chkHideUserInfo = New System.Windows.Forms.CheckBox()
        Me.lblUserWarning = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.btnAcceptUserInfo = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Help = New System.Windows.Forms.HelpProvider()
        Me.rbNotifyUpdate = New System.Windows.Forms.RadioButton()
        Me.rbNoUpdate = New System.Windows.Forms.RadioButton()
        Me.btnCloseUpdateSettings = New System.Windows.Forms.Button()
        Me.grpUpdateSettings = New System.Windows.Forms.GroupBox()
        Me.grpProxySettings = New System.Windows.Forms.GroupBox()
        Me.txtProxyDomain = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkProxyNeedAccount = New System.Windows.Forms.CheckBox()
        Me.chkProxyUse = New System.Windows.Forms.CheckBox()
        Me.txtProxyPwd = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtProxyUserName = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtProxyPort = New System.Windows.Forms.TextBox()
        Me.txtProxyUrl = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.rbAutoUpdate = New System.Windows.Forms.RadioButton()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpLanguage.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLicencing.SuspendLayout()
        Me.grpMain.SuspendLayout()
        Me.grpUpdates.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpUserInfo.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpUpdateSettings.SuspendLayout()
        Me.grpProxySettings.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpLanguage
        '
        resources.ApplyResources(Me.grpLanguage, "grpLanguage")
        Me.grpLanguage.Controls.Add(Me.rbGerman)
        Me.grpLanguage.Controls.Add(Me.btnCancelLanguage)
        Me.grpLanguage.Controls.Add(Me.rbEnglish)
        Me.grpLanguage.Controls.Add(Me.PictureBox1)
        Me.grpLanguage.Controls.Add(Me.PictureBox2)
        Me.Help.SetHelpKeyword(Me.grpLanguage, resources.GetString("grpLanguage.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.grpLanguage, CType(resources.GetObject("grpLanguage.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.grpLanguage, resources.GetString("grpLanguage.HelpString"))
        Me.grpLanguage.Name = "grpLanguage"
        Me.Help.SetShowHelp(Me.grpLanguage, CType(resources.GetObject("grpLanguage.ShowHelp"), Boolean))
        Me.grpLanguage.TabStop = False
        Me.ToolTip.SetToolTip(Me.grpLanguage, resources.GetString("grpLanguage.ToolTip"))
        '
        'rbGerman
        '
        resources.ApplyResources(Me.rbGerman, "rbGerman")
        Me.Help.SetHelpKeyword(Me.rbGerman, resources.GetString("rbGerman.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbGerman, CType(resources.GetObject("rbGerman.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.rbGerman, resources.GetString("rbGerman.HelpString"))
        Me.rbGerman.Name = "rbGerman"
        Me.Help.SetShowHelp(Me.rbGerman, CType(resources.GetObject("rbGerman.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.rbGerman, resources.GetString("rbGerman.ToolTip"))
        Me.rbGerman.UseVisualStyleBackColor = True
        '
        'btnCancelLanguage
        '
        resources.ApplyResources(Me.btnCancelLanguage, "btnCancelLanguage")
        Me.Help.SetHelpKeyword(Me.btnCancelLanguage, resources.GetString("btnCancelLanguage.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnCancelLanguage, CType(resources.GetObject("btnCancelLanguage.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.btnCancelLanguage, resources.GetString("btnCancelLanguage.HelpString"))
        Me.btnCancelLanguage.Name = "btnCancelLanguage"
        Me.Help.SetShowHelp(Me.btnCancelLanguage, CType(resources.GetObject("btnCancelLanguage.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnCancelLanguage, resources.GetString("btnCancelLanguage.ToolTip"))
        Me.btnCancelLanguage.UseVisualStyleBackColor = True
        '
        'rbEnglish
        '
        resources.ApplyResources(Me.rbEnglish, "rbEnglish")
        Me.Help.SetHelpKeyword(Me.rbEnglish, resources.GetString("rbEnglish.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbEnglish, CType(resources.GetObject("rbEnglish.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.rbEnglish, resources.GetString("rbEnglish.HelpString"))
        Me.rbEnglish.Name = "rbEnglish"
        Me.Help.SetShowHelp(Me.rbEnglish, CType(resources.GetObject("rbEnglish.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.rbEnglish, resources.GetString("rbEnglish.ToolTip"))
        Me.rbEnglish.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.Help.SetHelpKeyword(Me.PictureBox1, resources.GetString("PictureBox1.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.PictureBox1, CType(resources.GetObject("PictureBox1.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.PictureBox1, resources.GetString("PictureBox1.HelpString"))
        Me.PictureBox1.Image = My.Resources.Resources.deutsch
        Me.PictureBox1.Name = "PictureBox1"
        Me.Help.SetShowHelp(Me.PictureBox1, CType(resources.GetObject("PictureBox1.ShowHelp"), Boolean))
        Me.PictureBox1.TabStop = False
        Me.ToolTip.SetToolTip(Me.PictureBox1, resources.GetString("PictureBox1.ToolTip"))
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.Help.SetHelpKeyword(Me.PictureBox2, resources.GetString("PictureBox2.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.PictureBox2, CType(resources.GetObject("PictureBox2.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.PictureBox2, resources.GetString("PictureBox2.HelpString"))
        Me.PictureBox2.Image = My.Resources.Resources.english
        Me.PictureBox2.Name = "PictureBox2"
        Me.Help.SetShowHelp(Me.PictureBox2, CType(resources.GetObject("PictureBox2.ShowHelp"), Boolean))
        Me.PictureBox2.TabStop = False
        Me.ToolTip.SetToolTip(Me.PictureBox2, resources.GetString("PictureBox2.ToolTip"))
        '
        'grpLicencing
        '
        resources.ApplyResources(Me.grpLicencing, "grpLicencing")
        Me.grpLicencing.Controls.Add(Me.btnDisconnectLicense)
        Me.grpLicencing.Controls.Add(Me.btnEmailRequestLic)
        Me.grpLicencing.Controls.Add(Me.lblExpiryDate)
        Me.grpLicencing.Controls.Add(Me.lblExpiryDateInfo)
        Me.grpLicencing.Controls.Add(Me.Label15)
        Me.grpLicencing.Controls.Add(Me.Label14)
        Me.grpLicencing.Controls.Add(Me.lvLics)
        Me.grpLicencing.Controls.Add(Me.btnCloseLicencing)
        Me.grpLicencing.Controls.Add(Me.btnLoadLicFile)
        Me.grpLicencing.Controls.Add(Me.Label4)
        Me.grpLicencing.Controls.Add(Me.lblControlCode)
        Me.grpLicencing.Controls.Add(Me.Label2)
        Me.Help.SetHelpKeyword(Me.grpLicencing, resources.GetString("grpLicencing.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.grpLicencing, CType(resources.GetObject("grpLicencing.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.grpLicencing, resources.GetString("grpLicencing.HelpString"))
        Me.grpLicencing.Name = "grpLicencing"
        Me.Help.SetShowHelp(Me.grpLicencing, CType(resources.GetObject("grpLicencing.ShowHelp"), Boolean))
        Me.grpLicencing.TabStop = False
        Me.ToolTip.SetToolTip(Me.grpLicencing, resources.GetString("grpLicencing.ToolTip"))
        '
        'btnDisconnectLicense
        '
        resources.ApplyResources(Me.btnDisconnectLicense, "btnDisconnectLicense")
        Me.Help.SetHelpKeyword(Me.btnDisconnectLicense, resources.GetString("btnDisconnectLicense.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnDisconnectLicense, CType(resources.GetObject("btnDisconnectLicense.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.btnDisconnectLicense, resources.GetString("btnDisconnectLicense.HelpString"))
        Me.btnDisconnectLicense.Name = "btnDisconnectLicense"
        Me.Help.SetShowHelp(Me.btnDisconnectLicense, CType(resources.GetObject("btnDisconnectLicense.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnDisconnectLicense, resources.GetString("btnDisconnectLicense.ToolTip"))
        Me.btnDisconnectLicense.UseVisualStyleBackColor = True
        '
        'btnEmailRequestLic
        '
        resources.ApplyResources(Me.btnEmailRequestLic, "btnEmailRequestLic")
        Me.Help.SetHelpKeyword(Me.btnEmailRequestLic, resources.GetString("btnEmailRequestLic.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnEmailRequestLic, CType(resources.GetObject("btnEmailRequestLic.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.btnEmailRequestLic, resources.GetString("btnEmailRequestLic.HelpString"))
        Me.btnEmailRequestLic.Name = "btnEmailRequestLic"
        Me.Help.SetShowHelp(Me.btnEmailRequestLic, CType(resources.GetObject("btnEmailRequestLic.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnEmailRequestLic, resources.GetString("btnEmailRequestLic.ToolTip"))
        Me.btnEmailRequestLic.UseVisualStyleBackColor = True
        '
        'lblExpiryDate
        '
        resources.ApplyResources(Me.lblExpiryDate, "lblExpiryDate")
        Me.Help.SetHelpKeyword(Me.lblExpiryDate, resources.GetString("lblExpiryDate.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.lblExpiryDate, CType(resources.GetObject("lblExpiryDate.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.lblExpiryDate, resources.GetString("lblExpiryDate.HelpString"))
        Me.lblExpiryDate.Name = "lblExpiryDate"
        Me.Help.SetShowHelp(Me.lblExpiryDate, CType(resources.GetObject("lblExpiryDate.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.lblExpiryDate, resources.GetString("lblExpiryDate.ToolTip"))
        '
        'lblExpiryDateInfo
        '
        resources.ApplyResources(Me.lblExpiryDateInfo, "lblExpiryDateInfo")
        Me.Help.SetHelpKeyword(Me.lblExpiryDateInfo, resources.GetString("lblExpiryDateInfo.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.lblExpiryDateInfo, CType(resources.GetObject("lblExpiryDateInfo.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.lblExpiryDateInfo, resources.GetString("lblExpiryDateInfo.HelpString"))
        Me.lblExpiryDateInfo.Name = "lblExpiryDateInfo"
        Me.Help.SetShowHelp(Me.lblExpiryDateInfo, CType(resources.GetObject("lblExpiryDateInfo.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.lblExpiryDateInfo, resources.GetString("lblExpiryDateInfo.ToolTip"))
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Help.SetHelpKeyword(Me.Label15, resources.GetString("Label15.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.Label15, CType(resources.GetObject("Label15.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.Label15, resources.GetString("Label15.HelpString"))
        Me.Label15.Name = "Label15"
        Me.Help.SetShowHelp(Me.Label15, CType(resources.GetObject("Label15.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.Label15, resources.GetString("Label15.ToolTip"))
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Help.SetHelpKeyword(Me.Label14, resources.GetString("Label14.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.Label14, CType(resources.GetObject("Label14.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.Label14, resources.GetString("Label14.HelpString"))
        Me.Label14.Name = "Label14"
        Me.Help.SetShowHelp(Me.Label14, CType(resources.GetObject("Label14.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.Label14, resources.GetString("Label14.ToolTip"))
        '
        'lvLics
        '
        resources.ApplyResources(Me.lvLics, "lvLics")
        Me.lvLics.FullRowSelect = True
        Me.Help.SetHelpKeyword(Me.lvLics, resources.GetString("lvLics.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.lvLics, CType(resources.GetObject("lvLics.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.lvLics, resources.GetString("lvLics.HelpString"))
        Me.lvLics.HideSelection = False
        Me.lvLics.Name = "lvLics"
        Me.Help.SetShowHelp(Me.lvLics, CType(resources.GetObject("lvLics.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.lvLics, resources.GetString("lvLics.ToolTip"))
        Me.lvLics.UseCompatibleStateImageBehavior = False
        '
        'btnCloseLicencing
        '
        resources.ApplyResources(Me.btnCloseLicencing, "btnCloseLicencing")
        Me.Help.SetHelpKeyword(Me.btnCloseLicencing, resources.GetString("btnCloseLicencing.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnCloseLicencing, CType(resources.GetObject("btnCloseLicencing.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.btnCloseLicencing, resources.GetString("btnCloseLicencing.HelpString"))
        Me.btnCloseLicencing.Name = "btnCloseLicencing"
        Me.Help.SetShowHelp(Me.btnCloseLicencing, CType(resources.GetObject("btnCloseLicencing.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnCloseLicencing, resources.GetString("btnCloseLicencing.ToolTip"))
        Me.btnCloseLicencing.UseVisualStyleBackColor = True
        '
        'btnLoadLicFile
        '
        resources.ApplyResources(Me.btnLoadLicFile, "btnLoadLicFile")
        Me.Help.SetHelpKeyword(Me.btnLoadLicFile, resources.GetString("btnLoadLicFile.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnLoadLicFile, CType(resources.GetObject("btnLoadLicFile.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.btnLoadLicFile, resources.GetString("btnLoadLicFile.HelpString"))
        Me.btnLoadLicFile.Name = "btnLoadLicFile"
        Me.Help.SetShowHelp(Me.btnLoadLicFile, CType(resources.GetObject("btnLoadLicFile.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnLoadLicFile, resources.GetString("btnLoadLicFile.ToolTip"))
        Me.btnLoadLicFile.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Help.SetHelpKeyword(Me.Label4, resources.GetString("Label4.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.Label4, CType(resources.GetObject("Label4.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.Label4, resources.GetString("Label4.HelpString"))
        Me.Label4.Name = "Label4"
        Me.Help.SetShowHelp(Me.Label4, CType(resources.GetObject("Label4.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.Label4, resources.GetString("Label4.ToolTip"))
        '
        'lblControlCode
        '
        resources.ApplyResources(Me.lblControlCode, "lblControlCode")
        Me.Help.SetHelpKeyword(Me.lblControlCode, resources.GetString("lblControlCode.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.lblControlCode, CType(resources.GetObject("lblControlCode.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.lblControlCode, resources.GetString("lblControlCode.HelpString"))
        Me.lblControlCode.Name = "lblControlCode"
        Me.Help.SetShowHelp(Me.lblControlCode, CType(resources.GetObject("lblControlCode.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.lblControlCode, resources.GetString("lblControlCode.ToolTip"))
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Help.SetHelpKeyword(Me.Label2, resources.GetString("Label2.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.Label2, CType(resources.GetObject("Label2.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.Label2, resources.GetString("Label2.HelpString"))
        Me.Label2.Name = "Label2"
        Me.Help.SetShowHelp(Me.Label2, CType(resources.GetObject("Label2.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.Label2, resources.GetString("Label2.ToolTip"))
        '
        'grpMain
        '
        resources.ApplyResources(Me.grpMain, "grpMain")
        Me.grpMain.Controls.Add(Me.grpUpdates)
        Me.grpMain.Controls.Add(Me.Label6)
        Me.grpMain.Controls.Add(Me.lblVersionNumber)
        Me.grpMain.Controls.Add(Me.btnLicense)
        Me.grpMain.Controls.Add(Me.btnShowOptions)
        Me.grpMain.Controls.Add(Me.btnLanguage)
        Me.grpMain.Controls.Add(Me.btnShowINfo)
        Me.grpMain.Controls.Add(Me.lvApps)
        Me.grpMain.Controls.Add(Me.Label13)
        Me.grpMain.Controls.Add(Me.PictureBox3)
        Me.grpMain.Controls.Add(Me.lblTitel)
        Me.grpMain.Controls.Add(Me.lblAppInfo)
        Me.grpMain.Controls.Add(Me.Label3)
        Me.Help.SetHelpKeyword(Me.grpMain, resources.GetString("grpMain.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.grpMain, CType(resources.GetObject("grpMain.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.grpMain, resources.GetString("grpMain.HelpString"))
        Me.grpMain.Name = "grpMain"
        Me.Help.SetShowHelp(Me.grpMain, CType(resources.GetObject("grpMain.ShowHelp"), Boolean))
        Me.grpMain.TabStop = False
        Me.ToolTip.SetToolTip(Me.grpMain, resources.GetString("grpMain.ToolTip"))
        '
        'grpUpdates
        '
        resources.ApplyResources(Me.grpUpdates, "grpUpdates")
        Me.grpUpdates.Controls.Add(Me.pbDownload)
        Me.grpUpdates.Controls.Add(Me.chkUseLocalHost)
        Me.grpUpdates.Controls.Add(Me.lnkUpdateInfo)
        Me.grpUpdates.Controls.Add(Me.btnUpdateSearch)
        Me.grpUpdates.Controls.Add(Me.btnUpdates)
        Me.grpUpdates.Controls.Add(Me.lblUpdateInfo)
        Me.grpUpdates.Controls.Add(Me.btnUpdateSettings)
        Me.Help.SetHelpKeyword(Me.grpUpdates, resources.GetString("grpUpdates.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.grpUpdates, CType(resources.GetObject("grpUpdates.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.grpUpdates, resources.GetString("grpUpdates.HelpString"))
        Me.grpUpdates.Name = "grpUpdates"
        Me.Help.SetShowHelp(Me.grpUpdates, CType(resources.GetObject("grpUpdates.ShowHelp"), Boolean))
        Me.grpUpdates.TabStop = False
        Me.ToolTip.SetToolTip(Me.grpUpdates, resources.GetString("grpUpdates.ToolTip"))
        '
        'pbDownload
        '
        resources.ApplyResources(Me.pbDownload, "pbDownload")
        Me.Help.SetHelpKeyword(Me.pbDownload, resources.GetString("pbDownload.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.pbDownload, CType(resources.GetObject("pbDownload.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.pbDownload, resources.GetString("pbDownload.HelpString"))
        Me.pbDownload.Name = "pbDownload"
        Me.Help.SetShowHelp(Me.pbDownload, CType(resources.GetObject("pbDownload.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.pbDownload, resources.GetString("pbDownload.ToolTip"))
        '
        'chkUseLocalHost
        '
        resources.ApplyResources(Me.chkUseLocalHost, "chkUseLocalHost")
        Me.Help.SetHelpKeyword(Me.chkUseLocalHost, resources.GetString("chkUseLocalHost.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.chkUseLocalHost, CType(resources.GetObject("chkUseLocalHost.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.chkUseLocalHost, resources.GetString("chkUseLocalHost.HelpString"))
        Me.chkUseLocalHost.Name = "chkUseLocalHost"
        Me.Help.SetShowHelp(Me.chkUseLocalHost, CType(resources.GetObject("chkUseLocalHost.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.chkUseLocalHost, resources.GetString("chkUseLocalHost.ToolTip"))
        Me.chkUseLocalHost.UseVisualStyleBackColor = True
        '
        'lnkUpdateInfo
        '
        resources.ApplyResources(Me.lnkUpdateInfo, "lnkUpdateInfo")
        Me.Help.SetHelpKeyword(Me.lnkUpdateInfo, resources.GetString("lnkUpdateInfo.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.lnkUpdateInfo, CType(resources.GetObject("lnkUpdateInfo.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.lnkUpdateInfo, resources.GetString("lnkUpdateInfo.HelpString"))
        Me.lnkUpdateInfo.Image = My.Resources.Resources.info16
        Me.lnkUpdateInfo.Name = "lnkUpdateInfo"
        Me.Help.SetShowHelp(Me.lnkUpdateInfo, CType(resources.GetObject("lnkUpdateInfo.ShowHelp"), Boolean))
        Me.lnkUpdateInfo.TabStop = True
        Me.ToolTip.SetToolTip(Me.lnkUpdateInfo, resources.GetString("lnkUpdateInfo.ToolTip"))
        '
        'btnUpdateSearch
        '
        resources.ApplyResources(Me.btnUpdateSearch, "btnUpdateSearch")
        Me.btnUpdateSearch.BackgroundImage = My.Resources.Resources.SearchIcon16
        Me.Help.SetHelpKeyword(Me.btnUpdateSearch, resources.GetString("btnUpdateSearch.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnUpdateSearch, CType(resources.GetObject("btnUpdateSearch.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.btnUpdateSearch, resources.GetString("btnUpdateSearch.HelpString"))
        Me.btnUpdateSearch.Name = "btnUpdateSearch"
        Me.Help.SetShowHelp(Me.btnUpdateSearch, CType(resources.GetObject("btnUpdateSearch.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnUpdateSearch, resources.GetString("btnUpdateSearch.ToolTip"))
        Me.btnUpdateSearch.UseVisualStyleBackColor = True
        '
        'btnUpdates
        '
        resources.ApplyResources(Me.btnUpdates, "btnUpdates")
        Me.btnUpdates.BackgroundImage = My.Resources.Resources.AdminLogo16
        Me.Help.SetHelpKeyword(Me.btnUpdates, resources.GetString("btnUpdates.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnUpdates, CType(resources.GetObject("btnUpdates.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.btnUpdates, resources.GetString("btnUpdates.HelpString"))
        Me.btnUpdates.Name = "btnUpdates"
        Me.Help.SetShowHelp(Me.btnUpdates, CType(resources.GetObject("btnUpdates.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnUpdates, resources.GetString("btnUpdates.ToolTip"))
        Me.btnUpdates.UseVisualStyleBackColor = True
        '
        'lblUpdateInfo
        '
        resources.ApplyResources(Me.lblUpdateInfo, "lblUpdateInfo")
        Me.Help.SetHelpKeyword(Me.lblUpdateInfo, resources.GetString("lblUpdateInfo.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.lblUpdateInfo, CType(resources.GetObject("lblUpdateInfo.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.lblUpdateInfo, resources.GetString("lblUpdateInfo.HelpString"))
        Me.lblUpdateInfo.Name = "lblUpdateInfo"
        Me.Help.SetShowHelp(Me.lblUpdateInfo, CType(resources.GetObject("lblUpdateInfo.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.lblUpdateInfo, resources.GetString("lblUpdateInfo.ToolTip"))
        '
        'btnUpdateSettings
        '
        resources.ApplyResources(Me.btnUpdateSettings, "btnUpdateSettings")
        Me.Help.SetHelpKeyword(Me.btnUpdateSettings, resources.GetString("btnUpdateSettings.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnUpdateSettings, CType(resources.GetObject("btnUpdateSettings.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.btnUpdateSettings, resources.GetString("btnUpdateSettings.HelpString"))
        Me.btnUpdateSettings.Image = My.Resources.Resources.Config
        Me.btnUpdateSettings.Name = "btnUpdateSettings"
        Me.Help.SetShowHelp(Me.btnUpdateSettings, CType(resources.GetObject("btnUpdateSettings.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnUpdateSettings, resources.GetString("btnUpdateSettings.ToolTip"))
        Me.btnUpdateSettings.UseVisualStyleBackColor = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.Help.SetHelpKeyword(Me.Label6, resources.GetString("Label6.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.Label6, CType(resources.GetObject("Label6.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.Label6, resources.GetString("Label6.HelpString"))
        Me.Label6.Name = "Label6"
        Me.Help.SetShowHelp(Me.Label6, CType(resources.GetObject("Label6.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.Label6, resources.GetString("Label6.ToolTip"))
        '
        'lblVersionNumber
        '
        resources.ApplyResources(Me.lblVersionNumber, "lblVersionNumber")
        Me.Help.SetHelpKeyword(Me.lblVersionNumber, resources.GetString("lblVersionNumber.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.lblVersionNumber, CType(resources.GetObject("lblVersionNumber.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.lblVersionNumber, resources.GetString("lblVersionNumber.HelpString"))
        Me.lblVersionNumber.Name = "lblVersionNumber"
        Me.Help.SetShowHelp(Me.lblVersionNumber, CType(resources.GetObject("lblVersionNumber.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.lblVersionNumber, resources.GetString("lblVersionNumber.ToolTip"))
        '
        'btnLicense
        '
        resources.ApplyResources(Me.btnLicense, "btnLicense")
        Me.Help.SetHelpKeyword(Me.btnLicense, resources.GetString("btnLicense.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnLicense, CType(resources.GetObject("btnLicense.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.btnLicense, resources.GetString("btnLicense.HelpString"))
        Me.btnLicense.Name = "btnLicense"
        Me.Help.SetShowHelp(Me.btnLicense, CType(resources.GetObject("btnLicense.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnLicense, resources.GetString("btnLicense.ToolTip"))
        Me.btnLicense.UseVisualStyleBackColor = True
        '
        'btnShowOptions
        '
        resources.ApplyResources(Me.btnShowOptions, "btnShowOptions")
        Me.Help.SetHelpKeyword(Me.btnShowOptions, resources.GetString("btnShowOptions.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnShowOptions, CType(resources.GetObject("btnShowOptions.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.btnShowOptions, resources.GetString("btnShowOptions.HelpString"))
        Me.btnShowOptions.Name = "btnShowOptions"
        Me.Help.SetShowHelp(Me.btnShowOptions, CType(resources.GetObject("btnShowOptions.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnShowOptions, resources.GetString("btnShowOptions.ToolTip"))
        Me.btnShowOptions.UseVisualStyleBackColor = True
        '
        'btnLanguage
        '
        resources.ApplyResources(Me.btnLanguage, "btnLanguage")
        Me.Help.SetHelpKeyword(Me.btnLanguage, resources.GetString("btnLanguage.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnLanguage, CType(resources.GetObject("btnLanguage.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.btnLanguage, resources.GetString("btnLanguage.HelpString"))
        Me.btnLanguage.Name = "btnLanguage"
        Me.Help.SetShowHelp(Me.btnLanguage, CType(resources.GetObject("btnLanguage.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnLanguage, resources.GetString("btnLanguage.ToolTip"))
        Me.btnLanguage.UseVisualStyleBackColor = True
        '
        'btnShowINfo
        '
        resources.ApplyResources(Me.btnShowINfo, "btnShowINfo")
        Me.Help.SetHelpKeyword(Me.btnShowINfo, resources.GetString("btnShowINfo.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnShowINfo, CType(resources.GetObject("btnShowINfo.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.btnShowINfo, resources.GetString("btnShowINfo.HelpString"))
        Me.btnShowINfo.Name = "btnShowINfo"
        Me.Help.SetShowHelp(Me.btnShowINfo, CType(resources.GetObject("btnShowINfo.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnShowINfo, resources.GetString("btnShowINfo.ToolTip"))
        Me.btnShowINfo.UseVisualStyleBackColor = True
        '
        'lvApps
        '
        resources.ApplyResources(Me.lvApps, "lvApps")
        Me.lvApps.AllowColumnReorder = True
        Me.lvApps.AllowDrop = True
        Me.lvApps.FullRowSelect = True
        Me.Help.SetHelpKeyword(Me.lvApps, resources.GetString("lvApps.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.lvApps, CType(resources.GetObject("lvApps.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.lvApps, resources.GetString("lvApps.HelpString"))
        Me.lvApps.HideSelection = False
        Me.lvApps.MultiSelect = False
        Me.lvApps.Name = "lvApps"
        Me.Help.SetShowHelp(Me.lvApps, CType(resources.GetObject("lvApps.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.lvApps, resources.GetString("lvApps.ToolTip"))
        Me.lvApps.UseCompatibleStateImageBehavior = False
        Me.lvApps.View = System.Windows.Forms.View.Details
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Help.SetHelpKeyword(Me.Label13, resources.GetString("Label13.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.Label13, CType(resources.GetObject("Label13.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.Label13, resources.GetString("Label13.HelpString"))
        Me.Label13.Name = "Label13"
        Me.Help.SetShowHelp(Me.Label13, CType(resources.GetObject("Label13.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.Label13, resources.GetString("Label13.ToolTip"))
        '
        'PictureBox3
        '
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.Help.SetHelpKeyword(Me.PictureBox3, resources.GetString("PictureBox3.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.PictureBox3, CType(resources.GetObject("PictureBox3.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.PictureBox3, resources.GetString("PictureBox3.HelpString"))
        Me.PictureBox3.Image = My.Resources.Resources.MELNEDORLogo_Transparent_NoOSA
        Me.PictureBox3.Name = "PictureBox3"
        Me.Help.SetShowHelp(Me.PictureBox3, CType(resources.GetObject("PictureBox3.ShowHelp"), Boolean))
        Me.PictureBox3.TabStop = False
        Me.ToolTip.SetToolTip(Me.PictureBox3, resources.GetString("PictureBox3.ToolTip"))
        '
        'lblTitel
        '
        resources.ApplyResources(Me.lblTitel, "lblTitel")
        Me.Help.SetHelpKeyword(Me.lblTitel, resources.GetString("lblTitel.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.lblTitel, CType(resources.GetObject("lblTitel.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.lblTitel, resources.GetString("lblTitel.HelpString"))
        Me.lblTitel.Name = "lblTitel"
        Me.Help.SetShowHelp(Me.lblTitel, CType(resources.GetObject("lblTitel.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.lblTitel, resources.GetString("lblTitel.ToolTip"))
        '
        'lblAppInfo
        '
        resources.ApplyResources(Me.lblAppInfo, "lblAppInfo")
        Me.Help.SetHelpKeyword(Me.lblAppInfo, resources.GetString("lblAppInfo.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.lblAppInfo, CType(resources.GetObject("lblAppInfo.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.lblAppInfo, resources.GetString("lblAppInfo.HelpString"))
        Me.lblAppInfo.Name = "lblAppInfo"
        Me.Help.SetShowHelp(Me.lblAppInfo, CType(resources.GetObject("lblAppInfo.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.lblAppInfo, resources.GetString("lblAppInfo.ToolTip"))
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Help.SetHelpKeyword(Me.Label3, resources.GetString("Label3.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.Label3, CType(resources.GetObject("Label3.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.Label3, resources.GetString("Label3.HelpString"))
        Me.Label3.Name = "Label3"
        Me.Help.SetShowHelp(Me.Label3, CType(resources.GetObject("Label3.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.Label3, resources.GetString("Label3.ToolTip"))
        '
        'grpUserInfo
        '
        resources.ApplyResources(Me.grpUserInfo, "grpUserInfo")
        Me.grpUserInfo.BackColor = System.Drawing.SystemColors.Control
        Me.grpUserInfo.Controls.Add(Me.chkHideUserInfo)
        Me.grpUserInfo.Controls.Add(Me.lblUserWarning)
        Me.grpUserInfo.Controls.Add(Me.PictureBox4)
        Me.grpUserInfo.Controls.Add(Me.btnAcceptUserInfo)
        Me.Help.SetHelpKeyword(Me.grpUserInfo, resources.GetString("grpUserInfo.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.grpUserInfo, CType(resources.GetObject("grpUserInfo.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.grpUserInfo, resources.GetString("grpUserInfo.HelpString"))
        Me.grpUserInfo.Name = "grpUserInfo"
        Me.Help.SetShowHelp(Me.grpUserInfo, CType(resources.GetObject("grpUserInfo.ShowHelp"), Boolean))
        Me.grpUserInfo.TabStop = False
        Me.ToolTip.SetToolTip(Me.grpUserInfo, resources.GetString("grpUserInfo.ToolTip"))
        '
        'chkHideUserInfo
        '
        resources.ApplyResources(Me.chkHideUserInfo, "chkHideUserInfo")
        Me.Help.SetHelpKeyword(Me.chkHideUserInfo, resources.GetString("chkHideUserInfo.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.chkHideUserInfo, CType(resources.GetObject("chkHideUserInfo.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.chkHideUserInfo, resources.GetString("chkHideUserInfo.HelpString"))
        Me.chkHideUserInfo.Name = "chkHideUserInfo"
        Me.Help.SetShowHelp(Me.chkHideUserInfo, CType(resources.GetObject("chkHideUserInfo.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.chkHideUserInfo, resources.GetString("chkHideUserInfo.ToolTip"))
        Me.chkHideUserInfo.UseVisualStyleBackColor = True
        '
        'lblUserWarning
        '
        resources.ApplyResources(Me.lblUserWarning, "lblUserWarning")
        Me.lblUserWarning.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Help.SetHelpKeyword(Me.lblUserWarning, resources.GetString("lblUserWarning.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.lblUserWarning, CType(resources.GetObject("lblUserWarning.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.lblUserWarning, resources.GetString("lblUserWarning.HelpString"))
        Me.lblUserWarning.Name = "lblUserWarning"
        Me.Help.SetShowHelp(Me.lblUserWarning, CType(resources.GetObject("lblUserWarning.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.lblUserWarning, resources.GetString("lblUserWarning.ToolTip"))
        '
        'PictureBox4
        '
        resources.ApplyResources(Me.PictureBox4, "PictureBox4")
        Me.Help.SetHelpKeyword(Me.PictureBox4, resources.GetString("PictureBox4.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.PictureBox4, CType(resources.GetObject("PictureBox4.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.PictureBox4, resources.GetString("PictureBox4.HelpString"))
        Me.PictureBox4.Image = My.Resources.Resources.InfoTr
        Me.PictureBox4.Name = "PictureBox4"
        Me.Help.SetShowHelp(Me.PictureBox4, CType(resources.GetObject("PictureBox4.ShowHelp"), Boolean))
        Me.PictureBox4.TabStop = False
        Me.ToolTip.SetToolTip(Me.PictureBox4, resources.GetString("PictureBox4.ToolTip"))
        '
        'btnAcceptUserInfo
        '
        resources.ApplyResources(Me.btnAcceptUserInfo, "btnAcceptUserInfo")
        Me.Help.SetHelpKeyword(Me.btnAcceptUserInfo, resources.GetString("btnAcceptUserInfo.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnAcceptUserInfo, CType(resources.GetObject("btnAcceptUserInfo.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.btnAcceptUserInfo, resources.GetString("btnAcceptUserInfo.HelpString"))
        Me.btnAcceptUserInfo.Name = "btnAcceptUserInfo"
        Me.Help.SetShowHelp(Me.btnAcceptUserInfo, CType(resources.GetObject("btnAcceptUserInfo.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnAcceptUserInfo, resources.GetString("btnAcceptUserInfo.ToolTip"))
        Me.btnAcceptUserInfo.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'Help
        '
        resources.ApplyResources(Me.Help, "Help")
        '
        'rbNotifyUpdate
        '
        resources.ApplyResources(Me.rbNotifyUpdate, "rbNotifyUpdate")
        Me.Help.SetHelpKeyword(Me.rbNotifyUpdate, resources.GetString("rbNotifyUpdate.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbNotifyUpdate, CType(resources.GetObject("rbNotifyUpdate.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.rbNotifyUpdate, resources.GetString("rbNotifyUpdate.HelpString"))
        Me.rbNotifyUpdate.Name = "rbNotifyUpdate"
        Me.Help.SetShowHelp(Me.rbNotifyUpdate, CType(resources.GetObject("rbNotifyUpdate.ShowHelp"), Boolean))
        Me.rbNotifyUpdate.TabStop = True
        Me.ToolTip.SetToolTip(Me.rbNotifyUpdate, resources.GetString("rbNotifyUpdate.ToolTip"))
        Me.rbNotifyUpdate.UseVisualStyleBackColor = True
        '
        'rbNoUpdate
        '
        resources.ApplyResources(Me.rbNoUpdate, "rbNoUpdate")
        Me.Help.SetHelpKeyword(Me.rbNoUpdate, resources.GetString("rbNoUpdate.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbNoUpdate, CType(resources.GetObject("rbNoUpdate.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.rbNoUpdate, resources.GetString("rbNoUpdate.HelpString"))
        Me.rbNoUpdate.Name = "rbNoUpdate"
        Me.Help.SetShowHelp(Me.rbNoUpdate, CType(resources.GetObject("rbNoUpdate.ShowHelp"), Boolean))
        Me.rbNoUpdate.TabStop = True
        Me.ToolTip.SetToolTip(Me.rbNoUpdate, resources.GetString("rbNoUpdate.ToolTip"))
        Me.rbNoUpdate.UseVisualStyleBackColor = True
        '
        'btnCloseUpdateSettings
        '
        resources.ApplyResources(Me.btnCloseUpdateSettings, "btnCloseUpdateSettings")
        Me.Help.SetHelpKeyword(Me.btnCloseUpdateSettings, resources.GetString("btnCloseUpdateSettings.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.btnCloseUpdateSettings, CType(resources.GetObject("btnCloseUpdateSettings.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.btnCloseUpdateSettings, resources.GetString("btnCloseUpdateSettings.HelpString"))
        Me.btnCloseUpdateSettings.Name = "btnCloseUpdateSettings"
        Me.Help.SetShowHelp(Me.btnCloseUpdateSettings, CType(resources.GetObject("btnCloseUpdateSettings.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.btnCloseUpdateSettings, resources.GetString("btnCloseUpdateSettings.ToolTip"))
        Me.btnCloseUpdateSettings.UseVisualStyleBackColor = True
        '
        'grpUpdateSettings
        '
        resources.ApplyResources(Me.grpUpdateSettings, "grpUpdateSettings")
        Me.grpUpdateSettings.Controls.Add(Me.grpProxySettings)
        Me.grpUpdateSettings.Controls.Add(Me.btnCloseUpdateSettings)
        Me.grpUpdateSettings.Controls.Add(Me.rbNoUpdate)
        Me.grpUpdateSettings.Controls.Add(Me.rbNotifyUpdate)
        Me.grpUpdateSettings.Controls.Add(Me.rbAutoUpdate)
        Me.Help.SetHelpKeyword(Me.grpUpdateSettings, resources.GetString("grpUpdateSettings.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.grpUpdateSettings, CType(resources.GetObject("grpUpdateSettings.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.grpUpdateSettings, resources.GetString("grpUpdateSettings.HelpString"))
        Me.grpUpdateSettings.Name = "grpUpdateSettings"
        Me.Help.SetShowHelp(Me.grpUpdateSettings, CType(resources.GetObject("grpUpdateSettings.ShowHelp"), Boolean))
        Me.grpUpdateSettings.TabStop = False
        Me.ToolTip.SetToolTip(Me.grpUpdateSettings, resources.GetString("grpUpdateSettings.ToolTip"))
        '
        'grpProxySettings
        '
        resources.ApplyResources(Me.grpProxySettings, "grpProxySettings")
        Me.grpProxySettings.Controls.Add(Me.txtProxyDomain)
        Me.grpProxySettings.Controls.Add(Me.Label5)
        Me.grpProxySettings.Controls.Add(Me.chkProxyNeedAccount)
        Me.grpProxySettings.Controls.Add(Me.chkProxyUse)
        Me.grpProxySettings.Controls.Add(Me.txtProxyPwd)
        Me.grpProxySettings.Controls.Add(Me.Label7)
        Me.grpProxySettings.Controls.Add(Me.txtProxyUserName)
        Me.grpProxySettings.Controls.Add(Me.Label8)
        Me.grpProxySettings.Controls.Add(Me.txtProxyPort)
        Me.grpProxySettings.Controls.Add(Me.txtProxyUrl)
        Me.grpProxySettings.Controls.Add(Me.Label9)
        Me.grpProxySettings.Controls.Add(Me.Label10)
        Me.Help.SetHelpKeyword(Me.grpProxySettings, resources.GetString("grpProxySettings.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.grpProxySettings, CType(resources.GetObject("grpProxySettings.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.grpProxySettings, resources.GetString("grpProxySettings.HelpString"))
        Me.grpProxySettings.Name = "grpProxySettings"
        Me.Help.SetShowHelp(Me.grpProxySettings, CType(resources.GetObject("grpProxySettings.ShowHelp"), Boolean))
        Me.grpProxySettings.TabStop = False
        Me.ToolTip.SetToolTip(Me.grpProxySettings, resources.GetString("grpProxySettings.ToolTip"))
        '
        'txtProxyDomain
        '
        resources.ApplyResources(Me.txtProxyDomain, "txtProxyDomain")
        Me.Help.SetHelpKeyword(Me.txtProxyDomain, resources.GetString("txtProxyDomain.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.txtProxyDomain, CType(resources.GetObject("txtProxyDomain.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.txtProxyDomain, resources.GetString("txtProxyDomain.HelpString"))
        Me.txtProxyDomain.Name = "txtProxyDomain"
        Me.Help.SetShowHelp(Me.txtProxyDomain, CType(resources.GetObject("txtProxyDomain.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.txtProxyDomain, resources.GetString("txtProxyDomain.ToolTip"))
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Help.SetHelpKeyword(Me.Label5, resources.GetString("Label5.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.Label5, CType(resources.GetObject("Label5.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.Label5, resources.GetString("Label5.HelpString"))
        Me.Label5.Name = "Label5"
        Me.Help.SetShowHelp(Me.Label5, CType(resources.GetObject("Label5.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.Label5, resources.GetString("Label5.ToolTip"))
        '
        'chkProxyNeedAccount
        '
        resources.ApplyResources(Me.chkProxyNeedAccount, "chkProxyNeedAccount")
        Me.Help.SetHelpKeyword(Me.chkProxyNeedAccount, resources.GetString("chkProxyNeedAccount.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.chkProxyNeedAccount, CType(resources.GetObject("chkProxyNeedAccount.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.chkProxyNeedAccount, resources.GetString("chkProxyNeedAccount.HelpString"))
        Me.chkProxyNeedAccount.Name = "chkProxyNeedAccount"
        Me.Help.SetShowHelp(Me.chkProxyNeedAccount, CType(resources.GetObject("chkProxyNeedAccount.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.chkProxyNeedAccount, resources.GetString("chkProxyNeedAccount.ToolTip"))
        Me.chkProxyNeedAccount.UseVisualStyleBackColor = True
        '
        'chkProxyUse
        '
        resources.ApplyResources(Me.chkProxyUse, "chkProxyUse")
        Me.Help.SetHelpKeyword(Me.chkProxyUse, resources.GetString("chkProxyUse.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.chkProxyUse, CType(resources.GetObject("chkProxyUse.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.chkProxyUse, resources.GetString("chkProxyUse.HelpString"))
        Me.chkProxyUse.Name = "chkProxyUse"
        Me.Help.SetShowHelp(Me.chkProxyUse, CType(resources.GetObject("chkProxyUse.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.chkProxyUse, resources.GetString("chkProxyUse.ToolTip"))
        Me.chkProxyUse.UseVisualStyleBackColor = True
        '
        'txtProxyPwd
        '
        resources.ApplyResources(Me.txtProxyPwd, "txtProxyPwd")
        Me.Help.SetHelpKeyword(Me.txtProxyPwd, resources.GetString("txtProxyPwd.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.txtProxyPwd, CType(resources.GetObject("txtProxyPwd.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.txtProxyPwd, resources.GetString("txtProxyPwd.HelpString"))
        Me.txtProxyPwd.Name = "txtProxyPwd"
        Me.Help.SetShowHelp(Me.txtProxyPwd, CType(resources.GetObject("txtProxyPwd.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.txtProxyPwd, resources.GetString("txtProxyPwd.ToolTip"))
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Help.SetHelpKeyword(Me.Label7, resources.GetString("Label7.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.Label7, CType(resources.GetObject("Label7.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.Label7, resources.GetString("Label7.HelpString"))
        Me.Label7.Name = "Label7"
        Me.Help.SetShowHelp(Me.Label7, CType(resources.GetObject("Label7.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.Label7, resources.GetString("Label7.ToolTip"))
        '
        'txtProxyUserName
        '
        resources.ApplyResources(Me.txtProxyUserName, "txtProxyUserName")
        Me.Help.SetHelpKeyword(Me.txtProxyUserName, resources.GetString("txtProxyUserName.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.txtProxyUserName, CType(resources.GetObject("txtProxyUserName.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.txtProxyUserName, resources.GetString("txtProxyUserName.HelpString"))
        Me.txtProxyUserName.Name = "txtProxyUserName"
        Me.Help.SetShowHelp(Me.txtProxyUserName, CType(resources.GetObject("txtProxyUserName.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.txtProxyUserName, resources.GetString("txtProxyUserName.ToolTip"))
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Help.SetHelpKeyword(Me.Label8, resources.GetString("Label8.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.Label8, CType(resources.GetObject("Label8.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.Label8, resources.GetString("Label8.HelpString"))
        Me.Label8.Name = "Label8"
        Me.Help.SetShowHelp(Me.Label8, CType(resources.GetObject("Label8.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.Label8, resources.GetString("Label8.ToolTip"))
        '
        'txtProxyPort
        '
        resources.ApplyResources(Me.txtProxyPort, "txtProxyPort")
        Me.Help.SetHelpKeyword(Me.txtProxyPort, resources.GetString("txtProxyPort.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.txtProxyPort, CType(resources.GetObject("txtProxyPort.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.txtProxyPort, resources.GetString("txtProxyPort.HelpString"))
        Me.txtProxyPort.Name = "txtProxyPort"
        Me.Help.SetShowHelp(Me.txtProxyPort, CType(resources.GetObject("txtProxyPort.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.txtProxyPort, resources.GetString("txtProxyPort.ToolTip"))
        '
        'txtProxyUrl
        '
        resources.ApplyResources(Me.txtProxyUrl, "txtProxyUrl")
        Me.Help.SetHelpKeyword(Me.txtProxyUrl, resources.GetString("txtProxyUrl.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.txtProxyUrl, CType(resources.GetObject("txtProxyUrl.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.txtProxyUrl, resources.GetString("txtProxyUrl.HelpString"))
        Me.txtProxyUrl.Name = "txtProxyUrl"
        Me.Help.SetShowHelp(Me.txtProxyUrl, CType(resources.GetObject("txtProxyUrl.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.txtProxyUrl, resources.GetString("txtProxyUrl.ToolTip"))
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Help.SetHelpKeyword(Me.Label9, resources.GetString("Label9.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.Label9, CType(resources.GetObject("Label9.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.Label9, resources.GetString("Label9.HelpString"))
        Me.Label9.Name = "Label9"
        Me.Help.SetShowHelp(Me.Label9, CType(resources.GetObject("Label9.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.Label9, resources.GetString("Label9.ToolTip"))
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Help.SetHelpKeyword(Me.Label10, resources.GetString("Label10.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.Label10, CType(resources.GetObject("Label10.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.Label10, resources.GetString("Label10.HelpString"))
        Me.Label10.Name = "Label10"
        Me.Help.SetShowHelp(Me.Label10, CType(resources.GetObject("Label10.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me.Label10, resources.GetString("Label10.ToolTip"))
        '
        'rbAutoUpdate
        '
        resources.ApplyResources(Me.rbAutoUpdate, "rbAutoUpdate")
        Me.Help.SetHelpKeyword(Me.rbAutoUpdate, resources.GetString("rbAutoUpdate.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me.rbAutoUpdate, CType(resources.GetObject("rbAutoUpdate.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me.rbAutoUpdate, resources.GetString("rbAutoUpdate.HelpString"))
        Me.rbAutoUpdate.Name = "rbAutoUpdate"
        Me.Help.SetShowHelp(Me.rbAutoUpdate, CType(resources.GetObject("rbAutoUpdate.ShowHelp"), Boolean))
        Me.rbAutoUpdate.TabStop = True
        Me.ToolTip.SetToolTip(Me.rbAutoUpdate, resources.GetString("rbAutoUpdate.ToolTip"))
        Me.rbAutoUpdate.UseVisualStyleBackColor = True
        '
        'frmSelraDor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpUserInfo)
        Me.Controls.Add(Me.grpUpdateSettings)
        Me.Controls.Add(Me.grpLicencing)
        Me.Controls.Add(Me.grpLanguage)
        Me.Controls.Add(Me.grpMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.Help.SetHelpKeyword(Me, resources.GetString("$this.HelpKeyword"))
        Me.Help.SetHelpNavigator(Me, CType(resources.GetObject("$this.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Help.SetHelpString(Me, resources.GetString("$this.HelpString"))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelraDor"
        Me.Help.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.ToolTip.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.grpLanguage.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLicencing.ResumeLayout(False)
        Me.grpLicencing.PerformLayout()
        Me.grpMain.ResumeLayout(False)
        Me.grpMain.PerformLayout()
        Me.grpUpdates.ResumeLayout(False)
        Me.grpUpdates.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpUserInfo.ResumeLayout(False)
        Me.grpUserInfo.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpUpdateSettings.ResumeLayout(False)
        Me.grpUpdateSettings.PerformLayout()
        Me.grpProxySettings.ResumeLayout(False)
        Me.grpProxySettings.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grpLanguage As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancelLanguage As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents rbEnglish As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents rbGerman As System.Windows.Forms.RadioButton
    Friend WithEvents grpLicencing As GroupBox
    Friend WithEvents btnEmailRequestLic As Button
    Friend WithEvents btnLoadLicFile As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents lblControlCode As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents grpMain As GroupBox
    Friend WithEvents Label13 As Label
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents btnShowINfo As Button
    Friend WithEvents btnLicense As Button
    Friend WithEvents btnShowOptions As Button
    Friend WithEvents lblTitel As Label
    Friend WithEvents lblAppInfo As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents btnLanguage As Button
    Friend WithEvents lvApps As ListView
    Friend WithEvents btnUpdates As Button
    Friend WithEvents lvLics As ListView
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents Label15 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents lblExpiryDate As Label
    Friend WithEvents lblExpiryDateInfo As Label
    Friend WithEvents lblVersionNumber As Label
    Friend WithEvents Help As HelpProvider
    Friend WithEvents ToolTip As ToolTip
    Friend WithEvents btnUpdateSettings As Button
    Friend WithEvents grpUpdateSettings As GroupBox
    Friend WithEvents rbNotifyUpdate As RadioButton
    Friend WithEvents rbAutoUpdate As RadioButton
    Friend WithEvents rbNoUpdate As RadioButton
    Friend WithEvents btnCloseLicencing As Button
    Friend WithEvents btnCloseUpdateSettings As Button
    Friend WithEvents lblUpdateInfo As Label
    Friend WithEvents grpUserInfo As GroupBox
    Friend WithEvents lblUserWarning As Label
    Friend WithEvents btnAcceptUserInfo As Button
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents chkHideUserInfo As CheckBox
    Friend WithEvents Label6 As Label
    Friend WithEvents btnUpdateSearch As Button
    Friend WithEvents grpUpdates As GroupBox
    Friend WithEvents chkUseLocalHost As CheckBox
    Friend WithEvents lnkUpdateInfo As LinkLabel
    Friend WithEvents grpProxySettings As GroupBox
    Friend WithEvents txtProxyDomain As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents chkProxyNeedAccount As CheckBox
    Friend WithEvents chkProxyUse As CheckBox
    Friend WithEvents txtProxyPwd As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txtProxyUserName As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txtProxyPort As TextBox
    Friend WithEvents txtProxyUrl As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents pbDownload As ProgressBar
    Friend WithEvents btnDisconnectLicense As Button
End Class
