''' <summary>
''' 𨱏
''' </summary>
Public Interface IArm
    Inherits IDisposable

    ''' <summary>
    ''' 初始化工作
    ''' </summary>
    Function init() As Boolean


End Interface
