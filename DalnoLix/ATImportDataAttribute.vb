''' <summary>
''' Property attribute carrying import options: a default overtime in minutes and two switches that
''' turn off range and timeout control, both false unless the two-argument constructor sets them.
''' </summary>
<AttributeUsage(AttributeTargets.Property)> _
Public Class ATImportDataAttribute
    Inherits Attribute
    Public mDefaultOverTimeMinute As Integer
    Public mDisableRangeControl As Boolean = False
    Public mDisableTimeoutControl As Boolean = False
    Public Sub New()
    End Sub
    Public Sub New(ByVal pDisableRangeControl As Boolean, ByVal pDisableTimeoutControl As Boolean)
        mDisableRangeControl = pDisableRangeControl
        mDisableTimeoutControl = pDisableTimeoutControl
    End Sub
End Class
