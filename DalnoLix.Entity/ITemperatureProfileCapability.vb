''' <summary>
''' 多温区能力
''' </summary>
''' <remarks></remarks>
Public Interface ITemperatureProfileCapability

End Interface
