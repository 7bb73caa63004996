''' <summary>
''' Exception type whose two constructors pass a message, and optionally an inner exception, to the
''' base Exception.
''' </summary>
Public Class TMException
    Inherits Exception

    Sub New(ByVal pMessage As String)
        MyBase.New(pMessage)
    End Sub

    Sub New(ByVal pMessage As String, ByVal pInnerException As Exception)
        MyBase.New(pMessage, pInnerException)
    End Sub
End Class
