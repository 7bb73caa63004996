''' <summary>
''' Declares a user control class that adds no members of its own.
''' </summary>
Public Class UserControl1

End Class
