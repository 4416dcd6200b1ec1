Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Vent.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Config() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Config", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DelFile24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DelFile24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property LoadFile() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LoadFile", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property NewFile() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NewFile", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property sAePlotName() As String
            Get
                Return ResourceManager.GetString("sAePlotName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SaveFile() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SaveFile", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SaveFile24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SaveFile24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property sCalculatedWith() As String
            Get
                Return ResourceManager.GetString("sCalculatedWith", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sClearL123() As String
            Get
                Return ResourceManager.GetString("sClearL123", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sDelAllVolSegs() As String
            Get
                Return ResourceManager.GetString("sDelAllVolSegs", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sDelAllVolSegsTitle() As String
            Get
                Return ResourceManager.GetString("sDelAllVolSegsTitle", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sDelVolSegs4Room() As String
            Get
                Return ResourceManager.GetString("sDelVolSegs4Room", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sDemoVersion() As String
            Get
                Return ResourceManager.GetString("sDemoVersion", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sDustDataDelete() As String
            Get
                Return ResourceManager.GetString("sDustDataDelete", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sDustDataDeleteTitle() As String
            Get
                Return ResourceManager.GetString("sDustDataDeleteTitle", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sDustDataFile() As String
            Get
                Return ResourceManager.GetString("sDustDataFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sDustDataOverwrite() As String
            Get
                Return ResourceManager.GetString("sDustDataOverwrite", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sDustDataOverwriteTitle() As String
            Get
                Return ResourceManager.GetString("sDustDataOverwriteTitle", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sEnterCurveName() As String
            Get
                Return ResourceManager.GetString("sEnterCurveName", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sEnterCurveNameTitle() As String
            Get
                Return ResourceManager.GetString("sEnterCurveNameTitle", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sErrListColDescription() As String
            Get
                Return ResourceManager.GetString("sErrListColDescription", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sErrListColPred() As String
            Get
                Return ResourceManager.GetString("sErrListColPred", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sFileDialogFilter() As String
            Get
                Return ResourceManager.GetString("sFileDialogFilter", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sFullVersion() As String
            Get
                Return ResourceManager.GetString("sFullVersion", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sLoadUnknownDust() As String
            Get
                Return ResourceManager.GetString("sLoadUnknownDust", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sMoreCalcNoRoom() As String
            Get
                Return ResourceManager.GetString("sMoreCalcNoRoom", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sMoreCalcNoVentDuct() As String
            Get
                Return ResourceManager.GetString("sMoreCalcNoVentDuct", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sPextRPlotNotValid() As String
            Get
                Return ResourceManager.GetString("sPextRPlotNotValid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sPextRPlotValid() As String
            Get
                Return ResourceManager.GetString("sPextRPlotValid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sPrPlotName() As String
            Get
                Return ResourceManager.GetString("sPrPlotName", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportAeNotValid() As String
            Get
                Return ResourceManager.GetString("sReportAeNotValid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportAeValid() As String
            Get
                Return ResourceManager.GetString("sReportAeValid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportCalcAe() As String
            Get
                Return ResourceManager.GetString("sReportCalcAe", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportCalcFr() As String
            Get
                Return ResourceManager.GetString("sReportCalcFr", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportCalcFw() As String
            Get
                Return ResourceManager.GetString("sReportCalcFw", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportCalcImp() As String
            Get
                Return ResourceManager.GetString("sReportCalcImp", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportCalcLf() As String
            Get
                Return ResourceManager.GetString("sReportCalcLf", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportCalcPextMax() As String
            Get
                Return ResourceManager.GetString("sReportCalcPextMax", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportCalcRs() As String
            Get
                Return ResourceManager.GetString("sReportCalcRs", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportCalcTd() As String
            Get
                Return ResourceManager.GetString("sReportCalcTd", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportFilterDecreaseAllVolume() As String
            Get
                Return ResourceManager.GetString("sReportFilterDecreaseAllVolume", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportFlamePathBottomUp() As String
            Get
                Return ResourceManager.GetString("sReportFlamePathBottomUp", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportFlamePathFrontBack() As String
            Get
                Return ResourceManager.GetString("sReportFlamePathFrontBack", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportFlamePathHorizontal() As String
            Get
                Return ResourceManager.GetString("sReportFlamePathHorizontal", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportFlamePathRightLeft() As String
            Get
                Return ResourceManager.GetString("sReportFlamePathRightLeft", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportFlamePathTopDown() As String
            Get
                Return ResourceManager.GetString("sReportFlamePathTopDown", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportFlamePathVertical() As String
            Get
                Return ResourceManager.GetString("sReportFlamePathVertical", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportFLNotValid() As String
            Get
                Return ResourceManager.GetString("sReportFLNotValid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportFLValid() As String
            Get
                Return ResourceManager.GetString("sReportFLValid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportFRNotValid() As String
            Get
                Return ResourceManager.GetString("sReportFRNotValid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportFRValid() As String
            Get
                Return ResourceManager.GetString("sReportFRValid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportFwNotValid() As String
            Get
                Return ResourceManager.GetString("sReportFwNotValid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportFwValid() As String
            Get
                Return ResourceManager.GetString("sReportFwValid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportINotValid() As String
            Get
                Return ResourceManager.GetString("sReportINotValid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportIValid() As String
            Get
                Return ResourceManager.GetString("sReportIValid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportPextMaxNotValid() As String
            Get
                Return ResourceManager.GetString("sReportPextMaxNotValid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportPextMaxValid() As String
            Get
                Return ResourceManager.GetString("sReportPextMaxValid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportRsNotValid() As String
            Get
                Return ResourceManager.GetString("sReportRsNotValid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportRsValid() As String
            Get
                Return ResourceManager.GetString("sReportRsValid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportTdNotValid() As String
            Get
                Return ResourceManager.GetString("sReportTdNotValid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportTdValid() As String
            Get
                Return ResourceManager.GetString("sReportTdValid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sRoom() As String
            Get
                Return ResourceManager.GetString("sRoom", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sSaveFileQuest() As String
            Get
                Return ResourceManager.GetString("sSaveFileQuest", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sSaveOnExitInfo() As String
            Get
                Return ResourceManager.GetString("sSaveOnExitInfo", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sSaveReportTitle() As String
            Get
                Return ResourceManager.GetString("sSaveReportTitle", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sVarAs() As String
            Get
                Return ResourceManager.GetString("sVarAs", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sVarEf() As String
            Get
                Return ResourceManager.GetString("sVarEf", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sVarHzuD() As String
            Get
                Return ResourceManager.GetString("sVarHzuD", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sVarKSt() As String
            Get
                Return ResourceManager.GetString("sVarKSt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sVarpmax() As String
            Get
                Return ResourceManager.GetString("sVarpmax", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sVarPstat() As String
            Get
                Return ResourceManager.GetString("sVarPstat", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sVarVentDuctDiam() As String
            Get
                Return ResourceManager.GetString("sVarVentDuctDiam", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sVarVentDuctLen() As String
            Get
                Return ResourceManager.GetString("sVarVentDuctLen", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sVarVolume() As String
            Get
                Return ResourceManager.GetString("sVarVolume", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sVessel() As String
            Get
                Return ResourceManager.GetString("sVessel", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sWarnL123() As String
            Get
                Return ResourceManager.GetString("sWarnL123", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sWarnMassToHigh() As String
            Get
                Return ResourceManager.GetString("sWarnMassToHigh", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sWarnNotImplemented() As String
            Get
                Return ResourceManager.GetString("sWarnNotImplemented", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sWarnOldMethod() As String
            Get
                Return ResourceManager.GetString("sWarnOldMethod", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon.
        '''</summary>
        Friend ReadOnly Property Vent() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Vent", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon.
        '''</summary>
        Friend ReadOnly Property VentDocument() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("VentDocument", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property VentReport() As String
            Get
                Return ResourceManager.GetString("VentReport", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
