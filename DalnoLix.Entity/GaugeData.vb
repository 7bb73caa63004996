' Holds the live readings of one tank gauge as a database row: level, float, water level,
' temperatures, pressures and multi-point temperatures. Each reading has a DataStatusManage
' object, persisted as a JSON string through a matching status property, and several setters
' ignore new values while that status reports the reading as exceptional or unavailable. Setters
' raise changing and changed notifications, the overridden sendPropertyChanged also updates the
' row state, and key numeric changes raise eKeyDataChanged. Multi-temperature, density and user
' data live in the extend object behind mInnerExtend, and cloning, copying and conversion to the
' Plus and LTD variants all run through cloneTo and copyTo.
Imports System.ComponentModel
Imports Lorvinix.ShareModule
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Contracts
Imports DalnoLix.Contracts.Base
Imports DalnoLix.ShareModule
Imports DalnoLix.Contracts.TankMonitor.V1
Imports DalnoLix.Contracts.TankMonitor
Imports DalnoLix.Contracts.Base.V1
Imports Newtonsoft.Json
Imports EnumGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType

<DBTable("TM_Gauge_Data")> _
Partial Public Class GaugeData
    Inherits EntityFixedNameExtendAbleBase(Of GaugeDataExtend)
    Implements System.ICloneable, IGaugeDataHostView, IGaugeDataV1

    ''' <summary>
    ''' Backing fields for the notifying properties below. The fSPUError, fXPUError and fLP setters
    ''' also write _fErrorTime and _fLPTime directly, so those timestamps change without any
    ''' fErrorTime or fLPTime notification.
    ''' </summary>
    Private _fErrorTime As Nullable(Of DateTime)
    Private _fLP As Nullable(Of Decimal)
    Private _fLPTime As Nullable(Of DateTime)
    ''' <summary>
    ''' Every mTem0Value to mTemFValue setter sets this to True, even when the list is too short for
    ''' the write to take effect. Nothing in this class sets it back to False.
    ''' </summary>
    Public mMultiTemperatureUpdated As Boolean = False
    Private _fGaugeAddress As Integer
    Private _fMasterGauge As Boolean
    Public mFloatMoveSpeed As Integer = 1
    Private _fSPUError As String
    Private _fXPUError As String
    ''' <summary>
    ''' The status objects are kept as public fields. copyTo finds them with Type.GetField using the
    ''' name stored in each ATStatusXString attribute, which only sees public fields. If one is
    ''' renamed or made non-public, copyTo skips its status without any error.
    ''' </summary>
    Public fGaugeStatusX As DataStatusManage
    Private _GaugeStatusTime As Nullable(Of Date)
    Private _fLevel As Nullable(Of Decimal)
    Private _fTempLevel As Nullable(Of Decimal)
    Public fLevelStatusX As DataStatusManage
    Public fTempLevelStatusX As DataStatusManage
    Private _fDobberLevel As Nullable(Of Decimal)
    Public fDobberStatusX As DataStatusManage
    Private _fWaterLevel As Nullable(Of Decimal)
    Public fWaterLevelStatusX As DataStatusManage
    Private _fTemperature As Nullable(Of Decimal)
    Public fTemperatureStatusX As DataStatusManage
    Private _fVapourTemp As Nullable(Of Decimal)
    Public fVapourTempStatusX As DataStatusManage
    Private _fP1 As Nullable(Of Decimal)
    Private _fP2 As Nullable(Of Decimal)
    Private _fP3 As Nullable(Of Decimal)
    Public fP1StatusX As DataStatusManage
    Public fP2StatusX As DataStatusManage
    Public fP3StatusX As DataStatusManage
    Public fCEStatusX As DataStatusManage
    Public fMYStatusX As DataStatusManage
    Public fP7StatusX As DataStatusManage
    Private _fDisconnection As Boolean = False

    ''' <summary>
    ''' Only stamps fUpdateTime. The status objects stay Nothing. The status string getters and
    ''' mStateText read them without a Nothing check, so those objects have to be assigned before
    ''' they are read.
    ''' </summary>
    Sub New()
        fUpdateTime = Date.Now
    End Sub

    ''' <summary>
    ''' Passes the building of the density and temperature lists to the extend, along with whatever
    ''' mGID holds at call time, so fGaugeGID should be set first. Without an extend it returns
    ''' mDoNothing. Any exception becomes a failure result instead of propagating to the caller.
    ''' </summary>
    Public Function init(pServoDensityCount As Integer, pMultiTemperatureCount As Integer) As SuccessFailResult
        Try
            If mInnerExtend IsNot Nothing Then
                Return mInnerExtend.init(mGID, pServoDensityCount, pMultiTemperatureCount)
            End If
            Return SuccessFailResult.mDoNothing
        Catch ex As Exception
            Return SuccessFailResult.createResultByException(ex)
        End Try
    End Function


    ''' <summary>
    ''' Same pattern as init, for the servo density list only. pCanRemove is passed to the extend
    ''' unchanged.
    ''' </summary>
    Public Function initDensityList(pServoDensityCount As Integer, pCanRemove As Boolean) As SuccessFailResult
        Try
            If mInnerExtend IsNot Nothing Then
                Return mInnerExtend.initDensityList(mGID, pServoDensityCount, pCanRemove)
            End If
            Return SuccessFailResult.mDoNothing
        Catch ex As Exception
            Return SuccessFailResult.createResultByException(ex)
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as init, for the multi-temperature list only.
    ''' </summary>
    Public Function initTemperatureList(pMultiTemperatureCount As Integer, pCanRemove As Boolean) As SuccessFailResult
        Try
            If mInnerExtend IsNot Nothing Then
                ' The count is recorded on the extend's mCIU888ExtendData before the list is
                ' rebuilt, so it stays updated even if initTemperatureList then returns a failure.
                mInnerExtend.mCIU888ExtendData.mMultitemperatureNumberOfElements = pMultiTemperatureCount
                Return mInnerExtend.initTemperatureList(mGID, pMultiTemperatureCount, pCanRemove)
            End If
            Return SuccessFailResult.mDoNothing
        Catch ex As Exception
            Return SuccessFailResult.createResultByException(ex)
        End Try
    End Function

    ''' <summary>
    ''' Chains through New(True), so a gauge built with a type always has every status object. The
    ''' enum value is stored in the Integer property fGaugeType.
    ''' </summary>
    Sub New(pGaugeType As EnumGaugeClass)
        Me.New(True)
        fGaugeType = pGaugeType
    End Sub

    ''' <summary>
    ''' With pInitStatusX set to False, no status object is created. With True, each one starts as
    ''' commonStatus with the stateless text and a resource label. The exceptions are
    ''' fTempLevelStatusX, which gets an empty label, and the CE, MY and P7 objects, which get
    ''' literal labels.
    ''' </summary>
    Sub New(pInitStatusX As Boolean)
        Me.New()
        If pInitStatusX Then
            Me.fGaugeStatusX = New ShareModule.DataStatusManage(EMDataStatus.commonStatus, My.Resources.RSTankGaugeEntity.rsStateless, My.Resources.RSTankGaugeEntity.rsGauge)
            Me.fLevelStatusX = New ShareModule.DataStatusManage(EMDataStatus.commonStatus, My.Resources.RSTankGaugeEntity.rsStateless, 0, My.Resources.RSTankGaugeEntity.rsLevel)
            Me.fTempLevelStatusX = New ShareModule.DataStatusManage(EMDataStatus.commonStatus, My.Resources.RSTankGaugeEntity.rsStateless, 0, "")
            Me.fDobberStatusX = New ShareModule.DataStatusManage(EMDataStatus.commonStatus, My.Resources.RSTankGaugeEntity.rsStateless, 0, My.Resources.RSTankGaugeEntity.rsDobber)
            Me.fWaterLevelStatusX = New ShareModule.DataStatusManage(EMDataStatus.commonStatus, My.Resources.RSTankGaugeEntity.rsStateless, My.Resources.RSTankGaugeEntity.rsWaterLevel)
            Me.fTemperatureStatusX = New ShareModule.DataStatusManage(EMDataStatus.commonStatus, My.Resources.RSTankGaugeEntity.rsStateless, 0, My.Resources.RSTankGaugeEntity.rsTemperature)
            Me.fVapourTempStatusX = New ShareModule.DataStatusManage(EMDataStatus.commonStatus, My.Resources.RSTankGaugeEntity.rsStateless, My.Resources.RSTankGaugeEntity.rsGasTemperature)
            Me.fServoDensityStatusX = New ShareModule.DataStatusManage(EMDataStatus.commonStatus, My.Resources.RSTankGaugeEntity.rsStateless, 0, My.Resources.RSTankGaugeEntity.rsServoDensity)
            Me.fMeasureDensityStatusX = New ShareModule.DataStatusManage(EMDataStatus.commonStatus, My.Resources.RSTankGaugeEntity.rsStateless, 0, My.Resources.RSTankGaugeEntity.rsMeasuredDensity)
            Me.fP1StatusX = New ShareModule.DataStatusManage(EMDataStatus.commonStatus, My.Resources.RSTankGaugeEntity.rsStateless, 0, My.Resources.RSTankGaugeEntity.rsGaugeData_fP1)
            Me.fP2StatusX = New ShareModule.DataStatusManage(EMDataStatus.commonStatus, My.Resources.RSTankGaugeEntity.rsStateless, 0, My.Resources.RSTankGaugeEntity.rsGaugeData_fP2)
            Me.fP3StatusX = New ShareModule.DataStatusManage(EMDataStatus.commonStatus, My.Resources.RSTankGaugeEntity.rsStateless, 0, My.Resources.RSTankGaugeEntity.rsGaugeData_fP3)
            Me.fCEStatusX = New ShareModule.DataStatusManage(EMDataStatus.commonStatus, My.Resources.RSTankGaugeEntity.rsStateless, "CE")
            Me.fMYStatusX = New ShareModule.DataStatusManage(EMDataStatus.commonStatus, My.Resources.RSTankGaugeEntity.rsStateless, "MY")
            Me.fP7StatusX = New ShareModule.DataStatusManage(EMDataStatus.commonStatus, My.Resources.RSTankGaugeEntity.rsStateless, "P7")
        End If
    End Sub

    Public Property fGaugeType As Integer

    ''' <summary>
    ''' Reports the gauge-level status only, not the per-reading statuses. It throws
    ''' NullReferenceException while fGaugeStatusX is Nothing.
    ''' </summary>
    Public ReadOnly Property mStateText As String
        Get
            Return fGaugeStatusX.getStatusString()
        End Get
    End Property

    <DBField()>
    Public Property fErrorTime As Nullable(Of DateTime)
        Set(value As Nullable(Of DateTime))
            sendPropertyChanging()
            _fErrorTime = value
            sendPropertyChanged("fErrorTime")
        End Set
        Get
            Return _fErrorTime
        End Get
    End Property

    ''' <summary>
    ''' checkChanged raises eKeyDataChanged before the field is assigned, so a handler that reads
    ''' fLP still sees the old value. _fLPTime is stamped on every assignment, including one with an
    ''' unchanged value.
    ''' </summary>
    Public Property fLP As Nullable(Of Decimal)
        Set(value As Nullable(Of Decimal))
            checkChanged(_fLP, value)
            sendPropertyChanging()
            _fLP = value
            sendPropertyChanged("fLP")
            _fLPTime = Date.Now
        End Set
        Get
            Return _fLP
        End Get
    End Property

    Public Property fLPTime As Nullable(Of DateTime)
        Set(value As Nullable(Of DateTime))
            sendPropertyChanging()
            _fLPTime = value
            sendPropertyChanged("fLPTime")
        End Set
        Get
            Return _fLPTime
        End Get
    End Property

