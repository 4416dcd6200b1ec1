''' <summary>
''' Two data holders for a vent-sizing calculation: melnedorDust carries the properties of a dust or
''' gas, and melnedorEnclosure carries the geometry, flow and relief inputs of one enclosure, with a
''' melnedorDust and a list of melnedorRelief objects. A new enclosure starts with a default dust
''' and a single relief. Its Ae property ties the enclosure's vent area to its reliefs, either by
''' summing them or by splitting one value across ReliefCount.
''' </summary>
Public Class melnedorDust
    Public Property Name As String
    '*** stoff***
    Public Property KSt As Double
    Public Property Pmax As Double
    Public Property DustConc As Double
    Public Property DustCloudType As enDustCloudType = enDustCloudType.homogeneous
    Public Property IsGas As Boolean
    Public Property BurnVelocity As Double
    Public Property MinFlamConc As Double
    Public Property C As Double
    Public Property HF As Integer
    Public Property RhoU As Double
    Public Property gammab As Double
    Public Property StoiConzLow10 As Boolean
    Public Property maxAirVelPriIgLess5 As Boolean

    ''' <summary>
    ''' Defaults: DustConc 0.75, Pmax 9.0 and RhoU 1.2; every other numeric property starts at zero.
    ''' </summary>
    Public Sub New()
        DustConc = 0.75
        Pmax = 9.0
        RhoU = 1.2
    End Sub

End Class

Public Class melnedorEnclosure
    Public Property Name As String
    ''' <summary>
    ''' This is a public field, not a property, and it starts as Vessel.
    ''' </summary>
    Public EnclosureType As enEnclosureType = enEnclosureType.Vessel
    '***volume
    Public Property Volume As Double
    Public Property HzuD As Double
    Public Property L1 As Double
    Public Property L2 As Double
    Public Property L3 As Double

    Public Property Ai As Double
    Public Property FillFraction As Double
    Public Property Dust As melnedorDust

    Public Property PipeDiameter As Double

    Public Property AirSpeed As Double

    Public Property ProductDischarge As Double

    Public Property ReliefCount As Integer
    Public Property VentingMethod As enVentingMethod
    '*** response ***
    Public Property Acs As Double
    Public Property D As Double
    Public Property x As Double
    Public Property Qin As Double
    Public Property Ain As Double
    Public Property Qair As Double
    Public Property Laxial As Double
    Public Property RotRev As Integer
    Public Property RotR As Double
    Public Property Vtan As Double
    Public Property Vaxial As Double
    Public Property Dhe As Double
    Public Property Aobs As Double
    Public Property P0 As Double
    Private mAe As Double
    Public Property Ae As Double
        Get
            ' With two or more reliefs the getter sums their Ae and overwrites mAe; for example,
            ' 0.2 plus 0.3 gives 0.5. With zero or one relief it returns the last value that was
            ' set.
            If mReliefs.Count > 1 Then
                mAe = 0
                For Each rlv In mReliefs
                    mAe += rlv.Ae
                Next
            Else
            End If

            Return mAe
        End Get
        Set(ByVal Value As Double)
            mAe = Value
            ' A single relief object stands for ReliefCount equal vents, so it gets an equal
            ' share; for example, Ae = 0.6 with ReliefCount 3 sets Reliefs(0).Ae to 0.2.
            If Reliefs.Count = 1 And ReliefCount > 1 Then
                Reliefs(0).Ae = mAe / ReliefCount
            End If
        End Set
    End Property
    ''' <summary>
    ''' multiple Reliefs Objects possible
    ''' </summary>
    Private mReliefs As New Generic.List(Of melnedorRelief)

    Public Property Reliefs() As Generic.List(Of melnedorRelief)
        Get
            Return mReliefs
        End Get
        Set(ByVal value As Generic.List(Of melnedorRelief))
            mReliefs = value
        End Set
    End Property
    Public Sub New()
        Dust = New melnedorDust
        ' The constructor always adds one relief, so the setter's Reliefs(0) exists unless the
        ' list is replaced.
        Reliefs.Add(New melnedorRelief)
    End Sub


End Class
