'''位值--过程数据状态[EMDataStatus] = 
Public Enum EMDataStatus
    '一般状态
    commonStatus = &H1

    '强制设置
    manualValue = &H2

    '超时
    overtime = &H4

    '9999,自动产生的值
    exceptionValue = &H8


    '未定义
    noneValue = &H200


    ''' <summary>
    ''' Each member is a distinct single bit and can be combined with Or. No member is 0, so 0 means
    ''' no flags are set.
    ''' </summary>
    ha = &H10
    hh = &H20
    la = &H40
    ll = &H80
    outRange = &H100
    disable = &H400
    disConnect = &H1000
    fault = &H2000

    '手自动设置
    fixed = &H800

    '多源冗余设备相关
    multiSource = &H4000

    '其他
    otherAlarm = &H8000


    '其他
    changeOver = &H40000

    '其他
    other = &H10000

    '仪表正常
    emBusy = &H20000

    '操作相关
    action = &H80000

    '其他影响值的状态，如仪表全残，仪表出错等
    otherImpactStatus = &H100000
End Enum
