' Attribute for fields and properties holding manual-handling settings: a description, a disable
' switch, optional minimum and maximum values, a gauge value type and an overtime in minutes.
#Region "手工处理"

<AttributeUsage(AttributeTargets.Field Or AttributeTargets.Property)> _
Public Class ATManualEnableAttribute
    Inherits Attribute

    Public Property mDescription As String
    Public Property mManualDisable As Boolean
    ''' <summary>
    ''' Nullable, so an unset bound stays Nothing and is told apart from a bound of zero.
    ''' </summary>
    Public Property mMaxValue As Nullable(Of Double)
    Public Property mMinValue As Nullable(Of Double)

    Public Property mGaugeValueType As EnumGaugeValueType = EnumGaugeValueType.NONE
    Public Property mOvertimeMinute As Integer = 0

    ''' <summary>
    ''' Each constructor sets at most one setting; the others can be given as named arguments when
    ''' the attribute is applied.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub New(ByVal pOvertimeMinute As Integer)
        mOvertimeMinute = pOvertimeMinute
    End Sub

    Public Sub New(ByVal pManualDisable As Boolean)
        mManualDisable = pManualDisable
    End Sub

    Public Sub New(ByVal pGaugeValueType As EnumGaugeValueType)
        mGaugeValueType = pGaugeValueType
    End Sub
End Class
#End Region
