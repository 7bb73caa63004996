' Holds the live state of an LTD-series tank gauge as an entity mapped to the TM_Gauge_LTD_Data
' table. It covers operating mode, probe motion, current-point temperature and density with their
' validity status, profile points, alarm and diagnostic flags, and calibration and alarm settings.
' Attributes on each property decide how it is persisted (DBField), exported over OPC or Modbus
' (ExportData) and matched to gauge readings (GaugeData). mLTDMode and mProbeRun are the shared
' state behind the mode flags, mModeText, the speed flags and the float-motion properties. Profile
' points flow through mProfile: the level setter must run first for an index so that the
' temperature and density setters have a received point to fill, and all three write only while
' the base is in edit mode.
Imports DalnoLix.Entity
Imports Lorvinix.DBProxy.DBArmor
Imports System.ComponentModel

'''<summary>
''' LTD系列仪表的实时数据
'''</summary>
<DBTable("TM_Gauge_LTD_Data", True, "")>
Public Class GaugeLTDData
    Inherits GaugeData
    ''' <summary>
    ''' Both constructors pass the gauge class to the base, together with the servo density count
    ''' and multi-temperature count read from MyHub's global properties. The counts in effect when
    ''' the object is created are the ones the base receives. The parameterless form fixes the class
    ''' to EnumGaugeClass.LTD, and the other lets the caller choose the class.
    ''' </summary>
    Public Sub New()
        MyBase.New(DalnoLix.ShareModule.EnumGaugeClass.LTD, MyHub.mBase.mGlobalProperty.mServoDensityCount, MyHub.mBase.mGlobalProperty.mMultiTemperatureCount)
    End Sub

    Public Sub New(ByVal pGaugeType As DalnoLix.ShareModule.EnumGaugeClass)
        MyBase.New(pGaugeType, MyHub.mBase.mGlobalProperty.mServoDensityCount, MyHub.mBase.mGlobalProperty.mMultiTemperatureCount)
    End Sub

#Region "分层数据相关信息"

    ''' <summary>
    ''' _LTDMode starts at Auto, so mModeText and the Auto flag report automatic mode until a
    ''' reading sets another mode.
    ''' </summary>
    Private _LTDMode As EMLTDMode = EMLTDMode.Auto
    ''' <summary>
    ''' mLTDMode is the single source for the Manual, Calibrate, Auto, Profile and TopScan flags and
    ''' for mModeText. It is exported as an integer register for Modbus RTU and under the OPC tag
    ''' LTDMode.
    ''' </summary>
    <DalnoLix.Entity.ExportData("LTD 仪表工作模式", DalnoLix.Entity.EMExportDataAttribute.NoNeedFixed, mSupportModbusDataType:=DalnoLix.Entity.EMModubsDataType.RTU模式寄存器整数, mOPCTagName:="LTDMode")>
    <DBField()>
    Public Property mLTDMode As EMLTDMode
        Get
            Return _LTDMode
        End Get
        Set(ByVal value As EMLTDMode)
            _LTDMode = value
        End Set
    End Property
    ''' <summary>
    ''' mLTDModeTime is a plain persisted auto-property. Nothing in this class writes it, so it
    ''' stays Nothing unless it is set from outside.
    ''' </summary>
    <DBField()>
    Public Property mLTDModeTime As System.Nullable(Of DateTime)
#End Region

    ''' <summary>
    ''' fGaugeStatus is the text form of fGaugeStatusX, the object the rest of the code works with.
    ''' Reading serializes it with ToString. Writing parses the string with
    ''' DataStatusAssist.deserialize and replaces the whole object between the changing and changed
    ''' notifications, so listeners see one change per assignment.
    ''' </summary>
    <DBField(500), DalnoLix.Entity.ATStatusXString("fGaugeStatusX")>
    Public Overrides Property fGaugeStatus As String
        Get
            Return fGaugeStatusX.ToString()
        End Get
        Set(ByVal value As String)
            sendPropertyChanging()
            Me.fGaugeStatusX = DalnoLix.Entity.DataStatusAssist.deserialize(value)
            sendPropertyChanged("fGaugeStatus")
        End Set
    End Property
