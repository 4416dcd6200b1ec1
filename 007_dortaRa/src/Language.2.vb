Public Class Language
    Public Shared Sub SetLanguage(ByVal sLang As String)
        If sLang = "en" Then
            SaveSetting("SelraDor", "Culture", "UICulture", "en")
            SaveSetting("SelraDor", "Culture", "Culture", "en-US")
        ElseIf sLang = "de" Then
            SaveSetting("SelraDor", "Culture", "UICulture", "de")
            SaveSetting("SelraDor", "Culture", "Culture", "de-DE")
        Else
            SaveSetting("SelraDor", "Culture", "UICulture", "en")
            SaveSetting("SelraDor", "Culture", "Culture", "en-US")
        End If
    End Sub
End Class
