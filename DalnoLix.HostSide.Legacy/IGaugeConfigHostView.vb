''' <summary>It is define altomatic useage, not achieve yet</summary>
Public Interface IGaugeConfigHostView

    ''' <summary>
    ''' These three Guids identify the gauge, its tank and its comm link; the tank Guid is the same
    ''' kind of key the tank views return.
    ''' </summary>
    Function getGaugeGID() As System.Guid
    Function getTankGID() As System.Guid
    Function getCommGID() As System.Guid

    ''' <summary>
    ''' Type, duty, state and the measure types come back as raw Integer codes rather than enums.
    ''' </summary>
    Function getGaugeAddress() As Integer
    Function getGaugeName() As String
    Function getGaugeType() As Integer
    Function getGaugeDuty() As Integer
    Function getGaugeState() As Integer

    Function getDensityMeasureType() As Integer
    Function getTemMeasureType() As Integer
    Function getPressMeasureType() As Integer
End Interface
