Imports Lorvinix.ShareModuleV103

''' <summary>
''' 日志类型的定义
''' </summary>
''' <remarks></remarks>
Public Enum EMLogType
    ''' <summary>
    ''' 未知
    ''' </summary>
    ''' <remarks></remarks>
    <SRDescription(GetType(EnumDefind), "rsEMLogType_unknown")> _
    unknown = &H1
    ''' <summary>
    ''' 登录登出
    ''' </summary>
    ''' <remarks></remarks>
    <SRDescription(GetType(EnumDefind), "rsEMLogType_security")> _
    security = &H2
    ''' <summary>
    ''' 新增
    ''' </summary>
    ''' <remarks></remarks>
    <SRDescription(GetType(EnumDefind), "rsEMLogType_add")> _
    add = &H4

    ''' <summary>
    ''' 修改
    ''' </summary>
    ''' <remarks></remarks>
    <SRDescription(GetType(EnumDefind), "rsEMLogType_modify")> _
    modify = &H8
    ''' <summary>
    ''' 删除
    ''' </summary>
    ''' <remarks></remarks>
    <SRDescription(GetType(EnumDefind), "rsEMLogType_delete")> _
    delete = &H10
    ''' <summary>
    ''' 更新
    ''' </summary>
    ''' <remarks></remarks>
    <SRDescription(GetType(EnumDefind), "rsEMLogType_update")> _
    update = &H20
    ''' <summary>
    ''' 备份
    ''' </summary>
    ''' <remarks></remarks>
    <SRDescription(GetType(EnumDefind), "rsEMLogType_backup")> _
    backup = &H40

    ''' <summary>
    ''' 查看
    ''' </summary>
    ''' <remarks></remarks>
    <SRDescription(GetType(EnumDefind), "rsEMLogType_view")> _
    view = &H80

    ''' <summary>
    ''' 确认
    ''' </summary>
    ''' <remarks></remarks>
    <SRDescription(GetType(EnumDefind), "rsEMLogType_confirm")> _
    confirm = &H100

    ''' <summary>
    ''' 故障
    ''' </summary>
    ''' <remarks></remarks>
    <SRDescription(GetType(EnumDefind), "rsEMLogType_fault")> _
    fault = &H200
    ''' <summary>
    ''' 通信
    ''' </summary>
    ''' <remarks></remarks>
    <SRDescription(GetType(EnumDefind), "rsEMLogType_comm")> _
    comm = &H400
    ''' <summary>
    ''' 定时任务
    ''' </summary>
    ''' <remarks></remarks>
    <SRDescription(GetType(EnumDefind), "rsEMLogType_timer")> _
    timer = &H800
    ''' <summary>
    ''' 任务消息
    ''' </summary>
    ''' <remarks></remarks>
    <SRDescription(GetType(EnumDefind), "rsEMLogType_task")> _
    task = &H1000
End Enum
