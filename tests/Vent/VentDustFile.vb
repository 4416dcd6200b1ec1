Imports System.IO
Imports Xunit

''' <summary>
''' Under the test host the program's folder is the host's, so the dust database that ships beside
''' Vent.exe is put where Vent reads the user's own copy first (Documents\SelraDor\Data); a copy the
''' user had is put back afterwards.
''' </summary>
Public Class VentDustFile
    Implements IDisposable

    Public Shared ReadOnly UserFile As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "/SelraDor/Data/DustData.xml"
    Private ReadOnly kept As String = If(File.Exists(UserFile), File.ReadAllText(UserFile), Nothing)

    Public Sub New()
        Directory.CreateDirectory(Path.GetDirectoryName(UserFile))
        PutShippedCopy()
    End Sub

    ''' <summary>Puts the shipped dust database in the user's place (again, after a test that changed it).</summary>
    Public Shared Sub PutShippedCopy()
        File.Copy(AppDomain.CurrentDomain.BaseDirectory & "/Resources/DustData.xml", UserFile, True)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If kept Is Nothing Then File.Delete(UserFile) Else File.WriteAllText(UserFile, kept)
    End Sub
End Class

<CollectionDefinition("Vent")>
Public Class VentCollection
    Implements ICollectionFixture(Of VentDustFile)
End Class
