''' <summary>
''' Attribute for fields or properties that stores a status name given when it is applied.
''' </summary>
<AttributeUsage(System.AttributeTargets.Field Or AttributeTargets.Property)>
Public Class ATStatusXValueAttribute
    Inherits System.Attribute


    Public Property mStatusXName As String

    Public Sub New(ByVal pStatusXName As String)
        mStatusXName = pStatusXName
    End Sub
End Class