#Region "Multi temperature"
    ''' <summary>
    ''' Pass-through to the extend's list; the row keeps no list of its own. Both accessors need
    ''' mInnerExtend to be set, and the getter returns the same list instance that the extend holds.
    ''' </summary>
    Public Property mMultiTemperature As List(Of MultiTemperatureItem)
        Set(value As List(Of MultiTemperatureItem))
            mInnerExtend.mMultiTemperature = value
        End Set
        Get
            Return mInnerExtend.mMultiTemperature
        End Get
    End Property

    ''' <summary>
    ''' Stored in the extend like mMultiTemperature, so it also needs mInnerExtend to be set.
    ''' </summary>
    Public Property mMultiTemperatureLevelOffset As Nullable(Of Decimal)
        Set(value As Nullable(Of Decimal))
            mInnerExtend.mMultiTemperatureLevelOffset = value
        End Set
        Get
            Return mInnerExtend.mMultiTemperatureLevelOffset
        End Get
    End Property

    Public Property mMultiTemperatureLevelOffsetApply As Boolean

    ''' <summary>
    ''' Strict indexed reader with three checks. A negative index throws
    ''' ArgumentOutOfRangeException. A missing or empty list, or an index past the end, throws
    ''' IndexOutOfRangeException. Example: with four sensors, index 3 returns the fourth value and
    ''' index 4 throws. Because the property is indexed, copyTo never copies it.
    ''' </summary>
    Public Overridable ReadOnly Property mMultiTem(pIndex As Integer) As Nullable(Of Decimal)
        Get
            If pIndex < 0 Then Throw New ArgumentOutOfRangeException(My.Resources.RSTankGaugeEntity.rsMultipointTemIndexCannotLess0)
            If mMultiTemperature Is Nothing OrElse mMultiTemperature.Count = 0 Then Throw New IndexOutOfRangeException(My.Resources.RSTankGaugeEntity.rsMultipointTemListCannotEmpty)
            If pIndex >= mMultiTemperature.Count Then Throw New IndexOutOfRangeException(My.Resources.RSTankGaugeEntity.rsMultipointTemIndexOutRange)
            Return mMultiTemperature(pIndex).mValue
        End Get
    End Property

    ''' <summary>
    ''' Same bounds checks as mMultiTem, but it returns the sensor's mInstallHeight instead of its
    ''' value.
    ''' </summary>
    Public Overridable ReadOnly Property mMultiTemLevel(pIndex As Integer) As Nullable(Of Decimal)
        Get
            If pIndex < 0 Then Throw New ArgumentOutOfRangeException(My.Resources.RSTankGaugeEntity.rsMultipointTemIndexCannotLess0)
            If mMultiTemperature Is Nothing OrElse mMultiTemperature.Count = 0 Then Throw New IndexOutOfRangeException(My.Resources.RSTankGaugeEntity.rsMultipointTemListCannotEmpty)
            If pIndex >= mMultiTemperature.Count Then Throw New IndexOutOfRangeException(My.Resources.RSTankGaugeEntity.rsMultipointTemIndexOutRange)
            Return mMultiTemperature(pIndex).mInstallHeight
        End Get
    End Property

    ''' <summary>
    ''' Fixed-slot accessors for up to 16 sensors, read-only over Modbus registers: mTem0Value to
    ''' mTem9Value cover slots 0 to 9. Unlike mMultiTem, they return Nothing past the end of the
    ''' list. Example: with three sensors, mTem3Value reads Nothing and a write to it is dropped,
    ''' yet mMultiTemperatureUpdated is still set True.
    ''' </summary>
    <ATUnit(EMUnitClass.ucTemperature)>
    <GaugeData("{rsMultipointTemV1}", EnumGaugeValueType.ctMultiTemperature1, mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters, EMModbusFunction.wordReadOnlyInputRegisters})>
    Public Property mTem0Value As Nullable(Of Decimal)
        Get
            If mMultiTemperature.Count <= 0 Then Return Nothing
            Return mMultiTemperature(0).mValue
        End Get
        Set(value As Nullable(Of Decimal))
            If mMultiTemperature.Count > 0 Then mMultiTemperature(0).mValue = value
            mMultiTemperatureUpdated = True
        End Set
    End Property

    <GaugeData("{rsMultipointTemV2}", EnumGaugeValueType.ctMultiTemperature2, mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters, EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucTemperature)>
    Public Property mTem1Value As Nullable(Of Decimal)
        Get
            If mMultiTemperature.Count <= 1 Then Return Nothing
            Return mMultiTemperature(1).mValue
        End Get
        Set(value As Nullable(Of Decimal))
            If mMultiTemperature.Count > 1 Then mMultiTemperature(1).mValue = value
            mMultiTemperatureUpdated = True
        End Set
    End Property

    <GaugeData("{rsMultipointTemV3}", EnumGaugeValueType.ctMultiTemperature3, mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters, EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucTemperature)>
    Public Property mTem2Value As Nullable(Of Decimal)
        Get
            If mMultiTemperature.Count <= 2 Then Return Nothing
            Return mMultiTemperature(2).mValue
        End Get
        Set(value As Nullable(Of Decimal))
            If mMultiTemperature.Count > 2 Then mMultiTemperature(2).mValue = value
            mMultiTemperatureUpdated = True
        End Set
    End Property

    <GaugeData("{rsMultipointTemV4}", EnumGaugeValueType.ctMultiTemperature4, mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters, EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucTemperature)>
    Public Property mTem3Value As Nullable(Of Decimal)
        Get
            If mMultiTemperature.Count <= 3 Then Return Nothing
            Return mMultiTemperature(3).mValue
        End Get
        Set(value As Nullable(Of Decimal))
            If mMultiTemperature.Count > 3 Then mMultiTemperature(3).mValue = value
            mMultiTemperatureUpdated = True
        End Set
    End Property

    <GaugeData("{rsMultipointTemV5}", EnumGaugeValueType.ctMultiTemperature5, mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters, EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucTemperature)>
    Public Property mTem4Value As Nullable(Of Decimal)
        Get
            If mMultiTemperature.Count <= 4 Then Return Nothing
            Return mMultiTemperature(4).mValue
        End Get
        Set(value As Nullable(Of Decimal))
            If mMultiTemperature.Count > 4 Then mMultiTemperature(4).mValue = value
            mMultiTemperatureUpdated = True
        End Set
    End Property

    <GaugeData("{rsMultipointTemV6}", EnumGaugeValueType.ctMultiTemperature6, mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters, EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucTemperature)>
    Public Property mTem5Value As Nullable(Of Decimal)
        Get
            If mMultiTemperature.Count <= 5 Then Return Nothing
            Return mMultiTemperature(5).mValue
        End Get
        Set(value As Nullable(Of Decimal))
            If mMultiTemperature.Count > 5 Then mMultiTemperature(5).mValue = value
            mMultiTemperatureUpdated = True
        End Set
    End Property

    <GaugeData("{rsMultipointTemV7}", EnumGaugeValueType.ctMultiTemperature7, mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters, EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucTemperature)>
    Public Property mTem6Value As Nullable(Of Decimal)
        Get
            If mMultiTemperature.Count <= 6 Then Return Nothing
            Return mMultiTemperature(6).mValue
        End Get
        Set(value As Nullable(Of Decimal))
            If mMultiTemperature.Count > 6 Then mMultiTemperature(6).mValue = value
            mMultiTemperatureUpdated = True
        End Set
    End Property

    <GaugeData("{rsMultipointTemV8}", EnumGaugeValueType.ctMultiTemperature8, mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters, EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucTemperature)>
    Public Property mTem7Value As Nullable(Of Decimal)
        Get
            If mMultiTemperature.Count <= 7 Then Return Nothing
            Return mMultiTemperature(7).mValue
        End Get
        Set(value As Nullable(Of Decimal))
            If mMultiTemperature.Count > 7 Then mMultiTemperature(7).mValue = value
            mMultiTemperatureUpdated = True
        End Set
    End Property

    <GaugeData("{rsMultipointTemV9}", EnumGaugeValueType.ctMultiTemperature9, mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters, EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucTemperature)>
    Public Property mTem8Value As Nullable(Of Decimal)
        Get
            If mMultiTemperature.Count <= 8 Then Return Nothing
            Return mMultiTemperature(8).mValue
        End Get
        Set(value As Nullable(Of Decimal))
            If mMultiTemperature.Count > 8 Then mMultiTemperature(8).mValue = value
            mMultiTemperatureUpdated = True
        End Set
    End Property

    <GaugeData("{rsMultipointTemV10}", EnumGaugeValueType.ctMultiTemperature10, mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters, EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucTemperature)>
    Public Property mTem9Value As Nullable(Of Decimal)
        Get
            If mMultiTemperature.Count <= 9 Then Return Nothing
            Return mMultiTemperature(9).mValue
        End Get
        Set(value As Nullable(Of Decimal))
            If mMultiTemperature.Count > 9 Then mMultiTemperature(9).mValue = value
            mMultiTemperatureUpdated = True
        End Set
    End Property

    ''' <summary>
    ''' mTemAValue is slot 10, and the letter names continue up to mTemFValue at slot 15. Sensors
    ''' after the sixteenth can only be reached through mMultiTemperature or mMultiTem.
    ''' </summary>
    <GaugeData("{rsMultipointTemV11}", EnumGaugeValueType.ctMultiTemperature11, mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters, EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucTemperature)>
    Public Property mTemAValue As Nullable(Of Decimal)
        Get
            If mMultiTemperature.Count <= 10 Then Return Nothing
            Return mMultiTemperature(10).mValue
        End Get
        Set(value As Nullable(Of Decimal))
            If mMultiTemperature.Count > 10 Then mMultiTemperature(10).mValue = value
            mMultiTemperatureUpdated = True
        End Set
    End Property

    <GaugeData("{rsMultipointTemV12}", EnumGaugeValueType.ctMultiTemperature12, mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters, EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucTemperature)>
    Public Property mTemBValue As Nullable(Of Decimal)
        Get
            If mMultiTemperature.Count <= 11 Then Return Nothing
            Return mMultiTemperature(11).mValue
        End Get
        Set(value As Nullable(Of Decimal))
            If mMultiTemperature.Count > 11 Then mMultiTemperature(11).mValue = value
            mMultiTemperatureUpdated = True
        End Set
    End Property

    <GaugeData("{rsMultipointTemV13}", EnumGaugeValueType.ctMultiTemperature13, mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters, EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucTemperature)>
    Public Property mTemCValue As Nullable(Of Decimal)
        Get
            If mMultiTemperature.Count <= 12 Then Return Nothing
            Return mMultiTemperature(12).mValue
        End Get
        Set(value As Nullable(Of Decimal))
            If mMultiTemperature.Count > 12 Then mMultiTemperature(12).mValue = value
            mMultiTemperatureUpdated = True
        End Set
    End Property

    <GaugeData("{rsMultipointTemV14}", EnumGaugeValueType.ctMultiTemperature14, mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters, EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucTemperature)>
    Public Property mTemDValue As Nullable(Of Decimal)
        Get
            If mMultiTemperature.Count <= 13 Then Return Nothing
            Return mMultiTemperature(13).mValue
        End Get
        Set(value As Nullable(Of Decimal))
            If mMultiTemperature.Count > 13 Then mMultiTemperature(13).mValue = value
            mMultiTemperatureUpdated = True
        End Set
    End Property

    <GaugeData("{rsMultipointTemV15}", EnumGaugeValueType.ctMultiTemperature15, mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters, EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucTemperature)>
    Public Property mTemEValue As Nullable(Of Decimal)
        Get
            If mMultiTemperature.Count <= 14 Then Return Nothing
            Return mMultiTemperature(14).mValue
        End Get
        Set(value As Nullable(Of Decimal))
            If mMultiTemperature.Count > 14 Then mMultiTemperature(14).mValue = value
            mMultiTemperatureUpdated = True
        End Set
    End Property

    <GaugeData("{rsMultipointTemV16}", EnumGaugeValueType.ctMultiTemperature16, mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters, EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucTemperature)>
    Public Property mTemFValue As Nullable(Of Decimal)
        Get
            If mMultiTemperature.Count <= 15 Then Return Nothing
            Return mMultiTemperature(15).mValue
        End Get
        Set(value As Nullable(Of Decimal))
            If mMultiTemperature.Count > 15 Then mMultiTemperature(15).mValue = value
            mMultiTemperatureUpdated = True
        End Set
    End Property

    Public Property fMultiTemTime As Nullable(Of DateTime)

    ''' <summary>
    ''' The average-temperature figures are DB fields on the row itself, not in the extend, and
    ''' nothing in this class computes them.
    ''' </summary>
    <DBField()>
    Public Property mAvgTemperature As Nullable(Of Decimal)

    <DBField()>
    Public Property mAvgTemInstallLocation As Nullable(Of Decimal)

    <DBField()>
    Public Property mAvgTemMIValue As Nullable(Of Decimal)

    <DBField()>
    Public Property mAvgTemInstallHeight As Nullable(Of Decimal)
#End Region

#Region "Float"
    ''' <summary>
    ''' True when the float differs from the level by more than 5 either way, or when the float
    ''' status reports an action. Both tests apply only while the level status is not manual. A
    ''' missing level counts as 0, and a missing float always gives False. Example: level 1000 and
    ''' float 1007.5 give a difference of 7.5, so True; the same readings under a manual level
    ''' status give False.
    ''' </summary>
    Public Overridable ReadOnly Property mFloatMoving As Boolean
        Get
            If Not fDobberLevel.HasValue Then Return False
            If Not fLevelStatusX.isManualStatus() Then
                If Math.Abs(fLevel.GetValueOrDefault(0.0D) - fDobberLevel.GetValueOrDefault(0.0D)) > 5D Then Return True
                If fDobberStatusX.isActionStatus() Then Return True
            End If
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Same 5-unit test as mFloatMoving, but without the manual or action status checks. Example:
    ''' level Nothing and float 8 give 0 minus 8 = 8, so True; a float of 4 gives False.
    ''' </summary>
    Public Overridable ReadOnly Property mNeedShowFloat As Boolean
        Get
            If Not fDobberLevel.HasValue Then Return False
            If Math.Abs(fLevel.GetValueOrDefault(0.0D) - fDobberLevel.GetValueOrDefault(0.0D)) > 5D Then Return True
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Returns the last direction recorded by OnfDobberLevelChanging. It keeps its value when the
    ''' float stops or when either reading is missing.
    ''' </summary>
    Public Overridable ReadOnly Property mFloatMoveUp As Boolean
        Get
            Return _FloatMoveUp
        End Get
    End Property
