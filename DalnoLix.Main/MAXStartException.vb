''' <summary>
''' Exception type that carries a message and an optional inner exception.
''' </summary>
Public Class MAXStartException
    Inherits Exception
    Public Sub New(pMessage As String)
        MyBase.New(pMessage)
    End Sub
    Public Sub New(pMessage As String, pInnerException As Exception)
        MyBase.New(pMessage, pInnerException)
    End Sub
End Class
