''' <summary>
''' Exception that carries only a message, with no inner exception.
''' </summary>
Public Class UnitChangeException : Inherits Exception
    Public Sub New(ByVal pMessage As String)
        MyBase.New(pMessage)
    End Sub
End Class
