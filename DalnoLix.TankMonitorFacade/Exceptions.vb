''' <summary>
''' Declares four exception types with identical shape. Each forwards a message, and optionally an
''' inner exception, straight to `Exception` and adds no state of its own. Callers can therefore
''' tell these failures apart only by catching the specific type.
''' </summary>
Public Class LostValueException
    Inherits Exception
    Public Sub New(pMessage As String)
        MyBase.New(pMessage)
    End Sub
    Public Sub New(pMessage As String, pInnerException As Exception)
        MyBase.New(pMessage, pInnerException)
    End Sub
End Class
Public Class ValueAddressRepeatException
    Inherits Exception
    Public Sub New(pMessage As String)
        MyBase.New(pMessage)
    End Sub
    Public Sub New(pMessage As String, pInnerException As Exception)
        MyBase.New(pMessage, pInnerException)
    End Sub
End Class

Public Class InitFailException
    Inherits Exception
    Public Sub New(pMessage As String)
        MyBase.New(pMessage)
    End Sub
    Public Sub New(pMessage As String, pInnerException As Exception)
        MyBase.New(pMessage, pInnerException)
    End Sub
End Class

Public Class LengthOverflowException
    Inherits Exception
    Public Sub New(pMessage As String)
        MyBase.New(pMessage)
    End Sub
    Public Sub New(pMessage As String, pInnerException As Exception)
        MyBase.New(pMessage, pInnerException)
    End Sub
End Class
