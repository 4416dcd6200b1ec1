''' <summary>
''' Data holders for a licence: its type, its expiry text and a list of per-application licence
''' codes.
''' </summary>
Public Class LicenceDocument
    Public Property LicenseType() As String
    Public Property ExpiryDate() As String
    Public Property Licences() As List(Of Licence) = New List(Of Licence)
End Class

Public Class Licence
    Public Property Application() As String
    Public Property LicenceCode() As String
End Class
