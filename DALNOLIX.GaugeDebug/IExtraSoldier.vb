''' <summary>
''' 教官：全局只能有一个教官，所以不能再存储他的状态。因千里之外需填写从未遇见过的状况，
''' 学员发门抓住每个任务，战斗完成后要记得揪出教官汇报
''' </summary>
Public Interface IExtraSoldier
    Inherits IArm

    ''' <summary>
    ''' The measured value and its status reach the caller only through pCompleteCaller.
    ''' </summary>
    Function run(ByVal pProgressCaller As MissionProgressCaller, ByVal pCompleteCaller As MissionCompleteCaller) As Boolean
    ''' <summary>
    ''' 强制停止当前任务
    ''' </summary>
    Sub halt()

End Interface
