''' <summary>
''' Exception for adapter failures, carrying a message and, optionally, the exception that caused
''' it.
''' </summary>
Public Class IOAdapterException
    Inherits Exception
    Public Sub New(ByVal pMessage As String)
        MyBase.New(pMessage)
    End Sub
    Public Sub New(ByVal pMessage As String, pInnerException As Exception)
        MyBase.New(pMessage, pInnerException)
    End Sub
End Class
