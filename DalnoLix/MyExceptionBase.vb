''' <summary>
''' Three exception types that only pass a message to Exception, each inheriting it directly;
''' AlertException alone lacks a parameterless constructor.
''' </summary>
Public Class MyExceptionBase
    Inherits Exception

    Public Sub New(ByVal pMessage As String)
        MyBase.New(pMessage)

    End Sub
    Public Sub New()

    End Sub
End Class

Public Class AlertException
    Inherits Exception
    Public Sub New(ByVal pMsg As String)
        MyBase.New(pMsg)
    End Sub
End Class

Public Class CancelException
    Inherits Exception

    Public Sub New(ByVal pMessage As String)
        MyBase.New(pMessage)
    End Sub
    Public Sub New()

    End Sub
End Class
