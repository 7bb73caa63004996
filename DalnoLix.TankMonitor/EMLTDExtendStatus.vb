''' <summary>
''' Extended status bits of the LTD device; each member is a distinct power of two, so several can
''' be combined with Or and tested with And.
''' </summary>
Public Enum EMLTDExtendStatus As Integer
    mBottomReference = 1
    mLowerSensor = 2
    mUpperSensor = 4
    mInterlock = 8
    mMetric = 16
    mDriveDisable = 32
    mReelAlarmDisable = 64
    mReelAlarm = 128
    mProbeUnCalibrated = 256
    mIntervalTimer = 512
    mProbeAtLiquidLevel = 1024
    mSCNotResponding = 2048
    mBitTestMode = 4096
    mAlarmBitTestMode = 8192
    mSimulatorMode = 16384
End Enum
