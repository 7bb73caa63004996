''' <summary>
''' Exception that only carries a message, passed straight to the base Exception constructor.
''' </summary>
Public Class AlertException
    Inherits Exception
    Public Sub New(ByVal pMsg As String)
        MyBase.New(pMsg)
    End Sub
End Class
