Imports Xunit

''' <summary>
''' The licence check as the programs call it at start. Each test starts with no licence stored
''' (the check writes its answer back into the user's settings) and puts back what was there.
''' </summary>
<Collection("dortaRa forms and settings")>
Public Class LicenceTests
    Implements IDisposable

    Private Const Modul As String = "dortaRaTestModule"
    Private ReadOnly stored As String() = {GetSetting("SelraDor", "Licences", "LicenseType", ""), GetSetting("SelraDor", "Licences", "ExpiryDate", "")}

    Public Sub New()
        SaveSetting("SelraDor", "Licences", "LicenseType", "")
        SaveSetting("SelraDor", "Licences", "ExpiryDate", "")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        SaveSetting("SelraDor", "Licences", "LicenseType", stored(0))
        SaveSetting("SelraDor", "Licences", "ExpiryDate", stored(1))
        If GetSetting("SelraDor", "Licences", Modul, "") <> "" Then DeleteSetting("SelraDor", "Licences", Modul)
    End Sub

    <Fact>
    Public Sub ModuleWithoutStoredKeyIsNotUnlocked()
        Assert.False(dortaRa.melnedorLicencing.Freischaltung(Modul, "", "", "", ""))
        ' the refused module is stored with the blank key, and the next start is refused again
        Assert.Equal("XXXX-XXXX-XXXX-XXXX", GetSetting("SelraDor", "Licences", Modul, ""))
        Assert.False(dortaRa.melnedorLicencing.Freischaltung(Modul, "", "", "", ""))
    End Sub

    <Fact>
    Public Sub WrongKeyIsNotUnlocked()
        Assert.False(dortaRa.melnedorLicencing.Freischaltung(Modul, "1234-5678-9ABC-DEF0", "", "", ""))
        Assert.Equal("XXXX-XXXX-XXXX-XXXX", GetSetting("SelraDor", "Licences", Modul, ""))
    End Sub

    <Fact>
    Public Sub LicenceRunningOutSoonIsAnnouncedAndWrongKeyStaysRefused()
        Dim expiry As String = Today.AddDays(5).ToString("dd.MM.yyyy")
        Dim answer As Boolean = True
        Dim seen As List(Of String) = ModalAnswer.Answering(Sub() answer = dortaRa.melnedorLicencing.Freischaltung(Modul, "1234-5678-9ABC-DEF0", "", expiry, ""), DialogResult.OK)
        Assert.False(answer)
        ' the relicense reminder (titled "Lizenz"), whose text takes the days left
        Assert.StartsWith("Lizenz:", Assert.Single(seen))
    End Sub
End Class
