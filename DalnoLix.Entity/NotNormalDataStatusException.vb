''' <summary>
''' Exception from MyExceptionBase, constructed with or without a forwarded message.
''' </summary>
Public Class NotNormalDataStatusException
    Inherits MyExceptionBase

    Sub New(ByVal pMessage As String)
        MyBase.New(pMessage)
    End Sub

    Sub New()
    End Sub
End Class
