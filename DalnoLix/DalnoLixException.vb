''' <summary>
''' Base exception whose constructors just forward a message and an optional inner exception.
''' </summary>
Public Class DalnoLixException
    Inherits Exception


    Public Sub New(ByVal pMessage As String)
        MyBase.New(pMessage)
    End Sub

    Public Sub New(ByVal pMessage As String, ByVal pInnerException As Exception)
        MyBase.New(pMessage, pInnerException)
    End Sub
End Class
