''' <summary>
''' Next-step status held in the mStatus field of the result classes: end or continue.
''' </summary>
Public Enum EMNextStep
    nextEnd = 1
    nextContinue = 2
End Enum
