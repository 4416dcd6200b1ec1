Imports System.Math

Partial Public Class frmSellafen
    Inherits System.Windows.Forms.Form

End Class
