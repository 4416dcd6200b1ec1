Option Strict On
Option Explicit On

Imports System


Namespace My.NFPA68Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module cmNFPA68
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dortaRa.cmNFPA68", GetType(cmNFPA68).Assembly)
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
        
        Friend ReadOnly Property sCFL_KSt() As String
            Get
                Return ResourceManager.GetString("sCFL_KSt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCFL_NoVertical() As String
            Get
                Return ResourceManager.GetString("sCFL_NoVertical", resourceCulture)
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
        
        Friend ReadOnly Property sCVA_DustPmax() As String
            Get
                Return ResourceManager.GetString("sCVA_DustPmax", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_DustV() As String
            Get
                Return ResourceManager.GetString("sCVA_DustV", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_Gas() As String
            Get
                Return ResourceManager.GetString("sCVA_Gas", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_Kst() As String
            Get
                Return ResourceManager.GetString("sCVA_Kst", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_Pred() As String
            Get
                Return ResourceManager.GetString("sCVA_Pred", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCVA_Pstat() As String
            Get
                Return ResourceManager.GetString("sCVA_Pstat", resourceCulture)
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
        
        Friend ReadOnly Property sReportF7_7() As String
            Get
                Return ResourceManager.GetString("sReportF7_7", resourceCulture)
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
    End Module
End Namespace
