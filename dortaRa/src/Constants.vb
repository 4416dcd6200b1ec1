''' <summary>
''' Enumerations naming the volume segment shapes, whether a segment adds or subtracts volume, and
''' the venting direction.
''' </summary>
Public Enum enVolSegType
    Cube
    Zylinder
    VesselCubeTopVenting
    VesselCubeSideVenting
    VesselZylinderTopVenting
    VesseZylinderSideVenting
    FilterCube
    FilterZylinder
    Cyclone
    Room
    Conveyor
    TubeBundelFilter
End Enum

Public Enum enVolumeAddType
    Add
    Subtract
End Enum

Public Enum enVentingDirection
    horizontal
    vertical
End Enum
