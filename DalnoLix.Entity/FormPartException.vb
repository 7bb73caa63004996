''' <summary>
''' Adds nothing to Exception; callers distinguish it only by its type.
''' </summary>
Public Class FormPartException
    Inherits Exception
    Public Sub New(ByVal pMessage As String)
        MyBase.New(pMessage)
    End Sub
End Class
