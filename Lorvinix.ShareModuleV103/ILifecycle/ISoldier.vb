Namespace ILifecycle
Public Interface ISoldier       'OK 停止/完成（run及当次”中止“disposeok局部完成）
    Inherits IDisposable      'Dispose() 硬件停止/进程关闭
    Function init() As HandleResult      '软件启动/进程建立 
    Function run() As HandleResult            'run()  调用执行，进程执行，实现时用线程/事件队列调用run（判断halt，run额方式）
    ''' <summary>
    ''' Read-only to callers, so only the implementer can change the halt state.
    ''' </summary>
    ReadOnly Property mHalt As Boolean
End Interface
End Namespace
