' Fills a text report from a template file. Setting TemplateFileName reads the file as UTF-8 into
' TmpText, which also resets the working Text. DeleteRegion then cuts tagged blocks out of Text,
' WriteValue replaces %name% placeholders, and SaveFile writes the result to FileName. Reset
' restores the loaded template so it can be filled again. Text must be set before DeleteRegion,
' which calls IndexOf on it.
Imports System.IO
Public Class melnedorReportManager
    Public Sub New()
    End Sub
    Public Property Enabled As Boolean
    Private sTmpText As String
    Private sText As String
    Property TmpText As String
        Get
            Return sTmpText
        End Get
        Set(value As String)
            sTmpText = value
            sText = sTmpText
        End Set
    End Property
    Property Text As String
        Get
            Return sText
        End Get
        Set(value As String)
            sText = value
        End Set
    End Property
    Sub Reset()
        sText = sTmpText
    End Sub
    Private mTemplateFile As String

    Property TemplateFileName As String
        Get
            Return mTemplateFile
        End Get
        Set(ByVal value As String)
            Dim Path As String = System.Windows.Forms.Application.ExecutablePath
            If My.Computer.FileSystem.FileExists(value) Then
                mTemplateFile = value
                TmpText = My.Computer.FileSystem.ReadAllText(value, System.Text.Encoding.UTF8)
            Else
                ' A missing file shows a message and clears the name but keeps the previously
                ' loaded text.
                MsgBox(My.Resources.sReportTemplateNotFound)
                mTemplateFile = ""
            End If
        End Set
    End Property

    Sub DeleteRegion(ByVal RegionName As String)
        Dim StartPos, EndPos As Integer
        ' Removes everything from "<Name>" through the end of "</Name>", with the +3 covering "</"
        ' and ">". For "ab" in "x<ab>y</ab>z", StartPos is 1, the closing tag is at 6 and EndPos
        ' is 11, leaving "xz". The loop repeats until a tag is missing or the closing tag comes
        ' first.
        Do
            StartPos = sText.IndexOf("<" & RegionName & ">")
            EndPos = sText.IndexOf("</" & RegionName & ">") + RegionName.Length + 3
            If StartPos >= 0 And EndPos - RegionName.Length - 3 > 0 And EndPos > StartPos Then
                Dim Text1 = sText.Substring(0, StartPos)
                Dim Text2 = sText.Substring(EndPos)
                sText = Text1 & Text2
            Else
                Exit Do
            End If
        Loop Until StartPos = -1
    End Sub

    Sub WriteValue(ByVal Variable As String, ByVal Value As Double, Optional ByVal Digits As Integer = 2)
        If Enabled Then
            ' Math.Round rounds midpoints to even, so 0.125 with 2 digits writes 0.12. Every
            ' occurrence of %Variable% is replaced, and nothing changes while Enabled is False.
            sText = Replace(sText, "%" & Variable & "%", Math.Round(Value, Digits))
        End If
    End Sub

    Sub WriteValue(variable As String, value As String)
        If Enabled Then
            sText = Replace(sText, "%" & variable & "%", value)
        End If
    End Sub


    Private mFileName As String
    Property FileName As String
        Get
            Return mFileName
        End Get
        Set(value As String)
            mFileName = value
        End Set
    End Property
    Function SaveFile() As Boolean
        Try
            ' Overwrites any existing file. A failure is shown in a message box and reported as
            ' False.
            My.Computer.FileSystem.WriteAllText(mFileName, sText, False)
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function
End Class
