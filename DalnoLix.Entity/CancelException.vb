''' <summary>
''' Exception raised with a message or none; the parameterless form uses Exception's default
''' message.
''' </summary>
Public Class CancelException
    Inherits Exception
    Public Sub New(ByVal pMessage As String)
        MyBase.New(pMessage)
    End Sub
    Public Sub New()

    End Sub
End Class
