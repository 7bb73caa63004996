Namespace Lorvinix.ShareModule.ILifecycle

    ''' <summary>
    ''' <para>生命周期: 指挥官</para>
    ''' <list type="bullet">
    ''' <item>new --> init --> start --> halt -> dispose</item>
    ''' <item>halt --> restart</item>
    ''' <item>halt --> suspend --> comeback</item>
    ''' <item>... --> dispose</item>
    ''' </list>
    ''' </summary>
    Public Interface ICaptain
        Inherits ISoldier

        ''' <summary>
        ''' 重启
        ''' </summary>
        Function restart() As SuccessFailResult

        ''' <summary>
        ''' 暂停
        ''' </summary>
        Function suspend() As SuccessFailResult

        ''' <summary>
        ''' 倒回
        ''' </summary>
        Function comeback() As SuccessFailResult

        ''' <summary>
        ''' 为重启做处理
        ''' </summary>
        Sub disposeForRestart()

        ''' <summary>
        ''' 停止
        ''' </summary>
        Sub halt()

    End Interface

End Namespace
