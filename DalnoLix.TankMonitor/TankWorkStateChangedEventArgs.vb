' Event data that carries a tank's work state before and after a change, both set by the
' constructor.
Imports DalnoLix.ShareModuleV201
Public Class TankWorkStateChangedEventArgs
    Inherits EventArgs

    Public mBeforeState As DalnoLix.ShareModule.EnumTankWorkState
    Public mAfterState As DalnoLix.ShareModule.EnumTankWorkState

    Public Sub New(pBefore As DalnoLix.ShareModule.EnumTankWorkState, pAfter As DalnoLix.ShareModule.EnumTankWorkState)
        mBeforeState = pBefore
        mAfterState = pAfter
    End Sub
End Class
