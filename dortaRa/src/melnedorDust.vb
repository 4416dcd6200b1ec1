Option Strict Off

''' <summary>
''' Represents a dust or combustible gas/vapor for melnedor calculations
''' </summary>
''' <remarks></remarks>
Public Class melnedorDust

    ''' <summary>
    ''' The name of this object
    ''' </summary>
    ''' <remarks>Doesn't affect anything beyond the user interface</remarks>
    Public Property Name As String

    ''' <summary>
    ''' The KSt value of a dust for use in calculations
    ''' </summary>
    Public Property KSt As Double

    ''' <summary>
    ''' The Pmax value of a dust for use in calculations
    ''' </summary>
    ''' <remarks>Measured in bar, if this value is much above 10 or below 1 then it's probable that this value is incorrect</remarks>
    Public Property Pmax As Double

    ''' <summary>
    ''' The dust layer powder concentration of a dust for use in calculations
    ''' </summary>
    ''' <remarks>Measured in kg/m3</remarks>
    Public Property DustConc As Double

    ''' <summary>
    ''' Indicates if a dust will travel as a dense phase or a fluidized powder cloud
    ''' </summary>
    ''' <remarks></remarks>
    Public Property DustCloudType As enDustCloudType

    ''' <summary>
    ''' Indiciates if this object is actually a gas
    ''' </summary>
    ''' <remarks>Certain things change based on how a deflagration will progress
    ''' in liquids versus gases, and IsGas reflects that</remarks>
    Public Property IsGas As Boolean

    ''' <summary>
    ''' The burning velocity of a gas, in m2/sec2
    ''' </summary>
    ''' <remarks>Only applies when the object is set as a gas</remarks>
    Public Property BurnVelocity As Double

    ''' <summary>
    ''' The lower flammable limit of the gas for the stated initial temperature
    ''' </summary>
    ''' <remarks>Measured in kg/m3 initially but can be converged to a volume fraction
    ''' for display purposes</remarks>
    Public Property MinFlamConc As Double

    ''' <summary>
    ''' Barton's C factor for dust/gases
    ''' </summary>
    ''' <remarks></remarks>
    Public Property C As Double

    ''' <summary>
    ''' Heating factor for dusts and gases
    ''' </summary>
    ''' <remarks>By default it is assumed to be counter-current, with a value of 1. For co-current heating which is much much much less dangerous 
    ''' the heating factor is 2.</remarks>
    Public Property HF As Integer

    Public Property RhoU As Double
    Public Property gammab As Double
    Public Property StoiConzLow10 As Boolean
    Public Property maxAirVelPriIgLess5 As Boolean

    ''' <summary>
    ''' Defaults describe a homogeneous dust cloud with KSt 150, Pmax 9 bar and DustConc 750 kg/m3.
    ''' IsGas stays False, and gas-only values such as BurnVelocity and MinFlamConc stay zero, so a
    ''' new object is a dust until changed.
    ''' </summary>
    Public Sub New()
        DustCloudType = enDustCloudType.homogeneous
        KSt = 150
        DustConc = 750
        Pmax = 9
        ' RhoU is the only one of the four undocumented properties above that gets a value here.
        ' gammab and the two flags start at zero and False.
        RhoU = 1.2

    End Sub
End Class
