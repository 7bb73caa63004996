''' <summary>
''' Exception that carries only a caller-supplied message, built on the base Exception.
''' </summary>
Public Class CalculatorException : Inherits Exception
    Sub New(ByVal pMessage As String)
        MyBase.New(pMessage)
    End Sub
End Class
