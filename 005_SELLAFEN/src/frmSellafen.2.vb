Imports dortaRa
Imports dortaRa.melnedor
Imports dortaRa.melnedorConst
Imports dortaRa.melnedorErrorMsg
Imports dortaRa.frmChoose
Imports dortaRa.frmLidOptimizer
Imports dortaRa.frmFlyoffCurveControl
Imports dortaRa.frmLidParam
Partial Public Class frmSellafen
    Inherits System.Windows.Forms.Form
#Region "Deklarationen"

#End Region
End Class
