''' <summary>
''' Declares a class with no members, so it adds no state or behavior.
''' </summary>
Public Class Test

End Class
