''' <summary>
''' Enumerations choosing the venting method, cyclone venting layout, dust cloud kind, relief
''' device, enclosure kind, room venting combination, flame path direction and unit prefix.
''' </summary>
Public Enum enVentingMethod
    EndVenting
    AlongVenting
End Enum

Public Enum enCycloneVentingType
    TopVenting
    SideVenting
    TubeVenting
End Enum

Public Enum enDustCloudType
    homogeneous
    pneumAxial
    pneumTangent
    freeFalling
End Enum

Public Enum enReliefType
    roundDoor
    rectDoor
    roundLid
    rectLid
    burstDisk
End Enum

Public Enum enEnclosureType
    Room
    Vessel
End Enum

Public Enum enRoomVentingType
    RoomVentT
    RoomVentF
    RoomVentF2
    RoomVentS
    RoomVentS2
    RoomVentTF
    RoomVentTF2
    RoomVentTS
    RoomVentTS2
    RoomVentFS
    RoomVentF2S
    RoomVentFS2
    RoomVentF2S2
    RoomVentTFS
    RoomVentTF2S
    RoomVentTFS2
    RoomVentTF2S2
End Enum

Public Enum enFlamePathDirection
    horizontal
    vertical
    topdown
    bottomup
    rightleft
    frontback
End Enum

''' <summary>
''' Friend, so this is visible only inside this assembly; its values run from 0 for Tera to 9 for
''' Femto, with None at 4.
''' </summary>
Friend Enum enPrefix
    Tera
    Giga
    Mega
    Kilo
    None
    Milli
    Mikro
    Nano
    Piko
    Femto
End Enum
