Option Explicit On
Option Strict On
Option Infer On
Imports System.ComponentModel.Composition
Imports System.ComponentModel.Composition.Hosting
Imports Newtonsoft.Json
Imports Lorvinix.ShareModule
Imports DalnoLix.Contracts
Imports DalnoLix.Contracts.Base
Imports DalnoLix.Contracts.Base.V1
Imports DalnoLix.Contracts.Models

''' <summary>
''' Success is 1 and failure 0, so a zero default reads as failure; the other codes jump to 202, so
''' the numbers do not form a range.
''' </summary>
Public Enum g_enumDBReturn
    g_eReturnFail = 0
    g_eReturnOK = 1
    g_eReturnRepeat = 202
    g_eReturnLost = 203   '缺失关键字段
    g_eReturnUse = 204      '被用户使用。
End Enum

''' <summary>
''' Powers of two, so grades can be combined as bits; no member is 0.
''' </summary>
Public Enum g_enumCmdGrade
    g_ePerson = 1      '本人权限
    g_eDept = 2        '本部门权限
    g_eAll = 4         '所有部门权限
End Enum

''' <summary>
''' Like g_enumCmdGrade, each role is a single bit and there is no zero member.
''' </summary>
Public Enum UserRoleEnum
    systemManager = 1
    user = 2
    guest = 4
End Enum

Public Enum weCustomerTypeEnum
    <SRDescription(GetType(EnumDefind), "rWeCustomerTypeEnum_weNormailCustomer")> weNormailCustomer = 1
    <SRDescription(GetType(EnumDefind), "rWeCustomerTypeEnum_weSporadicCustomer")> weSporadicCustomer = 2
    <SRDescription(GetType(EnumDefind), "rWeCustomerTypeEnum_randomCustomer")> randomCustomer = 4
End Enum

Public Module ModShareDefind
    Public Const top As Short = 10
    Public Const g_cNumberNull As Short = -10000
    Public Const g_cNumberMax As Integer = 99999999

    ''' <summary>
    ''' 报警事件对象分类
    ''' </summary>
    Public Enum wjMatchEnum
        ''' <summary>
        ''' 小于
        ''' </summary>
        wjLess = 1
        ''' <summary>
        ''' 大于
        ''' </summary>
        wjGreater = 2
        ''' <summary>
        ''' 等于
        ''' </summary>
        wjEqual = 4
        ''' <summary>
        ''' 小于等于
        ''' </summary>
        wjLessOrEqual = 8
        ''' <summary>
        ''' 大于等于
        ''' </summary>
        wjGreaterOrEqual = 16
        ''' <summary>
        ''' 错误
        ''' </summary>
        wjError = 32
    End Enum
    ''' <summary>
    ''' Values run from 3 to 10 with 9 missing and no 0, so a default value matches no member.
    ''' </summary>
    Public Enum BusyStatusEnum
        ''' <summary>
        ''' 系统准备开始退出
        ''' </summary>
        systemExitBegin = 3
        ''' <summary>
        ''' 系统退出
        ''' </summary>
        systemExitOK = 4
        ''' <summary>
        ''' 系统处理或管理-开始->发生权限变更
        ''' </summary>
        systemBusyBegin = 5
        ''' <summary>
        ''' 系统处理或管理-结束->发生权限变更
        ''' </summary>
        systemBusyEnd = 6
        ''' <summary>
        ''' 系统处理或管理->数据进度
        ''' </summary>
        systemBusyProgress = 7
        ''' <summary>
        ''' 系统处理或管理->退出进度
        ''' </summary>
        systemExitProgress = 8
        ''' <summary>
        ''' 系统处理或管理->进入进度
        ''' </summary>
        systemEnterProgress = 10
        ''' <summary>
        ''' 系统启动或关闭的一步 (the splash shows it); the main window's other names for it.
        ''' </summary>
        InfoSystem = 1
        System = InfoSystem
        Start = InfoSystem
    End Enum

    Public Enum EMCommMessageClass
        send = 1
        receive = 2
        fail = 4
        ' The main window's names of the same directions.
        Out = send
        [In] = receive
        ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
        [mRecvData] = receive
        [P] = send
        [M] = receive
        [eRecieveData] = receive
        [eRequestNotReceived] = fail
    End Enum

    ''' <summary>
    ''' Numbered 17, 18, 20 in step order, with 19 unused; none overlaps BusyStatusEnum's 3 to 10.
    ''' </summary>
    Public Enum EMRestart
        beforeRestart = 17
        doRestart = 18
        restartEnd = 20
        ' The modules' names of the same steps: suspend before a restart, the restart of one module
        ' (mUserData names it), resume after it.
        Suspend = beforeRestart
        preRestart = beforeRestart
        mModuleRestart = doRestart
        restart = doRestart
        Comeback = restartEnd
        postRestart = restartEnd
        ' Stop and resume of the communication alone; the tank monitor's adapters listen for them.
        Communication_Suspend = 30
        Communication_Comeback = 31
        StopLCSerialCommunication = Communication_Suspend
        RestoreLCSerialCommunication = Communication_Comeback
    End Enum

    ''' <summary>
    ''' 全局状态改变原因
    ''' </summary>
    Public Enum GlobalStatuChangedEmum
        ''' <summary>
        ''' 增加日志
        ''' </summary>
        addLog = 4
        ''' <summary>
        ''' 超时离开
        ''' </summary>
        timeoutLeave = 6
        ''' <summary>
        ''' 软件授权实验
        ''' </summary>
        softAuthorization = 7

        debug = 10

    End Enum
End Module
