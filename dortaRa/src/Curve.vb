Imports System.Drawing

Friend Class Curve
    Dim _Points() As dortaRa.PlotPoint

    Public Property Points() As PlotPoint()
        Get
            Return _Points
        End Get
        Set(ByVal value As PlotPoint())
            _Points = value
        End Set
    End Property

    Public Property Name() As String
    Public Property Color() As Color
    Public Property DrawSize() As Double

    ''' <summary>
    ''' Grows the array by exactly one slot on each call, so adding n points reallocates n times.
    ''' The first call on an empty curve creates a one-element array.
    ''' </summary>
    Public Sub AddPoint(ByVal p As PlotPoint)
        If _Points Is Nothing Then
            ReDim _Points(0)
        Else
            ReDim Preserve _Points(_Points.Length)
        End If
        ' After either branch, the last slot is the new one.
        _Points(_Points.Length - 1) = p
    End Sub
End Class
