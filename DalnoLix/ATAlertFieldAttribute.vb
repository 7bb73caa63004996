' Attribute for fields and properties that carries alert settings: an alert type and a
' temperature-alert switch set through the constructors, plus three dynamic settings (a switch, a
' property name and a base value) that are set only by assigning their public fields, since no
' constructor takes them.
#Region "报警定义"

<AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)> _
Public Class ATAlertFieldAttribute
    Inherits Attribute
    Public mAlertType As EnumAlertType = CType(79, EnumAlertType)
    Public mEnableTempAlert As Boolean
    Public enableDynamicByProperty As Boolean
    Public propertyNameForDynamic As String
    Public dynamicBaseValue As Double
    Public Sub New(ByVal pAlertType As EnumAlertType)
        mAlertType = pAlertType
    End Sub
    Public Sub New()
    End Sub
    Public Sub New(ByVal pAlertType As EnumAlertType, ByVal pEnableTempAlert As Boolean)
        mAlertType = pAlertType
        mEnableTempAlert = pEnableTempAlert
    End Sub
    Public Sub New(ByVal pEnableTempAlert As Boolean)
        mEnableTempAlert = pEnableTempAlert
    End Sub

End Class
#End Region
