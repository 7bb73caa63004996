''' <summary>
''' A DalnoLixException that only passes the message and inner exception through.
''' </summary>
Public Class RunException
    Inherits DalnoLixException

    Public Sub New(ByVal pMessage As String)
        MyBase.New(pMessage)
    End Sub

    Public Sub New(ByVal pMessage As String, ByVal pInnerException As Exception)
        MyBase.New(pMessage, pInnerException)
    End Sub
End Class
