''' <summary>
''' An exception type that carries a message and, optionally, the exception that caused it.
''' </summary>
Public Class LostConfigException
  Inherits Exception
  Public Sub New(pMessage As String)
    MyBase.New(pMessage)
  End Sub
  Public Sub New(pMessage As String, pInnerException As Exception)
    MyBase.New(pMessage, pInnerException)
  End Sub
End Class
