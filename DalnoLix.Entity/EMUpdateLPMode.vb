''' <summary>
''' Values are separate bits 1 to 8, so update modes can be combined in a mask.
''' </summary>
Public Enum EMUpdateLPMode
    byCalcLP = 1
    byCompensateLP = 2
    byManualDensity = 4
    byActiveLP = 8
    ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    [mDifferenceRef] = byCompensateLP
    [eByGPU] = byCalcLP
End Enum
