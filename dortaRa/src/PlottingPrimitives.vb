''' <summary>
''' Plain data holders for plotting: zoom bounds, coloured points, text labels and named curves
''' built from points, plus a CheckBox subclass that adds nothing of its own.
''' </summary>
Friend Class ZoomView
    Public Property X0() As Double
    Public Property Y0() As Double
    Public Property X1() As Double
    Public Property Y1() As Double
End Class
Public Class PlotPoint
    Property X() As Double
    Property Y() As Double
    Property Color() As Color
    Property DrawSize() As Integer
End Class
Public Class TextAnnotation
    Property xLocation() As Single
    Property yLocation() As Single
    Property Text() As String
    Property Color() As Color
End Class
Friend Class Curve
    Public Property Points() As PlotPoint()
    Public Property Name() As String
    Public Property Color() As Color
    Public Property DrawSize() As Double
    ''' <summary>
    ''' Grows the array by one slot per call: Nothing becomes length 1, and length n becomes n+1
    ''' with the new point at index n.
    ''' </summary>
    Public Sub AddPoint(ByVal p As PlotPoint)
        If Points Is Nothing Then
            ReDim Points(0)
        Else
            ReDim Preserve Points(Points.Length)
        End If
        Points(Points.Length - 1) = p
    End Sub
End Class
Friend Class PlotChecker
    Inherits CheckBox
End Class
