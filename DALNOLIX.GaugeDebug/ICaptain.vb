''' <summary>
''' 中队长
''' </summary>
Public Interface ICaptain
    Inherits ISoldier


    ''' <summary>
    ''' 重启
    ''' </summary>
    Sub restart()

    ''' <summary>
    ''' 暂停轮询
    ''' </summary>
    Function suspend() As Boolean


    ''' <summary>
    ''' This is the counterpart of suspend. Like suspend, it returns a Boolean, unlike restart,
    ''' which is a Sub.
    ''' </summary>
    Function comeback() As Boolean

    ''' <summary>
    ''' 释放资源以便重新初始化
    ''' </summary>
    Sub disposeForRestart()
End Interface
