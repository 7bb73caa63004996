''' <summary>
''' The gauge data parse attribute as MEF metadata and as callers read it (ATGaugeDataParseAttribute
''' implements it): the entity key, its value type, titles and import level.
''' </summary>
Public Interface IGaugeDataParseAttribute
    Property mEntityKey As String
    Property mValueType As EnumGaugeValueType
    Property mFullTitle As String
    Property mTitle As String
    Property mImportLevel As Integer
    ReadOnly Property realFullTitle As String
    ReadOnly Property mFullTitleWithLevel As String
    Property mSupportCIUName As String()
    Property mRemarkInfo As String
End Interface

''' <summary>
''' The Modbus addressing and register settings of a gauge data entity
''' (ATModbusGaugeDataReceiveEntityAttribute implements it).
''' </summary>
Public Interface IModbusGaugeDataParseAttribute
    Inherits IGaugeDataParseAttribute
    Property mDisableUserDefind As Boolean
    Property mHideInLTDConfigView As Boolean
    Property mExecuteCommand As String
    Property mExcludeFromCycle As Boolean
    Property mRepeat As Boolean
    Property mRepeatNumber As Integer
    Property mRepeatIncrement As Integer
    Property mRepeatKey As String
    Property mAddress As Integer
    Property mAbsouluteAddress As Integer
    Property mIsRelationAddress As Boolean
    Property mStartAddress As Integer
    Property mAddressIntervalByGauge As Integer
    Property mSupportGaugeClass As EnumGaugeClass()
    Property mSupportModbusFunction As EMModbusFunction()
    Function supportWrite() As Boolean
    Property mSupportDataType As EMModbusDataType()
    Function supportFloat() As Boolean
    Property mRegisterNumber As Integer
    Property mDefaultScaling As String
    Property mDefaultOffset As String
    Property mDefaultMin As String
    Property mDefaultMax As String
End Interface

''' <summary>
''' The V1 form of the Modbus gauge data parse attribute (adapterV0ToV1 turns a V0 one into it).
''' </summary>
Public Interface IModbusGaugeDataParseAttributeV1
    Inherits IModbusGaugeDataParseAttribute
End Interface
