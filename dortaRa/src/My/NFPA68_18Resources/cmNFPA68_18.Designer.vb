Option Strict On
Option Explicit On

Imports System

Namespace My.NFPA68_18Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module cmNFPA68_18
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dortaRa.cmNFPA68_18", GetType(cmNFPA68_18).Assembly)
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
        
        Friend ReadOnly Property sCFL_isMetal() As String
            Get
                Return ResourceManager.GetString("sCFL_isMetal", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCFL_KSt300() As String
            Get
                Return ResourceManager.GetString("sCFL_KSt300", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCFL_NoVertical() As String
            Get
                Return ResourceManager.GetString("sCFL_NoVertical", resourceCulture)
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
        
        Friend ReadOnly Property sCFLClampD() As String
            Get
                Return ResourceManager.GetString("sCFLClampD", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCFR_NoVentDuct() As String
            Get
                Return ResourceManager.GetString("sCFR_NoVentDuct", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCFW_FlNotValid() As String
            Get
                Return ResourceManager.GetString("sCFW_FlNotValid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCPE_KSt() As String
            Get
                Return ResourceManager.GetString("sCPE_KSt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCPE_KSt300() As String
            Get
                Return ResourceManager.GetString("sCPE_KSt300", resourceCulture)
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
        
        Friend ReadOnly Property sCPMD_MaxDistNotValid() As String
            Get
                Return ResourceManager.GetString("sCPMD_MaxDistNotValid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCPR_Ef() As String
            Get
                Return ResourceManager.GetString("sCPR_Ef", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCRD_NoVentDuct() As String
            Get
                Return ResourceManager.GetString("sCRD_NoVentDuct", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCRI_AvNotValid() As String
            Get
                Return ResourceManager.GetString("sCRI_AvNotValid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCRI_FrNotValid() As String
            Get
                Return ResourceManager.GetString("sCRI_FrNotValid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCRI_tfNotValid() As String
            Get
                Return ResourceManager.GetString("sCRI_tfNotValid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_Ai() As String
            Get
                Return ResourceManager.GetString("sCVA_Ai", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_Aobs() As String
            Get
                Return ResourceManager.GetString("sCVA_Aobs", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_C() As String
            Get
                Return ResourceManager.GetString("sCVA_C", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_C2() As String
            Get
                Return ResourceManager.GetString("sCVA_C2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_CTitle() As String
            Get
                Return ResourceManager.GetString("sCVA_CTitle", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_Dust() As String
            Get
                Return ResourceManager.GetString("sCVA_Dust", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_DustHzuD() As String
            Get
                Return ResourceManager.GetString("sCVA_DustHzuD", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_DustKSt() As String
            Get
                Return ResourceManager.GetString("sCVA_DustKSt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_DustP0Bigger02() As String
            Get
                Return ResourceManager.GetString("sCVA_DustP0Bigger02", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_DustP0Smaller02() As String
            Get
                Return ResourceManager.GetString("sCVA_DustP0Smaller02", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_DustPmax() As String
            Get
                Return ResourceManager.GetString("sCVA_DustPmax", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_DustPstat() As String
            Get
                Return ResourceManager.GetString("sCVA_DustPstat", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_DustV() As String
            Get
                Return ResourceManager.GetString("sCVA_DustV", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_Elong_PinitBig() As String
            Get
                Return ResourceManager.GetString("sCVA_Elong_PinitBig", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_Elong_PinitSmall() As String
            Get
                Return ResourceManager.GetString("sCVA_Elong_PinitSmall", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_ElongCorr() As String
            Get
                Return ResourceManager.GetString("sCVA_ElongCorr", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_Gas() As String
            Get
                Return ResourceManager.GetString("sCVA_Gas", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_GasHzuDError() As String
            Get
                Return ResourceManager.GetString("sCVA_GasHzuDError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_GasRoomNoVentDuct() As String
            Get
                Return ResourceManager.GetString("sCVA_GasRoomNoVentDuct", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_Gu_Known() As String
            Get
                Return ResourceManager.GetString("sCVA_Gu_Known", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_Gu_Unknown() As String
            Get
                Return ResourceManager.GetString("sCVA_Gu_Unknown", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_Kst() As String
            Get
                Return ResourceManager.GetString("sCVA_Kst", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_KStLowInfo() As String
            Get
                Return ResourceManager.GetString("sCVA_KStLowInfo", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_MaxAirVelPriIgLess5Info() As String
            Get
                Return ResourceManager.GetString("sCVA_MaxAirVelPriIgLess5Info", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_MaxAirVelPriIgNotLess5() As String
            Get
                Return ResourceManager.GetString("sCVA_MaxAirVelPriIgNotLess5", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_NoElongCorr() As String
            Get
                Return ResourceManager.GetString("sCVA_NoElongCorr", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_NoProcessSpeedCorr() As String
            Get
                Return ResourceManager.GetString("sCVA_NoProcessSpeedCorr", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_P0() As String
            Get
                Return ResourceManager.GetString("sCVA_P0", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_PanelInertiaCorr() As String
            Get
                Return ResourceManager.GetString("sCVA_PanelInertiaCorr", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_PanelInertiaKStToHighInfoRoom() As String
            Get
                Return ResourceManager.GetString("sCVA_PanelInertiaKStToHighInfoRoom", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_PanelInertiaMInfo() As String
            Get
                Return ResourceManager.GetString("sCVA_PanelInertiaMInfo", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_PanelInertiaMTInfo() As String
            Get
                Return ResourceManager.GetString("sCVA_PanelInertiaMTInfo", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_PanelInertiaNoCorr() As String
            Get
                Return ResourceManager.GetString("sCVA_PanelInertiaNoCorr", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_PanelInertiaTestInfo() As String
            Get
                Return ResourceManager.GetString("sCVA_PanelInertiaTestInfo", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_PanelInertiaToHighInfo() As String
            Get
                Return ResourceManager.GetString("sCVA_PanelInertiaToHighInfo", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_PanelInertiaToHighInfoRoom() As String
            Get
                Return ResourceManager.GetString("sCVA_PanelInertiaToHighInfoRoom", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_PartialVInfo() As String
            Get
                Return ResourceManager.GetString("sCVA_PartialVInfo", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_PartialVNoCorr() As String
            Get
                Return ResourceManager.GetString("sCVA_PartialVNoCorr", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_PartialVNoVenting() As String
            Get
                Return ResourceManager.GetString("sCVA_PartialVNoVenting", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_PmaxToLarge() As String
            Get
                Return ResourceManager.GetString("sCVA_PmaxToLarge", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_Pred() As String
            Get
                Return ResourceManager.GetString("sCVA_Pred", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_PredsmallerP0() As String
            Get
                Return ResourceManager.GetString("sCVA_PredsmallerP0", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_ProcessSpeedCorr() As String
            Get
                Return ResourceManager.GetString("sCVA_ProcessSpeedCorr", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_ProcessSpeedInfo() As String
            Get
                Return ResourceManager.GetString("sCVA_ProcessSpeedInfo", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_Pstat() As String
            Get
                Return ResourceManager.GetString("sCVA_Pstat", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_PstatError1() As String
            Get
                Return ResourceManager.GetString("sCVA_PstatError1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_PstatError2() As String
            Get
                Return ResourceManager.GetString("sCVA_PstatError2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_RoomCorr() As String
            Get
                Return ResourceManager.GetString("sCVA_RoomCorr", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_RoomPred() As String
            Get
                Return ResourceManager.GetString("sCVA_RoomPred", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_RoomPredpstat() As String
            Get
                Return ResourceManager.GetString("sCVA_RoomPredpstat", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_Su() As String
            Get
                Return ResourceManager.GetString("sCVA_Su", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_SuToLarge() As String
            Get
                Return ResourceManager.GetString("sCVA_SuToLarge", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_VentDuctCorr() As String
            Get
                Return ResourceManager.GetString("sCVA_VentDuctCorr", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_VentDuctIterationStopped() As String
            Get
                Return ResourceManager.GetString("sCVA_VentDuctIterationStopped", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_VentDuctKsmall() As String
            Get
                Return ResourceManager.GetString("sCVA_VentDuctKsmall", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_VentDuctNoCorr() As String
            Get
                Return ResourceManager.GetString("sCVA_VentDuctNoCorr", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_vep_FillFract() As String
            Get
                Return ResourceManager.GetString("sCVA_vep_FillFract", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_vep_Info() As String
            Get
                Return ResourceManager.GetString("sCVA_vep_Info", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_vep_InfoLess() As String
            Get
                Return ResourceManager.GetString("sCVA_vep_InfoLess", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_vep_InRange() As String
            Get
                Return ResourceManager.GetString("sCVA_vep_InRange", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_vep_LessMSG() As String
            Get
                Return ResourceManager.GetString("sCVA_vep_LessMSG", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_vep_M40() As String
            Get
                Return ResourceManager.GetString("sCVA_vep_M40", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_vep_MMt() As String
            Get
                Return ResourceManager.GetString("sCVA_vep_MMt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_vep_NoCorInfo() As String
            Get
                Return ResourceManager.GetString("sCVA_vep_NoCorInfo", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_vep_Over() As String
            Get
                Return ResourceManager.GetString("sCVA_vep_Over", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_vep_pstatsmall() As String
            Get
                Return ResourceManager.GetString("sCVA_vep_pstatsmall", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_vep_Use11() As String
            Get
                Return ResourceManager.GetString("sCVA_vep_Use11", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_vep_UseIterat() As String
            Get
                Return ResourceManager.GetString("sCVA_vep_UseIterat", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_vep_VentDuctHzuD() As String
            Get
                Return ResourceManager.GetString("sCVA_vep_VentDuctHzuD", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_vep_vtanax() As String
            Get
                Return ResourceManager.GetString("sCVA_vep_vtanax", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_Vol() As String
            Get
                Return ResourceManager.GetString("sCVA_Vol", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sMethodName() As String
            Get
                Return ResourceManager.GetString("sMethodName", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportCalcRoom() As String
            Get
                Return ResourceManager.GetString("sReportCalcRoom", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportCalcVessel() As String
            Get
                Return ResourceManager.GetString("sReportCalcVessel", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF5_4() As String
            Get
                Return ResourceManager.GetString("sReportF5_4", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF5_5() As String
            Get
                Return ResourceManager.GetString("sReportF5_5", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF6_1() As String
            Get
                Return ResourceManager.GetString("sReportF6_1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF6_5() As String
            Get
                Return ResourceManager.GetString("sReportF6_5", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF6_6() As String
            Get
                Return ResourceManager.GetString("sReportF6_6", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF6_8() As String
            Get
                Return ResourceManager.GetString("sReportF6_8", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF6_9() As String
            Get
                Return ResourceManager.GetString("sReportF6_9", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF7_1() As String
            Get
                Return ResourceManager.GetString("sReportF7_1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF7_2() As String
            Get
                Return ResourceManager.GetString("sReportF7_2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF7_6() As String
            Get
                Return ResourceManager.GetString("sReportF7_6", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF7_6a() As String
            Get
                Return ResourceManager.GetString("sReportF7_6a", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportF7_7() As String
            Get
                Return ResourceManager.GetString("sReportF7_7", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportLambdaInfo() As String
            Get
                Return ResourceManager.GetString("sReportLambdaInfo", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportPredGreater05() As String
            Get
                Return ResourceManager.GetString("sReportPredGreater05", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportPredLess05() As String
            Get
                Return ResourceManager.GetString("sReportPredLess05", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportStoiConzLow10() As String
            Get
                Return ResourceManager.GetString("sReportStoiConzLow10", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportStoiConzLow10Pmax9() As String
            Get
                Return ResourceManager.GetString("sReportStoiConzLow10Pmax9", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportVentDuct() As String
            Get
                Return ResourceManager.GetString("sReportVentDuct", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportVentDuctLBigger() As String
            Get
                Return ResourceManager.GetString("sReportVentDuctLBigger", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportVentDuctPbarP() As String
            Get
                Return ResourceManager.GetString("sReportVentDuctPbarP", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportWarnNoAi() As String
            Get
                Return ResourceManager.GetString("sReportWarnNoAi", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportWarnNoAobs() As String
            Get
                Return ResourceManager.GetString("sReportWarnNoAobs", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportWarnNoGammab() As String
            Get
                Return ResourceManager.GetString("sReportWarnNoGammab", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sReportWarnNoSu() As String
            Get
                Return ResourceManager.GetString("sReportWarnNoSu", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sVentDuctToLong() As String
            Get
                Return ResourceManager.GetString("sVentDuctToLong", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
