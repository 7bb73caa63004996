''' <summary>
''' Identifies one scheduled timer by key Guid, creation time, delay and period.
''' </summary>
Public Class DelayTimerConfig
    Public mKeyGID As Guid
    Public mCreateTime As DateTime
    Public mDelayMS As Integer
    Public mPeriodMS As Integer

End Class
