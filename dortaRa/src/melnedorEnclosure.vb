Option Strict Off
Imports System.Math

''' <summary>
''' Represents an enclosure that will be being analyzed
''' </summary>
''' <remarks></remarks>
Public Class melnedorEnclosure

    ''' <summary>
    ''' The name of this object
    ''' </summary>
    ''' <remarks>Doesn't affect anything beyond the user interface</remarks>
    Public Property Name As String

    ''' <summary>
    ''' The type of enclosure to be analyzed
    ''' </summary>
    ''' <remarks>At this time a pipe is just a construct that wraps the
    ''' approach to solving a tube as an equivalent sphere</remarks>
    Public EnclosureType As enEnclosureType

    ''' <summary>
    ''' Enclosure volume
    ''' </summary>
    Public Property Volume As Double

    ''' <summary>
    ''' Enclosure height : diameter ratio
    ''' </summary>
    ''' <remarks>Only used as a CSV calc</remarks>
    Public Property HzuD As Double

    ''' <summary>
    ''' Enclosure length
    ''' </summary>
    ''' <remarks>Only applicable if the enclosure's 
    ''' shape is an aligned cylinder</remarks>
    Public Property L1 As Double

    ''' <summary>
    ''' Enclosure diameter
    ''' </summary>
    ''' <remarks>Only applicable if the enclosure's 
    '''  shape is an aligned cylinder</remarks>
    Public Property L2 As Double

    ''' <summary>
    ''' Enclosure length
    ''' </summary>
    ''' <remarks>Only applicable if the enclosure's 
    ''' shape is an enclosureRectangle</remarks>
    Public Property L3 As Double

    ''' <summary>
    ''' Enclosure interior surface area
    ''' </summary>
    Public Property Ai As Double

    ''' <summary>
    ''' Enclosure fill fraction
    ''' </summary>
    Public Property FillFraction As Double

    ''' <summary>
    ''' Dust for this calculation
    ''' </summary>
    Public Property Dust As melnedorDust

    ''' <summary>
    ''' The pipe diameter, if the enclosure were a pipe
    ''' </summary>
    ''' <remarks>Doesn't affect the calculations at this time, included
    ''' as a convenient extra parameter for later use and for
    ''' export to Cameo</remarks>
    Public Property PipeDiameter As Double

    ''' <summary>
    ''' Particle speed in the pipe
    ''' </summary>
    ''' <remarks>Doesn't affect the calculations at this time, included
    ''' as a convenient extra parameter for later use and for
    ''' export to Cameo</remarks>
    Public Property AirSpeed As Double

    ''' <summary>
    ''' The product discharge rate of the enclosure
    ''' </summary>
    ''' <remarks>This impacts the K2 vent correction factor if a 
    ''' vessel is inside a structure, but is ignored at this time</remarks>
    Public Property ProductDischarge As Double

    ''' <summary>
    ''' Count of reliefs
    ''' </summary>
    ''' <remarks>This impacts the K2 vent correction factor if a 
    ''' vessel is inside a structure, but is ignored at this time</remarks>
    Public Property ReliefCount As Integer

    ''' <summary>
    ''' Indicates the type of venting used for this calculation
    ''' </summary>
    ''' <remarks></remarks>
    Public Property VentingMethod As enVentingMethod

    ''' <summary>
    ''' Cross-sectional area of the cylinder reaction volume
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Acs As Double

    ''' <summary>
    ''' Reaction volume diameter
    ''' </summary>
    ''' <remarks></remarks>
    Public Property D As Double

    ''' <summary>
    ''' Length of the reaction volume up to the vent panel
    ''' </summary>
    ''' <remarks></remarks>
    Public Property x As Double

    ''' <summary>
    ''' Mass inflow rate at the vent panel
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Qin As Double

    ''' <summary>
    ''' Total product area, assuming annular shape with pores
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Ain As Double

    ''' <summary>
    ''' Mass inflow rate for air
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Qair As Double

    ''' <summary>
    ''' The length of the 1-D axial flow region
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Laxial As Double

    ''' <summary>
    ''' The total number of revolutions of the 1-D flow around the reaction cylinder
    ''' </summary>
    ''' <remarks></remarks>
    Public Property RotRev As Integer

    ''' <summary>
    ''' The cumulative delta radius that a revoling gas ball will travel
    ''' </summary>
    ''' <remarks></remarks>
    Public Property RotR As Double

    ''' <summary>
    ''' The velocity of the flame in the tangential direction
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Vtan As Double

    ''' <summary>
    ''' The velocity of the flame in the axial direction
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Vaxial As Double

    ''' <summary>
    ''' The height/diameter ratio of the overpressure vent
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Dhe As Double

    Public Property Aobs As Double

    Public Property P0 As Double

    ''' <summary>
    ''' The total vent area from all reliefs that this enclosure has
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Ae As Double
        Get
            ' With two or more list entries the total is always recomputed from the reliefs and
            ' cached. A value written through the setter is then overwritten on the next read.
            ' With zero or one entry the stored value is returned as set.
            If mReliefs.Count > 1 Then
                mAe = 0
                For Each r In mReliefs
                    mAe += r.Ae
                Next
            End If
            Return mAe
        End Get
        Set(value As Double)
            ' One relief object can stand for several identical reliefs, and then it gets an equal
            ' share. Ae = 0.6 with ReliefCount = 3 gives Reliefs(0).Ae = 0.2, while this property
            ' still returns 0.6. ReliefCount starts at zero, so no split happens until it is set
            ' above 1.
            mAe = value
            ' Both accessors read Count, so Reliefs must not be set to Nothing.
            If Reliefs.Count = 1 And ReliefCount > 1 Then
                Reliefs(0).Ae = mAe / ReliefCount
            End If
        End Set
    End Property

    ''' <summary>
    ''' All of the reliefs attached to this vessel
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Reliefs As List(Of melnedorRelief)
        Get
            Return mReliefs
        End Get
        Set(value As List(Of melnedorRelief))
            ' Stores the caller's list reference, so later changes to that list show up here.
            mReliefs = value
        End Set
    End Property

    Private Shadows mAe As Double

    ''' <summary>
    ''' Created with the field so the constructor can add to it.
    ''' </summary>
    Private mReliefs As New List(Of melnedorRelief)

    ''' <summary>
    ''' A new enclosure starts as a vessel with a default dust and one default relief. Reliefs stays
    ''' non-empty unless a caller empties or replaces it.
    ''' </summary>
    Public Sub New()
        EnclosureType = enEnclosureType.Vessel
        Dust = New melnedorDust

        'Add 1 relief by default
        Reliefs.Add(New melnedorRelief)
    End Sub

End Class
