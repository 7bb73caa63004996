Imports Lorvinix.ShareModule

''' <summary>日志类型[EMLogType] = 
''' 【1】=un=未知
'''</summary>
Public Enum EMLogType As Integer
    ''' <summary>未知(未知[EMLogType])
    ''' 【un】=未知=un
    ''' Enumerated value for 未知.</summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMLogType_unknown")>
    unknown = 1

    ''' <summary>安全(安全[EMLogType])
    ''' 【s】=安全=s
    ''' Enumerated value for 安全.</summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMLogType_security")>
    security = 2

    ''' <summary>添加(添加[EMLogType])
    ''' 【a】=添加=a
    ''' Enumerated value for 添加.</summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMLogType_add")>
    add = 4

    ''' <summary>修改(修改[EMLogType])
    ''' 【m】=修改=m
    ''' Enumerated value for 修改.</summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMLogType_modify")>
    modify = 8

    ''' <summary>删除(删除[EMLogType])
    ''' 【d】=删除=d
    ''' Enumerated value for 删除.</summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMLogType_delete")>
    delete = 16

    ''' <summary>更新(更新[EMLogType])
    ''' 【us】=更新=us
    ''' Enumerated value for 更新.</summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMLogType_updateSys")>
    updateSys = 32

    ''' <summary>备份(备份[EMLogType])
    ''' 【b】=备份=b
    ''' Enumerated value for 备份.</summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMLogType_backup")>
    backup = 64

    ''' <summary>查看(查看[EMLogType])
    ''' 【vw】=查看=vw
    ''' Enumerated value for 查看.</summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMLogType_view")>
    view = 128

    ''' <summary>确认(确认[EMLogType])
    ''' 【cf】=确认=cf
    ''' Enumerated value for 确认.</summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMLogType_confirm")>
    confirm = 256

    ''' <summary>故障(故障[EMLogType])
    ''' 【fl】=故障=fl
    ''' Enumerated value for 故障.</summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMLogType_fault")>
    fault = 512

    ''' <summary>通讯(通讯[EMLogType])
    ''' 【cu】=通讯=cu
    ''' Enumerated value for 通讯.</summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMLogType_comm")>
    comm = 1024

    ''' <summary>定时(定时[EMLogType])
    ''' 【at】=定时=at
    ''' Enumerated value for 定时.</summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMLogType_timer")>
    timer = 2048

    ''' <summary>任务(任务[EMLogType])
    ''' 【ta】=任务=ta
    ''' Enumerated value for 任务.</summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMLogType_task")>
    task = 4096

End Enum
