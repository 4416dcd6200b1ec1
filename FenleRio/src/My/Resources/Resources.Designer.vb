Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("FenleRio.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AdminLogo16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AdminLogo16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Config() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Config", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property deutsch() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("deutsch", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property english() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("english", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon.
        '''</summary>
        Friend ReadOnly Property SelraDor() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("SelraDor", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property MELNEDORLogo_Transparent_NoOSA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MELNEDORLogo_Transparent_NoOSA", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property MELNEDORLogo_Transparent_NoTORVALIX() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MELNEDORLogo_Transparent_NoTORVALIX", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Info() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Info", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property info16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("info16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property info32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("info32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property InfoTr() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("InfoTr", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sAppNotFound() As String
            Get
                Return ResourceManager.GetString("sAppNotFound", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCantFindProgram() As String
            Get
                Return ResourceManager.GetString("sCantFindProgram", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sColumnCode() As String
            Get
                Return ResourceManager.GetString("sColumnCode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sColumnExePath() As String
            Get
                Return ResourceManager.GetString("sColumnExePath", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sColumnLicenceType() As String
            Get
                Return ResourceManager.GetString("sColumnLicenceType", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sColumnName() As String
            Get
                Return ResourceManager.GetString("sColumnName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sColumnVersion() As String
            Get
                Return ResourceManager.GetString("sColumnVersion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sDemoversion() As String
            Get
                Return ResourceManager.GetString("sDemoversion", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SearchIcon16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SearchIcon16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sEMailAddress() As String
            Get
                Return ResourceManager.GetString("sEMailAddress", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sEmailContentText() As String
            Get
                Return ResourceManager.GetString("sEmailContentText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sEmailInfoText() As String
            Get
                Return ResourceManager.GetString("sEmailInfoText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sEMailSubject() As String
            Get
                Return ResourceManager.GetString("sEMailSubject", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sExitMessage() As String
            Get
                Return ResourceManager.GetString("sExitMessage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sFullversion() As String
            Get
                Return ResourceManager.GetString("sFullversion", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Silo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Silo", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sInfoFileSaveHint() As String
            Get
                Return ResourceManager.GetString("sInfoFileSaveHint", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sLicenceFileFilter() As String
            Get
                Return ResourceManager.GetString("sLicenceFileFilter", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sLicenceFileNoMatch() As String
            Get
                Return ResourceManager.GetString("sLicenceFileNoMatch", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sLicenceFileOKmsg() As String
            Get
                Return ResourceManager.GetString("sLicenceFileOKmsg", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sLicenceFileSelect() As String
            Get
                Return ResourceManager.GetString("sLicenceFileSelect", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sLicenseRequestFileContent() As String
            Get
                Return ResourceManager.GetString("sLicenseRequestFileContent", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sLicenseRequestInfo() As String
            Get
                Return ResourceManager.GetString("sLicenseRequestInfo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sLicenseRequestTitle() As String
            Get
                Return ResourceManager.GetString("sLicenseRequestTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sLicenses() As String
            Get
                Return ResourceManager.GetString("sLicenses", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sLicenseSwitchFileContents() As String
            Get
                Return ResourceManager.GetString("sLicenseSwitchFileContents", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sLicenseSwitchTitle() As String
            Get
                Return ResourceManager.GetString("sLicenseSwitchTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sLicenseUpdateInfo() As String
            Get
                Return ResourceManager.GetString("sLicenseUpdateInfo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sNeverUpdated() As String
            Get
                Return ResourceManager.GetString("sNeverUpdated", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sNoLicenseSelected() As String
            Get
                Return ResourceManager.GetString("sNoLicenseSelected", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sRelicensingDaysLeft() As String
            Get
                Return ResourceManager.GetString("sRelicensingDaysLeft", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sRelicensingNecessary() As String
            Get
                Return ResourceManager.GetString("sRelicensingNecessary", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sRelicOnlineQuestion() As String
            Get
                Return ResourceManager.GetString("sRelicOnlineQuestion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sRelicTitle() As String
            Get
                Return ResourceManager.GetString("sRelicTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sReturnLicenseFileContent() As String
            Get
                Return ResourceManager.GetString("sReturnLicenseFileContent", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sReturnLicenseInfo() As String
            Get
                Return ResourceManager.GetString("sReturnLicenseInfo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sReturnLicenseTitle() As String
            Get
                Return ResourceManager.GetString("sReturnLicenseTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sReturnLicenseWarning() As String
            Get
                Return ResourceManager.GetString("sReturnLicenseWarning", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sSaveLicenseSwitchInfoTitle() As String
            Get
                Return ResourceManager.GetString("sSaveLicenseSwitchInfoTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sStartDblClickInfo() As String
            Get
                Return ResourceManager.GetString("sStartDblClickInfo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sStartUpdateInfo() As String
            Get
                Return ResourceManager.GetString("sStartUpdateInfo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sStudentExpires() As String
            Get
                Return ResourceManager.GetString("sStudentExpires", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sStudentversion() As String
            Get
                Return ResourceManager.GetString("sStudentversion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sUpdateExist() As String
            Get
                Return ResourceManager.GetString("sUpdateExist", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sUpdateInfoErr() As String
            Get
                Return ResourceManager.GetString("sUpdateInfoErr", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sUpdateInfoNever() As String
            Get
                Return ResourceManager.GetString("sUpdateInfoNever", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sUpdateInfoNotify() As String
            Get
                Return ResourceManager.GetString("sUpdateInfoNotify", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sUpdateInfoSearch() As String
            Get
                Return ResourceManager.GetString("sUpdateInfoSearch", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sUpdateInfoUpdateExist() As String
            Get
                Return ResourceManager.GetString("sUpdateInfoUpdateExist", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sUpdateInfoUptodate() As String
            Get
                Return ResourceManager.GetString("sUpdateInfoUptodate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sUpDateMissing() As String
            Get
                Return ResourceManager.GetString("sUpDateMissing", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sUpdateNeedConfig() As String
            Get
                Return ResourceManager.GetString("sUpdateNeedConfig", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sUpDateNotifiy() As String
            Get
                Return ResourceManager.GetString("sUpDateNotifiy", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sUpDaterNotifyTitle() As String
            Get
                Return ResourceManager.GetString("sUpDaterNotifyTitle", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
