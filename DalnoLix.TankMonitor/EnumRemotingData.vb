''' <summary>
''' Remoting data kinds: a communication request and response, plus four hand-entered values.
''' </summary>
Public Enum EnumRemotingData As Integer
    requestCommData = 1
    responseCommData = 2
    enterHandLevel = 3
    enterHandWaterLevel = 4
    enterHandTem = 5
    enterHandRefDensity = 6
End Enum
