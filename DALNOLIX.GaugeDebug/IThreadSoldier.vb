''' <summary>
''' 多线程士兵
''' </summary>
Public Interface IThreadSoldier
    Inherits ISoldier

    ''' <summary>
    ''' 多线程轮询
    ''' </summary>
    Sub runThread()

End Interface
