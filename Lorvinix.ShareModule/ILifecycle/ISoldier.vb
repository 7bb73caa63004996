Namespace Lorvinix.ShareModule.ILifecycle

    ''' <summary>
    ''' <para>生命周期: 士兵</para>
    ''' <list type="bullet">
    ''' <item>new --> init --> run --> halt -> Dispose</item>
    ''' </list>
    ''' </summary>
    Public Interface ISoldier
        Inherits IDisposable

        ''' <summary>
        ''' 初始化
        ''' </summary>
        Function init() As HandleResult

        ''' <summary>
        ''' 运行
        ''' </summary>
        Function run() As HandleResult

        ''' <summary>
        ''' 暂停
        ''' </summary>
        ReadOnly Property mHalt() As Boolean

    End Interface

    ''' <summary>
    ''' <para>生命周期: 士兵2</para>
    ''' <list type="bullet">
    ''' <item>new --> init --> run --> halt -> Dispose</item>
    ''' </list>
    ''' </summary>
    Public Interface ISoldier2
        Inherits IDisposable

        ''' <summary>
        ''' 初始化
        ''' </summary>
        Function init() As SuccessFailResult

        ''' <summary>
        ''' 启动
        ''' </summary>
        Function start() As SuccessFailResult

        ''' <summary>
        ''' 暂停
        ''' </summary>
        ReadOnly Property mHalt() As Boolean

    End Interface

End Namespace
