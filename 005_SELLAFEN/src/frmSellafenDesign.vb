Imports dortaRa.Units
Imports dortaRa.Studio
Imports System.Math

Partial Public Class frmSellafen
    Inherits System.Windows.Forms.Form

End Class