#End Region

#Region "Gauge header info"
    ''' <summary>
    ''' The key is stored in the base class's mGID rather than in a field here. It is therefore the
    ''' same id that the init methods pass to the extend.
    ''' </summary>
    <DBField(), DBKey()>
    Public Property fGaugeGID As Guid Implements IGaugeBase.fGaugeGID
        Set(value As Guid)
            sendPropertyChanging()
            MyBase.mGID = value
            sendPropertyChanged("fGaugeGID")
        End Set
        Get
            Return MyBase.mGID
        End Get
    End Property

    Public Property fTankGID As Guid Implements IHaveConnectionStartup.fTankGID,
        DalnoLix.Contracts.ITank.fTankGID

    Public Property fCommGID As Guid Implements IHaveConnectionStartup.fCommGID

    Public Property fGaugeAddress As Integer
        Set(value As Integer)
            sendPropertyChanging()
            _fGaugeAddress = value
            sendPropertyChanged("fGaugeAddress")
        End Set
        Get
            Return _fGaugeAddress
        End Get
    End Property

    ''' <summary>
    ''' 是否是主gauge，多gauge用
    ''' </summary>
    ''' <returns></returns>
    Public Property fMasterGauge As Boolean
        Set(value As Boolean)
            sendPropertyChanging()
            _fMasterGauge = value
            sendPropertyChanged("fMasterGauge")
        End Set
        Get
            Return _fMasterGauge
        End Get
    End Property

