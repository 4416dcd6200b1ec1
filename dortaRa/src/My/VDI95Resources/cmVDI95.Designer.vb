Option Strict On
Option Explicit On

Imports System


Namespace My.VDI95Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module cmVDI95
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dortaRa.cmVDI95", GetType(cmVDI95).Assembly)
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
        
        Friend ReadOnly Property sCFL_Ef() As String
            Get
                Return ResourceManager.GetString("sCFL_Ef", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCFL_KSt() As String
            Get
                Return ResourceManager.GetString("sCFL_KSt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCFL_Pmax() As String
            Get
                Return ResourceManager.GetString("sCFL_Pmax", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCFL_Predmax() As String
            Get
                Return ResourceManager.GetString("sCFL_Predmax", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCFL_Pstat() As String
            Get
                Return ResourceManager.GetString("sCFL_Pstat", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCFL_Vhom() As String
            Get
                Return ResourceManager.GetString("sCFL_Vhom", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCFL_Vinhom() As String
            Get
                Return ResourceManager.GetString("sCFL_Vinhom", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCFW_NotApplicable() As String
            Get
                Return ResourceManager.GetString("sCFW_NotApplicable", resourceCulture)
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
        
        Friend ReadOnly Property sCPMD_FLNotValid() As String
            Get
                Return ResourceManager.GetString("sCPMD_FLNotValid", resourceCulture)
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
        
        Friend ReadOnly Property sCRI_NotValid() As String
            Get
                Return ResourceManager.GetString("sCRI_NotValid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_DuctPredNotValid() As String
            Get
                Return ResourceManager.GetString("sCVA_DuctPredNotValid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_ElongatedButCubic() As String
            Get
                Return ResourceManager.GetString("sCVA_ElongatedButCubic", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_inKSt() As String
            Get
                Return ResourceManager.GetString("sCVA_inKSt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_inPmax() As String
            Get
                Return ResourceManager.GetString("sCVA_inPmax", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_inPredMax() As String
            Get
                Return ResourceManager.GetString("sCVA_inPredMax", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_inV() As String
            Get
                Return ResourceManager.GetString("sCVA_inV", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_KSt() As String
            Get
                Return ResourceManager.GetString("sCVA_KSt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_L123() As String
            Get
                Return ResourceManager.GetString("sCVA_L123", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_L123NotExist() As String
            Get
                Return ResourceManager.GetString("sCVA_L123NotExist", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_L3Missing() As String
            Get
                Return ResourceManager.GetString("sCVA_L3Missing", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_L3MissingTitle() As String
            Get
                Return ResourceManager.GetString("sCVA_L3MissingTitle", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_M() As String
            Get
                Return ResourceManager.GetString("sCVA_M", resourceCulture)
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
        
        Friend ReadOnly Property sCVA_Q() As String
            Get
                Return ResourceManager.GetString("sCVA_Q", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_RoomPstat() As String
            Get
                Return ResourceManager.GetString("sCVA_RoomPstat", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_V() As String
            Get
                Return ResourceManager.GetString("sCVA_V", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_Vf() As String
            Get
                Return ResourceManager.GetString("sCVA_Vf", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVAin_Pstat() As String
            Get
                Return ResourceManager.GetString("sCVAin_Pstat", resourceCulture)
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
        
        Friend ReadOnly Property sCVDPb_DuctHzuD() As String
            Get
                Return ResourceManager.GetString("sCVDPb_DuctHzuD", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVDPb_DuctLen() As String
            Get
                Return ResourceManager.GetString("sCVDPb_DuctLen", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVDPb_DuctLenInhom() As String
            Get
                Return ResourceManager.GetString("sCVDPb_DuctLenInhom", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sMethodName() As String
            Get
                Return ResourceManager.GetString("sMethodName", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportCubicVessel() As String
            Get
                Return ResourceManager.GetString("sReportCubicVessel", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportElongVessel() As String
            Get
                Return ResourceManager.GetString("sReportElongVessel", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF1() As String
            Get
                Return ResourceManager.GetString("sReportF1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF10() As String
            Get
                Return ResourceManager.GetString("sReportF10", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF11() As String
            Get
                Return ResourceManager.GetString("sReportF11", resourceCulture)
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
        
        Friend ReadOnly Property sReportF19() As String
            Get
                Return ResourceManager.GetString("sReportF19", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF2() As String
            Get
                Return ResourceManager.GetString("sReportF2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF20() As String
            Get
                Return ResourceManager.GetString("sReportF20", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF21() As String
            Get
                Return ResourceManager.GetString("sReportF21", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF22() As String
            Get
                Return ResourceManager.GetString("sReportF22", resourceCulture)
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
        
        Friend ReadOnly Property sReportF9() As String
            Get
                Return ResourceManager.GetString("sReportF9", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportHgreater10() As String
            Get
                Return ResourceManager.GetString("sReportHgreater10", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportHomogenCalc() As String
            Get
                Return ResourceManager.GetString("sReportHomogenCalc", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportHsmaller10() As String
            Get
                Return ResourceManager.GetString("sReportHsmaller10", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportRoomCalc() As String
            Get
                Return ResourceManager.GetString("sReportRoomCalc", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportVentDuctPbarP() As String
            Get
                Return ResourceManager.GetString("sReportVentDuctPbarP", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportVesHomElongResult() As String
            Get
                Return ResourceManager.GetString("sReportVesHomElongResult", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportVesselCalc() As String
            Get
                Return ResourceManager.GetString("sReportVesselCalc", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
