''' <summary>
''' A user control that starts itself: run once it is loaded, bindEvent/breakEvent to attach and
''' detach its data events, disposeMe to let go of what it holds.
''' </summary>
Public Interface IUCRun
    Property mLoaded As Boolean
    Property mHalt As Boolean
    Sub bindEvent()
    Sub breakEvent()
    Sub run()
    Sub disposeMe()
End Interface
