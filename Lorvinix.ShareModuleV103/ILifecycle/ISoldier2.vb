Namespace ILifecycle
''' <summary>
''' This has the same shape as ISoldier but returns OKCancelResult. The two are not related by
''' inheritance, so they cannot be used in place of each other.
''' </summary>
Public Interface ISoldier2       'OK 停止/完成（run及当次”中止“disposeok局部完成）
    Inherits IDisposable      'Dispose() 硬件停止/进程关闭
    Function init() As OKCancelResult      '软件启动/进程建立 
    Function run() As OKCancelResult            'run()  调用执行，进程执行，实现时用线程/事件队列调用run（判断halt，run额方式）
    ReadOnly Property mHalt As Boolean
End Interface
End Namespace
