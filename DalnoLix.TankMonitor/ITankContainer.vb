Namespace Base

    ''' <summary>
    ''' A control that shows one tank: the tank context menu (FMTMMain) reads the tank from it.
    ''' </summary>
    Public Interface ITankContainer
        Property mTank As TankBase
    End Interface

End Namespace