#Region "gauge State info"
    ''' <summary>
    ''' Persisted form of fGaugeStatusX. The getter serializes the object to JSON. The setter
    ''' replaces the whole object with one deserialized from the text, so code still holding the old
    ''' object keeps a detached instance. The attribute names the field that copyTo uses for this
    ''' property.
    ''' </summary>
    <DBField(500)> _
     <ATStatusXString("fGaugeStatusX")> _
    Public Overridable Property fGaugeStatus As String Implements IGaugeBase.fGaugeStatus
        Get
            Return Me.fGaugeStatusX.toJsonString
        End Get
        Set(value As String)
            sendPropertyChanging()
            fGaugeStatusX = DataStatusAssist.deserialize(value)
            sendPropertyChanged("fGaugeStatus")
        End Set
    End Property

    ''' <summary>
    ''' Exposes only the numeric value status for export; the status text and time are not included.
    ''' </summary>
    <ExportData("{rsGaugeStatus}", EMExportDataAttribute.emNumber, mOPCTagName:="GaugeStatus")> Public ReadOnly Property fGaugeStatusExpert As EMDataStatus
        Get
            Return fGaugeStatusX.mValueStatus
        End Get
    End Property

    ''' <summary>
    ''' 状态记录了更新时间
    ''' </summary>
    ''' <remarks></remarks>
    Public Property fGaugeStatusTime As Nullable(Of Date)
        Set(value As Nullable(Of Date))
            ' Raises only the changed notification; unlike most setters here, it does not call
            ' sendPropertyChanging.
            _GaugeStatusTime = value
            sendPropertyChanged("fGaugeStatusTime")
        End Set
        Get
            Return _GaugeStatusTime
        End Get
    End Property
#End Region

#Region "液位data&state"
    ''' <summary>
    ''' Has no field of its own: the time lives in fLevelStatusX.mValueTime. Assigning fLevelStatus
    ''' swaps the status object and so also replaces the level time. With no status object, a write
    ''' is lost and the getter returns Nothing.
    ''' </summary>
    Public Property fLevelTime As Nullable(Of DateTime) Implements IGaugeBase.fLevelTime
        Set(value As Nullable(Of DateTime))
            If fLevelStatusX IsNot Nothing Then
                fLevelStatusX.mValueTime = value
            End If
            sendPropertyChanged("fLevelTime")
        End Set
        Get
            If fLevelStatusX IsNot Nothing Then
                Return fLevelStatusX.mValueTime
            End If
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Raises eKeyDataChanged before storing the value. Unlike fWaterLevel and the temperature
    ''' setters, it leaves fLevelTime untouched.
    ''' </summary>
    <GaugeData("{rsGaugeData_fLevel}", EnumGaugeValueType.level)>
    Public Property fLevel As Nullable(Of Decimal) Implements IGaugeBase.fLevel
        Set(value As Nullable(Of Decimal))
            checkChanged(_fLevel, value)
            OnfLevelChanging(value)
            sendPropertyChanging()
            _fLevel = value
            sendPropertyChanged("fLevel")

        End Set
        Get
            Return _fLevel
        End Get
    End Property

    ''' <summary>
    ''' Calls the same level-changing hook as fLevel but not checkChanged, so changing it never
    ''' raises eKeyDataChanged.
    ''' </summary>
    Public Property fTempLevel As Nullable(Of Decimal)
        Set(value As Nullable(Of Decimal))
            OnfLevelChanging(value)
            sendPropertyChanging()
            _fTempLevel = value
            sendPropertyChanged("fTempLevel")
        End Set
        Get
            Return _fTempLevel
        End Get
    End Property

    ''' <summary>
    ''' Same JSON round-trip as fGaugeStatus. Replacing the object here also replaces the value time
    ''' that fLevelTime reads.
    ''' </summary>
    <DBField(500)> _
    <ATStatusXString("fLevelStatusX")> _
    Public Property fLevelStatus As String Implements IGaugeBase.fLevelStatus
        Get
            Return Me.fLevelStatusX.toJsonString
        End Get
        Set(value As String)
            sendPropertyChanging()
            fLevelStatusX = DataStatusAssist.deserialize(value)
            sendPropertyChanged("fLevelStatus")
        End Set
    End Property
    <ExportData("{rsLevelStatus}", EMExportDataAttribute.emNumber, mOPCTagName:="LevelStatus")> Public ReadOnly Property fLevelStatusExport As EMDataStatus
        Get
            Return fLevelStatusX.mValueStatus
        End Get
    End Property

