''' <summary>
''' Tags a field or property with a unit class and an optional default unit, which may be a value of
''' any Enum type.
''' </summary>
<AttributeUsage(AttributeTargets.Field Or AttributeTargets.Property)> _
Public Class ATUnitAttribute : Inherits Attribute
    Public Property mDefaultUnit As [Enum]
    Public Property mUnitClass As EMUnitClass
    Public Sub New(ByVal pUnitClass As EMUnitClass)
        Me.mUnitClass = pUnitClass
    End Sub

    ''' <summary>
    ''' If only the one-argument constructor is used, mDefaultUnit stays Nothing.
    ''' </summary>
    Public Sub New(ByVal pUnitClass As EMUnitClass, pDefaultUnit As [Enum])
        Me.New(pUnitClass)
        Me.mDefaultUnit = pDefaultUnit
    End Sub

End Class
