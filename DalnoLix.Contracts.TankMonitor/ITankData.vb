' Defines a tank's real-time data in two layers: ITankDataInfoHostView carries measured and
' computed values with getData and getLevelStatus, and ITankData inherits it and adds cloning,
' comparison, copying and many per-value status strings and timestamps. Readings are nullable
' Decimals, so a missing value stays distinct from zero, while several derived limits are
' read-only Doubles. Holders of the host view read values by property or by field name, and
' holders of ITankData can also take copies with Clone or copyTo.
Imports Lorvinix.Contracts.Share
Imports DalnoLix.Contracts.Base

''' <summary>
''' Interface of Tank real time data.
''' </summary>
Public Interface ITankDataInfoHostView
    Property mTankGID() As Guid
    Property mTankName() As String
    Property mProductName() As String
    Property mProductIndex() As Integer
    ''' <summary>
    ''' Level, water level, temperatures, densities, pressures and volumes are all Decimal?, so
    ''' Nothing means no value and must be checked before arithmetic.
    ''' </summary>
    Property mLevel() As Decimal?
    Property mWaterLevel() As Decimal?
    Property mTemperature() As Decimal?
    Property fTambient() As Decimal?
    Property mObsTemperature() As Decimal?
    Property mObsDensity() As Decimal?
    Property mRefDensity() As Decimal?
    Property mP1() As Decimal?
    Property mP2() As Decimal?
    Property mP3() As Decimal?
    Property fVapourTem() As Decimal?
    Property fMoistrue() As Decimal?
    Property fGTOV() As Decimal?
    Property fHYCorrectionVol() As Decimal?
    Property mTOV() As Decimal?
    Property mWaterVolume() As Decimal?
    Property fGOV() As Decimal?
    Property mVCF() As Decimal?
    Property fGSV() As Decimal?
    Property mNSV() As Decimal?
    Property mTNSV() As Decimal?
    Property mAvaiableRoom() As Decimal?
    Property mAvaiableProduct() As Decimal?
    Property fGrossWeight() As Decimal?
    Property mWeightInAir() As Decimal?
    Property mWeightInVacuo() As Decimal?
    ''' <summary>
    ''' Run status is a plain Integer, not an enum type, so any enum meaning is left to the caller;
    ''' fRunState on ITankData is a separate Integer member.
    ''' </summary>
    Property mRunStatus() As Integer
    Property mUpdateTime() As Date

    ''' <summary>
    ''' These user-data slots are String, while ITankData's mUserData1 to mUserData3 are Decimal?
    ''' and are different members despite the similar names.
    ''' </summary>
    Property fUserData1() As String
    Property fUserData2() As String
    Property fUserData3() As String

    Function getLevelStatus() As Integer

    ''' <summary>
    ''' Values are found by a field-name string and returned as Object, so the caller must cast the
    ''' result, and a misspelt name is not caught at compile time.
    ''' </summary>
    Function getData(ByVal pFieldName As String) As Object
End Interface

''' <summary>
''' Interface of Tank real time and calc data.
''' </summary>
Public Interface ITankData
    Inherits ITankDataInfoHostView

    ''' <summary>
    ''' Clone returns Object, so the result must be cast back to ITankData before use.
    ''' </summary>
    Function Clone() As Object

    Overloads Function CompareTo(ByVal other As ITankData) As Integer


    Function getHimsDensityStatusMessage() As String

#Region "流量数据"
    Property TimeToFillEmpty() As Integer

#End Region

#Region "冗余"
    ''' <summary>
    ''' 磁盘默认第一有效密度
    ''' </summary>
    ''' <returns></returns>
    ReadOnly Property mBindValue 'as object not integer? , avoid invear.
    ''' <summary>
    ''' Pairs with mBindValue above, which has no As clause and so is typed Object; mBindText is its
    ''' String form.
    ''' </summary>
    ReadOnly Property mBindText() As String

    ReadOnly Property mVolumePercent() As Integer
    Property mTankGroup() As Dictionary(Of Guid, String)

    ''' <summary>
    ''' copyTo writes into an existing pNew rather than returning a new object; the three optional
    ''' flags default to False, and a caller sets them to get the history, DB-field-only or
    ''' row-internal variants.
    ''' </summary>
    Sub copyTo(ByVal pNew As ITankData, Optional pForHistory As Boolean = False, Optional pOnlyDBField As Boolean = False, Optional pIncludeRowInternalInfo As Boolean = False)
