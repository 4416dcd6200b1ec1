''' <summary>
''' Holds a list of clsApp records, each pairing an app's name, link and version with update
''' details, an enUpdateType and German and English info text.
''' </summary>
Public Class clsApps
    Public Overloads Property Apps As List(Of clsApp)
    Public Sub New()
        ' Starting with an empty list lets callers add entries without first checking for Nothing.
        Me.Apps = New List(Of clsApp)
    End Sub
End Class

Public Class clsApp
    Public Overloads Property Name As String
    Public Overloads Property Link As String
    Public Overloads Property Version As String
    Public Overloads Property UpdateVersion As String
    Public Overloads Property UpdateLink As String
    Public Overloads Property UpdateType As enUpdateType
    Public Overloads Property InfoDE As String
    Public Overloads Property InfoEN As String
End Class
