Public Enum EMObjectType
    '储罐
    tank = &H1

    '仪表
    gauge = &H2
End Enum
