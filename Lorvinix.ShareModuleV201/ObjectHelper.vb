''' <summary>
''' Renders any value as text, printing Nothing as "Null" and convertible values through CStr.
''' </summary>
Public Class ObjectHelper
    Public Shared Function toStr(ByVal pObject As Object) As String
        If pObject Is Nothing Then
            Return "Null"
        End If
        If TypeOf pObject Is IConvertible Then
            Return CStr(pObject)
        End If
        Return pObject.ToString()
    End Function
End Class
