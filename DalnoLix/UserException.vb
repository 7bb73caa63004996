''' <summary>
''' An exception that carries only a message, passed unchanged to the base Exception.
''' </summary>
Public Class UserException
    Inherits Exception

    Public Sub New(ByVal pMessage As String)
        MyBase.New(pMessage)
    End Sub

End Class
