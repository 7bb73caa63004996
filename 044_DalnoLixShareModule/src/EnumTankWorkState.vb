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

    ' The tank monitor's (038) names of the same values (and its own values where it names more).
    [Fixed] = still
    [TankRightAuto] = auto
    [TankLock_Input] = input
    [TankNormal] = still
    [TankPolling_Output] = output
    [RunOut] = output
    [none] = still
    [RunIn] = input
    [addingNoReceipt] = input
    [tankWithReceipt] = output
    [normal] = auto
    [handing] = still
    [cJinGuang] = input
    [cChuGuang] = output
    [静态] = still
    [冬化] = input
    [进罐] = input
    [出罐] = output
    [自动] = auto
    [静止] = still
    [mStill] = still
    [mAuto] = auto
    [eInput] = input
    [eUnknown] = auto
    [eOutput] = output
    [ePause] = still
    [IsStill] = still
    [IsFree] = auto
    [IsIn] = input
    [IsOut] = output
    [Running] = still
    [Historical] = auto
    [short] = auto
    [empty] = input
    [distinct] = output
    [down] = still
    [StandBy] = still
    [InTank] = input
    [OutTank] = output
    [Offline] = down
    [输入] = input
    [输出] = output
    [Pause] = still
    [Idle] = still
    [Error] = down
    [All] = still Or auto Or input Or output
    [stockIn] = input
    [stockOut] = output
    [空闲] = still
    [In] = input
    [Out] = output
    [Undefined] = none
End Enum
