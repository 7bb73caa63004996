''' <summary>
''' 系统时钟管理器
''' </summary>
Public Interface ISystemTimer

    ''' <summary>
    ''' Takes a standard EventHandler, so handlers receive sender and EventArgs.
    ''' </summary>
    Sub bindOverMinuteEvents(ByVal pEvent As EventHandler)

    Sub unbindOverMinuteEvents(ByVal pEvent As EventHandler)


End Interface
