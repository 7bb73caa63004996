''' <summary>
''' A class with no members, so only its implicit parameterless constructor and Object's members
''' exist.
''' </summary>
Public Class RSUnit

End Class
