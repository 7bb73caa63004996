' Holds the density readings of a gauge record, plus reflection helpers that look up its members
' by name. Servo density keeps its time on the status manager fServoDensityStatusX, while measured
' density keeps a time field of its own. Each value setter stamps Date.Now, and each status string
' property renders its manager as JSON on read and replaces the manager on write. Up to ten fixed
' point properties and two throwing indexers read and write ServoDensityItem entries in the list
' held on mInnerExtend, so they all see the same items and none of them changes the list's length.
' The shared and instance helpers scan property attributes to build an import field list, resolve
' display captions, and map a data property to its public status manager field through
' ATStatusXValue.
Imports System.ComponentModel
Imports Lorvinix.ShareModule
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Contracts
Imports DalnoLix.Contracts.Base
Imports DalnoLix.Contracts.Base.V1
Imports DalnoLix.Contracts.TankMonitor
Imports DalnoLix.Contracts.TankMonitor.V1
Imports DalnoLix.ShareModule
Imports Newtonsoft.Json
Imports EnumGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType

Partial Public Class GaugeData : Inherits EntityFixedNameExtendAbleBase(Of GaugeDataExtend) : Implements ICloneable, IGaugeDataHostView, IGaugeDataV1
    ''' <summary>
    ''' Density half of GaugeData. It holds the servo density and measured density with their
    ''' own status managers, plus the multi-point servo density list kept on the extend.
    ''' </summary>
    Private _fMeasureDensityTime As Nullable(Of DateTime)
    ''' <summary>
    ''' Backing value of fServoDensity. It has no time field beside it: its time is only what
    ''' fServoDensityStatusX currently holds, so this value can be set while its time stays Nothing.
    ''' </summary>
    Private _ServoDensity As Nullable(Of Decimal)
    ''' <summary>
    ''' Kept as a public field, not a property, because getFieldStatusManagerByName finds managers
    ''' with GetField, and ATStatusXString on fServoDensityStatus names it by this exact string.
    ''' Renaming it breaks both lookups without a compile error.
    ''' </summary>
    Public fServoDensityStatusX As DataStatusManage
    ''' <summary>
    ''' Backing value of fMeasureDensity. Its time is _fMeasureDensityTime, which does not depend on
    ''' any status manager.
    ''' </summary>
    Private _fMeasureDensity As Nullable(Of Decimal)
    ''' <summary>
    ''' Public for the same GetField lookup as fServoDensityStatusX. fMeasureDensityStatus replaces
    ''' the whole object, so this field may point at a new instance after each status string write.
    ''' </summary>
    Public fMeasureDensityStatusX As DataStatusManage

    ''' <summary>
    ''' The time lives on fServoDensityStatusX.mValueTime. Without a manager, a set is dropped
    ''' and a get returns Nothing.
    ''' </summary>
    Public Property fServoDensityTime As Nullable(Of DateTime)
        Set(value As Nullable(Of DateTime))
            ' A time written while no manager exists is not recovered later. A manager assigned
            ' afterwards through fServoDensityStatus brings whatever mValueTime it was
            ' deserialized with.
            If fServoDensityStatusX IsNot Nothing Then
                fServoDensityStatusX.mValueTime = value
            End If
        End Set
        Get
            If fServoDensityStatusX IsNot Nothing Then
                Return fServoDensityStatusX.mValueTime
            End If
            ' Returning Nothing from a Nullable(Of DateTime) getter gives a value with HasValue
            ' False, not DateTime.MinValue.
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' No status guard and no notifications, so writing this value neither raises events nor
    ''' runs autoChangeRowState. The time is refreshed through the status manager.
    ''' </summary>
    <GaugeData("{rsGaugeData_fServoDensity}", EnumGaugeValueType.servoAvgDensity)>
    Public Property fServoDensity As Nullable(Of Decimal)
        Set(value As Nullable(Of Decimal))
            ' Runs before the assignment, while _ServoDensity still holds the previous value, so
            ' checkChanged sees both the old and the new value. Moving it below the next line
            ' would pass the new value twice.
            checkChanged(_ServoDensity, value)
            _ServoDensity = value
            ' Stamps the time on every write, even when the value is unchanged or Nothing. For
            ' example, writing 0.85 twice moves the time forward twice. The stamp goes through
            ' fServoDensityTime, so it is lost when fServoDensityStatusX is Nothing.
            fServoDensityTime = Date.Now
        End Set
        Get
            Return _ServoDensity
        End Get
    End Property

    ''' <summary>
    ''' The setter swaps in a new manager without notifications. fServoDensityTime then reads
    ''' the new manager's time.
    ''' </summary>
    <DBField(500)>
    <ATStatusXString("fServoDensityStatusX")>
    Public Property fServoDensityStatus As String
        Get
            ' The string is built from the manager on each read rather than stored. Changes made
            ' directly on fServoDensityStatusX therefore show up in the next read without this
            ' property being touched.
            Return Me.fServoDensityStatusX.toJsonString
        End Get
        Set(value As String)
            ' The previous manager is discarded along with its mValueTime, including any time that
            ' fServoDensity stamped. Nothing marks this as a change.
            fServoDensityStatusX = DataStatusAssist.deserialize(value)
        End Set
    End Property

    ''' <summary>
    ''' Measured density keeps its time in its own field, so replacing fMeasureDensityStatusX
    ''' does not change this time.
    ''' </summary>
    Public Property fMeasureDensityTime As Nullable(Of DateTime)
        Set(value As Nullable(Of DateTime))
            ' Changing is sent before the write and Changed after it, with this property's name,
            ' so listeners see the update bracketed.
            sendPropertyChanging()
            _fMeasureDensityTime = value
            sendPropertyChanged("fMeasureDensityTime")
        End Set
        Get
            Return _fMeasureDensityTime
        End Get
    End Property

    ''' <summary>
    ''' Stamps _fMeasureDensityTime directly, with no notification for the time. This happens
    ''' even when the value is unchanged or Nothing.
    ''' </summary>
    <GaugeData("{rsGaugeData_fMeasureDensity}", EnumGaugeValueType.measureDensity)>
    Public Property fMeasureDensity As Nullable(Of Decimal)
        Set(value As Nullable(Of Decimal))
            ' Compares the old value with the new one before the change notifications and the
            ' write, in the same way as the servo setter.
            checkChanged(_fMeasureDensity, value)
            sendPropertyChanging()
            _fMeasureDensity = value
            sendPropertyChanged("fMeasureDensity")
            ' The time is stamped after sendPropertyChanged. Anything that call runs synchronously
            ' still reads the previous time, and no notification is sent for fMeasureDensityTime
            ' itself.
            _fMeasureDensityTime = Date.Now
        End Set
        Get
            Return _fMeasureDensity
        End Get
    End Property


    ''' <summary>
    ''' The setter replaces the manager object, so a reference to the old fMeasureDensityStatusX
    ''' held elsewhere goes stale.
    ''' </summary>
    <DBField(500)>
    <ATStatusXString("fMeasureDensityStatusX")>
    Public Property fMeasureDensityStatus As String Implements IGaugeData.fMeasureDensityStatus
        Get
            ' Serialized fresh on each read, like fServoDensityStatus. Edits made directly on
            ' fMeasureDensityStatusX appear in the next read.
            Return Me.fMeasureDensityStatusX.toJsonString
        End Get
        Set(value As String)
            sendPropertyChanging()
            ' Unlike fServoDensityStatus, this swap is wrapped in change notifications. Replacing
            ' the manager leaves fMeasureDensityTime as it was, because that time is not stored on
            ' the manager.
            fMeasureDensityStatusX = DataStatusAssist.deserialize(value)
            sendPropertyChanged("fMeasureDensityStatus")
        End Set
    End Property

    ''' <summary>
    ''' Stored on mInnerExtend; both accessors need it to be non-null.
    ''' </summary>
    Public Property mMultiDensityList As List(Of ServoDensityItem)
        Set(value As List(Of ServoDensityItem))
            ' Assigning a list is the only way the number of points changes here. The point
            ' setters below write into existing items and never add or remove any.
            mInnerExtend.mMultiDensityList = value
        End Set
        Get
            ' Every point property calls this getter again for each check and each access, so each
            ' one reads mInnerExtend afresh. When this returns Nothing, all point getters give
            ' Nothing, all point setters do nothing, and the two indexers throw.
            Return mInnerExtend.mMultiDensityList
        End Get
    End Property

    ''' <summary>
    ''' Point N maps to list index N-1. Each density property and the height property with the
    ''' same N share one ServoDensityItem. A getter returns Nothing when the list is missing or
    ''' shorter than N, and a setter silently skips. For example, with 4 items, mServoDensity4
    ''' reads index 3, mServoDensity5 is Nothing, and writing mServoDensityHeight5 changes
    ''' nothing. The export attributes limit these values to the DSP protocol as DoubleInteger.
    ''' </summary>
    <GaugeData("{rsServoDensityPoint1}", EnumGaugeValueType.ctServoDensityPoint1,
        mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters,
        EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucDensity)>
    <ExportData("{rsServoDensityPoint1}", EMExportDataAttribute.emNumber,
        mExportProtocolSupportType:=EMExportProtocolType.emDSP,
        mSupportModbusDataType:=EMModbusDataType.DoubleInteger)>
    Public Overridable Property mServoDensity1() As Nullable(Of Decimal)
        Get
            ' The Nothing test comes first, and OrElse stops there, so Count is never read on a
            ' missing list. An empty list is caught here, and a one-item list passes both checks
            ' and reads index 0.
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Return Nothing
            If mMultiDensityList.Count < 1 Then Return Nothing
            ' The item's mDensityValue may itself be Nothing, so a Nothing result does not tell a
            ' missing point apart from a point that has no value.
            Return mMultiDensityList(0).mDensityValue
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Exit Property
            If mMultiDensityList.Count < 1 Then Exit Property
            ' The value is written straight into the item, with no checkChanged call, no
            ' notification and no time stamp, unlike fServoDensity and fMeasureDensity.
            mMultiDensityList(0).mDensityValue = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes mMeterHeight of the same item mServoDensity1 uses. The same count rule
    ''' applies, so with an empty list both are Nothing.
    ''' </summary>
    <GaugeData("{rsServoDensityPointH1}", EnumGaugeValueType.ctServoDensityPointHeight1,
        mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters,
        EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucDistance)>
    <ExportData("{rsServoDensityPointH1}", EMExportDataAttribute.emNumber,
        mExportProtocolSupportType:=EMExportProtocolType.emDSP,
        mSupportModbusDataType:=EMModbusDataType.DoubleInteger)>
    Public Overridable Property mServoDensityHeight1() As Nullable(Of Decimal)
        Get
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Return Nothing
            If mMultiDensityList.Count < 1 Then Return Nothing
            ' Returns the height half of item 0. ATUnit marks it as a distance, while the density
            ' properties carry a density unit.
            Return mMultiDensityList(0).mMeterHeight
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Exit Property
            If mMultiDensityList.Count < 1 Then Exit Property
            ' This setter changes only mMeterHeight, so the density of point 1 keeps its value.
            mMultiDensityList(0).mMeterHeight = value
        End Set
    End Property

    ''' <summary>
    ''' Index 1. A one-item list returns Nothing here and ignores writes.
    ''' </summary>
    <GaugeData("{rsServoDensityPoint2}", EnumGaugeValueType.ctServoDensityPoint2,
        mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters,
        EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucDensity)>
    <ExportData("{rsServoDensityPoint2}", EMExportDataAttribute.emNumber,
        mExportProtocolSupportType:=EMExportProtocolType.emDSP,
        mSupportModbusDataType:=EMModbusDataType.DoubleInteger)>
    Public Overridable Property mServoDensity2() As Nullable(Of Decimal)
        Get
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Return Nothing
            If mMultiDensityList.Count < 2 Then Return Nothing
            ' For example, with two items this reads the second item's density.
            Return mMultiDensityList(1).mDensityValue
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Exit Property
            If mMultiDensityList.Count < 2 Then Exit Property
            ' With three items this writes index 1 and leaves items 0 and 2 unchanged.
            mMultiDensityList(1).mDensityValue = value
        End Set
    End Property

    ''' <summary>
    ''' The point properties carry ATUnit but neither ATImportData nor DBField. getImportFieldList
    ''' therefore never lists them, and GaugeData and ExportData are the attributes that expose
    ''' them.
    ''' </summary>
    <GaugeData("{rsServoDensityPointH2}", EnumGaugeValueType.ctServoDensityPointHeight2,
        mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters,
        EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucDistance)>
    <ExportData("{rsServoDensityPointH2}", EMExportDataAttribute.emNumber,
        mExportProtocolSupportType:=EMExportProtocolType.emDSP,
        mSupportModbusDataType:=EMModbusDataType.DoubleInteger)>
    Public Overridable Property mServoDensityHeight2() As Nullable(Of Decimal)
        Get
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Return Nothing
            ' Index 1 must exist, so the list needs at least two items.
            If mMultiDensityList.Count < 2 Then Return Nothing
            Return mMultiDensityList(1).mMeterHeight
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Exit Property
            If mMultiDensityList.Count < 2 Then Exit Property
            mMultiDensityList(1).mMeterHeight = value
        End Set
    End Property

    <GaugeData("{rsServoDensityPoint3}", EnumGaugeValueType.ctServoDensityPoint3,
        mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters,
        EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucDensity)>
    <ExportData("{rsServoDensityPoint3}", EMExportDataAttribute.emNumber,
        mExportProtocolSupportType:=EMExportProtocolType.emDSP,
        mSupportModbusDataType:=EMModbusDataType.DoubleInteger)>
    Public Overridable Property mServoDensity3() As Nullable(Of Decimal)
        Get
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Return Nothing
            ' With exactly three items the check passes and index 2, the last item, is read. With
            ' two items the getter returns Nothing.
            If mMultiDensityList.Count < 3 Then Return Nothing
            Return mMultiDensityList(2).mDensityValue
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Exit Property
            If mMultiDensityList.Count < 3 Then Exit Property
            mMultiDensityList(2).mDensityValue = value
        End Set
    End Property

    <GaugeData("{rsServoDensityPointH3}", EnumGaugeValueType.ctServoDensityPointHeight3,
        mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters,
        EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucDistance)>
    <ExportData("{rsServoDensityPointH3}", EMExportDataAttribute.emNumber,
        mExportProtocolSupportType:=EMExportProtocolType.emDSP,
        mSupportModbusDataType:=EMModbusDataType.DoubleInteger)>
    Public Overridable Property mServoDensityHeight3() As Nullable(Of Decimal)
        Get
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Return Nothing
            If mMultiDensityList.Count < 3 Then Return Nothing
            Return mMultiDensityList(2).mMeterHeight
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Exit Property
            ' Needs at least three items. With fewer, the write is dropped without any signal to
            ' the caller.
            If mMultiDensityList.Count < 3 Then Exit Property
            mMultiDensityList(2).mMeterHeight = value
        End Set
    End Property

    <GaugeData("{rsServoDensityPoint4}", EnumGaugeValueType.ctServoDensityPoint4,
        mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters,
        EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucDensity)>
    <ExportData("{rsServoDensityPoint4}", EMExportDataAttribute.emNumber,
        mExportProtocolSupportType:=EMExportProtocolType.emDSP,
        mSupportModbusDataType:=EMModbusDataType.DoubleInteger)>
    Public Overridable Property mServoDensity4() As Nullable(Of Decimal)
        Get
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Return Nothing
            ' With five items this reads index 3, the fourth item, and index 4 stays reachable
            ' only through the point 5 properties or the indexers.
            If mMultiDensityList.Count < 4 Then Return Nothing
            Return mMultiDensityList(3).mDensityValue
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Exit Property
            ' A write against a three-item list is ignored. Callers that must know whether it
            ' landed should check mMultiDensityList.Count first.
            If mMultiDensityList.Count < 4 Then Exit Property
            mMultiDensityList(3).mDensityValue = value
        End Set
    End Property

    <GaugeData("{rsServoDensityPointH4}", EnumGaugeValueType.ctServoDensityPointHeight4,
        mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters,
        EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucDistance)>
    <ExportData("{rsServoDensityPointH4}", EMExportDataAttribute.emNumber,
        mExportProtocolSupportType:=EMExportProtocolType.emDSP,
        mSupportModbusDataType:=EMModbusDataType.DoubleInteger)>
    Public Overridable Property mServoDensityHeight4() As Nullable(Of Decimal)
        Get
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Return Nothing
            If mMultiDensityList.Count < 4 Then Return Nothing
            Return mMultiDensityList(3).mMeterHeight
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Exit Property
            If mMultiDensityList.Count < 4 Then Exit Property
            mMultiDensityList(3).mMeterHeight = value
        End Set
    End Property

    <GaugeData("{rsServoDensityPoint5}", EnumGaugeValueType.ctServoDensityPoint5,
        mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters,
        EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucDensity)>
    <ExportData("{rsServoDensityPoint5}", EMExportDataAttribute.emNumber,
        mExportProtocolSupportType:=EMExportProtocolType.emDSP,
        mSupportModbusDataType:=EMModbusDataType.DoubleInteger)>
    Public Overridable Property mServoDensity5() As Nullable(Of Decimal)
        Get
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Return Nothing
            ' Index 4 needs a list of at least five items. With six or more items it reads the
            ' fifth item.
            If mMultiDensityList.Count < 5 Then Return Nothing
            Return mMultiDensityList(4).mDensityValue
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Exit Property
            If mMultiDensityList.Count < 5 Then Exit Property
            mMultiDensityList(4).mDensityValue = value
        End Set
    End Property

    <GaugeData("{rsServoDensityPointH5}", EnumGaugeValueType.ctServoDensityPointHeight5,
        mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters,
        EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucDistance)>
    <ExportData("{rsServoDensityPointH5}", EMExportDataAttribute.emNumber,
        mExportProtocolSupportType:=EMExportProtocolType.emDSP,
        mSupportModbusDataType:=EMModbusDataType.DoubleInteger)>
    Public Overridable Property mServoDensityHeight5() As Nullable(Of Decimal)
        Get
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Return Nothing
            If mMultiDensityList.Count < 5 Then Return Nothing
            Return mMultiDensityList(4).mMeterHeight
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Exit Property
            If mMultiDensityList.Count < 5 Then Exit Property
            ' Writes the height of the fifth item only. Its density is left to mServoDensity5.
            mMultiDensityList(4).mMeterHeight = value
        End Set
    End Property

    <GaugeData("{rsServoDensityPoint6}", EnumGaugeValueType.ctServoDensityPoint6,
        mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters,
        EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucDensity)>
    <ExportData("{rsServoDensityPoint6}", EMExportDataAttribute.emNumber,
        mExportProtocolSupportType:=EMExportProtocolType.emDSP,
        mSupportModbusDataType:=EMModbusDataType.DoubleInteger)>
    Public Overridable Property mServoDensity6() As Nullable(Of Decimal)
        Get
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Return Nothing
            ' Reads index 5, which needs at least six items.
            If mMultiDensityList.Count < 6 Then Return Nothing
            Return mMultiDensityList(5).mDensityValue
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Exit Property
            If mMultiDensityList.Count < 6 Then Exit Property
            mMultiDensityList(5).mDensityValue = value
        End Set
    End Property

    <GaugeData("{rsServoDensityPointH6}", EnumGaugeValueType.ctServoDensityPointHeight6,
        mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters,
        EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucDistance)>
    <ExportData("{rsServoDensityPointH6}", EMExportDataAttribute.emNumber,
        mExportProtocolSupportType:=EMExportProtocolType.emDSP,
        mSupportModbusDataType:=EMModbusDataType.DoubleInteger)>
    Public Overridable Property mServoDensityHeight6() As Nullable(Of Decimal)
        Get
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Return Nothing
            If mMultiDensityList.Count < 6 Then Return Nothing
            Return mMultiDensityList(5).mMeterHeight
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Exit Property
            If mMultiDensityList.Count < 6 Then Exit Property
            ' A six-item list is the smallest one for which this write has an effect.
            mMultiDensityList(5).mMeterHeight = value
        End Set
    End Property

    <GaugeData("{rsServoDensityPoint7}", EnumGaugeValueType.ctServoDensityPoint7,
        mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters,
        EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucDensity)>
    <ExportData("{rsServoDensityPoint7}", EMExportDataAttribute.emNumber,
        mExportProtocolSupportType:=EMExportProtocolType.emDSP,
        mSupportModbusDataType:=EMModbusDataType.DoubleInteger)>
    Public Overridable Property mServoDensity7() As Nullable(Of Decimal)
        Get
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Return Nothing
            ' Reads index 6, which needs at least seven items.
            If mMultiDensityList.Count < 7 Then Return Nothing
            Return mMultiDensityList(6).mDensityValue
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Exit Property
            If mMultiDensityList.Count < 7 Then Exit Property
            mMultiDensityList(6).mDensityValue = value
        End Set
    End Property

    <GaugeData("{rsServoDensityPointH7}", EnumGaugeValueType.ctServoDensityPointHeight7,
        mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters,
        EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucDistance)>
    <ExportData("{rsServoDensityPointH7}", EMExportDataAttribute.emNumber,
        mExportProtocolSupportType:=EMExportProtocolType.emDSP,
        mSupportModbusDataType:=EMModbusDataType.DoubleInteger)>
    Public Overridable Property mServoDensityHeight7() As Nullable(Of Decimal)
        Get
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Return Nothing
            If mMultiDensityList.Count < 7 Then Return Nothing
            Return mMultiDensityList(6).mMeterHeight
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Exit Property
            If mMultiDensityList.Count < 7 Then Exit Property
            ' Writes index 6 only when the list has seven or more items.
            mMultiDensityList(6).mMeterHeight = value
        End Set
    End Property

    <GaugeData("{rsServoDensityPoint8}", EnumGaugeValueType.ctServoDensityPoint8,
        mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters,
        EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucDensity)>
    <ExportData("{rsServoDensityPoint8}", EMExportDataAttribute.emNumber,
        mExportProtocolSupportType:=EMExportProtocolType.emDSP,
        mSupportModbusDataType:=EMModbusDataType.DoubleInteger)>
    Public Overridable Property mServoDensity8() As Nullable(Of Decimal)
        Get
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Return Nothing
            ' Reads index 7, which needs at least eight items.
            If mMultiDensityList.Count < 8 Then Return Nothing
            Return mMultiDensityList(7).mDensityValue
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Exit Property
            If mMultiDensityList.Count < 8 Then Exit Property
            mMultiDensityList(7).mDensityValue = value
        End Set
    End Property

    <GaugeData("{rsServoDensityPointH8}", EnumGaugeValueType.ctServoDensityPointHeight8,
        mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters,
        EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucDistance)>
    <ExportData("{rsServoDensityPointH8}", EMExportDataAttribute.emNumber,
        mExportProtocolSupportType:=EMExportProtocolType.emDSP,
        mSupportModbusDataType:=EMModbusDataType.DoubleInteger)>
    Public Overridable Property mServoDensityHeight8() As Nullable(Of Decimal)
        Get
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Return Nothing
            If mMultiDensityList.Count < 8 Then Return Nothing
            Return mMultiDensityList(7).mMeterHeight
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Exit Property
            If mMultiDensityList.Count < 8 Then Exit Property
            ' With seven items this write is dropped. With eight it updates the last item's
            ' height.
            mMultiDensityList(7).mMeterHeight = value
        End Set
    End Property

    <GaugeData("{rsServoDensityPoint9}", EnumGaugeValueType.ctServoDensityPoint9,
        mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters,
        EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucDensity)>
    <ExportData("{rsServoDensityPoint9}", EMExportDataAttribute.emNumber,
        mExportProtocolSupportType:=EMExportProtocolType.emDSP,
        mSupportModbusDataType:=EMModbusDataType.DoubleInteger)>
    Public Overridable Property mServoDensity9() As Nullable(Of Decimal)
        Get
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Return Nothing
            ' Reads index 8, which needs at least nine items.
            If mMultiDensityList.Count < 9 Then Return Nothing
            Return mMultiDensityList(8).mDensityValue
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Exit Property
            If mMultiDensityList.Count < 9 Then Exit Property
            mMultiDensityList(8).mDensityValue = value
        End Set
    End Property

    <GaugeData("{rsServoDensityPointH9}", EnumGaugeValueType.ctServoDensityPointHeight9,
        mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters,
        EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucDistance)>
    <ExportData("{rsServoDensityPointH9}", EMExportDataAttribute.emNumber,
        mExportProtocolSupportType:=EMExportProtocolType.emDSP,
        mSupportModbusDataType:=EMModbusDataType.DoubleInteger)>
    Public Overridable Property mServoDensityHeight9() As Nullable(Of Decimal)
        Get
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Return Nothing
            If mMultiDensityList.Count < 9 Then Return Nothing
            Return mMultiDensityList(8).mMeterHeight
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Exit Property
            If mMultiDensityList.Count < 9 Then Exit Property
            ' Writes index 8 only when the list has nine or more items.
            mMultiDensityList(8).mMeterHeight = value
        End Set
    End Property

    ''' <summary>
    ''' Index 9 is the last fixed slot. Items beyond the tenth are reachable only through
    ''' mMultiDensity and mMultiDensityLevel.
    ''' </summary>
    <GaugeData("{rsServoDensityPoint10}", EnumGaugeValueType.ctServoDensityPoint10,
        mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters,
        EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucDensity)>
    <ExportData("{rsServoDensityPoint10}", EMExportDataAttribute.emNumber,
        mExportProtocolSupportType:=EMExportProtocolType.emDSP,
        mSupportModbusDataType:=EMModbusDataType.DoubleInteger)>
    Public Overridable Property mServoDensity10() As Nullable(Of Decimal)
        Get
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Return Nothing
            ' A ten-item list fills every fixed slot. With eleven items, index 10 is left for the
            ' indexers.
            If mMultiDensityList.Count < 10 Then Return Nothing
            Return mMultiDensityList(9).mDensityValue
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Exit Property
            If mMultiDensityList.Count < 10 Then Exit Property
            mMultiDensityList(9).mDensityValue = value
        End Set
    End Property

    <GaugeData("{rsServoDensityPointH10}", EnumGaugeValueType.ctServoDensityPointHeight10,
        mSupportModbusFunction:={EMModbusFunction.wordReadOnlyHoldingRegisters,
        EMModbusFunction.wordReadOnlyInputRegisters})>
    <ATUnit(EMUnitClass.ucDistance)>
    <ExportData("{rsServoDensityPointH10}", EMExportDataAttribute.emNumber,
        mExportProtocolSupportType:=EMExportProtocolType.emDSP,
        mSupportModbusDataType:=EMModbusDataType.DoubleInteger)>
    Public Overridable Property mServoDensityHeight10() As Nullable(Of Decimal)
        Get
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Return Nothing
            If mMultiDensityList.Count < 10 Then Return Nothing
            Return mMultiDensityList(9).mMeterHeight
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Exit Property
            If mMultiDensityList.Count < 10 Then Exit Property
            ' Writes the height of the tenth item only when the list has ten or more items.
            mMultiDensityList(9).mMeterHeight = value
        End Set
    End Property

    ''' <summary>
    ''' Strict indexer with the same bounds rules as mMultiTem. It throws for a negative index,
    ''' a missing or empty list, or an index past the end. The mServoDensityN properties return
    ''' Nothing in those cases instead.
    ''' </summary>
    Public Overridable ReadOnly Property mMultiDensity(pIndex As Integer) As Nullable(Of Decimal)
        Get
            ' The sign test runs before the list checks. A negative index on a missing or empty
            ' list therefore throws ArgumentOutOfRangeException rather than
            ' IndexOutOfRangeException.
            If pIndex < 0 Then Throw New ArgumentOutOfRangeException(My.Resources.RSTankGaugeEntity.rsMultipointDensityIndexCannotLess0)
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Throw New IndexOutOfRangeException(My.Resources.RSTankGaugeEntity.rsMultipointDensityListCannotEmpty)
            ' With three items, pIndex 3 throws and pIndex 2 returns the same value as
            ' mServoDensity3. In general, mMultiDensity(N - 1) equals mServoDensityN whenever N is
            ' at most Count.
            If pIndex >= mMultiDensityList.Count Then Throw New IndexOutOfRangeException(My.Resources.RSTankGaugeEntity.rsMultipointDensityIndexOutRange)
            ' The item exists at this point, but its density may still be Nothing.
            Return mMultiDensityList(pIndex).mDensityValue
        End Get
    End Property

    ''' <summary>
    ''' Same bounds rules as mMultiDensity, but returns mMeterHeight.
    ''' </summary>
    Public Overridable ReadOnly Property mMultiDensityLevel(pIndex As Integer) As Nullable(Of Decimal)
        Get
            ' The checks run in the same order as in mMultiDensity, so the same exception types
            ' come out for the same inputs.
            If pIndex < 0 Then Throw New ArgumentOutOfRangeException(My.Resources.RSTankGaugeEntity.rsMultipointDensityIndexCannotLess0)
            If mMultiDensityList Is Nothing OrElse mMultiDensityList.Count = 0 Then Throw New IndexOutOfRangeException(My.Resources.RSTankGaugeEntity.rsMultipointDensityListCannotEmpty)
            If pIndex >= mMultiDensityList.Count Then Throw New IndexOutOfRangeException(My.Resources.RSTankGaugeEntity.rsMultipointDensityIndexOutRange)
            ' mMultiDensityLevel(0) returns the same value as mServoDensityHeight1 whenever the
            ' list has at least one item.
            Return mMultiDensityList(pIndex).mMeterHeight
        End Get
    End Property

    ''' <summary>
    ''' Lists the importable fields as display text plus property name. A property qualifies
    ''' only with ATImportData, ATUnit and DBField all present and mDisableBuffer False.
    ''' fShellTemperatures has no DBField and is never listed. Only properties of the declared
    ''' type GaugeData are scanned, so subclass-only properties do not appear.
    ''' </summary>
    Public Shared Function getImportFieldList(pUnitManager As IUnitManager) As List(Of ValueObject(Of String))
        ' GetProperties with no binding flags returns only public properties, including public
        ' ones inherited from EntityFixedNameExtendAbleBase. Non-public properties are never
        ' considered.
        Dim mList As Reflection.PropertyInfo() = GetType(GaugeData).GetProperties
        Dim mResult As New List(Of ValueObject(Of String))
        For Each pProp As Reflection.PropertyInfo In mList
            ' AndAlso evaluates left to right, so the ATImportData cast below runs only after
            ' IsDefined has confirmed that the attribute is present. It therefore never reads
            ' mDisableBuffer on Nothing.
            If pProp.IsDefined(GetType(ATImportDataAttribute), True) AndAlso
                    pProp.IsDefined(GetType(ATUnitAttribute), True) AndAlso
                    pProp.IsDefined(GetType(DBFieldAttribute), True) AndAlso
                    Not CType(Attribute.GetCustomAttribute(pProp, GetType(ATImportDataAttribute)), ATImportDataAttribute).mDisableBuffer Then
                ' GetCustomAttribute also matches attributes derived from
                ' DisplayNameAttribute.
                Dim mDisplayNameAttr As DisplayNameAttribute =
                        CType(Attribute.GetCustomAttribute(pProp, GetType(DisplayNameAttribute)), DisplayNameAttribute)
                ' This cannot be Nothing, because the filter above already required ATUnit.
                Dim mUnitAttr As ATUnitAttribute =
                        CType(Attribute.GetCustomAttribute(pProp, GetType(ATUnitAttribute)), ATUnitAttribute)
                ' A qualifying property without a display name is silently left out.
                If mDisplayNameAttr IsNot Nothing Then
                    ' Current-class values get no unit suffix. Every other value gets the
                    ' default unit text in parentheses. For example, a display name "Shell"
                    ' with unit text "degC" becomes "Shell(degC)".
                    If mUnitAttr.mUnitClass = EMUnitClass.ucCurrent Then
                        ' The arguments are the display text first and the property name second. A
                        ' current-class value with display name "Flow" is listed as plain "Flow".
                        mResult.Add(New ValueObject(Of String)(mDisplayNameAttr.DisplayName, pProp.Name))
                    Else
                        ' pUnitManager is used only on this path. A list whose qualifying
                        ' properties are all current-class values never touches it.
                        mResult.Add(
                            New ValueObject(Of String)(
                                mDisplayNameAttr.DisplayName & "(" & pUnitManager.getDefaultUnitText(mUnitAttr.mUnitClass, "") & ")",
                                pProp.Name))
                    End If
                End If
            End If
        Next
        ' Sorted by display text, so the order does not follow property declaration order.
        mResult.Sort(New Comparison(Of ValueObject(Of String))(AddressOf ValueObject(Of String).compareByText))
        ' When no property qualifies, the result is an empty list, never Nothing.
        Return mResult
    End Function

    ''' <summary>
    ''' Looks up the property on the runtime type, so subclass properties are found too. The
    ''' full display name goes to mFirstValue, and the optional short name to mSecondValue. The
    ''' result is a failure when the property is missing or has no display name, even if a short
    ''' name exists. GetProperty is not wrapped in a Try, so a lookup exception propagates.
    ''' </summary>
    Public Function getFullCaptionByDataName(pDataName As String) As SuccessFailResult(Of TwoValue(Of String))
        ' The pair is created before the lookup but reaches the caller only on the success path.
        Dim mResult As New TwoValue(Of String)

        ' GetProperty(String) matches case-sensitively against public properties only. For
        ' example, "fmeasuredensity" is reported as not found. A name that matches several
        ' properties, or a Nothing name, throws here.
        Dim mPropertyInfo As Reflection.PropertyInfo = Me.GetType.GetProperty(pDataName)
        If mPropertyInfo IsNot Nothing Then
            Dim mShortDisplayName As MyResourceManager.ShortDisplayNameAttribute =
                    CType(Attribute.GetCustomAttribute(mPropertyInfo,
                                                       GetType(MyResourceManager.ShortDisplayNameAttribute)),
                          MyResourceManager.ShortDisplayNameAttribute)
            ' The short name is optional, and mSecondValue stays unset when it is absent.
            If mShortDisplayName IsNot Nothing Then
                ' The short name is stored before the display name is checked. When the display
                ' name is missing, it is dropped together with the pair on the failure path.
                mResult.mSecondValue = mShortDisplayName.DisplayName
            End If

            Dim mDisplayName As DisplayNameAttribute =
                    CType(Attribute.GetCustomAttribute(mPropertyInfo, GetType(DisplayNameAttribute)),
                          DisplayNameAttribute)
            ' The failure message names the requested property, so a caller can report which field
            ' lacks a caption.
            If mDisplayName Is Nothing Then
                Return SuccessFailResult(Of TwoValue(Of String)).createFail(String.Format("Field [{0}] not defind DisplayNameAttribute", pDataName))
            Else
                mResult.mFirstValue = mDisplayName.DisplayName
                ' On success, mFirstValue is always set, and mSecondValue is set only when a short
                ' name existed.
                Return SuccessFailResult(Of TwoValue(Of String)).createSuccess(mResult)
            End If
        End If
        ' Also reached for names that exist only as fields. For example, "_fMeasureDensity" is a
        ' private field, not a property, so it ends here.
        Return SuccessFailResult(Of TwoValue(Of String)).createFail(String.Format("Field [{0}] not found", pDataName))
    End Function

    ''' <summary>
    ''' Finds only public fields, which is where the StatusX managers live. A field that exists
    ''' but was never assigned returns success with Nothing. A field of another type makes the
    ''' cast throw, which is returned as an exception failure.
    ''' </summary>
    Public Function getFieldStatusManagerByName(pFieldName As String) As SuccessFailResult(Of DataStatusManage)
        Try
            ' GetField(String) finds public fields only. "fMeasureDensityStatusX" succeeds, while
            ' the private "_fMeasureDensity" falls through to the not-found failure.
            Dim mFieldInfo As Reflection.FieldInfo = Me.GetType.GetField(pFieldName)
            If mFieldInfo IsNot Nothing Then
                ' GetValue returns the object the field holds at this moment. If
                ' fMeasureDensityStatus later replaces the manager, the caller is left holding the
                ' old instance.
                Return SuccessFailResult(Of DataStatusManage).createSuccess(DirectCast(mFieldInfo.GetValue(Me), DataStatusManage))
            End If
            ' Unlike the Catch below, a missing field is a plain failure. Callers can tell "no
            ' such field" from "lookup or cast threw" by the kind of result.
            Return SuccessFailResult(Of DataStatusManage).createFail(String.Format("Field [{0}] not found", pFieldName))
        Catch ex As Exception
            ' Also catches the ArgumentNullException that GetField throws for a Nothing name, so
            ' this method returns a failure instead of throwing for that input.
            Return SuccessFailResult(Of DataStatusManage).createExceptionFail(ex)
        End Try


    End Function


    ''' <summary>
    ''' Maps a data property to its status manager through ATStatusXValue. For example, "fCE"
    ''' resolves to fCEStatusX. A property without the attribute gives a DoNothing result, and
    ''' an unknown name gives Fail, so callers can tell the two apart.
    ''' </summary>
    Public Function getFieldStatusManagerByDataName(pDataName As String) As SuccessFailResult(Of DataStatusManage)
        ' This lookup sits outside any Try, so a Nothing name throws here, whereas
        ' getFieldStatusManagerByName turns the same input into an exception failure.
        Dim mPropertyInfo As Reflection.PropertyInfo = Me.GetType.GetProperty(pDataName)
        If mPropertyInfo IsNot Nothing Then
            Dim mStatusAttribute As ATStatusXValueAttribute =
                    CType(Attribute.GetCustomAttribute(mPropertyInfo, GetType(ATStatusXValueAttribute)),
                          ATStatusXValueAttribute)

            ' fServoDensity and fMeasureDensity carry no ATStatusXValue, so asking for either
            ' returns DoNothing. The ATStatusXString attributes on the status string properties
            ' are a different attribute and are not read here.
            If mStatusAttribute Is Nothing Then
                Return SuccessFailResult(Of DataStatusManage).createDoNothing(String.Format("Field [{0}] not defind ATStatusXValueAttribute", pDataName))
            Else
                ' When the attribute names a field that does not exist, the not-found failure
                ' quotes that field name, not pDataName.
                Return getFieldStatusManagerByName(mStatusAttribute.mStatusXName)
            End If
        End If
        ' Reached only when no public property has this exact name. A property that exists but
        ' lacks the attribute has already returned DoNothing above.
        Return SuccessFailResult(Of DataStatusManage).createFail(String.Format("Field [{0}] not found", pDataName))
    End Function
End Class
