''' <summary>
''' Only valid on properties, not fields.
''' </summary>
<AttributeUsage(AttributeTargets.Property)>
Public Class ATImportDataAttribute
    Inherits Attribute

    ''' <summary>
    '''  the value is base on unit Second
    ''' </summary>
    Public mDefaultOverTimeMinute As Integer

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Does not touch mDisableBuffer or mDefaultOverTimeMinute. Those keep False and 0 unless
    ''' set by name in the attribute.
    ''' </summary>
    ''' <summary>
    ''' Takes the value as it comes from the gauge, unbuffered (fLevel, fTemperature).
    ''' </summary>
    Public Sub New(pDisableBuffer As Boolean)
        mDisableBuffer = pDisableBuffer
    End Sub

    Public Sub New(pDisableRangeControl As Boolean, pDisableTimeoutControl As Boolean)
        mDisableRangeControl = pDisableRangeControl
        mDisableTimeoutControl = pDisableTimeoutControl
    End Sub

    Public mDisableRangeControl As Boolean = False

    Public mDisableBuffer As Boolean = False

    Public mDisableTimeoutControl As Boolean = False


End Class
