''' <summary>
''' Values are separate bits 1, 2 and 4, so modes can be combined in a mask.
''' </summary>
Public Enum EMLPAmendmentMode
    simpleMode = 1
    activeMode = 2
    historyMode = 4
End Enum
