Imports Lorvinix.Media.OCX
Imports DalnoLix.Contracts.Base
Imports Lorvinix.Contracts.Share
Imports Lorvinix.Device.Gauge.Contract.V1

''' <summary>
''' if unitsetting=0. us the default unit
''' this value connect to UnitSetting tabel
''' </summary>
<AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field Or AttributeTargets.Class)>
Public Class ATUnitAttribute
    Inherits Attribute

    ''' <summary>
    ''' Stays 0 when only the unit class is passed to the constructor.
    ''' </summary>
    Public Property mDefaultUnit As Integer

    Public Property mUnitClass As EMUnitClass


    Public Sub New(pUnitClass As EMUnitClass)
        mUnitClass = pUnitClass
    End Sub
    Public Sub New(pUnitClass As EMUnitClass, pDefaultUnit As Integer)
        Me.New(pUnitClass)
        mDefaultUnit = pDefaultUnit
    End Sub
End Class
