''' <summary>
''' Exception subclass that only forwards a caller-supplied message to Exception.
''' </summary>
Public Class UnitChangeException
    Inherits Exception
    Public Sub New(ByVal pMessage As String)
        MyBase.New(pMessage)
    End Sub
End Class
