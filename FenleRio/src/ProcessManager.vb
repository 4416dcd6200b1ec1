''' <summary>
''' Asks running programs to close, found by their process name (the name they have in Apps.xml).
''' </summary>
Public Class ProcessManager
    Public Shared Sub SendCloseMsg(ByVal appName As String)
        For Each proc As Process In Process.GetProcessesByName(appName)
            proc.CloseMainWindow()
        Next
    End Sub
End Class
