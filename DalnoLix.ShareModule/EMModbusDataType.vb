''' <summary>Modbus数据类型[EMModbusDataType] = 
''' 【1】=16整=16位整数
''' 1 "emInt16" "" 
''' 2 "emUInt16" "" 
''' 4 "emInt32" "" 
''' 8 "emUInt32" "" 
''' 16 "emSingle" "单精度浮点" 
''' 32 "emDouble" "双精度浮点" 
''' 64 "emBit" "" 
''' 128 "emSwappedSingle" "交换单精度浮点" 
''' 256 "emSwappedDouble" "交换双精度浮点" 
'''</summary>
Public Enum EMModbusDataType
    ''' <summary>16整(16位整数[EMModbusDataType])
    ''' 【emInt16】=16位整数
    ''' Enumerated value for 16位整数.</summary>
    emInt16 = &H1

    ''' <summary>16整(16位无符号整数[EMModbusDataType])
    ''' 【emUInt16】=16位无符号整数
    ''' Enumerated value for 16位无符号整数.</summary>
    emUInt16 = &H2

    ''' <summary>32整(32位整数[EMModbusDataType])
    ''' 【emInt32】=32位整数
    ''' Enumerated value for 32位整数.</summary>
    emInt32 = &H4

    ''' <summary>32整(32位无符号数[EMModbusDataType])
    ''' 【emUInt32】=32位无符号数
    ''' Enumerated value for 32位无符号数.</summary>
    emUInt32 = &H8

    ''' <summary>单精度浮点(单精度浮点[EMModbusDataType])
    ''' 【emSingle】=单精度浮点
    ''' Enumerated value for 单精度浮点.</summary>
    emSingle = &H10

    ''' <summary>双精度浮点(双精度浮点[EMModbusDataType])
    ''' 【emDouble】=双精度浮点
    ''' Enumerated value for 双精度浮点.</summary>
    emDouble = &H20

    ''' <summary>开关(布尔值[EMModbusDataType])
    ''' 【emBit】=布尔值
    ''' Enumerated value for 布尔值.</summary>
    emBit = &H40

    ''' <summary>交换单精度浮点(交换单精度浮点[EMModbusDataType])
    ''' 【emSwappedSingle】=交换单精度浮点
    ''' Enumerated value for 交换单精度浮点.</summary>
    emSwappedSingle = &H80

    ''' <summary>交换双精度浮点(交换双精度浮点[EMModbusDataType])
    ''' 【emSwappedDouble】=交换双精度浮点
    ''' Enumerated value for 交换双精度浮点.</summary>
    emSwappedDouble = &H100

End Enum
