''' <summary>
''' Attribute for a property or field that keeps the single status name given to its constructor in
''' mStatusXName, readable through reflection.
''' </summary>
<AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)> _
Public Class ATStatusXStringAttribute
    Inherits Attribute
    ''' <summary>
    ''' 状态信息名称
    ''' </summary>
    ''' <value>信息名称（枚举名称）</value>
    ''' <returns>状态信息名称（枚举名称）</returns>
    ''' <remarks></remarks>
    Public Property mStatusXName As String

    Public Sub New(pStatusXName As String)
        Me.mStatusXName = pStatusXName
    End Sub
End Class
