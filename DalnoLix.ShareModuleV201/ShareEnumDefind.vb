''' <summary>
''' Declares an empty class with no members, fields or methods of its own.
''' </summary>
Public Class ShareEnumDefind

End Class
