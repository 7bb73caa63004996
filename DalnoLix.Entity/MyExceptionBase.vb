''' <summary>
''' Exception built with a message or with Exception's default message.
''' </summary>
Public Class MyExceptionBase
    Inherits Exception
    Public Sub New(ByVal pMessage As String)
        MyBase.New(pMessage)
    End Sub
    Public Sub New()

    End Sub
End Class
