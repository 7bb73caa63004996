Imports DalnoLix.ShareModule

''' <summary>
''' Live readings and derived volumes for one tank. Every measured or computed value is
''' nullable, so a missing reading can stay Nothing instead of zero.
''' </summary>
Public Interface ITankDataInfoHostView
    Property mTankGID As Guid               'isaved
    Property mTankName As String            'isaved
    Property mProductName As String         'isaved
    Property mProductIndex As Integer    'isaved
    Property mLevel As Decimal?        'isaved
    Property mWaterLevel As Decimal?   'isaved
    Property mTemperature As Decimal?  'isaved
    Property fTambient As Decimal?            '环境温度
    Property mObsTemperature As Decimal?   'isaved
    Property mObsDensity As Decimal?       'isaved
    Property mRefDensity As Decimal?       'isaved
    Property mP1 As Decimal?           'isaved
    Property mP2 As Decimal?         'isaved
    Property mP3 As Decimal?      'isaved
    Property fVapourTem As Decimal?      '汽相温度
    Property fMoistrue As Decimal?      '湿度

    Property fGTOV As Decimal?  '               毛体积
    Property fHYCorrectionVol As Decimal?  ' 含修约
    Property mTOV As Decimal? 'warningfix        净体积
    Property mWaterVolume As Decimal? 'isaved  '水体积
    Property fGOV As Decimal? '                  总体积
    Property mVCF As Decimal? 'isaved            体积修正系数
    Property fGSV As Decimal? '                  标准体积
    Property mNSV As Decimal? 'isaved            净标准体积
    Property mTGSV As Decimal?
    Property mAvaiableRoom As Decimal?
    Property mAvaiableProduct As Decimal?
    Property fGrossWeight As Decimal? '  总重量
    Property mWeightInAir As Decimal? ' 空气中重量
    Property mWeightInVacuo As Decimal? '真空中重量

    Property mRunStatus As EnumTankWorkState   'isaved
    Property mUpdateTime As DateTime
    ''' <summary>
    ''' Level status is computed through a method rather than held as a property like the other
    ''' fields.
    ''' </summary>
    Function getLevelStatus() As EMDataStatus
    ''' <summary>
    ''' These three text slots match the pUserData arguments of saveHistoryDataForApp.
    ''' </summary>
    Property fUserData1 As String
    Property fUserData2 As String
    Property fUserData3 As String
End Interface
