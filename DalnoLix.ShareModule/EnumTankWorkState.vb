Imports Lorvinix.ShareModule
''' <summary>
''' 罐的工作状态
''' </summary>
Public Enum EnumTankWorkState

    ''' <summary>
    ''' 静置
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEnumTankRunState_still")>
    still = 1

    ''' <summary>
    ''' 等待自动任务
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEnumTankRunState_auto")>
    auto = 2

    ''' <summary>
    ''' 入库中
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEnumTankRunState_input")>
    input = 4

    ''' <summary>
    ''' 出库中
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEnumTankRunState_output")>
    output = 8

    [All] = still Or auto Or input Or output
End Enum
