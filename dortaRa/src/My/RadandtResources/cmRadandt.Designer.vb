Namespace My.RadandtResources
    
    '''<summary>
    '''  Eine stark typisierte Ressourcenklasse zum Suchen von lokalisierten Zeichenfolgen usw.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module cmRadandt
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Gibt die zwischengespeicherte ResourceManager-Instanz zurück, die von dieser Klasse verwendet wird.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dortaRa.cmRadandt", GetType(cmRadandt).Assembly)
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
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCVA_HF_pmax() As String
            Get
                Return ResourceManager.GetString("sCVA_HF_pmax", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCVA_HF_pred() As String
            Get
                Return ResourceManager.GetString("sCVA_HF_pred", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCVA_HF_pstat() As String
            Get
                Return ResourceManager.GetString("sCVA_HF_pstat", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCVA_HF0_HzuD() As String
            Get
                Return ResourceManager.GetString("sCVA_HF0_HzuD", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCVA_HF0_Kst() As String
            Get
                Return ResourceManager.GetString("sCVA_HF0_Kst", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCVA_HF0_Pmax1() As String
            Get
                Return ResourceManager.GetString("sCVA_HF0_Pmax1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCVA_HF0_Pmax2() As String
            Get
                Return ResourceManager.GetString("sCVA_HF0_Pmax2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCVA_HF0_pred() As String
            Get
                Return ResourceManager.GetString("sCVA_HF0_pred", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCVA_HF0_V() As String
            Get
                Return ResourceManager.GetString("sCVA_HF0_V", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCVA_HF10_Kst() As String
            Get
                Return ResourceManager.GetString("sCVA_HF10_Kst", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCVA_HF10_V() As String
            Get
                Return ResourceManager.GetString("sCVA_HF10_V", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCVA_HF25_Kst() As String
            Get
                Return ResourceManager.GetString("sCVA_HF25_Kst", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCVA_HF25_V() As String
            Get
                Return ResourceManager.GetString("sCVA_HF25_V", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCVA_Room_Ef() As String
            Get
                Return ResourceManager.GetString("sCVA_Room_Ef", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCVA_Room_pred() As String
            Get
                Return ResourceManager.GetString("sCVA_Room_pred", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCVA_Room_predsmall() As String
            Get
                Return ResourceManager.GetString("sCVA_Room_predsmall", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCVA_Vessel_Ef() As String
            Get
                Return ResourceManager.GetString("sCVA_Vessel_Ef", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCVA_Vessel_HzuD() As String
            Get
                Return ResourceManager.GetString("sCVA_Vessel_HzuD", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCVA_Vessel_Kst() As String
            Get
                Return ResourceManager.GetString("sCVA_Vessel_Kst", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCVA_Vessel_NoVentDuct() As String
            Get
                Return ResourceManager.GetString("sCVA_Vessel_NoVentDuct", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCVA_Vessel_pmax() As String
            Get
                Return ResourceManager.GetString("sCVA_Vessel_pmax", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCVA_Vessel_pred() As String
            Get
                Return ResourceManager.GetString("sCVA_Vessel_pred", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sCVA_Vessel_pstat() As String
            Get
                Return ResourceManager.GetString("sCVA_Vessel_pstat", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sMethodName() As String
            Get
                Return ResourceManager.GetString("sMethodName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sReportFH_KSt100() As String
            Get
                Return ResourceManager.GetString("sReportFH_KSt100", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sReportFHF_A() As String
            Get
                Return ResourceManager.GetString("sReportFHF_A", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sReportFHF_B() As String
            Get
                Return ResourceManager.GetString("sReportFHF_B", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sReportFHF_C() As String
            Get
                Return ResourceManager.GetString("sReportFHF_C", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sReportFRoom() As String
            Get
                Return ResourceManager.GetString("sReportFRoom", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sReportHF() As String
            Get
                Return ResourceManager.GetString("sReportHF", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sReportHF10() As String
            Get
                Return ResourceManager.GetString("sReportHF10", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sReportHF2() As String
            Get
                Return ResourceManager.GetString("sReportHF2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sReportHF5() As String
            Get
                Return ResourceManager.GetString("sReportHF5", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sReportHomF() As String
            Get
                Return ResourceManager.GetString("sReportHomF", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sReportHomogenCalc() As String
            Get
                Return ResourceManager.GetString("sReportHomogenCalc", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sReportRoomCalc() As String
            Get
                Return ResourceManager.GetString("sReportRoomCalc", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge.
        '''</summary>
        Friend ReadOnly Property sReportVesselCalc() As String
            Get
                Return ResourceManager.GetString("sReportVesselCalc", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
