Imports System.Windows.Forms

''' <summary>
''' A CheckBox subclass that adds no members and behaves like CheckBox.
''' </summary>
Friend Class PlotChecker : Inherits CheckBox

End Class
