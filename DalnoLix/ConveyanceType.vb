''' <summary>
''' 介质交换方式
''' </summary>
''' <remarks></remarks>
Public Enum ConveyanceType
    '汽车
    car = 1
    '船
    ship = 2
    '火车
    train = 4
End Enum
