' Declares part of the VolumeDesigner user control, which holds a designer component container and
' one VolumeSegment created with each control instance.
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class VolumeDesigner
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Holds components that the designer manages for this control.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

#Region " EventHandling and EventRising"

    ' Variablen zum Speichern der Teilbereiche des Volumens
    Private VSeg As New VolumeSegment

#End Region

End Class
