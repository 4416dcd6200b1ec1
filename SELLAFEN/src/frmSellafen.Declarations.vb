Imports dortaRa
Partial Public Class frmSellafen
    Inherits System.Windows.Forms.Form
#Region "Deklarationen"

#End Region
End Class
