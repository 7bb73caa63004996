' Combines one tank's configuration and its live data under the tank's GUID and name. It also
' exposes the operations on that tank: recalculation, data-change events, minimum and maximum safe
' heights, history saved and read for each app, manual value entry from add-ins, and zeroing an
' empty tank. Operations that can fail return SuccessFailResult.
Imports DalnoLix.ShareModule
Imports Lorvinix.ShareModule

Public Interface ITankInfoHostView
    ReadOnly Property mConfig As ITankConfigInfoHostView
    ReadOnly Property mData As ITankDataInfoHostView
    ReadOnly Property mMeasureType As String

    ReadOnly Property mGID As Guid
    ReadOnly Property mTankName As String
    Function getRunStatusTruly() As EnumTankWorkState
    ReadOnly Property mRunStateSet As EnumTankWorkState
    Function calculate() As SuccessFailResult
    Sub raiseEventTankDataChanged(pValueType As EMTankDataChanged)

    '最低安全液位
    ReadOnly Property mTankMinSafeHeight As Double
    '最高安全液位
    ReadOnly Property mTankMaxSafeHeight As Double
    '伺服数据测量时间
    ReadOnly Property fServoMeasureTime As DateTime?

    '为应用获取历史
    Sub saveHistoryDataForApp(pAppGID As Guid, pUserData1 As String, pUserData2 As String, pUserData3 As String)
    Function getHistoryDataForApp(pAppGID As Guid, pUserData1 As String, pUserData2 As String, pUserData3 As String) As SuccessFailResult(Of ITankHistoryHostView)

    ''' <summary>
    ''' pValueType is a plain Integer rather than an enum, so the caller must pass a code the
    ''' implementation recognises.
    ''' </summary>
    Function setManualValueForAddin(pValueType As Integer, pNewValue As Decimal) As SuccessFailResult

    Function setAllZeroForEmptyFixed() As SuccessFailResult

End Interface
