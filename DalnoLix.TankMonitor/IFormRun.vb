Namespace Global.DalnoLix.Entity

    ''' <summary>
    ''' A tank monitor form that starts itself once loaded: run, and bindEvent/breakEvent to attach
    ''' and detach its data events (the members its forms implement).
    ''' </summary>
    Public Interface IFormRun
        Property mLoaded As Boolean
        Sub bindEvent()
        Sub breakEvent()
        Sub run()
    End Interface

    ''' <summary>
    ''' A tank monitor form whose init and run report their result.
    ''' </summary>
    Public Interface IFormRun2
        Property mLoaded As Boolean
        Property mHalt As Boolean
        Function init() As SuccessFailResult
        Function run() As SuccessFailResult
        Sub bindEvent()
        Sub breakEvent()
        Sub disposeMe()
    End Interface

    ''' <summary>
    ''' A user control whose run reports its result.
    ''' </summary>
    Public Interface IUCRun2
        Function run() As SuccessFailResult
    End Interface

    ''' <summary>
    ''' A control that loads, checks and saves its data and tells its container of changes.
    ''' </summary>
    Public Interface ICanReadControl(Of T)
        Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)
        Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean
        Sub loadData()
        Sub saveData(ByVal pSaveToStorage As Boolean)
    End Interface

End Namespace
