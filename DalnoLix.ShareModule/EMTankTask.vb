' Lists tank task kinds as seven single-bit values from 1 to 64. Each carries a description
' resource key that SRDescription resolves against ShareEnumDefind. The trailing members are
' aliases that map other naming schemes onto those same seven values.
Imports Lorvinix.ShareModule
''' <summary>
''' tank task type
''' </summary>
Public Enum EMTankTask
    ''' <summary>
    ''' Powers of two let values be combined with Or, e.g. input Or switchin = 5, but such a
    ''' combination has no member name of its own.
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMTankTask_input")>
    input = 1

    <SRDescription(GetType(ShareEnumDefind), "rsEMTankTask_output")>
    output = 2

    <SRDescription(GetType(ShareEnumDefind), "rsEMTankTask_switchin")>
    switchin = 4

    <SRDescription(GetType(ShareEnumDefind), "rsEMTankTask_switchout")>
    switchout = 8

    <SRDescription(GetType(ShareEnumDefind), "rsEMTankTask_lostCheck")>
    lostCheck = 16

    <SRDescription(GetType(ShareEnumDefind), "rsEMTankTask_otherTwoStepTask")>
    otherTwoStepTask = 32

    <SRDescription(GetType(ShareEnumDefind), "rsEMTankTask_otherOneStepTask")>
    otherOneStepTask = 64
    ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    [FeedWater] = input
    ''' <summary>
    ''' Aliases add no values, so ToString on a stored value returns one of the names that share it,
    ''' not necessarily the alias used.
    ''' </summary>
    [FeedWaterOnce] = switchin
    [Emit] = output
    [Decant] = switchout
    [输油] = output
    [DC输出] = output
    [检尺] = otherOneStepTask
    [DC输入] = input
    [Transfer_OutIn] = switchin
    [Transfer_InOut] = switchout
    [Main_Selector] = otherTwoStepTask
    [进货] = input
    [出货] = output
    [转入] = switchin
    [转出] = switchout
    [损耗] = lostCheck
    [其他] = otherOneStepTask
    [TankReceiveData] = input
    [TestInTank] = switchin
    [TankSendData] = output
    [OutTank] = switchout
    [inTask] = input
    [pipeInTask] = switchin
    [outTask] = output
    [pipeOutTask] = switchout
    ''' <summary>
    ''' transferOutTask equals switchout (8), as do Decant, 转出, OutTank and pipeOutTask.
    ''' </summary>
    [transferOutTask] = switchout
End Enum
