Imports Lorvinix.ShareCodeLib

Public Enum EMLogType
    <SRDescription(GetType(EnumDefind), "rsEMLogType_unknown")> _
    unknown = &H1
    <SRDescription(GetType(EnumDefind), "rsEMLogType_security")> _
    security = &H2
    <SRDescription(GetType(EnumDefind), "rsEMLogType_add")> _
    add = &H4
    <SRDescription(GetType(EnumDefind), "rsEMLogType_modify")> _
    modify = &H8
    <SRDescription(GetType(EnumDefind), "rsEMLogType_delete")> _
    delete = &H10
    <SRDescription(GetType(EnumDefind), "rsEMLogType_update")> _
    update = &H20
    <SRDescription(GetType(EnumDefind), "rsEMLogType_backup")> _
    backup = &H40
    <SRDescription(GetType(EnumDefind), "rsEMLogType_view")> _
    view = &H80
    <SRDescription(GetType(EnumDefind), "rsEMLogType_confirm")> _
    confirm = &H100
    <SRDescription(GetType(EnumDefind), "rsEMLogType_fault")> _
    fault = &H200
    <SRDescription(GetType(EnumDefind), "rsEMLogType_comm")> _
    comm = &H400
    <SRDescription(GetType(EnumDefind), "rsEMLogType_timer")> _
    timer = &H800
    <SRDescription(GetType(EnumDefind), "rsEMLogType_task")> _
    task = &H1000
End Enum
