''' <summary>
''' How a record of a tank's additional data (ETTankAdditionalData.fSaveType) was saved.
''' </summary>
Public Enum EMTankAdditionalDataSaveType
    [Default] = 0
End Enum

''' <summary>
''' What a record of a tank's additional data measures (ETTankAdditionalData.fMeasureObjectType):
''' the tank's own data, or an LTD profile.
''' </summary>
Public Enum EMMeasureObjectType
    [Default] = 0
    LTDProfile = 1
End Enum
