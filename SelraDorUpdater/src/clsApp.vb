''' <summary>
''' Holds plain data about applications and their available updates, with no logic of its own.
''' clsApps wraps a list of clsApp entries and creates that list empty when constructed. Each clsApp
''' stores strings for name, link and version, plus update version, update link, update type, two
''' info texts and a Boolean flag.
''' </summary>
Public Class clsApps
    Private _Apps As List(Of clsApp)

    Property Apps() As List(Of clsApp)
        Get
            Return _Apps
        End Get
        Set(ByVal value As List(Of clsApp))
            _Apps = value
        End Set
    End Property

    Sub New()
        ' Starting with an empty list lets callers Add entries without a null check, though the
        ' setter can still replace it with any list, including Nothing.
        _Apps = New List(Of SelraDorUpdater.clsApp)
    End Sub
End Class

''' <summary>
''' Every property stores its value unchecked, and versions are kept as strings, so nothing here
''' orders or compares Version against UpdateVersion.
''' </summary>
Public Class clsApp
    Private _Name As String
    Private _Link As String
    Private _Version As String

    Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property

    Property Link() As String
        Get
            Return _Link
        End Get
        Set(ByVal value As String)
            _Link = value
        End Set
    End Property

    Property Version() As String
        Get
            Return _Version
        End Get
        Set(ByVal value As String)
            _Version = value
        End Set
    End Property

    Private _UpdateVersion As String

    Property UpdateVersion() As String
        Get
            Return _UpdateVersion
        End Get
        Set(ByVal value As String)
            _UpdateVersion = value
        End Set
    End Property


    Private _UpdateLink As String

    Property UpdateLink() As String
        Get
            Return _UpdateLink
        End Get
        Set(ByVal value As String)
            _UpdateLink = value
        End Set
    End Property

    Private _UpdateType As enUpdateType

    Property UpdateType() As enUpdateType
        Get
            Return _UpdateType
        End Get
        Set(ByVal value As enUpdateType)
            _UpdateType = value
        End Set
    End Property

    Private _InfoDE As String
    Property InfoDE() As String
        Get
            Return _InfoDE
        End Get
        Set(ByVal value As String)
            _InfoDE = value
        End Set
    End Property

    Private _InfoEN As String
    Property InfoEN() As String
        Get
            Return _InfoEN
        End Get
        Set(ByVal value As String)
            _InfoEN = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to False until set.
    ''' </summary>
    Private _bUserWantUpdate As Boolean
    Property bUserWantUpdate() As Boolean
        Get
            Return _bUserWantUpdate
        End Get
        Set(ByVal value As Boolean)
            _bUserWantUpdate = value
        End Set
    End Property

End Class

''' <summary>
''' Members are numbered 0 to 3 in order, so a new clsApp's UpdateType is MainApplication (0) until
''' assigned.
''' </summary>
Public Enum enUpdateType
    MainApplication
    Application
    File
    InfoFile
End Enum
