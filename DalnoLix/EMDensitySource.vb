''' <summary>
''' 密度数据源
''' </summary>
''' <remarks>数据源：自己的仪表数据，别人（外站仪表）数据源（本省内），检测中心数据源</remarks>
Public Enum EMDensitySource
    manual = 1
End Enum
