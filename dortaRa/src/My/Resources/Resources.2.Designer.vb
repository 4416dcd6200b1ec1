Namespace My.Resources
    
    '''<summary>
    '''  Eine stark typisierte Ressourcenklasse zum Suchen von lokalisierten Zeichenfolgen usw.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Gibt die zwischengespeicherte ResourceManager-Instanz zurück, die von dieser Klasse verwendet wird.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dortaRa.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Überschreibt die CurrentUICulture-Eigenschaft des aktuellen Threads für alle
        '''  Ressourcenzuordnungen, die diese stark typisierte Ressourcenklasse verwenden.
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
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CubeFilter() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CubeFilter", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CubeVesselSideVenting() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CubeVesselSideVenting", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CubeVesselTopVenting() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CubeVesselTopVenting", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Cyclone() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Cyclone", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CycloneSide() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CycloneSide", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CycloneTop() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CycloneTop", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CylVesselSideVenting() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CylVesselSideVenting", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CylVesselTopVenting() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CylVesselTopVenting", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property FiltersBagsRect() As String
            Get
                Return ResourceManager.GetString("FiltersBagsRect", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property FiltersBagsRound() As String
            Get
                Return ResourceManager.GetString("FiltersBagsRound", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property imgAddTypeMinus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgAddTypeMinus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property imgAddTypePlus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgAddTypePlus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property minus16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("minus16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Icon ähnelt (Symbol).
        '''</summary>
        Friend ReadOnly Property opMinus() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("opMinus", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Icon ähnelt (Symbol).
        '''</summary>
        Friend ReadOnly Property opPlus() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("opPlus", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property plus16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("plus16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sABSwappedError() As String
            Get
                Return ResourceManager.GetString("sABSwappedError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCFL_notapplicable() As String
            Get
                Return ResourceManager.GetString("sCFL_notapplicable", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCFW_notapplicable() As String
            Get
                Return ResourceManager.GetString("sCFW_notapplicable", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCPM_notapplicable() As String
            Get
                Return ResourceManager.GetString("sCPM_notapplicable", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCPMD_notapplicable() As String
            Get
                Return ResourceManager.GetString("sCPMD_notapplicable", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCRD_notapplicable() As String
            Get
                Return ResourceManager.GetString("sCRD_notapplicable", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCRF_notapplicable() As String
            Get
                Return ResourceManager.GetString("sCRF_notapplicable", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCRI_notapplicable() As String
            Get
                Return ResourceManager.GetString("sCRI_notapplicable", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCycloneInfo() As String
            Get
                Return ResourceManager.GetString("sCycloneInfo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCycloneName() As String
            Get
                Return ResourceManager.GetString("sCycloneName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCycloneSideVenting() As String
            Get
                Return ResourceManager.GetString("sCycloneSideVenting", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCycloneTopVenting() As String
            Get
                Return ResourceManager.GetString("sCycloneTopVenting", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCycloneTubeVenting() As String
            Get
                Return ResourceManager.GetString("sCycloneTubeVenting", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sFilterBagsToMany() As String
            Get
                Return ResourceManager.GetString("sFilterBagsToMany", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sFilterBagToLong() As String
            Get
                Return ResourceManager.GetString("sFilterBagToLong", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sFilterEnvelopToBig() As String
            Get
                Return ResourceManager.GetString("sFilterEnvelopToBig", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sFilterEnvlpErr() As String
            Get
                Return ResourceManager.GetString("sFilterEnvlpErr", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sFilterFillUpA() As String
            Get
                Return ResourceManager.GetString("sFilterFillUpA", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sFilterFillUpB() As String
            Get
                Return ResourceManager.GetString("sFilterFillUpB", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sFilterHullAToLong() As String
            Get
                Return ResourceManager.GetString("sFilterHullAToLong", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sFilterHullBToLong() As String
            Get
                Return ResourceManager.GetString("sFilterHullBToLong", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sFilterManyFilterBags() As String
            Get
                Return ResourceManager.GetString("sFilterManyFilterBags", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sFilterNoDistance() As String
            Get
                Return ResourceManager.GetString("sFilterNoDistance", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sFilterNoFilterRadius() As String
            Get
                Return ResourceManager.GetString("sFilterNoFilterRadius", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sFilterRectToManyFilterBags() As String
            Get
                Return ResourceManager.GetString("sFilterRectToManyFilterBags", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sFilterToManyBagsA() As String
            Get
                Return ResourceManager.GetString("sFilterToManyBagsA", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sFilterToManyBagsB() As String
            Get
                Return ResourceManager.GetString("sFilterToManyBagsB", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sFilterTopNotFilled() As String
            Get
                Return ResourceManager.GetString("sFilterTopNotFilled", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sFilterTopWrong() As String
            Get
                Return ResourceManager.GetString("sFilterTopWrong", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sFilterZylTopNotFilled() As String
            Get
                Return ResourceManager.GetString("sFilterZylTopNotFilled", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sFlamePathBottomUp() As String
            Get
                Return ResourceManager.GetString("sFlamePathBottomUp", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sFlamePathFrontBack() As String
            Get
                Return ResourceManager.GetString("sFlamePathFrontBack", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sFlamePathHorizontal() As String
            Get
                Return ResourceManager.GetString("sFlamePathHorizontal", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sFlamePathRightLeft() As String
            Get
                Return ResourceManager.GetString("sFlamePathRightLeft", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sFlamePathTopDown() As String
            Get
                Return ResourceManager.GetString("sFlamePathTopDown", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sFlamePathVertical() As String
            Get
                Return ResourceManager.GetString("sFlamePathVertical", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sFullInfo() As String
            Get
                Return ResourceManager.GetString("sFullInfo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sLicenceExpiredMessage() As String
            Get
                Return ResourceManager.GetString("sLicenceExpiredMessage", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sMsgTitleVolDesCyclone() As String
            Get
                Return ResourceManager.GetString("sMsgTitleVolDesCyclone", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sMsgTitleVolDesFilter() As String
            Get
                Return ResourceManager.GetString("sMsgTitleVolDesFilter", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sMsgTitleVolDesVessel() As String
            Get
                Return ResourceManager.GetString("sMsgTitleVolDesVessel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sPartInfo() As String
            Get
                Return ResourceManager.GetString("sPartInfo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sReportTemplateNotFound() As String
            Get
                Return ResourceManager.GetString("sReportTemplateNotFound", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sSFLToLarge() As String
            Get
                Return ResourceManager.GetString("sSFLToLarge", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sSFLtoSmall() As String
            Get
                Return ResourceManager.GetString("sSFLtoSmall", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sVesselTopWrong() As String
            Get
                Return ResourceManager.GetString("sVesselTopWrong", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sVolDesName() As String
            Get
                Return ResourceManager.GetString("sVolDesName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sVolSegTypeNameCyclone() As String
            Get
                Return ResourceManager.GetString("sVolSegTypeNameCyclone", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sVolSegTypeNameFilter() As String
            Get
                Return ResourceManager.GetString("sVolSegTypeNameFilter", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sVolSegTypeNameFilterCube() As String
            Get
                Return ResourceManager.GetString("sVolSegTypeNameFilterCube", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sVolSegTypeNameFilterZyl() As String
            Get
                Return ResourceManager.GetString("sVolSegTypeNameFilterZyl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sVolSegTypeNameVessel() As String
            Get
                Return ResourceManager.GetString("sVolSegTypeNameVessel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sVolSegTypeNameVesselCubeSideVenting() As String
            Get
                Return ResourceManager.GetString("sVolSegTypeNameVesselCubeSideVenting", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sVolSegTypeNameVesselCubeTopVenting() As String
            Get
                Return ResourceManager.GetString("sVolSegTypeNameVesselCubeTopVenting", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sVolSegTypeNameVesselZylinderSideVenting() As String
            Get
                Return ResourceManager.GetString("sVolSegTypeNameVesselZylinderSideVenting", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sVolSegTypeNameVesselZylinderTopVenting() As String
            Get
                Return ResourceManager.GetString("sVolSegTypeNameVesselZylinderTopVenting", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sWrongDezimalTrenner() As String
            Get
                Return ResourceManager.GetString("sWrongDezimalTrenner", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property VESSCUB() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("VESSCUB", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Icon ähnelt (Symbol).
        '''</summary>
        Friend ReadOnly Property Vesselobjcub() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Vesselobjcub", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Icon ähnelt (Symbol).
        '''</summary>
        Friend ReadOnly Property VesselObjZyl() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("VesselObjZyl", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property VESSZYL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("VESSZYL", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ZylFilter() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ZylFilter", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
