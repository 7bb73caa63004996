Imports DalnoLix.ShareModuleV201
''' <summary>
''' Carries a tank's state before and after one change; fields remain publicly writable.
''' </summary>
Public Class TankWorkStateChangedEventArgs
    Inherits EventArgs

    Public mBeforeState As EnumTankWorkState
    Public mAfterState As EnumTankWorkState

    Public Sub New(pBefore As EnumTankWorkState, pAfter As EnumTankWorkState)
        mBeforeState = pBefore
        mAfterState = pAfter
    End Sub
End Class
