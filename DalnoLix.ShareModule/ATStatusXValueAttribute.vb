''' <summary>
''' Names the field that DataStatusAssist.getStatusX reads for a property carrying this attribute.
''' </summary>
<AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
Public Class ATStatusXValueAttribute
    Inherits Attribute
    Public Property mStatusXName As String

    Public Sub New(pStatusXName As String)
        mStatusXName = pStatusXName
    End Sub
End Class