#End Region

    ''' <summary>
    ''' Each computed quantity keeps its status as a String beside it rather than as an enum code.
    ''' </summary>
    Property fGSVStatus() As String
    Property fGOVStatus() As String
    Property fNSVStatus() As String
    Property fMassCorrectionStatus() As String
    Property fMYStatus() As String
    Property fVolumeFlowStatus() As String
    Property fWeightFlowStatus() As String
    Property fHYCorrectionVolStatus() As String
    Property fGTOVStatus() As String
    Property fObsDensityStatus() As String
    Property fRefDensityStatus() As String
    Property fLevelFlowStatus() As String
    Property fTimeToFillEmptyStatus() As String
    ''' <summary>
    ''' fDisableProduct and the read-only height, safe-limit and volume properties below are Double,
    ''' while ITankConfig holds the matching limits as Decimal, so comparing the two needs an
    ''' explicit conversion.
    ''' </summary>
    ReadOnly Property fDisableProduct() As Double
    '正常密度的死区报警 20170830
    Property fMeasureDensityStatus() As String
    ''' <summary>
    ''' show viewData reason in measureDensity field for test.
    ''' </summary>
    ''' <returns></returns>
    ReadOnly Property fMeasureDensityStatusInfo() As String
    '运维程序改造点，增加可用空间/可用产品量的状态，VB6工程已实现
    Property fAvaiableRoomStatus As String
    Property fAvaiableProductStatus As String

    Property fAlertStatus() As String
    ''' <summary>
    ''' Per-value timestamps are Date? and can be absent; fSaveTime and fUpdateTime are non-nullable
    ''' Date.
    ''' </summary>
    Property fCalcTime() As Date?
    Property fCE() As Decimal?
    Property fCEStatus() As String
    Property fCTShStatus() As String
    Property fDCFStatus() As String
    Property fDCFTime() As Date?
    Property fDisconnection() As Boolean
    Property fDobberLevel() As Decimal?
    Property fDobberStatus() As String
    Property fFloatTrayMassStatus() As String
    Property fFloatTrayVolumeStatus() As String
    Property fFlowTime() As Date?
    Property fGaugeAddress() As Integer
    Property fGaugeStatus() As String
    ReadOnly Property fGaugeStatusMessage() As String
    ReadOnly Property fHeight() As Double
    Property fHIMSDensityStatus() As String
    Property fHIMSDensityTime() As Date?
    Property fInnerExtendString() As String
    ''' <summary>
    ''' Level, volume and weight flows are non-nullable Decimal, unlike the readings, so a missing
    ''' flow cannot be told apart from zero by value alone.
    ''' </summary>
    Property fLevelFlow() As Decimal
    Property fLevelStatus() As String
    ReadOnly Property fLevelStatusExport() As Integer
    ReadOnly Property fLevelStatusMessage() As String
    Property fLevelTime() As Date?
    Property fLevelUI() As Decimal?
    ReadOnly Property fMaxSafeHeight() As Double
    ReadOnly Property fMaxSafeVolume() As Double
    Property fMeasureDensityTime() As Date?
    ReadOnly Property fMinSafeHeight() As Double
    ReadOnly Property fMinSafeVolume() As Double
    Property fMoistrueStatus() As String
    Property fMY() As Decimal?
    ReadOnly Property fObsDensityStatusInfo() As String
    Property fObsDensityTime() As Date?
    Property fObsTemperatureStatus() As String
    Property fObsTemperatureTime() As Date?
    Property fOuterExtendString() As String
    Property fP1Status() As String
    ReadOnly Property fP1StatusInfo() As String
    Property fP1Time() As Date?
    Property fP2Status() As String
    Property fP2Time() As Date?
    Property fP3Time() As Date?
    Property fP7() As Decimal?
    Property fP7Status() As String
    Property fProductIndex() As Integer
    ReadOnly Property fRefDensityStatusInfo() As String
    Property fRefDensityTime() As Date?
    Property fRunState() As Integer
    Property fSaveTime() As Date
    Property fServoDensityStatus() As String
    Property fServoMeasureTime() As Date?
    Property fTambientTempStatus() As String
    Property fTambientTime() As Date?
    ReadOnly Property fTankAllVolume() As Double
    Property fTCStatus() As String
    Property fTemperatureStatus() As String
    Property fTemperatureTime() As Date?
    Property fTGSVStatus() As String
    Property fTotalWeightStatus() As String
    Property fTOVStatus() As String
    Property fTOVUI() As Decimal?
    Property fTrefShellStatus() As String
    Property fTrefShellTime() As Date?
    Property fTrefStatus() As String
    Property fUpdateTime() As Date
    Property fVapourMassInAirStatus() As String
    Property fVapourMassStatus() As String
    Property fVapourPresStatus() As String
    Property fVapourTempStatus() As String
    Property fVapourTempTime() As Date?
    Property fVapourToLiquidVolumnStatus() As String
    Property fVCFStatus() As String
    Property fVCFTime() As Date?
    Property fVolumeFlow() As Decimal
    Property fWaterLevelTime() As Date?
    Property fWaterStatus() As String
    Property fWaterVolumeStatus() As String
    Property fWeightFlow() As Decimal
    Property fWeightInAirStatus() As String
    ReadOnly Property mRunStateText() As String
    Property mTankIndex() As Integer
    Property mUserData1() As Decimal?
    Property mUserData2() As Decimal?
    Property mUserData3() As Decimal?
    ''' <summary>
    ''' Read-only text, while TimeToFillEmpty is a settable Integer with its own status in
    ''' fTimeToFillEmptyStatus.
    ''' </summary>
    ReadOnly Property predictTimeText() As String

End Interface