#Region "仪表指标属性"

    ''' <summary>
    ''' Worked case: with mCIUWaitMaxSecond = 30 and fUpdateTime 45 s ago, 45 &gt; 30 gives True,
    ''' while at exactly 30 s the strict comparison gives False. The limit is read from MyHub on
    ''' every get, so a changed setting takes effect on the next read.
    ''' </summary>
    <Category("基础数据"), DisplayName("通讯是否中断"), DalnoLix.Entity.ExportData("通讯是否中断", DalnoLix.Entity.EMExportDataAttribute.UseWord, mOPCTagName:="Disconnection")>
    <DBField()>
    Public Overrides Property fDisconnection() As System.Nullable(Of Boolean)
        Get
            Dim mReturn As Boolean?
            Dim mTScondTime As Integer = MyHub.mModuleMain.mProperty.mCIUWaitMaxSecond
            ' A gauge with no recorded update time is reported as disconnected. The getter ignores
            ' any value stored through the setter and always recomputes the flag from elapsed time.
            If Not MyBase.fUpdateTime.HasValue Then Return True
            Dim mTemp As TimeSpan = DateTime.Now - MyBase.fUpdateTime.Value
            If mTemp.TotalSeconds > mTScondTime Then
                mReturn = True
            Else
                mReturn = False
            End If
            Return mReturn
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            MyBase.fDisconnection = value
        End Set
    End Property
#End Region

    Private _LTDCurrentTemperature As System.Nullable(Of Double)
    <DBField(), DalnoLix.Entity.ExportData("LTD当前点温度", DalnoLix.Entity.EMExportDataAttribute.NoNeedFixed, mOPCTagName:="LTDCurrentPointTemperature")>
    <GaugeData("LTD当前点温度", "mCurrentTemperature", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mCurrentTemperature() As System.Nullable(Of Double)
        Get
            Return _LTDCurrentTemperature
        End Get
        Set(ByVal value As System.Nullable(Of Double))
            _LTDCurrentTemperature = value
            ' The temperature is stored in any mode, but its status object is refreshed only while
            ' the base is in edit mode: removeNoneffectiveStatus(False) runs and the status time D
            ' becomes now. Outside edit mode a new value keeps the old status and time.
            If MyBase.mInEditMode Then
                mCurrentTemperatureStatusX.removeNoneffectiveStatus(False)
                mCurrentTemperatureStatusX.D = DateTime.Now
            End If
        End Set
    End Property

    ''' <summary>
    ''' 当前点温度反映有效性,EmpacV3中，LTD仪表的查询LoopRunning，如果为False则该属性为false
    ''' </summary>
    ''' 2014年3月16日保留用于数据有效性说明
    Public mCurrentTemperatureStatusX As DalnoLix.ShareModule.DataStatusManage = New DalnoLix.ShareModule.DataStatusManage(DalnoLix.Contracts.Base.EMDataStatus.Invalid, "无当前点温度值", 0)
    ''' <summary>
    ''' mCurrentTemperatureStatus persists mCurrentTemperatureStatusX as text. Assigning it replaces
    ''' the status object built by the field initializer (Invalid, with the no-value message) with
    ''' the deserialized one, so a load from storage overrides that initial Invalid state.
    ''' </summary>
    <DBField(500), DalnoLix.Entity.ATStatusXString("mCurrentTemperatureStatusX")>
    Public Property mCurrentTemperatureStatus As String
        Get
            Return mCurrentTemperatureStatusX.ToString()
        End Get
        Set(ByVal value As String)
            sendPropertyChanging()
            Me.mCurrentTemperatureStatusX = DalnoLix.Entity.DataStatusAssist.deserialize(value)
            sendPropertyChanged("mCurrentTemperatureStatus")
        End Set
    End Property

    Private _LTDCurrentDensity As System.Nullable(Of Double)
    <DBField(), DalnoLix.Entity.ExportData("LTD当前点密度", DalnoLix.Entity.EMExportDataAttribute.NoNeedFixed, mOPCTagName:="LTDCurrentPointDensity")>
    <GaugeData("LTD当前点密度", "mCurrentDensity", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mCurrentDensity() As System.Nullable(Of Double)
        Get
            Return _LTDCurrentDensity
        End Get
        Set(ByVal value As System.Nullable(Of Double))
            _LTDCurrentDensity = value
            ' Same rule as mCurrentTemperature: the density value is always kept, but the density
            ' status is cleared of non-effective states and timestamped only in edit mode.
            If MyBase.mInEditMode Then
                mCurrentDensityStatusX.removeNoneffectiveStatus(False)
                mCurrentDensityStatusX.D = DateTime.Now
            End If
        End Set
    End Property

    ''' <summary>
    ''' 当前点密度反映有效性,EmpacV3中，LTD仪表的查询LoopRunning，如果为False则该属性为false
    ''' </summary>
    ''' 2014年3月16日保留用于数据有效性说明
    Public mCurrentDensityStatusX As DalnoLix.ShareModule.DataStatusManage = New DalnoLix.ShareModule.DataStatusManage(DalnoLix.Contracts.Base.EMDataStatus.Invalid, "无当前点密度值", 0)
    ''' <summary>
    ''' Persisted text form of mCurrentDensityStatusX, with the same replace-on-assign behaviour and
    ''' change notifications as the temperature status.
    ''' </summary>
    <DBField(500), DalnoLix.Entity.ATStatusXString("mCurrentDensityStatusX")>
    Public Property mCurrentDensityStatus As String
        Get
            Return mCurrentDensityStatusX.ToString()
        End Get
        Set(ByVal value As String)
            sendPropertyChanging()
            Me.mCurrentDensityStatusX = DalnoLix.Entity.DataStatusAssist.deserialize(value)
            sendPropertyChanged("mCurrentDensityStatus")
        End Set
    End Property

#Region "LTD液位标定参数设置"
    '分层测量类型,1:Top Down , 113:Bottom Up [使用标定设置的值]
    'int pProfileType : 0 to 1(Top Down)
    Private _ProfileType As System.Nullable(Of Integer)
    ''' <summary>
    ''' mProfileType and the four profile time parts carry the BeforeLTDProfileRead_1 tag in
    ''' GaugeData, while mNumberOfPoints carries BeforeLTDProfileRead. Code that filters GaugeData
    ''' by that tag therefore sees them as separate groups.
    ''' </summary>
    <GaugeData("分层测量类型", DalnoLix.ShareModule.EnumGaugeValueType.Standard, "BeforeLTDProfileRead_1")>
    <DalnoLix.Entity.ExportData("LTD分层测量类型", DalnoLix.Entity.EMExportDataAttribute.NoNeedFixed, mOPCTagName:="ProfileType")>
    <DBField()>
    Public Property mProfileType As System.Nullable(Of Integer)
        Get
            Return _ProfileType
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _ProfileType = value
        End Set
    End Property

    '分层测量点数量[使用标定设置的值]
    'int pNumberOfPoints:1-100
    Private _NumberOfPoints As System.Nullable(Of Integer)
    ''' <summary>
    ''' mNumberOfPoints is the bound the profile setters check. Level points are accepted only while
    ''' fewer than this many have been received, and temperature and density only while the received
    ''' count does not exceed it. While it is Nothing, none of the three setters writes anything.
    ''' </summary>
    <GaugeData("分层测量点数", DalnoLix.ShareModule.EnumGaugeValueType.Standard, "BeforeLTDProfileRead")>
    <DalnoLix.Entity.ExportData("LTD分层测量点数", DalnoLix.Entity.EMExportDataAttribute.NoNeedFixed, mOPCTagName:="NumberOfPoints")>
    <DBField()>
    Public Property mNumberOfPoints As System.Nullable(Of Integer)
        Get
            Return _NumberOfPoints
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _NumberOfPoints = value
        End Set
    End Property


    '分层测量时间之月份[使用标定设置的值]
    '分层测量时间之日[使用标定设置的值]
    '分层测量时间之小时[使用标定设置的值]
    '分层测量时间之分钟[使用标定设置的值]
    '从LTD得到分层测量的参考时间,当设置LTD时此参数被自动填充[使用标定设置的值]
    '以上四个参数与保存分层数据时间属性比较可以计算得到当前分层测量距标定的时间
    '该如何使用
    Private _ProfileMonth As System.Nullable(Of Integer)
    <GaugeData("分层测量时间之月份", DalnoLix.ShareModule.EnumGaugeValueType.Standard, "BeforeLTDProfileRead_1")>
    <DalnoLix.Entity.ExportData("LTD分层测量时间之月份", DalnoLix.Entity.EMExportDataAttribute.NoNeedFixed, mOPCTagName:="ProfileMonth")>
    <DBField()>
    Public Property mProfileMonth As System.Nullable(Of Integer)
        Get
            Return _ProfileMonth
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            ' The lifted comparison value <> 0 yields Nothing when value is Nothing, and If treats
            ' that as False. So both Nothing and 0 leave the stored month unchanged; for example,
            ' 5 then 0 then Nothing keeps 5.
            If value <> 0 Then
                _ProfileMonth = value
            End If
        End Set
    End Property

    Private _ProfileDay As System.Nullable(Of Integer)
    <GaugeData("分层测量时间之日", DalnoLix.ShareModule.EnumGaugeValueType.Standard, "BeforeLTDProfileRead_1")>
    <DalnoLix.Entity.ExportData("LTD分层测量时间之日", DalnoLix.Entity.EMExportDataAttribute.NoNeedFixed, mOPCTagName:="ProfileDay")>
    <DBField()>
    Public Property mProfileDay As System.Nullable(Of Integer)
        Get
            Return _ProfileDay
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            ' Same filter as the month: 0 or Nothing keeps the previous day. This differs from the
            ' hour and minute setters, which accept 0.
            If value <> 0 Then
                _ProfileDay = value
            End If
        End Set
    End Property

    Private _ProfileHour As System.Nullable(Of Integer)
    <GaugeData("分层测量时间之小时", DalnoLix.ShareModule.EnumGaugeValueType.Standard, "BeforeLTDProfileRead_1")>
    <DalnoLix.Entity.ExportData("LTD分层测量时间之小时", DalnoLix.Entity.EMExportDataAttribute.NoNeedFixed, mOPCTagName:="ProfileHour")>
    <DBField()>
    Public Property mProfileHour As System.Nullable(Of Integer)
        Get
            Return _ProfileHour
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            ' A null value does not overwrite the stored hour, while hour 0 is stored like any
            ' other reading.
            If value.HasValue Then
                _ProfileHour = value
            End If
        End Set
    End Property


    Private _ProfileMinute As System.Nullable(Of Integer)
    <GaugeData("分层测量时间之分钟", DalnoLix.ShareModule.EnumGaugeValueType.Standard, "BeforeLTDProfileRead_1")>
    <DalnoLix.Entity.ExportData("LTD分层测量时间之分钟", DalnoLix.Entity.EMExportDataAttribute.NoNeedFixed, mOPCTagName:="ProfileMinute")>
    <DBField()>
    Public Property mProfileMinute As System.Nullable(Of Integer)
        Get
            Return _ProfileMinute
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            ' A null minute is skipped the same way, and the previous minute stays.
            If value.HasValue Then
                _ProfileMinute = value
            End If
        End Set
    End Property

#End Region

    ''' <summary>
    ''' The default indexer ignores pIndex and returns 0D for every index, replacing whatever the
    ''' base class provides for multi-point temperatures.
    ''' </summary>
    Default Public Overrides ReadOnly Property mMultiTem(ByVal pIndex As Integer) As Decimal
        Get
            Return 0D
        End Get
    End Property

    ''' <summary>
    ''' mProfile holds the profile record: the profile getters read its mPoints list and the profile
    ''' setters fill its mPointsReceive list. It has no initializer, so it is Nothing until assigned
    ''' from outside, and Dispose releases it.
    ''' </summary>
    Public mProfile As LTDProfile

    '根据液位标定返回的液位数
    'pResults[3]: Last calculated level, to 2 floating point precision (in units selected for ‘M’ – refer to Units selection).  If no valid level could be calculated this value will be FFFFFFFF ( 4294967295 ) : 同时密度值为255
    '液位存放在Profile内部，与其他属性不同，密度存放在属性密度中应该
    'Problem : how about a null value
    <Obsolete("有可能永远不再使用，如果使用是专门的属性，专门保存提取，注意对应索引")>
    Public Property mProfileLevel(ByVal pIndex As Integer) As Double
        Get
            ' The index checks raise two kinds of error. A negative index throws
            ' ArgumentOutOfRangeException, while a missing or empty point list, or an index at or
            ' past Count, throws IndexOutOfRangeException. For example, with 3 points index 3
            ' throws and index 2 returns the last level.
            If pIndex < 0 Then Throw New ArgumentOutOfRangeException("Profile索引值不能小于0")

            With Me.mProfile
                If .mPoints Is Nothing OrElse .mPoints.Count = 0 Then Throw New IndexOutOfRangeException("Profile属性索引超范围")
                If pIndex >= .mPoints.Count Then Throw New IndexOutOfRangeException("Profile属性索引超范围")
                Return .mPoints(pIndex).fLevel
            End With
        End Get
        Set(ByVal value As Double)
            ' Writes are dropped without any error outside edit mode or while there is no profile,
            ' so the caller cannot tell that a level was not kept.
            If Not Me.mInEditMode Then Exit Property
            If Me.mProfile Is Nothing Then Exit Property
            With Me.mProfile
                ' mSubCheck is the received count before this write, and a level is accepted only
                ' while it is strictly below mNumberOfPoints. Example: with mNumberOfPoints = 3
                ' and 2 points received, level(1) updates point 1 or level(2) adds a third point;
                ' once 3 are received, no level is taken, not even for an existing index.
                Dim mSubCheck As Integer = .mPointsReceive.Count
                If Me.mNumberOfPoints IsNot Nothing _
                    AndAlso mSubCheck < Me.mNumberOfPoints Then
                    '数据完整性检查的时候，可能仪表值上传慢，会在number先得到正确值，而点的数量为0，会导致错误的add
                    If pIndex >= 0 AndAlso pIndex < .mPointsReceive.Count Then
                        ' An index already present is overwritten in place. The point is tied to
                        ' the current profile's fProfileGID and flagged with setInsert(True).
                        .mPointsReceive(pIndex).fProfileGID = Me.mProfile.fProfileGID
                        .mPointsReceive(pIndex).fLevel = value
                        .mPointsReceive(pIndex).setInsert(True)
                    Else
                        ' Any other index appends a new point at the end of mPointsReceive rather
                        ' than at pIndex; with 1 point received, level(4) becomes point 1. The new
                        ' point is marked through autoChangeRowState instead of setInsert.
                        Dim mNewPoint As New LTDProfilePoint() With {
.fProfileGID = Me.mProfile.fProfileGID,
.fLevel = value
}
                        .mPointsReceive.Add(mNewPoint)
                        mNewPoint.autoChangeRowState()
                    End If
                End If
            End With
        End Set
    End Property
    ''' <summary>
    ''' The getter reads mPoints with the same checks as mProfileLevel. The setter never creates a
    ''' point, so the level for an index must be written before its temperature, otherwise the
    ''' temperature is dropped.
    ''' </summary>
    Public Property mProfileTem(ByVal pIndex As Integer) As Double
        Get
            If pIndex < 0 Then Throw New ArgumentOutOfRangeException("Profile索引值不能小于0")
            With Me.mProfile
                If .mPoints Is Nothing OrElse .mPoints.Count = 0 Then Throw New IndexOutOfRangeException("Profile属性索引超范围")
                If pIndex >= .mPoints.Count Then Throw New IndexOutOfRangeException("Profile属性索引超范围")
                Return .mPoints(pIndex).fTem
            End With
        End Get
        Set(ByVal value As Double)
            If Not Me.mInEditMode Then Exit Property
            With Me.mProfile
                ' A write needs a profile with at least one received point and a non-negative
                ' index inside the received list. The count test here is <=, not the level
                ' setter's <, so temperature can still be written after all expected levels are
                ' in: with 3 expected and 3 received, tem(2) updates point 2.
                If Not Me.mProfile Is Nothing _
                AndAlso Not .mPointsReceive Is Nothing _
                AndAlso .mPointsReceive.Count > 0 Then
                    Dim mSubCheck As Integer = .mPointsReceive.Count
                    If Me.mNumberOfPoints IsNot Nothing _
                        AndAlso mSubCheck <= Me.mNumberOfPoints _
                        AndAlso pIndex >= 0 Then
                        If pIndex < .mPointsReceive.Count Then
                            .mPointsReceive(pIndex).fTem = value
                            .mPointsReceive(pIndex).setInsert(True)
                        End If
                    End If
                End If
            End With
        End Set
    End Property

    ''' <summary>
    ''' Same rules as mProfileTem. Density values land only on points already created by the level
    ''' setter and mark them with setInsert(True), and the getter reads mPoints like the other
    ''' profile getters.
    ''' </summary>
    Public Property mProfileDensity(ByVal pIndex As Integer) As Double
        Get
            If pIndex < 0 Then Throw New ArgumentOutOfRangeException("Profile索引值不能小于0")
            With Me.mProfile
                If .mPoints Is Nothing OrElse .mPoints.Count = 0 Then Throw New IndexOutOfRangeException("Profile属性索引超范围")
                If pIndex >= .mPoints.Count Then Throw New IndexOutOfRangeException("Profile属性索引超范围")
                Return .mPoints(pIndex).fDensity
            End With
        End Get
        Set(ByVal value As Double)
            If Not Me.mInEditMode Then Exit Property
            With Me.mProfile
                If Not Me.mProfile Is Nothing _
                AndAlso Not .mPointsReceive Is Nothing _
                AndAlso .mPointsReceive.Count > 0 Then
                    Dim mSubCheck As Integer = .mPointsReceive.Count
                    If Me.mNumberOfPoints IsNot Nothing _
                        AndAlso mSubCheck <= Me.mNumberOfPoints _
                        AndAlso pIndex >= 0 Then
                        If pIndex < .mPointsReceive.Count Then
                            .mPointsReceive(pIndex).fDensity = value
                            .mPointsReceive(pIndex).setInsert(True)
                        End If
                    End If
                End If
            End With
        End Set
    End Property

    ''' <summary>
    ''' The four profile arrays are plain holders, exported only over OPC and hidden from property
    ''' grids by Browsable(False). Unlike most properties here they carry no DBField, and nothing in
    ''' this class fills them from mProfile; Dispose clears them.
    ''' </summary>
    Private _LTDProfileDensities As Single()
    <DisplayName("LTD Profile多点密度"), Browsable(False)>
    <DalnoLix.Entity.ExportData("LTD Profile多点密度", DalnoLix.Entity.EMExportDataAttribute.MastFixed, mExportProtocolSupportType:=DalnoLix.Entity.EMExportProtocolType.OPC_Export, mOPCTagName:="ProfileDensities")>
    Public Property mLTDProfileDensities() As Single()
        Get
            Return _LTDProfileDensities
        End Get
        Set(ByVal value As Single())
            _LTDProfileDensities = value
        End Set
    End Property

    Private _LTDProfileDensitiesStatus As SByte()
    <DisplayName("LTD Profile多点密度状态"), Browsable(False)>
    <DalnoLix.Entity.ExportData("LTD Profile多点密度状态", DalnoLix.Entity.EMExportDataAttribute.MastFixed, mExportProtocolSupportType:=DalnoLix.Entity.EMExportProtocolType.OPC_Export, mOPCTagName:="ProfileDensitiesStatus")>
    Public Property mLTDProfileDensitiesStatus() As SByte()
        Get
            Return _LTDProfileDensitiesStatus
        End Get
        Set(ByVal value As SByte())
            _LTDProfileDensitiesStatus = value
        End Set
    End Property

    Private _LTDProfileLevels As Single()
    <DisplayName("LTD Profile多点位置"), Browsable(False)>
    <DalnoLix.Entity.ExportData("LTD Profile多点位置", DalnoLix.Entity.EMExportDataAttribute.MastFixed, mExportProtocolSupportType:=DalnoLix.Entity.EMExportProtocolType.OPC_Export, mOPCTagName:="ProfileLevels")>
    Public Property mLTDProfileLevels() As Single()
        Get
            Return _LTDProfileLevels
        End Get
        Set(ByVal value As Single())
            _LTDProfileLevels = value
        End Set
    End Property

    Private _LTDProfileTemperatures As Single()
    <DisplayName("LTD Profile多点温度"), Browsable(False)>
    <DalnoLix.Entity.ExportData("LTD Profile多点温度", DalnoLix.Entity.EMExportDataAttribute.MastFixed, mExportProtocolSupportType:=DalnoLix.Entity.EMExportProtocolType.OPC_Export, mOPCTagName:="ProfileTemperatures")>
    Public Property mLTDProfileTemperatures() As Single()
        Get
            Return _LTDProfileTemperatures
        End Get
        Set(ByVal value As Single())
            _LTDProfileTemperatures = value
        End Set
    End Property

    ''' <summary>
    ''' Each of the five EMLTDMode values maps to a fixed Chinese label. Any other value, such as an
    ''' undefined integer cast to the enum, gives the unknown-mode text.
    ''' </summary>
    Public ReadOnly Property mModeText As String
        Get
            Select Case Me.mLTDMode
                Case Is = EMLTDMode.Auto
                    Return "自动模式"
                Case Is = EMLTDMode.Calibrate
                    Return "校正模式"
                Case Is = EMLTDMode.Manual
                    Return "手动模式"
                Case Is = EMLTDMode.Profile
                    Return "分层测量模式"
                Case Is = EMLTDMode.TopScan
                    Return "自顶扫描模式"
                Case Else
                    Return "未知模式"
            End Select
        End Get
    End Property

    ''' <summary>
    ''' The five mode flags are views over mLTDMode, and each getter is True only for its own mode.
    ''' Setting a flag True switches mLTDMode, while setting it False does nothing, so clearing a
    ''' flag never changes the mode. When several are set True in turn, the last one wins.
    ''' </summary>
    <GaugeData("LTD操作模式.手动", "LTDModeManual", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property Manual As Boolean
        Get
            Return Me.mLTDMode = EMLTDMode.Manual
        End Get
        Set(ByVal value As Boolean)
            If value Then Me.mLTDMode = EMLTDMode.Manual
        End Set
    End Property
    <GaugeData("LTD操作模式.标定", "LTDModeCalibrate", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property Calibrate As Boolean
        Get
            Return Me.mLTDMode = EMLTDMode.Calibrate
        End Get
        Set(ByVal value As Boolean)
            If value Then Me.mLTDMode = EMLTDMode.Calibrate
        End Set
    End Property

    <GaugeData("LTD操作模式.自动", "LTDModeAuto", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property Auto As Boolean
        Get
            Return Me.mLTDMode = EMLTDMode.Auto
        End Get
        Set(ByVal value As Boolean)
            If value Then Me.mLTDMode = EMLTDMode.Auto
        End Set
    End Property


    <GaugeData("LTD操作模式.分层测量", "LTDModeProfile", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property Profile As Boolean
        Get
            Return Me.mLTDMode = EMLTDMode.Profile
        End Get
        Set(ByVal value As Boolean)
            If value Then Me.mLTDMode = EMLTDMode.Profile
        End Set
    End Property


    <GaugeData("LTD操作模式.自顶扫描", "LTDModeTopScan", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property TopScan As Boolean
        Get
            Return Me.mLTDMode = EMLTDMode.TopScan
        End Get
        Set(ByVal value As Boolean)
            If value Then Me.mLTDMode = EMLTDMode.TopScan
        End Set
    End Property

    ''' <summary>
    ''' _ProbeRun starts at emStop, so mStop reads True and mFloatMoving reads False until a motion
    ''' reading arrives. mProbeRun drives mStop, the six speed flags, mFloatMoving and mFloatMoveUp.
    ''' </summary>
    Private _ProbeRun As EMLTDProbeRun = EMLTDProbeRun.emStop
    <DBField(), DalnoLix.Entity.ExportData("探头动作状态", DalnoLix.Entity.EMExportDataAttribute.NoNeedFixed, mSupportModbusDataType:=DalnoLix.Entity.EMModubsDataType.RTU模式寄存器整数)>
    Public Property mProbeRun As EMLTDProbeRun
        Get
            Return _ProbeRun
        End Get
        Set(ByVal value As EMLTDProbeRun)
            _ProbeRun = value
        End Set
    End Property
    ''' <summary>
    ''' 仪表处于LTDRunEstate.UpFast, LTDRunEstate.UpMedium, LTDRunEstate.UpSlow,).Contains(MyBase.mGaugeStstus) OrElse LTDRunEstate.DownFast, LTDRunEstate.DownMedium, LTDRunEstate.DownSlow
    ''' </summary>
    Public Overrides ReadOnly Property mFloatMoving() As Boolean
        Get
            ' Every mProbeRun value except emStop counts as moving, including any value that none
            ' of the speed flags names.
            If Me.mStop Then Return False Else Return True
        End Get
    End Property

    Public Overrides ReadOnly Property mFloatMoveUp() As Boolean
        Get
            ' When stopped, the direction comes from the base class value rather than being worked
            ' out here. While moving, only the three up states give True, so any down state or
            ' other non-stop value gives False.
            If Me.mStop Then
                Return MyBase.mFloatMoveUp
            ElseIf Me.mUpSlow OrElse Me.mUpMedium OrElse Me.mUpFast Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property


    '停止
    <GaugeData("探头动作.停止", "LTDStop", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mStop As Boolean
        Get
            Return Me.mProbeRun = EMLTDProbeRun.emStop
        End Get
        Set(ByVal value As Boolean)
            ' Setting mStop True changes only mProbeRun; mFloatMoveSpeed keeps the speed of the
            ' last motion.
            If value Then Me.mProbeRun = EMLTDProbeRun.emStop
        End Set
    End Property

    '上升/自动下降＊
    '探头将以0.25英寸/秒的速度上升或自动下降到液位,
    '其效果是将取得的液位中断，Profile再次被取之前停止数据上升动作将被中止［只用于U形液位计体的LTD］
    '表明此种LTD的探头处于上传动作过程中，设置慢速，中，快速避免SmartCheck的继续
    '需要Profile相关状态读取方法，SmartCheck到液位变化判断中
    '液位计在上传动作的过程中，可能在探头到达液面时停止，或处于停止状态，此时的速度属性应该是不确定的
    'Problem : 第一次设置上升动作，注意区分
    <GaugeData("探头动作.慢速上升", "LTDUpSlow", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mUpSlow As Boolean
        Get
            Return Me.mProbeRun = EMLTDProbeRun.UpSlow
        End Get
        Set(ByVal value As Boolean)
            ' Each speed setter writes mFloatMoveSpeed first (1 slow, 2 medium, 3 fast) and then
            ' mProbeRun. Setting False leaves both untouched.
            If value Then
                Me.mFloatMoveSpeed = 1
                Me.mProbeRun = EMLTDProbeRun.UpSlow
            End If
        End Set
    End Property
    <GaugeData("探头动作.中速上升", "LTDUpMedium", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mUpMedium As Boolean
        Get
            Return Me.mProbeRun = EMLTDProbeRun.UpMedium
        End Get
        Set(ByVal value As Boolean)
            If value Then
                Me.mFloatMoveSpeed = 2
                Me.mProbeRun = EMLTDProbeRun.UpMedium
            End If
        End Set
    End Property
    <GaugeData("探头动作.快速上升", "LTDUpFast", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mUpFast As Boolean
        Get
            Return Me.mProbeRun = EMLTDProbeRun.UpFast
        End Get
        Set(ByVal value As Boolean)
            If value Then
                Me.mFloatMoveSpeed = 3
                Me.mProbeRun = EMLTDProbeRun.UpFast
            End If
        End Set
    End Property

    '下降＊
    '探头将以LTD自编程力定的速度下降到液位，
    <GaugeData("探头动作.慢速下降", "LTDDownSlow", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mDownSlow As Boolean
        Get
            ' Down speeds use the same 1/2/3 scale as up speeds, so mFloatMoveSpeed alone cannot
            ' tell the direction; mFloatMoveUp reports that.
            Return Me.mProbeRun = EMLTDProbeRun.DownSlow
        End Get
        Set(ByVal value As Boolean)
            If value Then
                Me.mFloatMoveSpeed = 1
                Me.mProbeRun = EMLTDProbeRun.DownSlow
            End If
        End Set
    End Property
    <GaugeData("探头动作.中速下降", "LTDDownMedium", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mDownMedium As Boolean
        Get
            Return Me.mProbeRun = EMLTDProbeRun.DownMedium
        End Get
        Set(ByVal value As Boolean)
            If value Then
                Me.mFloatMoveSpeed = 2
                Me.mProbeRun = EMLTDProbeRun.DownMedium
            End If
        End Set
    End Property
    <GaugeData("探头动作.快速下降", "LTDDownFast", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mDownFast As Boolean
        Get
            Return Me.mProbeRun = EMLTDProbeRun.DownFast
        End Get
        Set(ByVal value As Boolean)
            If value Then
                Me.mFloatMoveSpeed = 3
                Me.mProbeRun = EMLTDProbeRun.DownFast
            End If
        End Set
    End Property


    '完成的分层数据标识,U形浮在液面上GetProfile方法,mProfile_LastComplteTime=DateTime.Now
    Private _ProfileComplete As Boolean
    ''' <summary>
    ''' mProfileComplete uses BeforeLTDProfileRead_NetStandard as its value type, while the other
    ''' GaugeData attributes here use Standard. Code that picks readings by value type therefore
    ''' handles it apart from the plain readings.
    ''' </summary>
    <DBField(), GaugeData("分层测量完成", DalnoLix.ShareModule.EnumGaugeValueType.BeforeLTDProfileRead_NetStandard)>
    Public Property mProfileComplete() As Boolean
        Get
            Return _ProfileComplete
        End Get
        Set(ByVal value As Boolean)
            _ProfileComplete = value
        End Set
    End Property


#Region "LTD仪表插件信息"

#Region  "LTD仪表的扩展状态"

    ''' <summary>
    ''' Exported to Modbus as a register bit status. It is hidden from property grids and changed
    ''' one flag at a time through setLTDExtendStatus.
    ''' </summary>
    <DalnoLix.Entity.ExportData("LTD仪表扩展复合状态", DalnoLix.Entity.EMExportDataAttribute.NoNeedFixed, mSupportModbusDataType:=DalnoLix.Entity.EMModubsDataType.RTU模式寄存器位状态)>
    <DBField()>
    <Browsable(False)>
    <DisplayName("LTD仪表的扩展状态")>
    Public Property mLTDExtendStatus As EMLTDExtendStatus

    ''' <summary>
    ''' Turns one flag on with Or or off with And Not, leaving the other bits as they are; a Nothing
    ''' argument counts as False and clears the flag. Example: status 0101 with flag 0100 and False
    ''' gives 0001, and with True a status of 0001 becomes 0101.
    ''' </summary>
    Public Sub setLTDExtendStatus(pOneEnum As EMLTDExtendStatus, pBoolean As Boolean?)
        If pBoolean.GetValueOrDefault(False) Then
            Me.mLTDExtendStatus = Me.mLTDExtendStatus Or pOneEnum
        Else
            Me.mLTDExtendStatus = Me.mLTDExtendStatus And (Not pOneEnum)
        End If
    End Sub

#End Region

#Region "报警数据寄存器"

    '轮盘转动报警，当探头以中或快速移动时每分钟检查一次，如果该值为0则发生
    '为零时探头必须是在停止状态，只有flag置位时才可以重新定位到窄带区域
    Private _ReelAlarmDisable As System.Nullable(Of Boolean)
    ''' <summary>
    ''' The register flags from here through mSCNotResponding are nullable, so a bit that was never
    ''' read stays Nothing instead of False. Each setter stores the value exactly as given.
    ''' </summary>
    <DalnoLix.Entity.ExportData("轮盘转动报警无效", DalnoLix.Entity.EMExportDataAttribute.FullAttribute, False, mOPCTagName:="ReelAlarmDisable")>
    <GaugeData("轮盘转动报警无效", "mLTDReelAlarmDisable", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    <DBField()>
    Public Property mReelAlarmDisable As System.Nullable(Of Boolean)
        Get
            Return _ReelAlarmDisable
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _ReelAlarmDisable = value
        End Set
    End Property

    '轮盘转动报警，当探头以中或快速移动时每分钟检查一次，如果该值为0则发生
    Private _ReelAlarm As System.Nullable(Of Boolean)
    <DBField(), GaugeData("轮盘转动报警", "mLTDReelAlarm", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mReelAlarm As System.Nullable(Of Boolean)
        Get
            Return _ReelAlarm
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _ReelAlarm = value
        End Set
    End Property

    '探头未标定，必须将setup flag置为0，重新设置探头
    '该flag存在表明探头没有精确的标定
    '液位/密度/温度数据无效
    Private _ProbeUnCalibrated As System.Nullable(Of Boolean)
    <DBField(), GaugeData("探头未标定", "mLTDProbeUnCalibrated", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mProbeUnCalibrated As System.Nullable(Of Boolean)
        Get
            Return _ProbeUnCalibrated
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _ProbeUnCalibrated = value
        End Set
    End Property

    '公制单位
    Private _Metric As System.Nullable(Of Boolean)
    <DBField(), GaugeData("公制单位", "mLTDMetric", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mMetric As System.Nullable(Of Boolean)
        Get
            Return _Metric
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _Metric = value
        End Set
    End Property


#End Region

#Region "诊断立即数据寄存器位置信息"

    '内部计时器
    Private _IntervalTimer As System.Nullable(Of Boolean)
    <DBField(), GaugeData("内部计时器", "mLTDIntervalTimer", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mIntervalTimer As System.Nullable(Of Boolean)
        Get
            Return _IntervalTimer
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _IntervalTimer = value
        End Set
    End Property
    '驱动无效，这是一个硬件错误，一旦当到达时，探头停止动作，将不能被启动
    Private _DriveDisable As System.Nullable(Of Boolean)
    <DBField(), GaugeData("驱动无效", "mLTDDriveDisable", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mDriveDisable As System.Nullable(Of Boolean)
        Get
            Return _DriveDisable
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _DriveDisable = value
        End Set
    End Property
    '位测试模式
    Private _BitTestMode As System.Nullable(Of Boolean)
    <DBField(), GaugeData("位测试模式", "mLTDBitTestMode", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mBitTestMode As System.Nullable(Of Boolean)
        Get
            Return _BitTestMode
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _BitTestMode = value
        End Set
    End Property
    '仿真模式
    Private _SimulatorMode As System.Nullable(Of Boolean)
    <DBField(), GaugeData("仿真模式", "mLTDSimulatorMode", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mSimulatorMode As System.Nullable(Of Boolean)
        Get
            Return _SimulatorMode
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _SimulatorMode = value
        End Set
    End Property
    '2次置位后，底座设置
    Private _BottomReference As System.Nullable(Of Boolean)
    <DBField(), GaugeData("底部开关触发", "mBottomReference", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mBottomReference As System.Nullable(Of Boolean)
        Get
            Return _BottomReference
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _BottomReference = value
        End Set
    End Property
    '液位计下部检测到的液位，当探头以慢速下降时，该信号被设置，探头将立即停止
    Private _LowerSensor As System.Nullable(Of Boolean)
    <DBField(), GaugeData("检测到下液位开关", "mLowerSensor", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mLowerSensor As System.Nullable(Of Boolean)
        Get
            Return _LowerSensor
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _LowerSensor = value
        End Set
    End Property
    '液位计上部检测到的液位，当探头以慢速下降时，该信号被设置，探头将立即停止
    Private _UpperSensor As System.Nullable(Of Boolean)
    <DBField(), GaugeData("检测到上液位开关", "mUpperSensor", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mUpperSensor As System.Nullable(Of Boolean)
        Get
            Return _UpperSensor
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _UpperSensor = value
        End Set
    End Property
    '上限作动作时，上界限位被设置，此时上升动作将停止
    Private _Interlock As System.Nullable(Of Boolean)
    <DBField(), GaugeData("上限位置", "mInterlock", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mInterlock As System.Nullable(Of Boolean)
        Get
            Return _Interlock
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _Interlock = value
        End Set
    End Property
    '探头在液相，在确定的时间内没有在探头上印证液位，则该位被设置
    Private _ProbeAtLiquidLevel As System.Nullable(Of Boolean)
    <DBField(), GaugeData("探头在液相中", "mLTDProbeAtLiquidLevel", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mProbeAtLiquidLevel As System.Nullable(Of Boolean)
        Get
            Return _ProbeAtLiquidLevel
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _ProbeAtLiquidLevel = value
        End Set
    End Property
    '如果仪表的DS卡为设定，即可以与内存卡通讯，则该位为0，
    Private _SCNotResponding As System.Nullable(Of Boolean)
    <DBField(), GaugeData("SC卡未响应", "mLTDSCNotResponding", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mSCNotResponding As System.Nullable(Of Boolean)
        Get
            Return _SCNotResponding
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _SCNotResponding = value
        End Set
    End Property

#End Region

#Region "报警状态字"
    '报警位测试模式
    '当这个flag设置为1时，所有界限报警设置将变为23.5，推举报警测试开关输出的IO
    '温度报警安装状态
    Private _AlarmBitTestMode As System.Nullable(Of Boolean)
    ''' <summary>
    ''' mAlarmBitTestMode is nullable like the diagnostic flags. The density, temperature and level
    ''' alarms that follow are plain Boolean, so they read False until set rather than Nothing.
    ''' </summary>
    <DBField(), GaugeData("报警位测试模式", "mLTDAlarmBitTestMode", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mAlarmBitTestMode As System.Nullable(Of Boolean)
        Get
            Return _AlarmBitTestMode
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _AlarmBitTestMode = value
        End Set
    End Property
    '密度低报
    Private _DensityAlarmL As Boolean
    ''' <summary>
    ''' The density pair and the temperature pair after it are the alarm flags in this group that
    ''' carry ExportData, under OPC tags DensityLA, DensityHA, TemperatureLA and TemperatureHA. The
    ''' four level alarms are persisted and read but not exported.
    ''' </summary>
    <DalnoLix.Entity.ExportData("LTD密度低报", DalnoLix.Entity.EMExportDataAttribute.FullAttribute, mOPCTagName:="DensityLA")>
    <DBField()>
    <GaugeData("密度低报", "LTDLowDensity", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mLowDensity As Boolean
        Get
            Return _DensityAlarmL
        End Get
        Set(ByVal value As Boolean)
            _DensityAlarmL = value
        End Set
    End Property

    '密度高报
    Private _DensityAlarmH As Boolean
    <DalnoLix.Entity.ExportData("LTD密度高报", DalnoLix.Entity.EMExportDataAttribute.FullAttribute, mOPCTagName:="DensityHA")>
    <DBField()>
    <GaugeData("密度高报", "LTDHighDensity", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mHighDensity As Boolean
        Get
            Return _DensityAlarmH
        End Get
        Set(ByVal value As Boolean)
            _DensityAlarmH = value
        End Set
    End Property

    '温度低报
    Private _TemAlarmL As Boolean
    <DalnoLix.Entity.ExportData("LTD温度低报", DalnoLix.Entity.EMExportDataAttribute.FullAttribute, mOPCTagName:="TemperatureLA")>
    <DBField()>
    <GaugeData("温度低报", "mLowTemperature", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mLowTemperature As Boolean
        Get
            Return _TemAlarmL
        End Get
        Set(ByVal value As Boolean)
            _TemAlarmL = value
        End Set
    End Property


    '温度高报
    Private _TemAlarmH As Boolean
    <DalnoLix.Entity.ExportData("LTD温度高报", DalnoLix.Entity.EMExportDataAttribute.FullAttribute, mOPCTagName:="TemperatureHA")>
    <DBField()>
    <GaugeData("温度高报", "mHighTemperature", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mHighTemperature As Boolean
        Get
            Return _TemAlarmH
        End Get
        Set(ByVal value As Boolean)
            _TemAlarmH = value
        End Set
    End Property


    '液位低低报警
    Private _LevelAlarmLL As Boolean
    <DBField(), GaugeData("液位低低报警", "LTDLLLevel", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mLLLevel As Boolean
        Get
            Return _LevelAlarmLL
        End Get
        Set(ByVal value As Boolean)
            _LevelAlarmLL = value
        End Set
    End Property

    '液位高高报警
    Private _LevelAlarmHH As Boolean
    <DBField(), GaugeData("液位高高报警", "LTDHHLevel", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mHHLevel As Boolean
        Get
            Return _LevelAlarmHH
        End Get
        Set(ByVal value As Boolean)
            _LevelAlarmHH = value
        End Set
    End Property

    '液位低报警
    Private _LevelAlarmL As Boolean
    <DBField(), GaugeData("液位低报警", "mLLevel", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mLLevel As Boolean
        Get
            Return _LevelAlarmL
        End Get
        Set(ByVal value As Boolean)
            _LevelAlarmL = value
        End Set
    End Property

    '液位高报警
    Private _LevelAlarmH As Boolean
    <DBField(), GaugeData("液位高报警", "mHLevel", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mHLevel As Boolean
        Get
            Return _LevelAlarmH
        End Get
        Set(ByVal value As Boolean)
            _LevelAlarmH = value
        End Set
    End Property

    '探头是在液体中时，显示，如果设置，则页表示探头重新在液面上，Profile很有用
    '当轮盘转动无效，电机必须停止，探头是否在液体中的告警标识将不能设置
#Region "Profile相关信息 ［ø15 File 10 ］Modbus 1.8,1445-1345"

    ''' <summary>
    ''' mProfileTemperatureDeviation and mProfileDensityDeviation keep three states in backing
    ''' fields declared below getDeviationMessage. Their Export properties turn those states into
    ''' numbers.
    ''' </summary>
    <DBField(), GaugeData("分层温度范围报警", "LTDProfileTemperatureDeviation", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mProfileTemperatureDeviation As System.Nullable(Of Boolean)
        Get
            ' A stored Nothing reads back as Nothing, so callers can tell an unknown deviation.
            Return Me._ProfileTemperatureDeviation
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            Me._ProfileTemperatureDeviation = value

        End Set
    End Property

    'EMPAC V3 Sqlserver table define [ m_LTDTemperaturesDeviation ]
    <DalnoLix.Entity.ExportData("LTD分层温度范围报警", DalnoLix.Entity.EMExportDataAttribute.NoNeedFixed)>
    Public ReadOnly Property mProfileTemperatureDeviationExport As Short
        Get
            ' Export encoding: Nothing gives 0, False gives 1 and True gives 2, so a reader can
            ' tell an unread deviation from a clear one.
            If Not Me.mProfileTemperatureDeviation.HasValue Then
                Return 0S
            ElseIf Me.mProfileTemperatureDeviation.Value = False Then
                Return 1S
            Else
                Return 2S
            End If
        End Get
    End Property

    'Profile深度范围标识符　几点存储　每一点返回16位，高8位为密度，低8位为温度，如果没有相关点的信息则全部返回1s
    'pFinalData[0] : 分层密度最大偏差
    <DBField(), GaugeData("分层密度范围报警", "LTDProfileDensityDeviation", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mProfileDensityDeviation As System.Nullable(Of Boolean)
        Get
            ' A stored Nothing is reported as Nothing, the same rule as the temperature deviation.
            Return Me._ProfileDensityDeviation
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            Me._ProfileDensityDeviation = value
        End Set
    End Property

    'EMPAC V3 Sqlserver table define [ m_LTDProfileDensityDeviation ]
    <DalnoLix.Entity.ExportData("LTD分层密度范围报警", DalnoLix.Entity.EMExportDataAttribute.NoNeedFixed)>
    Public ReadOnly Property mProfileDensityDeviationExport As Short
        Get
            ' Same 0/1/2 encoding as the temperature deviation export.
            If Not Me.mProfileDensityDeviation.HasValue Then
                Return 0S
            ElseIf Me.mProfileDensityDeviation.Value = False Then
                Return 1S
            Else
                Return 2S
            End If
        End Get
    End Property

    ''' <summary>
    ''' Builds the density part and then the temperature part, each chosen from three texts for
    ''' True, False and Nothing, and joins them with a comma. For example, density True with
    ''' temperature Nothing gives the density-deviation text, a comma, then the temperature-unknown
    ''' text.
    ''' </summary>
    Public Function getDeviationMessage() As String
        Dim mDensity As String
        If Me.mProfileDensityDeviation.HasValue Then
            If Me.mProfileDensityDeviation.GetValueOrDefault() Then
                mDensity = "分层密度偏差"
            Else
                mDensity = "分层密度未偏差"
            End If
        Else
            mDensity = "分层密度偏差未知"
        End If
        Dim mTemperature As String
        If Me.mProfileTemperatureDeviation.HasValue Then
            If Me.mProfileTemperatureDeviation.GetValueOrDefault Then
                mTemperature = "分层温度偏差"
            Else
                mTemperature = "分层温度未偏差"
            End If
        Else
            mTemperature = "分层温度偏差未知"
        End If
        Return mDensity & "," & mTemperature
    End Function
    ''' <summary>
    ''' These backing fields sit after the properties that use them, which VB allows; both start as
    ''' Nothing, so the deviations read as unknown until set.
    ''' </summary>
    Private _ProfileTemperatureDeviation As System.Nullable(Of Boolean)
    Private _ProfileDensityDeviation As System.Nullable(Of Boolean)

    Private _ProfileTemL As Boolean
    ''' <summary>
    ''' The four profile high/low alarms are plain Boolean, so unlike the deviation flags they
    ''' cannot show an unknown state.
    ''' </summary>
    <DBField(), GaugeData("分层温度低报警", "LTDProfileTemL", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mProfileTemL() As Boolean
        Get
            Return _ProfileTemL
        End Get
        Set(ByVal value As Boolean)
            _ProfileTemL = value
        End Set
    End Property
    Private _ProfileTemH As Boolean
    <DBField(), GaugeData("分层温度高报警", "LTDProfileTemH", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mProfileTemH() As Boolean
        Get
            Return _ProfileTemH
        End Get
        Set(ByVal value As Boolean)
            _ProfileTemH = value
        End Set
    End Property
    Private _ProfileDensityL As Boolean
    <DBField(), GaugeData("分层密度低报警", "LTDProfileDensityL", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mProfileDensityL() As Boolean
        Get
            Return _ProfileDensityL
        End Get
        Set(ByVal value As Boolean)
            _ProfileDensityL = value
        End Set
    End Property
    Private _ProfileDensityH As Boolean
    <DBField(), GaugeData("分层密度高报警", "LTDProfileDensityH", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mProfileDensityH() As Boolean
        Get
            Return _ProfileDensityH
        End Get
        Set(ByVal value As Boolean)
            _ProfileDensityH = value
        End Set
    End Property

#End Region

#End Region

#End Region
#Region "LTD液位标定参数设置"
    ' 分层测量开始液位高度[使用标定设置的值]
    'double pProfileFirstPoint
    '0.0-400"
    <DBField(), GaugeData("分层第一点开始位置", "mProfileFirstPoint", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mProfileFirstPoint() As Double

    '分层间隔设置[使用标定设置的值]
    'double pIncrement 0.0-24"
    <DBField(), GaugeData("分层间隔设置", "mProfilemIncrement", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mProfilemIncrement() As Double


    '分层等待时间[使用标定设置的值]
    'int pDwellTime 0-5 分钟
    <DBField(), GaugeData("分层点等待时间", "mProfileDwellTime", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mProfileDwellTime() As Integer

    '上扫描第一点开始位置[使用标定设置的值]
    '上扫描分层间隔设置[使用标定设置的值]
    '上扫描总距离[使用标定设置的值]
    '上扫描方向[使用标定设置的值]
    '上扫描分层等待时间[使用标定设置的值]
    '自动分层模式[使用标定设置的值]
    '自动分层间隔分钟[使用标定设置的值]
    '自动分层测量启动方式[使用标定设置的值]
    '自动分层设置小时[使用标定设置的值]
    '自动分层设置分钟[使用标定设置的值]

    <DBField(), GaugeData("上扫描第一点位置", "mTopScanFirstPoint", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mTopScanFirstPoint() As Double
    ''' <summary>
    ''' The calibration settings are auto-properties with no checks, so values outside the ranges
    ''' noted above are stored as given. Each is persisted through DBField and matched by its
    ''' GaugeData name.
    ''' </summary>
    <DBField(), GaugeData("上扫描分层间隔设置", "mTopScanIncrement", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mTopScanIncrement() As Double
    <DBField(), GaugeData("上扫描总距离", "mTopScanTotalDistance", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mTopScanTotalDistance() As Double
    <DBField(), GaugeData("上扫描方向", "mTopScanDirection", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mTopScanDirection() As Integer
    <DBField(), GaugeData("上扫描分层点等待时间", "mTopScanDwellTime", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mTopScanDwellTime() As Integer
    ''' <summary>
    ''' The automatic profile settings default to 0 like any Integer auto-property, which looks the
    ''' same as a real reading of 0.
    ''' </summary>
    <DBField(), GaugeData("自动分层模式", "mAutomaticProfileMode", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mAutomaticProfileMode() As Integer
    <DBField(), GaugeData("自动分层间隔分钟", "mAutomaticProfileInterval", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mAutomaticProfileInterval() As Integer
    <DBField(), GaugeData("自动分层测量启动方式", "mAutomaticProfileEnable", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mAutomaticProfileEnable() As Integer
    <DBField(), GaugeData("自动分层设置小时", "mAutomaticProfileHour", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mAutomaticProfileHour() As Integer
    <DBField(), GaugeData("自动分层设置分钟", "mAutomaticProfileMinute", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mAutomaticProfileMinute() As Integer

#End Region

    '报警设置，从Calibration 中得，再写入时，将设置值加入其中
    <DBField(), GaugeData("低密度报警设置点", "mLowDensityAlarmSetPoint", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mLowDensityAlarmSetPoint() As Double
    ''' <summary>
    ''' The alarm setpoints are Double rather than nullable, so a setpoint that was never read reads
    ''' 0.0, the same as one set to zero.
    ''' </summary>
    <DBField(), GaugeData("高密度报警设置点", "mHighDensityAlarmSetPoint", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mHighDensityAlarmSetPoint() As Double
    <DBField(), GaugeData("低温度报警设置点", "mLowTemperatureAlarmSetPoint", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mLowTemperatureAlarmSetPoint() As Double
    <DBField(), GaugeData("高温度报警设置点", "mHighTemperatureAlarmSetPoint", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mHighTemperatureAlarmSetPoint() As Double
    <DBField(), GaugeData("低低液位报警设置", "mLLLevelAlarmSetPoint", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mLLLevelAlarmSetPoint() As Double
    <DBField(), GaugeData("高高液位报警设置", "mHHLevelAlarmSetPoint", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mHHLevelAlarmSetPoint() As Double
    <DBField(), GaugeData("低液位报警设置", "mLowLevelAlarmSetPoint", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mLowLevelAlarmSetPoint() As Double
    <DBField(), GaugeData("高液位报警设置", "mHighLevelAlarmSetPoint", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mHighLevelAlarmSetPoint() As Double

    ''' <summary>
    ''' The deviation setpoints follow the same pattern. They are separate Double values,
    ''' independent of the nullable Boolean deviation flags above.
    ''' </summary>
    <DBField(), GaugeData("温度偏差报警", "mTemperatureDeviationAlarmSetPoint", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mTemperatureDeviationAlarmSetPoint() As Double
    <DBField(), GaugeData("密度偏差报警", "mDensityDeviationAlarmSetPoint", DalnoLix.ShareModule.EnumGaugeValueType.Standard)>
    Public Property mDensityDeviationAlarmSetPoint() As Double


#Region "IDisposable"
    ''' <summary>
    ''' _disposed stops repeated cleanup. It is set in Finally, so a second Dispose call does
    ''' nothing even if the first one threw.
    ''' </summary>
    Private _disposed As Boolean = False


    Protected Overrides Sub Dispose(ByVal pDisposing As Boolean)
        If Not Me._disposed Then
            Try
                ' Owned objects are disposed before their references are cleared. Each is checked
                ' for Nothing first, since mProfile may never have been assigned.
                If Not Me.mCurrentTemperatureStatusX Is Nothing Then
                    Me.mCurrentTemperatureStatusX.Dispose()
                End If
                If Not Me.mCurrentDensityStatusX Is Nothing Then
                    Me.mCurrentDensityStatusX.Dispose()
                End If
                If Not Me.mProfile Is Nothing Then
                    Me.mProfile.Dispose()
                End If
                ' Clearing the references and the four profile arrays lets the garbage collector
                ' reclaim them even while this object itself stays reachable.
                Me.mCurrentTemperatureStatusX = Nothing
                Me.mCurrentDensityStatusX = Nothing
                Me.mProfile = Nothing
                Me._LTDProfileDensities = Nothing
                Me._LTDProfileDensitiesStatus = Nothing
                Me._LTDProfileLevels = Nothing
                Me._LTDProfileTemperatures = Nothing
            Finally
                Me._disposed = True
            End Try
            ' The base Dispose runs once, after the local cleanup, and only if no exception
            ' escaped the Try block.
            MyBase.Dispose(pDisposing)
        End If

    End Sub
#End Region
End Class
