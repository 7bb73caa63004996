' Event-argument classes for tank changes: TankChangedEventArgs carries the change kind and tank
' data, plus an optional command/value pair, and TankBaseChangedEventArgs carries the change kind
' and the tank object.
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201

Public Class TankChangedEventArgs
    Inherits System.EventArgs
    Public mChangedType As EnumTankChanged
    Public mTankData As TankData
    ''' <summary>
    ''' Stays Nothing when the two-argument constructor is used; only the four-argument constructor
    ''' fills it with the command and value pair.
    ''' </summary>
    Public mCommandAndValue As TwoParameter(Of String, Object)
    Public Sub New(ByVal pGaugeValueType As EnumTankChanged, ByVal pTankData As TankData)
        mChangedType = pGaugeValueType
        mTankData = pTankData
    End Sub
    Public Sub New(ByVal pCommand As String, ByVal pValue As Object, ByVal pGaugeValueType As EnumTankChanged, ByVal pTankData As TankData)
        mCommandAndValue = New TwoParameter(Of String, Object)(pCommand, pValue)
        mChangedType = pGaugeValueType
        mTankData = pTankData
    End Sub
End Class

Public Class TankBaseChangedEventArgs
    Inherits System.EventArgs
    Public mChangedType As EnumTankBaseChanged
    Public mTank As TankBase
    Public Sub New(ByVal pGaugeValueType As EnumTankBaseChanged, ByVal pTank As TankBase)
        mChangedType = pGaugeValueType
        mTank = pTank
    End Sub
End Class
