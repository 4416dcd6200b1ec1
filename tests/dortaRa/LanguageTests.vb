Imports Xunit

''' <summary>
''' SetLanguage stores the culture pair that GetCulture/GetUICulture read back at each start.
''' The stored culture is put back afterwards.
''' </summary>
<Collection("dortaRa forms and settings")>
Public Class LanguageTests
    Implements IDisposable

    Private ReadOnly stored As String() = {GetSetting("SelraDor", "Culture", "Culture", "xx"), GetSetting("SelraDor", "Culture", "UICulture", "xx")}

    Public Sub Dispose() Implements IDisposable.Dispose
        SaveSetting("SelraDor", "Culture", "Culture", stored(0))
        SaveSetting("SelraDor", "Culture", "UICulture", stored(1))
    End Sub

    <Theory>
    <InlineData("de", "de-DE", "de")>
    <InlineData("en", "en-US", "en")>
    <InlineData("fr", "en-US", "en")>
    Public Sub SetLanguageStoresTheCulturePair(lang As String, culture As String, uiCulture As String)
        dortaRa.Language.SetLanguage(lang)
        Assert.Equal(culture, dortaRa.Language.GetCulture())
        Assert.Equal(uiCulture, dortaRa.Language.GetUICulture())
    End Sub
End Class
