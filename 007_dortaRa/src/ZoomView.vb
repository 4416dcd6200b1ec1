Friend Class ZoomView
    Public Property X0() As Double
    Public Property Y0() As Double
    Public Property X1() As Double
    Public Property Y1() As Double
End Class
