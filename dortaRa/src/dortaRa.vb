#Region " ----------------------------------------- enums --------------------------------------------"
'-----------------------------------------------------------------------
' <summary>
'   Kammerart
' </summary>
'-----------------------------------------------------------------------
Public Enum enVolSegType As Integer
    ''' <summary>
    ''' Each member's integer value is set explicitly, so reordering the members leaves their
    ''' numeric codes unchanged.
    ''' </summary>
    Cube = 0
    Zylinder = 1
    VesselCubeTopVenting = 2
    VesselCubeSideVenting = 3
    VesselZylinderTopVenting = 4
    VesseZylinderSideVenting = 5
    FilterCube = 6
    FilterZylinder = 7
    Cyclone = 8
End Enum

'-----------------------------------------------------------------------
' <summary>
'   VolumneAdd type
' </summary>
'-----------------------------------------------------------------------
Public Enum enVolumeAddType As Integer
    ''' <summary>
    ''' Add is 0, so it is the value of any unassigned enVolumeAddType variable.
    ''' </summary>
    Add = 0
    Subtract = 1
End Enum

Public Enum enVentingDirection As Integer
    ''' <summary>
    ''' horizontal is 0, the default for an unassigned direction.
    ''' </summary>
    horizontal = 0
    vertical = 1
End Enum

Public Enum enVentingMethod As Integer
    ''' <summary>
    ''' EndVenting is 0, the default for an unassigned method.
    ''' </summary>
    EndVenting = 0
    AlongVenting = 1
End Enum
#End Region
