Imports System.Drawing

''' <summary>
''' One plotted point: its coordinates plus its own colour and integer draw size.
''' </summary>
Public Class PlotPoint
    Public Property X() As Double
    Public Property Y() As Double
    Public Property Color() As Color
    Public Property DrawSize() As Integer
End Class
