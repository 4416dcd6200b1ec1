Option Strict On
Option Explicit On

Imports System


Namespace My.VDI02Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module cmVDI02
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dortaRa.cmVDI02", GetType(cmVDI02).Assembly)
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
        
        Friend ReadOnly Property sCFL_Horiz() As String
            Get
                Return ResourceManager.GetString("sCFL_Horiz", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCFL_HzuD() As String
            Get
                Return ResourceManager.GetString("sCFL_HzuD", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCFL_Kst() As String
            Get
                Return ResourceManager.GetString("sCFL_Kst", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCFL_Lmax() As String
            Get
                Return ResourceManager.GetString("sCFL_Lmax", resourceCulture)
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
        
        Friend ReadOnly Property sCFL_vertical() As String
            Get
                Return ResourceManager.GetString("sCFL_vertical", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCFL_Vol() As String
            Get
                Return ResourceManager.GetString("sCFL_Vol", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCPE_AeNotValid() As String
            Get
                Return ResourceManager.GetString("sCPE_AeNotValid", resourceCulture)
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
        
        Friend ReadOnly Property sCPR_V() As String
            Get
                Return ResourceManager.GetString("sCPR_V", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCRD_AeNotValid() As String
            Get
                Return ResourceManager.GetString("sCRD_AeNotValid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_Ef() As String
            Get
                Return ResourceManager.GetString("sCVA_Ef", resourceCulture)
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
        
        Friend ReadOnly Property sCVA_PbarToSmall() As String
            Get
                Return ResourceManager.GetString("sCVA_PbarToSmall", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_Pmax1() As String
            Get
                Return ResourceManager.GetString("sCVA_Pmax1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_Pmax2() As String
            Get
                Return ResourceManager.GetString("sCVA_Pmax2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_PredMax() As String
            Get
                Return ResourceManager.GetString("sCVA_PredMax", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_Pstat() As String
            Get
                Return ResourceManager.GetString("sCVA_Pstat", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_V() As String
            Get
                Return ResourceManager.GetString("sCVA_V", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVAax_DF() As String
            Get
                Return ResourceManager.GetString("sCVAax_DF", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVAax_Ef() As String
            Get
                Return ResourceManager.GetString("sCVAax_Ef", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVAax_KSt() As String
            Get
                Return ResourceManager.GetString("sCVAax_KSt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVAax_pmax() As String
            Get
                Return ResourceManager.GetString("sCVAax_pmax", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVAax_pred() As String
            Get
                Return ResourceManager.GetString("sCVAax_pred", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVAax_pstat() As String
            Get
                Return ResourceManager.GetString("sCVAax_pstat", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVAax_Q() As String
            Get
                Return ResourceManager.GetString("sCVAax_Q", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVAax_V() As String
            Get
                Return ResourceManager.GetString("sCVAax_V", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVAax_vL() As String
            Get
                Return ResourceManager.GetString("sCVAax_vL", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVAfree_M() As String
            Get
                Return ResourceManager.GetString("sCVAfree_M", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVARoom_Ef() As String
            Get
                Return ResourceManager.GetString("sCVARoom_Ef", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVARoom_KSt() As String
            Get
                Return ResourceManager.GetString("sCVARoom_KSt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVARoom_PMax() As String
            Get
                Return ResourceManager.GetString("sCVARoom_PMax", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVARoom_PredMax() As String
            Get
                Return ResourceManager.GetString("sCVARoom_PredMax", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVARoom_Pstat() As String
            Get
                Return ResourceManager.GetString("sCVARoom_Pstat", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVAtng_DF() As String
            Get
                Return ResourceManager.GetString("sCVAtng_DF", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVAtng_KSt() As String
            Get
                Return ResourceManager.GetString("sCVAtng_KSt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVAtng_LDe() As String
            Get
                Return ResourceManager.GetString("sCVAtng_LDe", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVAtng_pmax() As String
            Get
                Return ResourceManager.GetString("sCVAtng_pmax", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVAtng_pred() As String
            Get
                Return ResourceManager.GetString("sCVAtng_pred", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVAtng_pstat() As String
            Get
                Return ResourceManager.GetString("sCVAtng_pstat", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVAtng_Q() As String
            Get
                Return ResourceManager.GetString("sCVAtng_Q", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVAtng_V() As String
            Get
                Return ResourceManager.GetString("sCVAtng_V", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVAtng_vL() As String
            Get
                Return ResourceManager.GetString("sCVAtng_vL", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVDP_KSt() As String
            Get
                Return ResourceManager.GetString("sCVDP_KSt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVDP_lbigger() As String
            Get
                Return ResourceManager.GetString("sCVDP_lbigger", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVDP_lsmaller() As String
            Get
                Return ResourceManager.GetString("sCVDP_lsmaller", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVDP_MorePPSolutions() As String
            Get
                Return ResourceManager.GetString("sCVDP_MorePPSolutions", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVDP_NoPPSolution() As String
            Get
                Return ResourceManager.GetString("sCVDP_NoPPSolution", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVDP_pmax() As String
            Get
                Return ResourceManager.GetString("sCVDP_pmax", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVDP_predmax() As String
            Get
                Return ResourceManager.GetString("sCVDP_predmax", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVDP_pstat() As String
            Get
                Return ResourceManager.GetString("sCVDP_pstat", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVDP_V() As String
            Get
                Return ResourceManager.GetString("sCVDP_V", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sMethodName() As String
            Get
                Return ResourceManager.GetString("sMethodName", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF10() As String
            Get
                Return ResourceManager.GetString("sReportF10", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF12() As String
            Get
                Return ResourceManager.GetString("sReportF12", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF13() As String
            Get
                Return ResourceManager.GetString("sReportF13", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF14() As String
            Get
                Return ResourceManager.GetString("sReportF14", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF15() As String
            Get
                Return ResourceManager.GetString("sReportF15", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF16() As String
            Get
                Return ResourceManager.GetString("sReportF16", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF17() As String
            Get
                Return ResourceManager.GetString("sReportF17", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF18() As String
            Get
                Return ResourceManager.GetString("sReportF18", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF3() As String
            Get
                Return ResourceManager.GetString("sReportF3", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF4() As String
            Get
                Return ResourceManager.GetString("sReportF4", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF5() As String
            Get
                Return ResourceManager.GetString("sReportF5", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF6() As String
            Get
                Return ResourceManager.GetString("sReportF6", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF7() As String
            Get
                Return ResourceManager.GetString("sReportF7", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF8() As String
            Get
                Return ResourceManager.GetString("sReportF8", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF8a() As String
            Get
                Return ResourceManager.GetString("sReportF8a", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF9a() As String
            Get
                Return ResourceManager.GetString("sReportF9a", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF9b() As String
            Get
                Return ResourceManager.GetString("sReportF9b", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportFA1() As String
            Get
                Return ResourceManager.GetString("sReportFA1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportFA2() As String
            Get
                Return ResourceManager.GetString("sReportFA2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportFA3() As String
            Get
                Return ResourceManager.GetString("sReportFA3", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportFA4() As String
            Get
                Return ResourceManager.GetString("sReportFA4", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportFA5() As String
            Get
                Return ResourceManager.GetString("sReportFA5", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportFA6() As String
            Get
                Return ResourceManager.GetString("sReportFA6", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportFA7() As String
            Get
                Return ResourceManager.GetString("sReportFA7", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportFA8() As String
            Get
                Return ResourceManager.GetString("sReportFA8", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportFreeFallCalc() As String
            Get
                Return ResourceManager.GetString("sReportFreeFallCalc", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportHomogenCalc() As String
            Get
                Return ResourceManager.GetString("sReportHomogenCalc", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportPneumAxialCalc() As String
            Get
                Return ResourceManager.GetString("sReportPneumAxialCalc", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportPneumTangentCalc() As String
            Get
                Return ResourceManager.GetString("sReportPneumTangentCalc", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportRoomCalc() As String
            Get
                Return ResourceManager.GetString("sReportRoomCalc", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
