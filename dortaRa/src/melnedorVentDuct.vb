Option Strict Off
Imports System.ComponentModel

''' <summary>
''' Represents a vent duct, which will have specific flow resistance characteristics
''' </summary>
''' <remarks></remarks>
Public Class melnedorVentDuct

    ''' <summary>
    ''' Length of the vent duct
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Length As Double

    ''' <summary>
    ''' Diameter of the vent duct
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Diameter As Double

    ''' <summary>
    ''' The friction factor of the duct
    ''' </summary>
    ''' <remarks>Not yet in use</remarks>
    Public Property K As Double


    ''' <summary>
    ''' Gets the length to diameter ratio of the vent duct
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property HzuD As Double
        Get
            Dim Dhe As Double = 0
            ' A zero diameter with a positive length yields 9999 instead of a division by zero.
            ' Any other zero in either value returns 0. Length 3 with Diameter 0.5 gives 6.
            If Diameter = 0 And Length > 0 Then Dhe = 9999
            If Diameter = 0 And Length = 0 Then Dhe = 0
            If Diameter <> 0 And Length <> 0 Then Dhe = Length / Diameter
            Return Dhe
        End Get
    End Property

End Class