#End Region
    ''' <summary>
    ''' OnfDobberLevelChanging must run before the field is overwritten, because it compares the
    ''' incoming value with the stored one to set the move direction. No key-data event is raised
    ''' for the float.
    ''' </summary>
    Public Property fDobberLevel As Nullable(Of Decimal) Implements IGaugeBase.fDobberLevel
        Set(value As Nullable(Of Decimal))
            OnfDobberLevelChanging(value)
            sendPropertyChanging()
            _fDobberLevel = value
            sendPropertyChanged("fDobberLevel")
        End Set
        Get
            Return _fDobberLevel
        End Get
    End Property

    <SRReplaceDisplayName(GetType(My.Resources.RSTankGaugeEntity), "{rsDobber}{rsEmptyOrSpace}{rsStatus}")>
    <ATStatusXString("fDobberStatusX")> <DBField(500)> _
    Public Property fDobberStatus As String Implements IGaugeBase.fDobberStatus
        Get
            Return Me.fDobberStatusX.toJsonString
        End Get
        Set(value As String)
            sendPropertyChanging()
            fDobberStatusX = DataStatusAssist.deserialize(value)
            sendPropertyChanged("fDobberStatus")
        End Set
    End Property

    <GaugeData("{rsGaugeData_fWaterLevel}", EnumGaugeValueType.waterLevel)>
    Public Property fWaterLevel As Nullable(Of Decimal) Implements IGaugeBase.fWaterLevel
        Set(value As Nullable(Of Decimal))
            ' While containStatus is True for the combined exceptionValue and unavailable mask,
            ' the write is ignored entirely: no event, no notification and no timestamp. With no
            ' status object, the write always goes through. The timestamp is refreshed even when
            ' the value is unchanged.
            If Me.fWaterLevelStatusX Is Nothing OrElse Not Me.fWaterLevelStatusX.containStatus(EMDataStatus.exceptionValue Or EMDataStatus.unavailable) Then
                checkChanged(_fWaterLevel, value)
                sendPropertyChanging()
                _fWaterLevel = value
                sendPropertyChanged("fWaterLevel")
                fWaterLevelTime = Date.Now
            End If
        End Set
        Get
            Return _fWaterLevel
        End Get
    End Property
    ''' <summary>
    ''' Backed by fWaterLevelStatusX.mValueTime, like fLevelTime. It raises no notification, and a
    ''' write is lost when no status object exists.
    ''' </summary>
    Public Property fWaterLevelTime As Nullable(Of DateTime)
        Set(value As Nullable(Of DateTime))
            If fWaterLevelStatusX IsNot Nothing Then
                fWaterLevelStatusX.mValueTime = value
            End If
        End Set
        Get
            If fWaterLevelStatusX IsNot Nothing Then
                Return fWaterLevelStatusX.mValueTime
            End If
            Return Nothing
        End Get
    End Property
    <DBField(500)>
    <ATStatusXString("fWaterLevelStatusX")>
    Public Property fWaterLevelStatus As String Implements IGaugeBase.fWaterLevelStatus
        Get
            Return Me.fWaterLevelStatusX.toJsonString
        End Get
        Set(value As String)
            sendPropertyChanging()
            fWaterLevelStatusX = DataStatusAssist.deserialize(value)
            sendPropertyChanged("fWaterLevelStatus")
        End Set
    End Property

    Public Overridable Property fTambient As Nullable(Of Decimal)
    Public Overridable Property fTrefShell As Nullable(Of Decimal)

    <GaugeData("{rsGaugeData_fTemperature}", EnumGaugeValueType.temperature)>
    Public Property fTemperature As Nullable(Of Decimal)
        Set(value As Nullable(Of Decimal))
            ' Same status gate as fWaterLevel. Here the timestamp goes to the plain auto property
            ' fTemperatureTime, so it is kept even without a status object.
            If Me.fTemperatureStatusX Is Nothing OrElse Not Me.fTemperatureStatusX.containStatus(EMDataStatus.exceptionValue Or EMDataStatus.unavailable) Then
                checkChanged(_fTemperature, value)
                sendPropertyChanging()
                _fTemperature = value
                sendPropertyChanged("fTemperature")
                Me.fTemperatureTime = Date.Now
            End If
        End Set
        Get
            Return _fTemperature
        End Get
    End Property

    Public Property fTemperatureTime As Nullable(Of DateTime)
    <DBField(500)>
    <ATStatusXString("fTemperatureStatusX")>
    Public Property fTemperatureStatus As String Implements IGaugeBase.fTemperatureStatus
        Get
            Return Me.fTemperatureStatusX.toJsonString
        End Get
        Set(value As String)
            sendPropertyChanging()
            fTemperatureStatusX = DataStatusAssist.deserialize(value)
            sendPropertyChanged("fTemperatureStatus")
        End Set
    End Property

    Public Property fVapourTemp As Nullable(Of Decimal)
        Set(value As Nullable(Of Decimal))
            ' Same gate as fTemperature, stamping fVapourTemTime on each accepted write.
            If Me.fVapourTempStatusX Is Nothing OrElse Not Me.fVapourTempStatusX.containStatus(EMDataStatus.exceptionValue Or EMDataStatus.unavailable) Then
                checkChanged(_fVapourTemp, value)
                sendPropertyChanging()
                _fVapourTemp = value
                sendPropertyChanged("fVapourTemp")
                Me.fVapourTemTime = Date.Now
            End If
        End Set
        Get
            Return _fVapourTemp
        End Get
    End Property

    Public Property fVapourTemTime As Nullable(Of DateTime)
    <ATStatusXString("fVapourTempStatusX")>
    <DBField(500)>
    Public Property fVapourTempStatus As String Implements IGaugeBase.fVapourTempStatus
        Get
            Return Me.fVapourTempStatusX.toJsonString
        End Get
        Set(value As String)
            sendPropertyChanging()
            fVapourTempStatusX = DataStatusAssist.deserialize(value)
            sendPropertyChanged("fVapourTempStatus")
        End Set
    End Property

    <SRDisplayName(GetType(My.Resources.RSTankGaugeEntity), "rsGaugeData_fShellTemperatures")>
    <ATImportData()>
    <ATUnit(EMUnitClass.ucTemperature)>
    <GaugeData("{rsGaugeData_fShellTemperatures}", EnumGaugeValueType.ctShellTemperatures, mSupportGaugeClass:=EnumGaugeClass.gcSmartRadarFlexline, mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters, EMModbusFunction.wordReadOnlyInputRegisters}, mIsExtend:=True, mExtendKey:="ShellTemperature")>
    Public Property fShellTemperatures As Nullable(Of Decimal)
        Get
            Return Nothing
        End Get
        Set(value As Nullable(Of Decimal))
            sendPropertyChanging()
            sendPropertyChanged("fShellTemperatures")
        End Set
    End Property

    Public Property fP1 As Nullable(Of Decimal)
        Set(value As Nullable(Of Decimal))
            ' Same gate as fTemperature. An accepted write stamps fP1Time.
            If Me.fP1StatusX Is Nothing OrElse Not Me.fP1StatusX.containStatus(EMDataStatus.exceptionValue Or EMDataStatus.unavailable) Then
                checkChanged(_fP1, value)
                sendPropertyChanging()
                _fP1 = value
                sendPropertyChanged("fP1")
                fP1Time = Date.Now
            End If
        End Set
        Get
            Return _fP1
        End Get
    End Property
    Public Property fP1Time As Nullable(Of DateTime)
    <DBField(500)> _
     <ATStatusXString("fP1StatusX")>
    Public Property fP1Status As String Implements IGaugeBase.fP1Status
        Get
            Return Me.fP1StatusX.toJsonString
        End Get
        Set(value As String)
            sendPropertyChanging()
            fP1StatusX = DataStatusAssist.deserialize(value)
            sendPropertyChanged("fP1Status")
        End Set
    End Property

    <DBField(500)> _
    <ATStatusXString("fP2StatusX")> _
    Public Property fP2Status As String Implements IGaugeBase.fP2Status
        Get
            Return Me.fP2StatusX.toJsonString
        End Get
        Set(value As String)
            sendPropertyChanging()
            fP2StatusX = DataStatusAssist.deserialize(value)
            sendPropertyChanged("fP2Status")
        End Set
    End Property

    ''' <summary>
    ''' This setter has no status gate: the value and fP2Time are written whatever fP2StatusX holds.
    ''' </summary>
    Public Property fP2 As Nullable(Of Decimal)
        Set(value As Nullable(Of Decimal))
            checkChanged(_fP2, value)
            sendPropertyChanging()
            _fP2 = value
            sendPropertyChanged("fP2")
            fP2Time = Date.Now
        End Set
        Get
            Return _fP2
        End Get
    End Property
    Public Property fP2Time As Nullable(Of DateTime)

    <DBField(500)>
    <ATStatusXString("fP3StatusX")>
    Public Property fP3Status As String Implements IGaugeBase.fP3Status
        Get
            Return Me.fP3StatusX.toJsonString
        End Get
        Set(value As String)
            sendPropertyChanging()
            fP3StatusX = DataStatusAssist.deserialize(value)
            sendPropertyChanged("fP3Status")
        End Set
    End Property
    Public Property fP3 As Nullable(Of Decimal)
        Set(value As Nullable(Of Decimal))
            ' Gated like fP1, but the status object is read without a Nothing check, so fP3StatusX
            ' must exist before fP3 is assigned.
            If Not Me.fP3StatusX.containStatus(EMDataStatus.exceptionValue Or EMDataStatus.unavailable) Then
                checkChanged(_fP3, value)
                sendPropertyChanging()
                _fP3 = value
                sendPropertyChanged("fP3")
                fP3Time = Date.Now
            End If
        End Set
        Get
            Return _fP3
        End Get
    End Property
    Public Property fP3Time As Nullable(Of DateTime)
    ''' <summary>
    ''' Plain stored value. ATStatusXValue links it by name to the fCEStatusX field.
    ''' </summary>
    <ATImportData()>
    <ATStatusXValue("fCEStatusX")>
    <DBField()>
    <ATUnit(EMUnitClass.ucCurrent)>
    <GaugeData("CE", EnumGaugeValueType.ctCE, mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters, EMModbusFunction.wordReadOnlyInputRegisters})>
    Public Property fCE As Decimal?
    <DBField(500)>
    <ATStatusXString("fCEStatusX")>
    Public Overridable Property fCEStatus As String Implements IGaugeBase.fCEStatus
        Get
            Return Me.fCEStatusX.toJsonString
        End Get
        Set(value As String)
            sendPropertyChanging()
            fCEStatusX = DataStatusAssist.deserialize(value)
            sendPropertyChanged("fCEStatus")
        End Set
    End Property

    <ATImportData()>
    <ATStatusXValue("fMYStatusX")>
    <DBField()>
    <ATUnit(EMUnitClass.ucCurrent)>
    <GaugeData("MY", EnumGaugeValueType.ctMY, mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters, EMModbusFunction.wordReadOnlyInputRegisters})>
    Public Property fMY As Decimal?

    <DBField(500)>
    <ATStatusXString("fMYStatusX")>
    Public Overridable Property fMYStatus As String Implements IGaugeBase.fMYStatus
        Get
            Return Me.fMYStatusX.toJsonString
        End Get
        Set(value As String)
            sendPropertyChanging()
            fMYStatusX = DataStatusAssist.deserialize(value)
            sendPropertyChanged("fMYStatus")
        End Set
    End Property

    ''' <summary>
    ''' Unlike fCE and fMY, this value carries no attributes and is not a DB field; only its status
    ''' string is persisted.
    ''' </summary>
    Public Property fP7 As Nullable(Of Decimal)
    <DBField(500)>
    <ATStatusXString("fP7StatusX")>
    Public Overridable Property fP7Status As String Implements IGaugeBase.fP7Status
        Get
            Return Me.fP7StatusX.toJsonString
        End Get
        Set(value As String)
            sendPropertyChanging()
            fP7StatusX = DataStatusAssist.deserialize(value)
            sendPropertyChanged("fP7Status")
        End Set
    End Property

    '----------------------Body error info-------------------------
    <DBField(mAllowNull:=True)>
    Public Property fSPUError As String
        Set(value As String)
            ' Each assignment stamps the error time on the backing field, even when the text is
            ' the same or Nothing, so no fErrorTime notification follows. fXPUError below behaves
            ' the same way.
            sendPropertyChanging()
            _fSPUError = value
            sendPropertyChanged("fSPUError")
            _fErrorTime = Date.Now
        End Set
        Get
            Return _fSPUError
        End Get
    End Property

    <DBField(mAllowNull:=True)>
    Public Property fXPUError As String
        Set(value As String)
            sendPropertyChanging()
            _fXPUError = value
            sendPropertyChanged("fXPUError")
            _fErrorTime = Date.Now
        End Set
        Get
            Return _fXPUError
        End Get
    End Property

    ''' <summary>
    ''' Raises only the changed notification; no changing notification comes before it.
    ''' </summary>
    Public Overridable Property fDisconnection As Boolean
        Set(value As Boolean)
            _fDisconnection = value
            sendPropertyChanged("fDisconnection")
        End Set
        Get
            Return _fDisconnection
        End Get
    End Property

    <ATIgnore()>
    Public Property mUserData1 As Nullable(Of Decimal)
        Set(value As Nullable(Of Decimal))
            ' Reads of mUserData1 to mUserData3 return Nothing when there is no extend, but writes
            ' go straight to mInnerExtend, so it must be set before writing.
            mInnerExtend.mUserData1 = value
        End Set
        Get
            If mInnerExtend Is Nothing Then Return Nothing
            Return mInnerExtend.mUserData1
        End Get
    End Property

    <ATIgnore()>
    Public Property mUserData2 As Nullable(Of Decimal)
        Set(value As Nullable(Of Decimal))
            mInnerExtend.mUserData2 = value
        End Set
        Get
            If mInnerExtend Is Nothing Then Return Nothing
            Return mInnerExtend.mUserData2
        End Get
    End Property

    <ATIgnore()>
    Public Property mUserData3 As Nullable(Of Decimal)
        Set(value As Nullable(Of Decimal))
            mInnerExtend.mUserData3 = value
        End Set
        Get
            If mInnerExtend Is Nothing Then Return Nothing
            Return mInnerExtend.mUserData3
        End Get
    End Property

    Public Property fUpdateTime As Nullable(Of DateTime)

    <SRDisplayName(GetType(My.Resources.RSTankGaugeEntity), "rsUpdateMark")>
    <Browsable(False)>
    Public Property dataChanged As Boolean

    ''' <summary>
    ''' Stamps fUpdateTime after the base edit has finished. The value is assigned to an auto
    ''' property, so it raises no notification.
    ''' </summary>
    Public Overridable Sub endEdit(mLast As Boolean)
        MyBase.endEdit(mLast)
        fUpdateTime = Date.Now
    End Sub

    ''' <summary>
    ''' Every notifying setter passes through here. So each property change also lets
    ''' autoChangeRowState update the row state, after the base notification has been raised.
    ''' </summary>
    Public Overrides Sub sendPropertyChanged(propertyName As String)
        MyBase.sendPropertyChanged(propertyName)
        Me.autoChangeRowState()
    End Sub

