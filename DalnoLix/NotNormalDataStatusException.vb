' Exception type built on MyExceptionBase, with or without a message.
Imports Microsoft.Win32
Public Class NotNormalDataStatusException
    Inherits MyExceptionBase
    Public Sub New(pMessage As String)
        MyBase.New(pMessage)
    End Sub
    Public Sub New()
    End Sub
End Class
