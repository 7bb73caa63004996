''' <summary>
''' Exception that carries only a caller-supplied message, passed to Exception.
''' </summary>
Public Class FormPartException
    Inherits Exception
    Public Sub New(ByVal pMessage As String)
        MyBase.New(pMessage)
    End Sub
End Class
