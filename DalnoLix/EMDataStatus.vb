Public Enum EMDataStatus
    '手控
    manualValue = &H2

    '无意义
    noneValue = &H200

    '数据异常
    exceptionValue = &H8

    '正常
    normal = &H1

    '超时
    overtime = &H4

    'Value > High Alarm
    ha = &H10

    'Value > High High Alarm
    hh = &H20

    'Value < Low Alarm
    la = &H40

    'Value < Low LowAlarm
    ll = &H80

    '介质交换
    changeOver = &H100

    '报警
    alarm = &H8000

    '禁止
    disable = &H400

    '固定值
    fixed = &H800

    '仪表断开
    disConnect = &H1000

    '错误状态
    fault = &H2000

    '多源模式
    multiSource = &H4000

    '其他
    other = &H10000

    '执行中
    action = &H20000

    ' Second statuses of a value (operation, resolution, source), used by DataStatusManage.
    autoOp = &H40000
    handOp = &H80000
    heatOp = &H100000
    openOp = &H200000
    closeOp = &H400000
    beOpOrDeOp = &H800000
    reolution = &H1000000
    zero = &H2000000
    timeout = &H4000000
    secondSource = &H8000000
    multiSource2 = &H10000000

End Enum
