''' <summary>
''' Level, temperatures and probe time are nullable; a missing reading is Nothing, not zero, so
''' check HasValue before use.
''' </summary>
Public Interface IGaugeTemperatureInfo
    ''' <summary>
    ''' 油罐名称
    ''' </summary>
    ReadOnly Property mGaugeName As String
    ''' <summary>
    ''' 高度
    ''' </summary>
    ReadOnly Property mLevel As Decimal?
    ''' <summary>
    ''' 平均温度
    ''' </summary>
    ReadOnly Property mAvgTemperature As Decimal?
    ''' <summary>
    ''' 蒸汽温度
    ''' </summary>
    ReadOnly Property mVapourTemp As Decimal?
    ''' <summary>
    ''' 温度探针时间
    ''' </summary>
    ReadOnly Property mMultiTemTime As Date?

End Interface
