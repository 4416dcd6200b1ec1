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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SELLAFEN.Resources", GetType(Resources).Assembly)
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
        Friend ReadOnly Property Hinge() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Hinge", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ReDe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ReDe", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ReKla() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ReKla", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RuDe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RuDe", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RuKla() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RuKla", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Enter the bolt diameter first..
        '''</summary>
        Friend ReadOnly Property sBoltDiameterCero() As String
            Get
                Return ResourceManager.GetString("sBoltDiameterCero", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Delete all volume segments?.
        '''</summary>
        Friend ReadOnly Property sDelAllVolSegs() As String
            Get
                Return ResourceManager.GetString("sDelAllVolSegs", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Delete volume segments.
        '''</summary>
        Friend ReadOnly Property sDelAllVolSegsTitle() As String
            Get
                Return ResourceManager.GetString("sDelAllVolSegsTitle", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Delete the bolt material %HM% from the list?.
        '''</summary>
        Friend ReadOnly Property sDelHingMat_MSG() As String
            Get
                Return ResourceManager.GetString("sDelHingMat_MSG", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Delete bolt material.
        '''</summary>
        Friend ReadOnly Property sDelHingMat_Title() As String
            Get
                Return ResourceManager.GetString("sDelHingMat_Title", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Demo version.
        '''</summary>
        Friend ReadOnly Property sDemoVersion() As String
            Get
                Return ResourceManager.GetString("sDemoVersion", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to &lt;html&gt;.
        '''</summary>
        Friend ReadOnly Property SELLAFENReport() As String
            Get
                Return ResourceManager.GetString("SELLAFENReport", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to SELLAFEN project (*.melnedorSELLAFEN)|*.melnedorSELLAFEN.
        '''</summary>
        Friend ReadOnly Property sFileDialogFilter() As String
            Get
                Return ResourceManager.GetString("sFileDialogFilter", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Trajectory.
        '''</summary>
        Friend ReadOnly Property sFlyPlotTitle() As String
            Get
                Return ResourceManager.GetString("sFlyPlotTitle", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to distance.
        '''</summary>
        Friend ReadOnly Property sFlyPlotXLabel() As String
            Get
                Return ResourceManager.GetString("sFlyPlotXLabel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to height.
        '''</summary>
        Friend ReadOnly Property sFlyPlotYLabel() As String
            Get
                Return ResourceManager.GetString("sFlyPlotYLabel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Full version.
        '''</summary>
        Friend ReadOnly Property sFullVersion() As String
            Get
                Return ResourceManager.GetString("sFullVersion", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Hinge load / load capacity of the hinges.
        '''</summary>
        Friend ReadOnly Property sHingeInfoTT_Hinge() As String
            Get
                Return ResourceManager.GetString("sHingeInfoTT_Hinge", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Rope load / breaking load of one rope.
        '''</summary>
        Friend ReadOnly Property sHingeInfoTT_Rope() As String
            Get
                Return ResourceManager.GetString("sHingeInfoTT_Rope", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to : the hinges hold&lt;/span&gt;.
        '''</summary>
        Friend ReadOnly Property sHingeOK() As String
            Get
                Return ResourceManager.GetString("sHingeOK", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to : the hinges are too weak&lt;/span&gt;.
        '''</summary>
        Friend ReadOnly Property sHingeToSmall() As String
            Get
                Return ResourceManager.GetString("sHingeToSmall", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Load capacity.
        '''</summary>
        Friend ReadOnly Property sLoadCapacity() As String
            Get
                Return ResourceManager.GetString("sLoadCapacity", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to New project.
        '''</summary>
        Friend ReadOnly Property sNewProjectName() As String
            Get
                Return ResourceManager.GetString("sNewProjectName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Normal stress yoke.
        '''</summary>
        Friend ReadOnly Property sNormSpannGabel() As String
            Get
                Return ResourceManager.GetString("sNormSpannGabel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Normal stress rod.
        '''</summary>
        Friend ReadOnly Property sNormSpannStange() As String
            Get
                Return ResourceManager.GetString("sNormSpannStange", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Opening angle.
        '''</summary>
        Friend ReadOnly Property sPositionPlotAngle() As String
            Get
                Return ResourceManager.GetString("sPositionPlotAngle", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lift height.
        '''</summary>
        Friend ReadOnly Property sPositionPlotHeight() As String
            Get
                Return ResourceManager.GetString("sPositionPlotHeight", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Bearing pressure rod.
        '''</summary>
        Friend ReadOnly Property sPressRod() As String
            Get
                Return ResourceManager.GetString("sPressRod", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The reduced explosion pressure exceeds 2 bar..
        '''</summary>
        Friend ReadOnly Property sPressureCalcPred2Big() As String
            Get
                Return ResourceManager.GetString("sPressureCalcPred2Big", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The pressure does not reach the static activation pressure p....
        '''</summary>
        Friend ReadOnly Property sPressureCalcPstatNotReached() As String
            Get
                Return ResourceManager.GetString("sPressureCalcPstatNotReached", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Bearing pressure yoke.
        '''</summary>
        Friend ReadOnly Property sPressYoke() As String
            Get
                Return ResourceManager.GetString("sPressYoke", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Opening angle.
        '''</summary>
        Friend ReadOnly Property srbPositionIsAngle() As String
            Get
                Return ResourceManager.GetString("srbPositionIsAngle", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Rectangular door.
        '''</summary>
        Friend ReadOnly Property sRectDoor() As String
            Get
                Return ResourceManager.GetString("sRectDoor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Rectangular lid.
        '''</summary>
        Friend ReadOnly Property sRectLid() As String
            Get
                Return ResourceManager.GetString("sRectLid", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to : the ropes hold&lt;/span&gt;.
        '''</summary>
        Friend ReadOnly Property sRopesOK() As String
            Get
                Return ResourceManager.GetString("sRopesOK", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to : the ropes are too weak&lt;/span&gt;.
        '''</summary>
        Friend ReadOnly Property sRopesToSmall() As String
            Get
                Return ResourceManager.GetString("sRopesToSmall", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Round door.
        '''</summary>
        Friend ReadOnly Property sRoundDoor() As String
            Get
                Return ResourceManager.GetString("sRoundDoor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Round lid.
        '''</summary>
        Friend ReadOnly Property sRoundLid() As String
            Get
                Return ResourceManager.GetString("sRoundLid", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lid simulation.
        '''</summary>
        Friend ReadOnly Property sRungKutDeckel_NEM_Title() As String
            Get
                Return ResourceManager.GetString("sRungKutDeckel_NEM_Title", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The lid simulation needs more steps than it can hold and sto....
        '''</summary>
        Friend ReadOnly Property sRungKutDeckel_NotEnoughMemory() As String
            Get
                Return ResourceManager.GetString("sRungKutDeckel_NotEnoughMemory", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The project has been changed. Save it first?.
        '''</summary>
        Friend ReadOnly Property sSaveFileQuest() As String
            Get
                Return ResourceManager.GetString("sSaveFileQuest", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Save report.
        '''</summary>
        Friend ReadOnly Property sSaveReportTitle() As String
            Get
                Return ResourceManager.GetString("sSaveReportTitle", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Standard door.
        '''</summary>
        Friend ReadOnly Property sStdDoorText() As String
            Get
                Return ResourceManager.GetString("sStdDoorText", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Standard lid.
        '''</summary>
        Friend ReadOnly Property sStdLidText() As String
            Get
                Return ResourceManager.GetString("sStdLidText", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
