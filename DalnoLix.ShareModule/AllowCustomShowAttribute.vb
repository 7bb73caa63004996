''' <summary>
''' Memberless marker attribute; casting -1 sets every AttributeTargets flag, so it fits any target.
''' </summary>
<AttributeUsage(CType(-1, AttributeTargets), AllowMultiple:=False, Inherited:=True)>
Public Class AllowCustomShowAttribute
    Inherits System.Attribute
    ''' <summary>
    ''' 允许自定义展示，线性图形
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
    End Sub
End Class
