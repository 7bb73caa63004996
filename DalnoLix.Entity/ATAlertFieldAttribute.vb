' Attribute that puts alert settings on a property or field and serves them through both the old
' IAlertFieldDefind interface and the V1 interface. The alert type is stored once, as
' EnumAlertTypeV1 in mAlertType. The old interface's view converts through AdapterAlertEnum on
' every read and write, so both views always agree. The range, temp-alert and dynamic-base
' settings are plain auto-properties that both interfaces share.
Imports DalnoLix.Contracts.Base
Imports DalnoLix.Contracts.Base.V1

<AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
Public Class ATAlertFieldAttribute
    Inherits Attribute
    Implements DalnoLix.Contracts.Base.IAlertFieldDefind
    Implements IAlertFieldDefindV1

    Public Property mAlertType As EnumAlertTypeV1 = EnumAlertTypeV1.MaxValue - 1 Implements IAlertFieldDefindV1.mAlertType

    Private Property IAlertFieldDefind_mAlertType As EnumAlertType Implements DalnoLix.Contracts.Base.IAlertFieldDefind.mAlertType
        Get
            Return AdapterAlertEnum.toEnumAlertType(mAlertType)
        End Get
        Set(value As EnumAlertType)
            mAlertType = AdapterAlertEnum.toEnumAlertTypeV1(value)
        End Set
    End Property

    Public Property mEnableTempAlert As Boolean Implements DalnoLix.Contracts.Base.IAlertFieldDefind.mEnableTempAlert


    Public Property enableDynamicByProperty As Boolean Implements IAlertFieldDefind.enableDynamicByProperty
    Public Property propertyNameForDynamic As String Implements IAlertFieldDefind.propertyNameForDynamic
    Public Property dynamicBaseValue As Double Implements IAlertFieldDefind.dynamicBaseValue

    ''' <summary>
    ''' Nullable, so a bound that is never set stays Nothing rather than zero.
    ''' </summary>
    Public Property mAlertMinValue As Decimal? Implements IAlertFieldDefind.mAlertMinValue
    Public Property mAlertMaxValue As Decimal? Implements IAlertFieldDefind.mAlertMaxValue

    Public Sub New(pAlertType As EnumAlertTypeV1)
        MyClass.New()
        mAlertType = pAlertType
    End Sub

    Public Sub New()

    End Sub
    ''' <summary>
    ''' Sets both fields directly and does not chain to the empty constructor.
    ''' </summary>
    Public Sub New(pAlertType As EnumAlertType, pEnableTempAlert As Boolean)
        mAlertType = pAlertType
        mEnableTempAlert = pEnableTempAlert
    End Sub

    Public Sub New(pEnableTempAlert As Boolean)
        MyClass.New(EnumAlertType.MaxValue - 1, pEnableTempAlert)
    End Sub

End Class
