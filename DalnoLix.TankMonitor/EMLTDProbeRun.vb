''' <summary>
''' Probe run commands: stop, then up and down at three speeds each.
''' </summary>
Public Enum EMLTDProbeRun As Integer
    emStop = 1
    UpSlow = 2
    UpMedium = 3
    UpFast = 4
    DownSlow = 5
    DownMedium = 6
    DownFast = 7
End Enum
