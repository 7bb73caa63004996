Public Enum EMCommMessageClass
    '数据发送
    send = 1

    '数据接收
    receive = 2

    '通讯失败
    fail = 4

    ' The Modbus TCP server's (DalnoLix.TankMonitorFacade) names.
    RECEIVED = receive
    SENT = send
End Enum
