Namespace ILifecycle
''' <summary>
''' Because it extends ISoldier, implementers must also provide init, run, mHalt and Dispose.
''' </summary>
Public Interface ICaptain        ':ISoldier
    Inherits ISoldier      'Dispose() 硬件停止/进程关闭
    Function restart() As SuccessFailResult      '软件启动/进程建立  stop/disposeok/start
    Function suspend() As SuccessFailResult      '软件启动/进程建立  stop/disposeok/start
    Function comeback() As SuccessFailResult      '软件启动/进程建立  stop/disposeok/start

    Sub disposeForRestart()
    Sub halt()
End Interface
End Namespace
