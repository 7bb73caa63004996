Public Enum EnumAlertSource
    '本系统中的软件元素，如：系统，程序，数据库等
    applicationSystem = 1

    '本软件中的仪表，设备
    instrument = 2

    '用户自己创建的。
    userDefined = 3
End Enum
