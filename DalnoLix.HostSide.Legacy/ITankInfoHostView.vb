Imports DalnoLix.ShareModuleV104
Imports DalnoLix.Entity

    ''' <summary>
    ''' ITankInfoHostView, interface to display one frame of data from tank. It combine config information and data information together. These are two related information.
    ''' </summary>
Public Interface ITankInfoHostView
    Inherits ITankConfigInfoHostView, ITankDataInfoHostView

    'Config Interface

    ReadOnly Property mGID() As System.Guid
    ReadOnly Property mTankName() As String
    Function getRunStatusTruly() As EnumTankWorkState

    '-------------------------------------------------
    'ConfigItemProperty, inside defined, or actually only run once for one operation
    ''' <summary> mConfigValue is a readonly. Use it, otherwise false value will base on mConfig interface</summary>
    ReadOnly Property mConfig() As Config_Tank
    ReadOnly Property mData() As TankDataValue
    ReadOnly Property mRunStateSet() As EnumTankWorkState
    ''' <summary>
    ''' Raises the data-received notification for the given kind of change.
    ''' </summary>
    Sub raiseReceiveDataEvent(ByVal pValueType As EnumTankChanged)



    ''' <summary>
    ''' Safe heights are Double here but Decimal in getHeightHSafe and getHeightLSafe; convert
    ''' explicitly before comparing.
    ''' </summary>
    ReadOnly Property mTankMinSafeHeight() As Double
    ReadOnly Property mTankMaxSafeHeight() As Double
    ''' <summary>
    ''' Nullable, so a tank with no servo measurement yet can report Nothing.
    ''' </summary>
    ReadOnly Property fServoMeasureTime() As Nullable(Of Date)


End Interface
