''' <summary>
''' Stages of one gauge exchange, numbered 0 to 4 in sequence.
''' </summary>
Public Enum EMGaugeCommunication As Integer
    beginCommunication = 0
    beginRequest = 1
    responseEndRequest = 2
    responseDelay = 3
    noResponse = 4
End Enum
