''' <summary>
''' Declares a class whose body here holds no members.
''' </summary>
Public Class FMShortHistoryView

End Class
