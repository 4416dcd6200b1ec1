' Designer-generated partial piece of a Windows Forms form, declaring only private state fields
' and the designer's component container.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmVent
    Inherits System.Windows.Forms.Form

    Private bFull As Boolean
    Private Dusts As List(Of dortaRa.melnedorDust)
    Private bExitVarAnalLoop As Boolean

    'Vom Windows Form-Designer erforderlich.
    Private components As System.ComponentModel.IContainer

End Class
