Option Strict On
Option Explicit On

Imports System

Namespace My.EN14994Resources
    
    '''<summary>
    '''  Une classe de ressource fortement typée destinée, entre autres, à la consultation des chaînes localisées.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module cmEN14994
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Retourne l'instance ResourceManager mise en cache utilisée par cette classe.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dortaRa.cmEN14994", GetType(cmEN14994).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Remplace la propriété CurrentUICulture du thread actuel pour toutes
        '''  les recherches de ressources à l'aide de cette classe de ressource fortement typée.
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
        
        Friend ReadOnly Property sCFL_HzuD() As String
            Get
                Return ResourceManager.GetString("sCFL_HzuD", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCFL_KSt() As String
            Get
                Return ResourceManager.GetString("sCFL_KSt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCFL_pmax() As String
            Get
                Return ResourceManager.GetString("sCFL_pmax", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCFL_pred() As String
            Get
                Return ResourceManager.GetString("sCFL_pred", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCFL_pstat() As String
            Get
                Return ResourceManager.GetString("sCFL_pstat", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCFL_V() As String
            Get
                Return ResourceManager.GetString("sCFL_V", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCPE_KSt() As String
            Get
                Return ResourceManager.GetString("sCPE_KSt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCPE_LDe() As String
            Get
                Return ResourceManager.GetString("sCPE_LDe", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCPE_pmax() As String
            Get
                Return ResourceManager.GetString("sCPE_pmax", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCPE_pred() As String
            Get
                Return ResourceManager.GetString("sCPE_pred", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCPE_pstat() As String
            Get
                Return ResourceManager.GetString("sCPE_pstat", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCPE_V() As String
            Get
                Return ResourceManager.GetString("sCPE_V", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCRD_AeNotValid() As String
            Get
                Return ResourceManager.GetString("sCRD_AeNotValid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCRF_AeNotValid() As String
            Get
                Return ResourceManager.GetString("sCRF_AeNotValid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCRI_FrmaxNotValid() As String
            Get
                Return ResourceManager.GetString("sCRI_FrmaxNotValid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCRI_tRNotValid() As String
            Get
                Return ResourceManager.GetString("sCRI_tRNotValid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_HzuD() As String
            Get
                Return ResourceManager.GetString("sCVA_HzuD", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_KSt() As String
            Get
                Return ResourceManager.GetString("sCVA_KSt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_PF() As String
            Get
                Return ResourceManager.GetString("sCVA_PF", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_PF_NotApplicable() As String
            Get
                Return ResourceManager.GetString("sCVA_PF_NotApplicable", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_PF_Pred() As String
            Get
                Return ResourceManager.GetString("sCVA_PF_Pred", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_PF_Pstat() As String
            Get
                Return ResourceManager.GetString("sCVA_PF_Pstat", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_PFnewPred() As String
            Get
                Return ResourceManager.GetString("sCVA_PFnewPred", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_PFtoLow() As String
            Get
                Return ResourceManager.GetString("sCVA_PFtoLow", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_PredMax() As String
            Get
                Return ResourceManager.GetString("sCVA_PredMax", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_PredMax1() As String
            Get
                Return ResourceManager.GetString("sCVA_PredMax1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_PredMax2() As String
            Get
                Return ResourceManager.GetString("sCVA_PredMax2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_Pstat() As String
            Get
                Return ResourceManager.GetString("sCVA_Pstat", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_Pstat1() As String
            Get
                Return ResourceManager.GetString("sCVA_Pstat1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_SU() As String
            Get
                Return ResourceManager.GetString("sCVA_SU", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_V() As String
            Get
                Return ResourceManager.GetString("sCVA_V", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_V1() As String
            Get
                Return ResourceManager.GetString("sCVA_V1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_W() As String
            Get
                Return ResourceManager.GetString("sCVA_W", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVD_Duct2Long() As String
            Get
                Return ResourceManager.GetString("sCVD_Duct2Long", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sMethodName() As String
            Get
                Return ResourceManager.GetString("sMethodName", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportAlongVenting() As String
            Get
                Return ResourceManager.GetString("sReportAlongVenting", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportCompactEnclosure() As String
            Get
                Return ResourceManager.GetString("sReportCompactEnclosure", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportCompactEnclosureConditions() As String
            Get
                Return ResourceManager.GetString("sReportCompactEnclosureConditions", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportElongatedEnclosure() As String
            Get
                Return ResourceManager.GetString("sReportElongatedEnclosure", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportEndVenting() As String
            Get
                Return ResourceManager.GetString("sReportEndVenting", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportPartialFilling() As String
            Get
                Return ResourceManager.GetString("sReportPartialFilling", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
