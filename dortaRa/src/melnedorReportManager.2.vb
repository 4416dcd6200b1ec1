' Fills a text report from a template file. Setting TemplateFileName loads the file as UTF-8 into
' both a kept template copy and the working text. DeleteRegion and WriteValue edit only the
' working text, Reset restores it from the kept copy, and SaveFile writes it to FileName.
' WriteValue changes nothing unless Enabled is true, while DeleteRegion ignores that flag.
Imports System.Windows.Forms

Public Class melnedorReportManager
    Public Property Enabled As Boolean
    Private sTmpText, sText As String
    Private mTemplateFile As String
    Private mFileName As String

    Public Property TmpText As String
        Get
            Return sTmpText
        End Get
        Set
            sTmpText = Value
            ' Setting the template also replaces the working text, so any earlier edits are lost.
            sText = sTmpText
        End Set
    End Property

    Public Property Text As String
        Get
            Return sText
        End Get
        Set
            sText = Value
        End Set
    End Property

    Public Sub Reset()
        sText = sTmpText
    End Sub

    Public Property TemplateFileName As String
        Get
            Return mTemplateFile
        End Get
        Set(value As String)
            Dim tmp = Application.ExecutablePath

            If My.Computer.FileSystem.FileExists(value) Then
                mTemplateFile = value
                TmpText = My.Computer.FileSystem.ReadAllText(value, System.Text.Encoding.UTF8)
            Else
                MsgBox(My.Resources.sReportTemplateNotFound)
                ' When the file is missing, the name is cleared but both texts keep their previous
                ' contents.
                mTemplateFile = ""
            End If
        End Set
    End Property

    Public Sub DeleteRegion(RegionName As String)
        Dim StartIndex, StopIndex As Integer
        Do
            StartIndex = sText.IndexOf("<" & RegionName & ">")
            ' StopIndex points just past the closing tag; for "x<A>y</A>z", StartIndex is 1 and
            ' StopIndex is 5+1+3=9, leaving "xz".
            StopIndex = sText.IndexOf("</" & RegionName & ">") + RegionName.Length + 3 'final '>' should be added

            ' A missing closing tag makes StopIndex minus the tag length equal -1, which ends the
            ' loop.
            If StartIndex >= 0 And StopIndex - RegionName.Length - 3 > 0 And StopIndex > StartIndex Then

                Dim sNewText As String

                Dim sStartText As String
                sStartText = sText.Substring(0, StartIndex)
                Dim sEndText As String
                sEndText = sText.Substring(StopIndex)

                sNewText = sStartText & sEndText

                sText = sNewText
            Else
                Exit Do
            End If
        Loop Until StartIndex = -1
    End Sub

    Public Sub WriteValue(Variable As String, Value As Double, Optional Digits As Integer = 2)
        ' Every "%Variable%" placeholder is replaced by the rounded number, converted to text by
        ' implicit conversion.
        If Enabled Then sText = Replace(sText, "%" & Variable & "%", Math.Round(Value, Digits))
    End Sub

    Public Sub WriteValue(variable As String, value As String)
        If Enabled Then sText = Replace(sText, "%" & variable & "%", value)
    End Sub

    Public Property FileName As String
        Get
            Return mFileName
        End Get
        Set(value As String)
            mFileName = value
        End Set
    End Property

    Public Function SaveFile() As Boolean
        Try
            ' False overwrites an existing file; any failure is shown to the user and reported as
            ' False.
            My.Computer.FileSystem.WriteAllText(mFileName, sText, False)
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

End Class
