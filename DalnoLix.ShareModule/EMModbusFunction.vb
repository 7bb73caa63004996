Imports Lorvinix.ShareModule

''' <summary>Modbus指定内部存储器使用的类型[EMModbusFunction] = 
''' 【0】=无=noneOrAll
''' 1 "cReadCoils" "读取线圈状态" 
''' 2 "cReadDiscreteInputs" "读取离散输入" 
''' 3 "cReadHoldingRegister" "读取保存寄存器" 
''' 4 "cReadInputRegister" "读取输入寄存器" 
''' 5 "cWriteSingleCoil" "写单个线圈" 
''' 6 "cWriteSingleRegister" "写单个寄存器" 
''' 7 "cReadExceptionCode" "读取异常状态" 
''' 15 "cWriteBatchCoil" "写多个线圈" 
''' 16 "cWriteBatchRegister" "写多个寄存器" 
''' 129 "cReadOutOfIndex" "读上超出地址范围" 
''' 132 "cInvalidValueAddress" "不合法的数值(地址、数值)" 
'''</summary>
Public Enum EMModbusFunction
    ''' <summary>指定内部存储器使用的类型(指定内部存储器使用的类型[EMModbusFunction])
    ''' 【noneOrAll】=无'全
    ''' Enumerated value for 无'全.</summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMModbusFunction_noneOrAll")>
    noneOrAll = &H0

    ''' <summary>读取线圈状态(读取线圈状态[EMModbusFunction])
    ''' 【cReadCoils】=读取线圈状态
    ''' Enumerated value for 读取线圈状态.</summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMModbusFunction_cReadCoils")>
    cReadCoils = &H1

    ''' <summary>读取离散输入(读取离散输入[EMModbusFunction])
    ''' 【cReadDiscreteInputs】=读取离散输入
    ''' Enumerated value for 读取离散输入.</summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMModbusFunction_cReadDiscreteInput")>
    cReadDiscreteInputs = &H2

    ''' <summary>读取保存寄存器(读取保存寄存器[EMModbusFunction])
    ''' 【cReadHoldingRegister】=读取保存寄存器
    ''' Enumerated value for 读取保存寄存器.</summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMModbusFunction_cReadHoldingRegister")>
    cReadHoldingRegister = &H3

    ''' <summary>读取输入寄存器(读取输入寄存器[EMModbusFunction])
    ''' 【cReadInputRegister】=读取输入寄存器
    ''' Enumerated value for 读取输入寄存器.</summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMModbusFunction_cReadInputRegister")>
    cReadInputRegister = &H4

    ''' <summary>写单个线圈(写单个线圈[EMModbusFunction])
    ''' 【cWriteSingleCoil】=写单个线圈
    ''' Enumerated value for 写单个线圈.</summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMModbusFunction_cWriteSingleCoil")>
    cWriteSingleCoil = &H5

    ''' <summary>写单个寄存器(写单个寄存器[EMModbusFunction])
    ''' 【cWriteSingleRegister】=写单个寄存器
    ''' Enumerated value for 写单个寄存器.</summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMModbusFunction_cWriteSingleRegister")>
    cWriteSingleRegister = &H6

    ''' <summary>读取异常状态(读取异常状态[EMModbusFunction])
    ''' 【cReadExceptionCode】=读取异常状态
    ''' Enumerated value for 读取异常状态.</summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMModbusFunction_cReadExceptionCode")>
    cReadExceptionCode = &H7

    ''' <summary>写多个线圈(写多个线圈[EMModbusFunction])
    ''' 【cWriteBatchCoil】=写多个线圈
    ''' Enumerated value for 写多个线圈.</summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMModbusFunction_cWriteBatchCoil")>
    cWriteBatchCoil = &HF

    ''' <summary>写多个寄存器(写多个寄存器[EMModbusFunction])
    ''' 【cWriteBatchRegister】=写多个寄存器
    ''' Enumerated value for 写多个寄存器.</summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMModbusFunction_cWriteBatchRegister")>
    cWriteBatchRegister = &H10

    ''' <summary>错误时读上超出地址范围错地址(读上超出地址[EMModbusFunction])
    ''' 【cReadOutOfIndex】=10000+读上超出地址范围，即136@1=10136
    ''' Enumerated value for 读上超出地址范围，即136@1=10136.</summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMModbusFunction_cReadOutOfIndex")>
    cReadOutOfIndex = &H81

    ''' <summary>错误时不合法的数值(地址、数值)(不合法的数值(地址、数值)[EMModbusFunction])
    ''' 【cInvalidValueAddress】=10000+132
    ''' Enumerated value for 不合法的数值(地址、数值).</summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMModbusFunction_cInvalidValueAddress")>
    cInvalidValueAddress = &H84

End Enum
