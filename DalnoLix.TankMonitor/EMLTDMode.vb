''' <summary>
''' LTD operating modes, each a separate bit value from 1 to 16.
''' </summary>
Public Enum EMLTDMode As Integer
    Manual = 1
    Calibrate = 2
    Auto = 4
    Profile = 8
    TopScan = 16
End Enum
