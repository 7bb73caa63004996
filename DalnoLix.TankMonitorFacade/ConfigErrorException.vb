''' <summary>
''' A configuration row that cannot be used (an OPC tag on an unknown object type); the OPC server
''' skips the row.
''' </summary>
Public Class ConfigErrorException
    Inherits Exception
    Public Sub New(pMessage As String)
        MyBase.New(pMessage)
    End Sub
End Class
