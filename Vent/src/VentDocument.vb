''' <summary>
''' Document with modelled vessel and dust to keep and save all input parameter
''' </summary>
Public Class VentDocument
    ''' <summary>Name or description of this model</summary>
    Public Property Name As String = ""
    ''' <summary>some additional info to the model</summary>
    Public Property Info As String = ""

    ''' <summary>Modelled vessel with its dust</summary>
    Public Property Vessel As dortaRa.melnedorEnclosure

    ''' <summary>List of process volumes</summary>
    Public Property VolumeSegments As List(Of dortaRa.VolumeSegment)

    ''' <summary>Kind of venting calculation method</summary>
    Public Property CalcMethod As enCalcMethod
    ''' <summary>Maximum reduced explosion pressure</summary>
    Public Property PredMax As Double = 0.4

    ''' <summary>
    ''' Creates the vessel, its dust and an empty segment list so a new document has no null
    ''' members.
    ''' </summary>
    Public Sub New()
        Vessel = New dortaRa.melnedorEnclosure
        Vessel.Dust = New dortaRa.melnedorDust
        VolumeSegments = New List(Of dortaRa.VolumeSegment)
    End Sub

End Class

''' <summary>
''' Standardmethods for venting calculation of explosions
''' </summary>
Public Enum enCalcMethod
    ''' <summary>
    ''' Later members take implicit values in declaration order (EN14994 = 1, and so on), so
    ''' inserting or reordering entries renumbers everything after that point.
    ''' </summary>
    EN14491 = 0
    EN14994
    ''' <summary>VDI 3673 from 1995</summary>
    VDI3673_1995
    ''' <summary>VDI 3673 from 2002</summary>
    VDI3673_2002
    ''' <summary>NFPA68 from 2002</summary>
    NFPA68_2002
    ''' <summary>NFPA68 from 2007</summary>
    NFPA68_2007
    ''' <summary>NFPA68 from 2013</summary>
    NFPA68_2013
    ''' <summary>
    ''' Order is not by standard or year, so add new methods at the end to keep existing numbers.
    ''' </summary>
    Radandt
    ''' <summary>NFPA68 from 2018</summary>
    NFPA68_2018
End Enum