#End Region

#Region "clone"
    ''' <summary>
    ''' The copy is built with the parameterless constructor, so it starts with a fresh fUpdateTime
    ''' and no status objects before cloneTo fills it.
    ''' </summary>
    Public Overridable Function Clone() As Object Implements ICloneable.Clone
        Dim mNew As New GaugeData
        cloneTo(mNew)
        Return mNew
    End Function

    ''' <summary>
    ''' Copies properties through the inherited copyTo overload that takes the declaring type. It
    ''' then gives the target new lists of cloned density and temperature items, so the two objects
    ''' share no list items. The temperature list is written through mMultiTemperature and so lands
    ''' in the target's extend. Failures come back as a result instead of an exception.
    ''' </summary>
    Public Function cloneTo(pData As GaugeData) As SuccessFailResult
        Try
            With pData
                copyTo(pData, GetType(GaugeData), False, False)

                .mMultiDensityList = New List(Of ServoDensityItem)
                For Each pNewItem As ServoDensityItem In mMultiDensityList
                    .mMultiDensityList.Add(pNewItem.Clone)
                Next
                .mMultiTemperature = New List(Of MultiTemperatureItem)
                For Each pNewItem As MultiTemperatureItem In mMultiTemperature
                    .mMultiTemperature.Add(pNewItem.Clone)
                Next
            End With
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createExceptionFail("GaugeData.cloneTo exception", ex)
        End Try
    End Function

    Public Overloads Sub copyTo(pNew As GaugeData,
                     Optional ByVal pForHistory As Boolean = False,
                     Optional ByVal pOnlyDBField As Boolean = False,
                     Optional ByVal pIncludeRowInternalInfo As Boolean = False)
        Dim mTypeGaugeCU As Type = GetType(GaugeData)
        ' Walks every public property of GaugeData by reflection and skips four kinds. Read-only,
        ' write-only and indexed properties are always skipped, so mMultiTem and the export
        ' properties are never copied. Properties without DBField are skipped when pOnlyDBField is
        ' set. EntityInternalInfo properties are skipped unless pIncludeRowInternalInfo is set.
        For Each pProp As Reflection.PropertyInfo In mTypeGaugeCU.GetProperties
            If Not pProp.CanRead OrElse
                    Not pProp.CanWrite OrElse
                    pProp.GetIndexParameters IsNot Nothing AndAlso
                    pProp.GetIndexParameters.Length > 0 OrElse
                    pOnlyDBField AndAlso Not pProp.IsDefined(GetType(DBFieldAttribute), True) OrElse
                    Not pIncludeRowInternalInfo AndAlso pProp.IsDefined(GetType(EntityInternalInfoAttribute), True) Then
                Continue For
            End If
            ' Status string properties are never copied as JSON. In history mode, the target
            ' property receives the getStatusString text. Otherwise, the source status object is
            ' copied into the target's own status object, which must already exist.
            If pProp.IsDefined(GetType(ATStatusXStringAttribute), False) Then
                If pForHistory Then
                    ' When history mode is requested and the target is not a GaugeDataHistory, the
                    ' loop ends at the first status property it meets. Properties enumerated after
                    ' that one are not copied.
                    If Not TypeOf pNew Is GaugeDataHistory AndAlso
                            Not TypeOf pNew Is GaugeDataHistory Then
                        Exit For
                    End If
                    Dim mStatusXStringAttr As ATStatusXStringAttribute =
                            CType(Attribute.GetCustomAttribute(pProp, GetType(ATStatusXStringAttribute)),
                                  ATStatusXStringAttribute)
                    Dim mFieldInfoStatusX As Reflection.FieldInfo =
                            mTypeGaugeCU.GetField(mStatusXStringAttr.mStatusXName)
                    ' When the attribute's name matches no public field, GetField returns Nothing
                    ' and the property is skipped without error.
                    If mFieldInfoStatusX IsNot Nothing Then
                        Dim mStatusStringX As DataStatusManage =
                                DirectCast(mFieldInfoStatusX.GetValue(Me), DataStatusManage)
                        pProp.SetValue(pNew, mStatusStringX.getStatusString(), Nothing)
                    End If
                Else
                    Dim mStatusXStringAttr As ATStatusXStringAttribute =
                            CType(Attribute.GetCustomAttribute(pProp, GetType(ATStatusXStringAttribute)),
                                  ATStatusXStringAttribute)
                    Dim mFieldInfoStatusX As Reflection.FieldInfo =
                            mTypeGaugeCU.GetField(mStatusXStringAttr.mStatusXName)
                    If mFieldInfoStatusX IsNot Nothing Then
                        Dim mStatusStringX As DataStatusManage =
                                DirectCast(mFieldInfoStatusX.GetValue(Me), DataStatusManage)
                        Dim mStatusStringX1 As DataStatusManage =
                                DirectCast(mFieldInfoStatusX.GetValue(pNew), DataStatusManage)
                        mStatusStringX.copyTo(mStatusStringX1)
                    End If
                End If
            Else
                ' Ordinary values go through the target's setters, so their gates, events and
                ' timestamps run against the target's own status objects. Reference values such as
                ' lists are assigned as references, so both objects end up sharing them.
                pProp.SetValue(pNew, pProp.GetValue(Me, Nothing), Nothing)
            End If
        Next
    End Sub
