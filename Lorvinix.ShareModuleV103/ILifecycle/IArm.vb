' Disposable component contract whose init reports its start as a HandleResult.
Namespace ILifecycle
Public Interface IArm
    Inherits IDisposable      'Dispose() 硬件停止/进程关闭
    Function init() As HandleResult      '软件启动/进程建立  
End Interface
End Namespace
