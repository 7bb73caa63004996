Imports Lorvinix.Contracts.Share
Imports Lorvinix.Contracts.DBProxy
Imports DalnoLix.Contracts.Base

''' <summary>
''' Host view of the Tank.
''' </summary>
Public Interface ITankInfoHostView


    ''' <summary>
    ''' nothing for there is no calc within ITank.
    ''' maybe used by protocol had no gauge, that raise value changed event then tankData aggregation to RealDB.
    ''' </summary>
    ''' <param name="pValueType"></param>
    Sub raiseEventTankDataChanged(ByVal pValueType As Integer)

#Region "罐配置信息接口"
    ReadOnly Property mConfig As ITankConfigInfoHostView
#End Region

#Region "实时数据接口"

    ''' <summary>
    '''  the protocal data and the manual data are mixed together and the rst value/
    ''' </summary>
    ReadOnly Property mData As ITankDataInfoHostView

    ''' <summary>
    ''' Returns Integer, not EnumRunStatus. Still is 0, so after a cast HasFlag(Still) is True for
    ''' every value; compare with equality instead. Adjust (-2048, all bits from 11 up) and
    ''' AutoEmptyLock (1200 = 1024+128+32+16) share no bit with Input (1), Output (2) or Empty (4).
    ''' </summary>
    Function getRunStatusTruly() As Integer

    ''' <summary>
    ''' 储罐状态设置.
    ''' </summary>
    ReadOnly Property mRunStateSet() As Integer
#End Region

#Region "协议数据"

#End Region


#Region "计算数据"
    Function calculate() As ISuccessFailResult
#End Region


#Region "界面显示数据"
    ReadOnly Property mMeasureType As String
    ReadOnly Property mGID As Guid
    ReadOnly Property mTankName As String

    ''' <summary>
    ''' Heights are Double here but Decimal in ITankConfig, so converted values can differ beyond
    ''' about 15 significant digits.
    ''' </summary>
    ReadOnly Property mTankMinSafeHeight As Double
    ReadOnly Property mTankMaxSafeHeight As Double

#End Region

    ReadOnly Property fServoMeasureTime As Date?


    ''' <summary>
    ''' A Sub, so the caller gets no result. getHistoryDataForApp takes the same app GID and three
    ''' user data strings.
    ''' </summary>
    Sub saveHistoryDataForApp(ByVal pAppGID As Guid, ByVal pUserData1 As String, ByVal pUserData2 As String, ByVal pUserData3 As String)
    Function getHistoryDataForApp(ByVal pAppGID As Guid, ByVal pUserData1 As String, ByVal pUserData2 As String, ByVal pUserData3 As String) As ISuccessFailResult(Of ITankHistoryHostView)

    Function setManualValueForAddin(ByVal pValueType As Integer, ByVal pNewValue As Decimal) As ISuccessFailResult

    Function setAllZeroForEmptyFixed() As ISuccessFailResult

End Interface

''' <summary>
''' Host view of the Tank config info.
''' </summary>
Public Interface ITankConfigInfoHostView

    ReadOnly Property mTankGID As Guid
    ReadOnly Property mTankName As String
    ReadOnly Property mTankIndex As Integer
    ReadOnly Property mProductGID As Guid
    ReadOnly Property mVolumeAll As Decimal
    ReadOnly Property mVolumeHSafe As Decimal
    ReadOnly Property mVolumeLSafe As Decimal
    ReadOnly Property mVolumeZeroLevel As Decimal
    ReadOnly Property mHeightAll As Decimal
    ReadOnly Property mHeightHSafe As Decimal
    ReadOnly Property mHeightLSafe As Decimal
    ReadOnly Property mVolumeTableVersion As String

    ReadOnly Property mTankStatus As StatusEnum
    '为了兼容运维系统
    ReadOnly Property emptyLock As Boolean

End Interface


''' <summary>
''' 运行状态.
''' 
''' VB6工程对应的几个状态:
'''   //罐状态
'''  CTH_RUN_STATE_SET_ADJUST            =-2048                      ;
'''  CTH_RUN_STATE_SET_STILL             =0                      ;
'''  CTH_RUN_STATE_SET_INPUT             =1                      ;
'''  CTH_RUN_STATE_SET_OUTPUT            =2                      ;
'''  CTH_RUN_STATE_SET_EMPTY             =4                      ;
'''        CTH_RUN_STATE_AUTO_EMPTY_LOCK       =1200                   ;//自动空罐锁 ,目前运维程序在罐列表也当作一种罐状态

'''</summary>
<Flags()>
Public Enum EnumRunStatus
    ''' <summary>
    ''' 调整
    ''' </summary>
    Adjust = -2048
    ''' <summary>
    ''' 静止.
    ''' </summary>
    Still = 0
    ''' <summary>
    ''' 进罐.
    ''' </summary>
    Input = 1
    ''' <summary>
    ''' 出罐.
    ''' </summary>
    Output = 2
    ''' <summary>
    ''' 空罐.
    ''' </summary>
    Empty = 4

    ''' <summary>
    ''' 自动空罐锁.
    ''' </summary>
    AutoEmptyLock = 1200

#Region "非运维程序"

#End Region

End Enum

''' <summary>
''' 最大最小延时计算类型枚举
''' </summary>
''' 
Public Enum EnumMaxMinType
    ''' <summary>
    ''' Zero means not computed, so a default-initialised value reads as None.
    ''' </summary>
    None = 0 '未计算最大最小值
    Max = 1 '最大值
    Min = 2 '最小值
End Enum

''' <summary>
''' 储罐数据
''' </summary>
Public Interface ITank
    Inherits ITankInfoHostView


#Region "配置接口"
    ''' <summary>
    ''' Shadows hides the base member. A reference typed ITankInfoHostView calls the base mConfig,
    ''' while one typed ITank calls this one, and each needs its own implementation.
    ''' </summary>
    Shadows ReadOnly Property mConfig As ITankConfig
#End Region


    ReadOnly Property iTankConfig() As ITankConfig

    ReadOnly Property iTankConfigOuterExtend() As IEntityOuterExtend


#Region "实时数据接口"

    ''' <summary>
    ''' This is the same Shadows split as mConfig, here between ITankDataInfoHostView and ITankData.
    ''' </summary>
    Shadows ReadOnly Property mData As ITankData

#End Region

    Property mHalt() As Boolean


#Region "计算数据"

#End Region


    'gauges
    Function getMainOrFirstGauge() As ISuccessFailResult(Of IGauge)
End Interface
