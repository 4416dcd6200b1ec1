''' <summary>
''' Stores and reads the language choice in the per-user VB settings store under SelraDor/Culture,
''' keeping a specific culture and a UI culture as a pair that SetLanguage writes and the getters
''' read back.
''' </summary>
Public Class Language
    Public Shared Function GetCulture() As String
        On Error Resume Next
        ' The "xx" default marks a value never saved, which both getters turn into an empty
        ' string.
        If GetSetting("SelraDor", "Culture", "Culture", "xx") = "xx" Then
            GetCulture = ""
        Else
            GetCulture = GetSetting("SelraDor", "Culture", "Culture", "xx")
        End If
        On Error GoTo 0
    End Function

    Public Shared Function GetUICulture() As String
        On Error Resume Next
        If GetSetting("SelraDor", "Culture", "UICulture", "xx") = "xx" Then
            GetUICulture = ""
        Else
            GetUICulture = GetSetting("SelraDor", "Culture", "UICulture", "de")
        End If
        On Error GoTo 0
    End Function
    ''' <summary>
    ''' Only "de" selects German; "en" and any other input, including an empty string, store
    ''' English.
    ''' </summary>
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
