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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SelraDorUpdater.Resources", GetType(Resources).Assembly)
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
        '''  Looks up a localized string similar to No update needed.
        '''</summary>
        Friend ReadOnly Property sAppNeedNoUpdate() As String
            Get
                Return ResourceManager.GetString("sAppNeedNoUpdate", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Program not found.
        '''</summary>
        Friend ReadOnly Property sAppNotFound() As String
            Get
                Return ResourceManager.GetString("sAppNotFound", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Connecting to the update server ....
        '''</summary>
        Friend ReadOnly Property sCheck4Server() As String
            Get
                Return ResourceManager.GetString("sCheck4Server", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Click &#x27;Check for updates&#x27; to look for new versions..
        '''</summary>
        Friend ReadOnly Property sCheck4UpdatesInfo() As String
            Get
                Return ResourceManager.GetString("sCheck4UpdatesInfo", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Program.
        '''</summary>
        Friend ReadOnly Property sColumnName() As String
            Get
                Return ResourceManager.GetString("sColumnName", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Update.
        '''</summary>
        Friend ReadOnly Property sColumnUpdateVersion() As String
            Get
                Return ResourceManager.GetString("sColumnUpdateVersion", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Installed version.
        '''</summary>
        Friend ReadOnly Property sColumnVersion() As String
            Get
                Return ResourceManager.GetString("sColumnVersion", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to File is missing.
        '''</summary>
        Friend ReadOnly Property sFileIsMissing() As String
            Get
                Return ResourceManager.GetString("sFileIsMissing", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Checking for updates ....
        '''</summary>
        Friend ReadOnly Property sIsChecking() As String
            Get
                Return ResourceManager.GetString("sIsChecking", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to New program.
        '''</summary>
        Friend ReadOnly Property sNewAppInfo() As String
            Get
                Return ResourceManager.GetString("sNewAppInfo", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Please read the information about this update..
        '''</summary>
        Friend ReadOnly Property sReadInfoInfo() As String
            Get
                Return ResourceManager.GetString("sReadInfoInfo", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Updates found. Tick the entries to update and click &#x27;Start update&#x27;..
        '''</summary>
        Friend ReadOnly Property sStartUpdatesInfo() As String
            Get
                Return ResourceManager.GetString("sStartUpdatesInfo", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Downloaded.
        '''</summary>
        Friend ReadOnly Property sUpdateDownloadedOkInfo() As String
            Get
                Return ResourceManager.GetString("sUpdateDownloadedOkInfo", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Update finished with errors.
        '''</summary>
        Friend ReadOnly Property sUpdateFinishedError() As String
            Get
                Return ResourceManager.GetString("sUpdateFinishedError", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Update finished.
        '''</summary>
        Friend ReadOnly Property sUpdateFinishedOK() As String
            Get
                Return ResourceManager.GetString("sUpdateFinishedOK", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Update needed.
        '''</summary>
        Friend ReadOnly Property sUpdateNeeded() As String
            Get
                Return ResourceManager.GetString("sUpdateNeeded", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Update running ....
        '''</summary>
        Friend ReadOnly Property sUpdateRuningInfo() As String
            Get
                Return ResourceManager.GetString("sUpdateRuningInfo", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
