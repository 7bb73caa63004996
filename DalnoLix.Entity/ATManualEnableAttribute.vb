' Attribute that marks a property or field for manual operation. It carries a description, a
' manual-disable flag, optional minimum and maximum bounds, a gauge value type and an overtime
' value. Each constructor sets one of these groups and leaves the rest at their defaults.
Imports Lorvinix.Device.Gauge.Contract
Imports Lorvinix.Device.Gauge.Contract.V1
Imports Lorvinix.ShareModule
<AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
Public Class ATManualEnableAttribute
    Inherits Attribute

    Public Property mDescription As String
    Public Property mManualDisable As Boolean
    Public Property mMaxValue As Double?
    Public Property mMinValue As Double?

    Public Property mGaugeValueType As Contracts.TankMonitor.EnumGaugeValueType = 0

    ''' <summary>
    ''' min unit: EnumQty.Second
    ''' 0: Cannot operate this field no matter what the BOI is
    ''' </summary>
    Public Property mOvertimeMinute As Integer


    Public Sub New()
    End Sub

    Public Sub New(pOvertimeMinute As Integer)
        mOvertimeMinute = pOvertimeMinute
    End Sub
    Public Sub New(pManualDisable As Boolean)
        MyClass.New()
        mManualDisable = pManualDisable
    End Sub

    Public Sub New(pGaugeValueType As Contracts.TankMonitor.EnumGaugeValueType)
        MyClass.New()
        mGaugeValueType = pGaugeValueType
    End Sub

    ''' <summary>
    ''' Takes the maximum before the minimum. Only this constructor gives the bounds a value; every
    ''' other constructor leaves them Nothing.
    ''' </summary>
    Public Sub New(pGaugeValueType As Contracts.TankMonitor.EnumGaugeValueType, pMax As Double, pMin As Double)
        MyClass.New()
        mGaugeValueType = pGaugeValueType
        mMaxValue = pMax
        mMinValue = pMin
    End Sub


End Class
