''' <summary>
''' Update Type
''' </summary>
''' <remarks>
''' </remarks>
Public Enum enUpdateType
    ''' <summary>
    ''' Implicit values run 0 to 4 in this order, so reordering changes them.
    ''' </summary>
    MainApplication
    Application
    File
    InfoFile
    Setup
    NoUpdate
End Enum
