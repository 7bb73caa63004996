Public Interface IMMSControl
    ''' <summary>
    ''' pThrowException chooses whether a not-ready state raises an exception or only returns
    ''' False.
    ''' </summary>
    Function checkReady(ByVal pThrowException As Boolean) As Boolean

    ''' <summary>
    ''' 载入数据至界面
    ''' </summary>
    Sub loadData()


    ''' <summary>
    ''' 将界面数据保存到实体对象
    ''' </summary>
    ''' <param name="pSaveToStorage">保存到实体对象后是否保存到数据库，true保存，false不保存</param>
    Sub saveData(ByVal pSaveToStorage As Boolean)

    Property mLoaded() As Boolean
End Interface
