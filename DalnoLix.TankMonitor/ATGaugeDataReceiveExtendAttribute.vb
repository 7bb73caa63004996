' Attribute, repeatable and inherited, for classes or structs that carries one string key set by
' its constructor.
#Region "@ Imports"

#End Region '@ Imports

''' <summary>
''' 用于标记数据改变时对外引发的事件名称
''' </summary>
<AttributeUsage(AttributeTargets.[Class] Or AttributeTargets.[Struct], AllowMultiple:=True, Inherited:=True)>
Public Class ATGaugeDataReceiveExtendAttribute
    Inherits System.Attribute

    Public mExtendKey As String

    Sub New(pExtendKey As String)
        mExtendKey = pExtendKey
    End Sub

End Class
