''' <summary>
''' Task view that adds nullable begin and end readings (level, temperature, TGSV, TOV, water level,
''' weight in air) and a reference density to ITankTaskDataHostView; using Double? means a missing
''' reading is kept distinct from zero.
''' </summary>
Public Interface IView_TankTask
    Inherits ITankTaskDataHostView
    '作为S和E的视图提供物位字段

    ReadOnly Property fBeginLevel As Double?
    ReadOnly Property fBeginTemperature As Double?
    ReadOnly Property fBeginTGSV As Double?
    ReadOnly Property fBeginTOV As Double?
    ReadOnly Property fBeginWaterLevel As Double?
    ReadOnly Property fBeginWeightInAir As Double?
    ReadOnly Property fEndLevel As Double?
    ReadOnly Property fEndTemperature As Double?
    ReadOnly Property fEndTGSV As Double?
    ReadOnly Property fEndTOV As Double?
    ReadOnly Property fEndWaterLevel As Double?
    ReadOnly Property fEndWeightInAir As Double?
    ReadOnly Property fRefDensity As Double?

End Interface