#End Region


#Region "Changed handle"
    Private Sub OnfLevelChanging(value As Nullable(Of Decimal))

    End Sub

    ''' <summary>
    ''' Raised when a key value (level, water level, temperatures, pressures, LP) is set to another value.
    ''' </summary>
    Public Event eKeyDataChanged As EventHandler

    ''' <summary>
    ''' Uses Nullable.Equals, so Nothing against Nothing counts as unchanged, and Decimal equality
    ''' ignores scale. Example: 5.0 to 5.00 raises nothing, while 5 to Nothing raises the event.
    ''' </summary>
    Protected Sub checkChanged(pOldValue As Nullable(Of Decimal), pNewValue As Nullable(Of Decimal))
        If Not Nullable.Equals(pOldValue, pNewValue) Then RaiseEvent eKeyDataChanged(Me, EventArgs.Empty)
    End Sub

    Private _FloatMoveUp As Boolean

    ''' <summary>
    ''' Example: with 100 stored, a new value of 120 sets the flag to up, and a later 110 sets it to
    ''' down. An equal value, or Nothing on either side, leaves the flag as it was.
    ''' </summary>
    Private Sub OnfDobberLevelChanging(value As Nullable(Of Decimal))
        If value.HasValue AndAlso _fDobberLevel.HasValue Then
            If value > _fDobberLevel Then
                _FloatMoveUp = True
            ElseIf value < _fDobberLevel Then
                _FloatMoveUp = False
            End If
        End If
    End Sub

#End Region

#Region "dispose"
    Private _disposed As Boolean = False
    ''' <summary>
    ''' Lists are cleared and status objects disposed only on explicit disposal; the references are
    ''' dropped in both cases. Clearing mMultiTemperature empties the list held by the extend.
    ''' _disposed is set in Finally, so a second call does nothing even if the first one threw.
    ''' </summary>
    Protected Overrides Sub Dispose(pDisposing As Boolean)
        If Not _disposed Then
            Try
                If pDisposing Then
                    If mMultiDensityList IsNot Nothing Then mMultiDensityList.Clear()
                    If mMultiTemperature IsNot Nothing Then mMultiTemperature.Clear()
                    If fGaugeStatusX IsNot Nothing Then fGaugeStatusX.Dispose()
                    If fLevelStatusX IsNot Nothing Then fLevelStatusX.Dispose()
                    If fTempLevelStatusX IsNot Nothing Then fTempLevelStatusX.Dispose()
                    If fDobberStatusX IsNot Nothing Then fDobberStatusX.Dispose()
                    If fWaterLevelStatusX IsNot Nothing Then fWaterLevelStatusX.Dispose()
                    If fTemperatureStatusX IsNot Nothing Then fTemperatureStatusX.Dispose()
                    If fVapourTempStatusX IsNot Nothing Then fVapourTempStatusX.Dispose()
                    If fServoDensityStatusX IsNot Nothing Then fServoDensityStatusX.Dispose()
                    If fMeasureDensityStatusX IsNot Nothing Then fMeasureDensityStatusX.Dispose()
                    If fP1StatusX IsNot Nothing Then fP1StatusX.Dispose()
                    If fP2StatusX IsNot Nothing Then fP2StatusX.Dispose()
                    If fP3StatusX IsNot Nothing Then fP3StatusX.Dispose()
                    If fCEStatusX IsNot Nothing Then fCEStatusX.Dispose()
                    If fMYStatusX IsNot Nothing Then fMYStatusX.Dispose()
                    If fP7StatusX IsNot Nothing Then fP7StatusX.Dispose()
                End If
                mMultiDensityList = Nothing
                mMultiTemperature = Nothing
                fGaugeStatusX = Nothing
                fLevelStatusX = Nothing
                fTempLevelStatusX = Nothing
                fDobberStatusX = Nothing
                fWaterLevelStatusX = Nothing
                fTemperatureStatusX = Nothing
                fVapourTempStatusX = Nothing
                fServoDensityStatusX = Nothing
                fMeasureDensityStatusX = Nothing
                fP1StatusX = Nothing
                fP2StatusX = Nothing
                fP3StatusX = Nothing
                fCEStatusX = Nothing
                fMYStatusX = Nothing
                fP7StatusX = Nothing
            Finally
                _disposed = True
            End Try
            MyBase.Dispose(pDisposing)
        End If
    End Sub

#End Region

#Region "ILine"
    ''' <summary>
    ''' Returns this same instance, not a copy.
    ''' </summary>
    Public Shadows Function toBase() As GaugeData Implements IGaugeDataV1.toBase
        Return Me
    End Function

    ''' <summary>
    ''' When the object already is a GaugePLusData, this returns the same instance, so changes to
    ''' the result affect the original. Otherwise a new GaugePLusData is filled by cloneTo, and the
    ''' SuccessFailResult of cloneTo is not checked.
    ''' </summary>
    Public Overridable Function toPlusData() As GaugePLusData
        If TypeOf Me Is GaugePLusData Then
            Return CType(Me, GaugePLusData)
        End If
        Dim mNew As New GaugePLusData

        cloneTo(mNew)
        Return mNew
    End Function

    ''' <summary>
    ''' Same rule as toPlusData for GaugeLTDData: the same instance when the type already matches,
    ''' otherwise a filled copy.
    ''' </summary>
    Public Overridable Function toLTDData() As GaugeLTDData
        If TypeOf Me Is GaugeLTDData Then
            Return CType(Me, GaugeLTDData)
        End If
        Dim mNew As New GaugeLTDData

        cloneTo(mNew)
        Return mNew
    End Function
#End Region

End Class
