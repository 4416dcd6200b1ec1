Imports dortaRa

''' <summary>
''' Uschovává seznam potřebných dat pro protokolovatelné zpracování výpočtu
''' </summary>
Public Class SellafenDocument

#Region "Properties"
    ''' <summary>Název</summary>
    Public Property Name As String
    ''' <summary>Doplňující informace o projektu</summary>
    Public Property Info As String

    ''' <summary>Data výrobníka</summary>
    Public Property Enclosure As melnedorEnclosure
    ''' <summary>Nastavení závěsu</summary>
    Public Property Hinge As melnedorHinge
    ''' <summary>Data lana</summary>
    Public Property Rope As melnedorRope
    ''' <summary>Hodnoty aproximace objemu</summary>
    Public Property VolumeSegments As List(Of dortaRa.VolumeSegment)
    ''' <summary>Vyvolaný editor kinematické charakteristiky materiálu je pro konkrétní LO</summary>
    Public Property EditKinematicProps As Boolean = False

#End Region
    ''' <summary>
    ''' Kontruktor
    ''' </summary>
    Public Sub New()
        'základní vlastnosti
        Enclosure = New melnedorEnclosure
        ' Only Enclosure is created here; Hinge, Rope and VolumeSegments stay Nothing until
        ' assigned, so code reading them must handle an unset value.
        EditKinematicProps = False
    End Sub
End Class
