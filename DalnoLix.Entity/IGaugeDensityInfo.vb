''' <summary>
''' All readings are nullable, so a missing level or density is Nothing rather than zero; test
''' HasValue first.
''' </summary>
Public Interface IGaugeDensityInfo
    ''' <summary>
    ''' 油罐名称
    ''' </summary>
    ReadOnly Property mGaugeName As String
    ''' <summary>
    ''' 高度
    ''' </summary>
    ReadOnly Property mLevel As Decimal?
    ''' <summary>
    ''' 液位密度
    ''' </summary>
    ReadOnly Property mServoDensity As Decimal?
    ''' <summary>
    ''' 液位密度时间
    ''' </summary>
    ReadOnly Property mServoDensityTime As Date?

End Interface
