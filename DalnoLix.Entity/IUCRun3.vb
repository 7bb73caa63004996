Imports Lorvinix.ShareModule
''' <summary>
''' 替代ms run
''' </summary>
Public Interface IUCRun3


    ''' <summary>
    ''' 启动本组件及子组件
    ''' </summary>
    ''' <returns></returns>
    Function start() As SuccessFailResult

    ''' <summary>
    ''' 检验界面数据，如果是保存，调用saveData
    ''' </summary>
    ''' <returns></returns>
    Function checkReady() As YesNoResult


    ''' <summary>
    ''' Takes no parameter, unlike IFormPart3 and IFormPart4, which pass pSaveToStorage; canClose
    ''' below returns YesNoResult, whereas IBaseCommander's returns OKCancelResult.
    ''' </summary>
    Function saveData() As SuccessFailResult
    ''' <summary>
    ''' 是否可以默认关闭事件，窗体是否可以关闭应该是窗体的事情
    ''' </summary>
    ''' <returns></returns>
    Function canClose() As YesNoResult


    ''' <summary>
    ''' 检查是否有修改，如果是保存，询问是否需要保存
    ''' </summary>
    ''' <returns></returns>

    Function checkChange() As YesNoResult


    ''' <summary>
    ''' 界面退出时的操作
    ''' </summary>
    ''' <returns></returns>
    Function close() As SuccessFailResult
End Interface
