' Holds one gauge's readings, modes, alarm flags, profile points and a large set of configuration
' values, mapped to a database table through the DBField attributes and exported through the
' ExportDataAttribute tags. Current temperature and density each pair a nullable value with a
' DataStatusManage object; that object is saved and restored as a JSON string through a companion
' String property. The five mode booleans write the single field mLTDMode, and the seven probe-run
' booleans write the single field mProbeRun, so each getter is an equality test on that shared
' field. The profile indexers read points from mProfile.mPoints through getProfilePointByIndex,
' but they write into mProfile.mPointsReceive, and only while mInEditMode is set. The
' configuration block at the end keeps no fields of its own: every value goes through
' getOuterDecimalValue or setOuterValue, keyed by the property's own name.
Imports System.ComponentModel
Imports Lorvinix.ShareModule
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Contracts.Models
Imports DalnoLix.Contracts.Base
Imports DalnoLix.ShareModule
Imports DalnoLix.Contracts.Base.V1
Imports DalnoLix.Contracts.TankMonitor.V1
Imports DalnoLix.Contracts.TankMonitor
Imports Lorvinix.Contracts.Share
Imports EnumGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType

''' <summary>
''' LTD实体
''' </summary>
<DBTable("TM_Gauge_LTD_Data")>
Public Class GaugeLTDData
    Inherits GaugeData

#Region "基本属性"
    ''' <summary>
    ''' Defaults to Auto, so a freshly constructed entity reports the Auto mode until a reading or
    ''' one of the mode booleans below assigns it. Manual, Calibrate, Auto, Profile and TopScan all
    ''' read and write this one field, and mModeText renders its enum description.
    ''' </summary>
    <ExportDataAttribute("{rsLTDMode}", EMExportDataAttribute.emNumber, mSupportModbusDataType:=EMModbusDataType.EnumNumber, mOPCTagName:="LTDMode")> _
    <DBField()> _
    Public Property mLTDMode() As EMLTDMode = EMLTDMode.Auto

    ''' <summary>
    ''' Nullable, so an entity whose mode time was never assigned carries Nothing rather than a
    ''' default DateTime value.
    ''' </summary>
    <DBField()> _
    Public Property mLTDModeTime() As DateTime?

    ''' <summary>
    ''' The base status is exposed as a JSON string for persistence, up to 500 characters, while the
    ''' live object stays in fGaugeStatusX. The ATStatusXString argument names that object.
    ''' </summary>
    <DBField(500)> _
    <ATStatusXString("fGaugeStatusX")> _
    Public Overrides Property fGaugeStatus As String
        Get
            ' The string is rebuilt from the status object on every read, so it reflects the
            ' current state of fGaugeStatusX rather than the last string that was assigned.
            Return Me.fGaugeStatusX.toJsonString
        End Get
        Set(value As String)
            ' Changing is raised before the object is replaced and Changed after it. Listeners
            ' therefore observe the old status first and the new one second; keep this order if
            ' the setter is edited.
            sendPropertyChanging()
            ' The deserialized object replaces fGaugeStatusX outright, so any reference a caller
            ' held to the previous status object no longer reflects this entity.
            fGaugeStatusX = DataStatusAssist.deserialize(value)
            sendPropertyChanged(NameOf(fGaugeStatus))
        End Set
    End Property

    ''' <summary>
    ''' The override adds nothing to the base getter or setter. It exists so the display name,
    ''' category, OPC export tag and database mapping can be attached to the property on this
    ''' entity.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsCommDisconnection))>
    <SRReplaceCategory(GetType(RSTankGaugeEntity), "{rsBaseData}")>
    <ExportDataAttribute("{rsCommDisconnection}", EMExportDataAttribute.emNumberCode, mOPCTagName:="Disconnection")>
    <DBField()> _
    Public Overrides Property fDisconnection() As Boolean
        Get
            Return MyBase.fDisconnection
        End Get
        Set(value As Boolean)
            MyBase.fDisconnection = value
        End Set
    End Property

    ''' <summary>
    ''' A plain auto-property: unlike mCurrentDensity, assigning a temperature leaves
    ''' mCurrentTemperatureStatusX and its value time untouched.
    ''' </summary>
    <ExportDataAttribute("{rsLTDCurrentPointTemperature}", EMExportDataAttribute.emNumber, mOPCTagName:="LTDCurrentPointTemperature")> _
    <DBField()> _
    <GaugeDataAttribute("{rsLTDCurrentPointTemperature}", "mCurrentTemperature",)> _
    Public Property mCurrentTemperature() As Double?

    ''' <summary>
    ''' Starts as a noneValue status with the rsNone text, so the status has a defined value before
    ''' any reading arrives. The mCurrentTemperatureStatus setter replaces this object wholesale,
    ''' and Dispose sets it to Nothing.
    ''' </summary>
    Public mCurrentTemperatureStatusX As DataStatusManage = New DataStatusManage(EMDataStatus.noneValue, My.Resources.rsNone)
    <DBField(500)> _
    <ATStatusXString("mCurrentTemperatureStatusX")> _
    Public Property mCurrentTemperatureStatus As String
        Get
            ' Serialized fresh on each read, like fGaugeStatus, so edits made directly to
            ' mCurrentTemperatureStatusX show up in the persisted string.
            Return mCurrentTemperatureStatusX.toJsonString
        End Get
        Set(value As String)
            ' The same Changing, replace, Changed order as fGaugeStatus, with the notification
            ' naming the string property rather than the object field.
            sendPropertyChanging()
            mCurrentTemperatureStatusX = DataStatusAssist.deserialize(value)
            sendPropertyChanged(NameOf(mCurrentTemperatureStatus))
        End Set
    End Property

    ''' <summary>
    ''' An explicit backing field is used because the density setter has side effects on its status
    ''' object that an auto-property could not express.
    ''' </summary>
    Private _LTDCurrentDensity As Double?

    <ExportDataAttribute("{rsLTDCurrentPointDensity}", EMExportDataAttribute.emNumber, mOPCTagName:="LTDCurrentPointDensity")> _
    <DBField()> _
    <GaugeDataAttribute("{rsLTDCurrentPointDensity}", "mCurrentDensity",)> _
    Public Property mCurrentDensity() As Double?
        Set(value As Double?)
            ' The value is stored first, then the status object is adjusted. Assigning Nothing
            ' takes the same path, so clearing the density also clears ineffective statuses and
            ' restamps the time.
            _LTDCurrentDensity = value
            ' This setter dereferences mCurrentDensityStatusX without a check. It needs that
            ' object to exist, which holds from construction until Dispose sets it to Nothing or a
            ' status string deserializes to Nothing.
            mCurrentDensityStatusX.removeNoneffectiveStatus()
            ' The stamp uses local time from DateTime.Now, and it is written on every assignment,
            ' even when the new value equals the old one.
            mCurrentDensityStatusX.mValueTime = DateTime.Now
        End Set
        Get
            Return _LTDCurrentDensity
        End Get
    End Property


    ''' <summary>
    ''' Same initial noneValue and rsNone status as the temperature pair. The mCurrentDensity setter
    ''' mutates this object in place, whereas mCurrentDensityStatus swaps in a new instance.
    ''' </summary>
    Public mCurrentDensityStatusX As DataStatusManage = New DataStatusManage(EMDataStatus.noneValue, My.Resources.rsNone)
    <DBField(500)> _
    <ATStatusXString("mCurrentDensityStatusX")> _
    Public Property mCurrentDensityStatus As String
        Get
            ' Returns the JSON of whichever status object is current, including the time stamp
            ' that the density setter writes.
            Return mCurrentDensityStatusX.toJsonString
        End Get
        Set(value As String)
            ' The swap in the next line discards the value time set by earlier density assignments
            ' unless the incoming JSON carries its own.
            sendPropertyChanging()
            mCurrentDensityStatusX = DataStatusAssist.deserialize(value)
            sendPropertyChanged(NameOf(mCurrentDensityStatus))
        End Set
    End Property

    ''' <summary>
    ''' The profile header fields pass Nothing as the second GaugeDataAttribute argument and share
    ''' the third argument BeforeLTDProfileRead. The single-value fields elsewhere pass their own
    ''' key string instead.
    ''' </summary>
    <ExportDataAttribute("{rsLTDProfileType}", EMExportDataAttribute.emNumber, mOPCTagName:="ProfileType")> _
    <DBField()> _
    <GaugeDataAttribute("{rsLTDProfileType}", Nothing, "BeforeLTDProfileRead")> _
    Public Property mProfileType() As Integer?

    ''' <summary>
    ''' The profile setters compare against this cap. While it is Nothing, a comparison such as
    ''' Count &lt; mNumberOfPoints yields Nothing, which If treats as False, so no profile point can
    ''' be written or added.
    ''' </summary>
    <ExportDataAttribute("{rsLTDProfileNumberOfPoints}", EMExportDataAttribute.emNumber, mOPCTagName:="NumberOfPoints")> _
    <DBField()> _
    <GaugeDataAttribute("{rsLTDProfileNumberOfPoints}", Nothing, "BeforeLTDProfileRead")> _
    Public Property mNumberOfPoints() As Integer?

    ''' <summary>
    ''' The profile time is held as separate month, day, hour and minute integers. No DateTime is
    ''' composed from them here, and each one can be Nothing on its own.
    ''' </summary>
    <ExportDataAttribute("{rsLTDProfileMonthOfTime}", EMExportDataAttribute.emNumber, mOPCTagName:="ProfileMonth")> _
    <DBField()> _
    <GaugeDataAttribute("{rsLTDProfileMonthOfTime}", Nothing, "BeforeLTDProfileRead")> _
    Public Property mProfileMonth() As Integer?

    <ExportDataAttribute("{rsLTDProfileDayOfTime}", EMExportDataAttribute.emNumber, mOPCTagName:="ProfileDay")> _
    <DBField()> _
    <GaugeDataAttribute("{rsLTDProfileDayOfTime}", Nothing, "BeforeLTDProfileRead")> _
    Public Property mProfileDay() As Integer?

    ''' <summary>
    ''' Nullable like the other profile time parts, so a partially received header can show an hour
    ''' with no minute.
    ''' </summary>
    <ExportDataAttribute("{rsLTDProfileHourOfTime}", EMExportDataAttribute.emNumber, mOPCTagName:="ProfileHour")> _
    <DBField()> _
    <GaugeDataAttribute("{rsLTDProfileHourOfTime}", Nothing, "BeforeLTDProfileRead")> _
    Public Property mProfileHour() As Integer?

    <ExportDataAttribute("{rsLTDProfileMinuteOfTime}", EMExportDataAttribute.emNumber, mOPCTagName:="ProfileMinute")> _
    <DBField()> _
    <GaugeDataAttribute("{rsLTDProfileMinuteOfTime}", Nothing, "BeforeLTDProfileRead")> _
    Public Property mProfileMinute() As Integer?
#End Region

    ''' <summary>
    ''' The profile being read and edited. The getters index its mPoints list; the setters write its
    ''' mPointsReceive list. It must be assigned before any profile value is read, because
    ''' getProfilePointByIndex enters a With block on it without a Nothing check.
    ''' </summary>
    Public mProfile As LTDProfile

    ''' <summary>
    ''' The indexer returns 0 for every index, negative or positive, so this gauge reports no
    ''' per-point multi-temperature values through the base indexer.
    ''' </summary>
    Default Public Overrides ReadOnly Property mMultiTem(pIndex As Integer) As Decimal?
        Get
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' Profile Level
    ''' </summary>
    ''' <param name="pIndex">Profile Level index</param>
    ''' <returns>Profile Level value</returns>
    Public Property mProfileLevel(pIndex As Integer) As Double
        Get
            ' Reading always goes through getProfilePointByIndex, so the level, temperature and
            ' density getters share one set of rules for bad indexes.
            Dim xSELValue As SuccessFailResult(Of LTDProfilePoint) = getProfilePointByIndex(pIndex)
            ' Three outcomes. Success returns the point's level. DoNothing, meaning an empty list
            ' or an index past the end, returns 0. Fail, meaning a negative index or an
            ' uninitialized list, throws with the localized message. For example, with 3 points,
            ' index 3 returns 0 and index -1 throws.
            If xSELValue.mResult = EMSuccessFail.resultSuccess Then
                Return xSELValue.mValue.fLevel
            ElseIf xSELValue.mResult = EMSuccessFail.resultDoNothing Then
                Return 0
            Else
                Throw New Exception(xSELValue.mInfo)
            End If
        End Get
        Set(value As Double)
            ' Outside edit mode the assignment is silently ignored: no exception and no change.
            If mInEditMode Then
                With mProfile
                    ' Of the three profile setters, only this one can grow the list, and only
                    ' while fewer points have been received than mNumberOfPoints. For example,
                    ' with mNumberOfPoints = 4 and 2 points received, index 1 overwrites the
                    ' second point and index 9 appends a third point. Once 4 points are in, this
                    ' guard fails and even in-range overwrites are ignored.
                    If Not mProfile Is Nothing AndAlso _
                        mProfile.mPointsReceive.Count < mNumberOfPoints Then
                        ' Any index outside the current list, including a negative one, falls
                        ' through to the append branch, so the new point lands at the end rather
                        ' than at the requested position.
                        If pIndex >= 0 AndAlso pIndex < .mPointsReceive.Count Then
                            ' The overwritten point is re-tagged with the profile's GID before the
                            ' level is written, which keeps it consistent with points created in
                            ' the append branch.
                            .mPointsReceive(pIndex).fProfileGID = mProfile.fProfileGID
                            .mPointsReceive(pIndex).fLevel = value
                            ' setInsert(True) is called on an existing point, which differs from
                            ' the append branch's call to autoChangeRowState.
                            .mPointsReceive(pIndex).setInsert(True)
                        Else
                            ' A new point starts with only the GID and level set. Its temperature
                            ' and density stay at their defaults until mProfileTem and
                            ' mProfileDensity write the same index.
                            Dim xNewProfile = New LTDProfilePoint With {
                                .fProfileGID = mProfile.fProfileGID,
                                .fLevel = value
                            }
                            .mPointsReceive.Add(xNewProfile)
                            ' The row state is derived after the point is already in the list,
                            ' leaving the choice to autoChangeRowState.
                            xNewProfile.autoChangeRowState()
                        End If
                    End If
                End With
            End If
        End Set
    End Property
    ''' <summary>
    ''' Profile Tem
    ''' </summary>
    ''' <param name="pIndex">Profile Tem index</param>
    ''' <returns>Profile tem value</returns>
    Public Property mProfileTem(pIndex As Integer) As Double
        Get
            ' Same lookup and same three outcomes as mProfileLevel, returning fTem. An index past
            ' the end yields 0 rather than an error.
            Dim xSELValue As SuccessFailResult(Of LTDProfilePoint) = getProfilePointByIndex(pIndex)
            If xSELValue.mResult = EMSuccessFail.resultSuccess Then
                Return xSELValue.mValue.fTem
            ElseIf xSELValue.mResult = EMSuccessFail.resultDoNothing Then
                Return 0
            Else
                Throw New Exception(xSELValue.mInfo)
            End If
        End Get
        Set(value As Double)
            ' As with levels, writes are dropped unless the entity is in edit mode.
            If mInEditMode Then
                With mProfile
                    ' This setter never adds points. It requires a non-empty received list whose
                    ' count is at most mNumberOfPoints; the cap is inclusive here, where the level
                    ' setter uses a strict less-than. Levels must therefore be written first to
                    ' create the points. For example, with the cap at 4 and 4 points received, a
                    ' temperature at index 2 is stored, while a level at index 2 would be ignored.
                    If Not mProfile Is Nothing AndAlso Not .mPointsReceive Is Nothing AndAlso .mPointsReceive.Count > 0 AndAlso
                        .mPointsReceive.Count <= mNumberOfPoints Then
                        ' Out-of-range and negative indexes are ignored here instead of appending,
                        ' which differs from the level setter.
                        If pIndex >= 0 AndAlso pIndex < .mPointsReceive.Count Then
                            .mPointsReceive(pIndex).fTem = value
                            ' The point is marked for insert again on each write, matching the
                            ' level setter's overwrite branch.
                            .mPointsReceive(pIndex).setInsert(True)
                        End If
                    End If
                End With
            End If
        End Set
    End Property

    ''' <summary>
    ''' The single lookup behind all three profile getters. It reads mPoints, not the mPointsReceive
    ''' list that the setters write, so the two lists are separate members of LTDProfile. Failures
    ''' are reported as a result rather than thrown; the getters decide whether to throw.
    ''' </summary>
    Private Function getProfilePointByIndex(pIndex As Integer) As SuccessFailResult(Of LTDProfilePoint)
        ' The negative check runs first, so a negative index fails even when mProfile holds no
        ' points, and the getters turn it into an exception.
        If pIndex < 0 Then
            Return SuccessFailResult(Of LTDProfilePoint).createFail(My.Resources.RSTankGaugeEntity.rsProfileIndexCannotLess0)
        End If
        With mProfile
            ' An uninitialized list is a Fail, so the getters throw; an empty list below is only
            ' DoNothing, so the getters return 0.
            If .mPoints Is Nothing Then
                Return SuccessFailResult(Of LTDProfilePoint).createFail(My.Resources.RSTankGaugeEntity.rsProfileListNotInitialized)
            End If
            If .mPoints.Count = 0 Then
                Return SuccessFailResult(Of LTDProfilePoint).createDoNothing(My.Resources.RSTankGaugeEntity.rsProfileListEmpty)
            End If
            ' An index equal to or beyond Count is DoNothing rather than Fail. For example, 5
            ' points with index 5 gives DoNothing and the getters read 0.
            If pIndex >= .mPoints.Count Then
                Return SuccessFailResult(Of LTDProfilePoint).createDoNothing(My.Resources.RSTankGaugeEntity.rsProfileIndexOutOfRange)
            End If
            ' Returns the point object itself from the list, and callers read one field from it.
            Return SuccessFailResult(Of LTDProfilePoint).createSuccess(.mPoints(pIndex))
        End With
    End Function
    ''' <summary>
    ''' Profile Density
    ''' </summary>
    ''' <param name="pIndex">Profile Density index</param>
    ''' <returns>Profile Density value</returns>
    Public Property mProfileDensity(pIndex As Integer) As Double
        Get
            ' Same lookup and same outcomes as the level and temperature getters, returning
            ' fDensity.
            Dim xSELValue As SuccessFailResult(Of LTDProfilePoint) = getProfilePointByIndex(pIndex)
            If xSELValue.mResult = EMSuccessFail.resultSuccess Then
                Return xSELValue.mValue.fDensity
            ElseIf xSELValue.mResult = EMSuccessFail.resultDoNothing Then
                Return 0
            Else
                Throw New Exception(xSELValue.mInfo)
            End If
        End Get
        Set(value As Double)
            ' Edit-mode gate, identical to the temperature setter.
            If mInEditMode Then
                With mProfile
                    ' The same inclusive cap and non-empty requirement as mProfileTem, so
                    ' densities can only be attached to points that a level write has already
                    ' created.
                    If Not mProfile Is Nothing AndAlso Not .mPointsReceive Is Nothing AndAlso .mPointsReceive.Count > 0 AndAlso
                    .mPointsReceive.Count <= mNumberOfPoints Then
                        If pIndex >= 0 AndAlso pIndex < .mPointsReceive.Count Then
                            .mPointsReceive(pIndex).fDensity = value
                            ' Re-marks the point for insert on each density write.
                            .mPointsReceive(pIndex).setInsert(True)
                        End If
                    End If
                End With
            End If

        End Set
    End Property

    ''' <summary>
    ''' Per-point densities as a Single array, exported as a string over OPC only. Browsable(False)
    ''' keeps the array out of property grids.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsLTDProfilePointsDensityArray))> _
    <Browsable(False)> _
    <ExportDataAttribute("{rsLTDProfilePointsDensityArray}", EMExportDataAttribute.emString, mExportProtocolSupportType:=EMExportProtocolType.opc, mOPCTagName:="ProfileDensities")> _
    Public Property mLTDProfileDensities() As Single()

    ''' <summary>
    ''' Per-point status values held as an SByte array and exported over OPC only, like the density
    ''' array.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsLTDProfilePointsDensityStateArray))> _
    <Browsable(False)> _
    <ExportDataAttribute("{rsLTDProfilePointsDensityStateArray}", EMExportDataAttribute.emString, mExportProtocolSupportType:=EMExportProtocolType.opc, mOPCTagName:="ProfileDensitiesStatus")> _
    Public Property mLTDProfileDensitiesStatus() As SByte()

    ''' <summary>
    ''' Per-point levels as a Single array for OPC export. Dispose clears its backing field along
    ''' with the other three arrays.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsLTDProfilePointsLevelArray))> _
    <Browsable(False)> _
    <ExportDataAttribute("{rsLTDProfilePointsLevelArray}", EMExportDataAttribute.emString, mExportProtocolSupportType:=EMExportProtocolType.opc, mOPCTagName:="ProfileLevels")> _
    Public Property mLTDProfileLevels() As Single()

    ''' <summary>
    ''' Per-point temperatures as a Single array, the last of the four OPC-only profile arrays.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsLTDProfilePointsTemArray))> _
    <Browsable(False)> _
    <ExportDataAttribute("{rsLTDProfilePointsTemArray}", EMExportDataAttribute.emString, mExportProtocolSupportType:=EMExportProtocolType.opc, mOPCTagName:="ProfileTemperatures")> _
    Public Property mLTDProfileTemperatures() As Single()

#Region "LTDMode"

    ''' <summary>
    ''' Computed on each read from mLTDMode through EnumProvider.getValueDescription, so it follows
    ''' any change to the mode with no caching.
    ''' </summary>
    Public ReadOnly Property mModeText As String
        Get
            Return EnumProvider.getValueDescription(mLTDMode)
        End Get
    End Property

    ''' <summary>
    ''' 手工，安全模式
    ''' </summary>
    ''' <value>Boolean</value>
    ''' <returns>Boolean</returns>
    <GaugeDataAttribute("{rsLTDModeManual}", "LTDModeManual",)> _
    Public Property Manual() As Boolean
        Set(SValue As Boolean)
            ' Setting True replaces the mode outright. Setting False only strips this mode's bits
            ' with And Not; what remains depends on the enum's values, and the getters below
            ' report true only when mLTDMode equals one member exactly.
            If SValue Then
                mLTDMode = EMLTDMode.Manual
            Else
                mLTDMode = mLTDMode And Not EMLTDMode.Manual
            End If
        End Set
        Get
            ' An equality test, not a bit test, so a mode value that combines Manual's bits with
            ' other bits reads as False here.
            Return (mLTDMode = EMLTDMode.Manual)
        End Get
    End Property

    ''' <summary>
    ''' 校验
    ''' </summary>
    ''' <value>Boolean</value>
    ''' <returns>Boolean</returns>
    <GaugeDataAttribute("{rsLTDModeCalibrate}", "LTDModeCalibrate",)> _
    Public Property Calibrate() As Boolean
        Set(SValue As Boolean)
            ' Same replace-or-strip rule as Manual. Turning Calibrate on discards whichever mode
            ' was set before.
            If SValue Then
                mLTDMode = EMLTDMode.Calibrate
            Else
                mLTDMode = mLTDMode And Not EMLTDMode.Calibrate
            End If
        End Set
        Get
            ' Equality against Calibrate, so at most one of the five mode getters can be True at a
            ' time.
            Return (mLTDMode = EMLTDMode.Calibrate)
        End Get
    End Property

    ''' <summary>
    ''' 自动
    ''' </summary>
    ''' <value>Boolean</value>
    ''' <returns>Boolean</returns>
    <GaugeDataAttribute("{rsLTDModeAuto}", "LTDModeAuto",)> _
    Public Property Auto() As Boolean
        Set(SValue As Boolean)
            ' Same rule as the other mode setters, applied to Auto, which is also the field's
            ' initial value.
            If SValue Then
                mLTDMode = EMLTDMode.Auto
            Else
                mLTDMode = mLTDMode And Not EMLTDMode.Auto
            End If
        End Set
        Get
            Return (mLTDMode = EMLTDMode.Auto)
        End Get
    End Property

    ''' <summary>
    ''' 自动调整
    ''' </summary>
    ''' <value>Boolean</value>
    ''' <returns>Boolean</returns>
    <GaugeDataAttribute("{rsLTDModeProfile}", "LTDModeProfile",)> _
    Public Property Profile() As Boolean
        Set(SValue As Boolean)
            ' Same replace-or-strip rule, applied to Profile.
            If SValue Then
                mLTDMode = EMLTDMode.Profile
            Else
                mLTDMode = mLTDMode And Not EMLTDMode.Profile
            End If
        End Set
        Get
            Return (mLTDMode = EMLTDMode.Profile)
        End Get
    End Property

    ''' <summary>
    ''' 顶部扫描
    ''' </summary>
    ''' <value>Boolean</value>
    ''' <returns>Boolean</returns>
    <GaugeDataAttribute("{rsLTDModeTopScan}", "LTDModeTopScan",)> _
    Public Property TopScan() As Boolean
        Set(SValue As Boolean)
            ' Same replace-or-strip rule, applied to TopScan.
            If SValue Then
                mLTDMode = EMLTDMode.TopScan
            Else
                mLTDMode = mLTDMode And Not EMLTDMode.TopScan
            End If
        End Set
        Get
            Return (mLTDMode = EMLTDMode.TopScan)
        End Get
    End Property

#End Region

#Region "ProbeRun"

    ''' <summary>
    ''' Defaults to emStop, so a new entity is not moving. The seven run booleans below all read and
    ''' write this field.
    ''' </summary>
    <DBField()> _
    <ExportDataAttribute("{rsLTDProbeRunState}", EMExportDataAttribute.emNumber, mSupportModbusDataType:=EMModbusDataType.EnumNumber)> _
    Public Property mProbeRun() As EMLTDProbeRun = EMLTDProbeRun.emStop

    ''' <summary>
    ''' Derived from mProbeRun through mStop: every run state other than emStop counts as moving,
    ''' including all three down states.
    ''' </summary>
    Public Overrides ReadOnly Property mFloatMoving As Boolean
        Get
            If mStop Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property

    ''' <summary>
    ''' When stopped, the answer comes from the base class. When running, only the three up states
    ''' give True; a down run state gives False.
    ''' </summary>
    Public Overrides ReadOnly Property mFloatMoveUp As Boolean
        Get
            If mStop Then
                Return MyBase.mFloatMoveUp
            ElseIf mUpSlow OrElse mUpMedium OrElse mUpFast Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property
    ''' <summary>
    ''' 停止
    ''' </summary>
    ''' <value>Boolean</value>
    ''' <returns>Boolean</returns>
    <GaugeDataAttribute("{rsLTDProbeRunStop}", "LTDStop",)> _
    Public Property mStop() As Boolean
        Set(SValue As Boolean)
            ' Only True has an effect. Assigning False leaves mProbeRun unchanged, so leaving the
            ' stopped state requires setting one of the direction properties instead.
            If SValue Then
                mProbeRun = EMLTDProbeRun.emStop
            End If
        End Set
        Get
            Return (mProbeRun = EMLTDProbeRun.emStop)
        End Get
    End Property

    ''' <summary>
    ''' 向上-慢
    ''' </summary>
    ''' <value>Boolean</value>
    ''' <returns>Boolean</returns>
    <GaugeDataAttribute("{rsLTDProbeRunUpSlow}", "LTDUpSlow",)> _
    Public Property mUpSlow() As Boolean
        Set(SValue As Boolean)
            ' Selecting a direction sets mFloatMoveSpeed before mProbeRun: 1 for slow, 2 for
            ' medium, 3 for fast, and the same values apply downward. Setting mStop does not reset
            ' the speed, so the last value remains after stopping.
            If SValue Then
                mFloatMoveSpeed = 1
                mProbeRun = EMLTDProbeRun.UpSlow
            End If
        End Set
        Get
            ' True only while mProbeRun equals UpSlow. The up states also drive mFloatMoveUp.
            Return (mProbeRun = EMLTDProbeRun.UpSlow)
        End Get
    End Property

    ''' <summary>
    ''' 向上-中
    ''' </summary>
    ''' <value>Boolean</value>
    ''' <returns>Boolean</returns>
    <GaugeDataAttribute("{rsLTDProbeRunUpMedium}", "LTDUpMedium",)> _
    Public Property mUpMedium() As Boolean
        Set(SValue As Boolean)
            ' Speed 2 pairs with both UpMedium and DownMedium, so the speed value alone does not
            ' tell the direction.
            If SValue Then
                mFloatMoveSpeed = 2
                mProbeRun = EMLTDProbeRun.UpMedium
            End If
        End Set
        Get
            Return (mProbeRun = EMLTDProbeRun.UpMedium)
        End Get
    End Property

    ''' <summary>
    ''' 向上-快
    ''' </summary>
    ''' <value>Boolean</value>
    ''' <returns>Boolean</returns>
    <GaugeDataAttribute("{rsLTDProbeRunUpFast}", "LTDUpFast",)> _
    Public Property mUpFast() As Boolean
        Set(SValue As Boolean)
            ' Speed 3 with UpFast. Assigning False is ignored, as in all the run setters.
            If SValue Then
                mFloatMoveSpeed = 3
                mProbeRun = EMLTDProbeRun.UpFast
            End If
        End Set
        Get
            Return (mProbeRun = EMLTDProbeRun.UpFast)
        End Get
    End Property

    ''' <summary>
    ''' 向下-慢
    ''' </summary>
    ''' <value>Boolean</value>
    ''' <returns>Boolean</returns>
    <GaugeDataAttribute("{rsLTDProbeRunDownSlow}", "LTDDownSlow",)> _
    Public Property mDownSlow() As Boolean
        Set(SValue As Boolean)
            ' A down state: mFloatMoving becomes True while mFloatMoveUp stays False.
            If SValue Then
                mFloatMoveSpeed = 1
                mProbeRun = EMLTDProbeRun.DownSlow
            End If
        End Set
        Get
            Return (mProbeRun = EMLTDProbeRun.DownSlow)
        End Get
    End Property

    ''' <summary>
    ''' 向下-中
    ''' </summary>
    ''' <value>Boolean</value>
    ''' <returns>Boolean</returns>
    <GaugeDataAttribute("{rsLTDProbeRunDownMedium}", "LTDDownMedium",)> _
    Public Property mDownMedium() As Boolean
        Set(SValue As Boolean)
            ' Medium downward run, with speed 2.
            If SValue Then
                mFloatMoveSpeed = 2
                mProbeRun = EMLTDProbeRun.DownMedium
            End If
        End Set
        Get
            Return (mProbeRun = EMLTDProbeRun.DownMedium)
        End Get
    End Property

    ''' <summary>
    ''' 向下-快
    ''' </summary>
    ''' <value>Boolean</value>
    ''' <returns>Boolean</returns>
    <GaugeDataAttribute("{rsLTDProbeRunDownFast}", "LTDDownFast",)> _
    Public Property mDownFast() As Boolean
        Set(SValue As Boolean)
            ' Fast downward run, with speed 3.
            If SValue Then
                mFloatMoveSpeed = 3
                mProbeRun = EMLTDProbeRun.DownFast
            End If
        End Set
        Get
            Return (mProbeRun = EMLTDProbeRun.DownFast)
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Profile 已完成    NP
    ''' </summary>
    <DBField()> _
    <GaugeDataAttribute("{rsLTDProfileComplete}", EnumGaugeValueType.IsTrue)> _
    Public Property mProfileComplete As Boolean


#Region "DataItems"

    ''' <summary>
    ''' 扩展状态 F3装置
    ''' </summary>
    <ExportDataAttribute("{rsLTDExtendState}", EMExportDataAttribute.emNumber, mSupportModbusDataType:=EMModbusDataType.mShortInt)> _
    <DBField()> _
    <Browsable(False)> _
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsLTDExtendState))> _
    Public Property mLTDExtendStatus() As EMLTDExtendStatus


    ''' <summary>
    ''' Sets or clears the given flag bits in mLTDExtendStatus. A Nothing argument counts as False
    ''' and clears them. For example, status 0101 with flag 0010 and True gives 0111; then flag 0100
    ''' with False gives 0011. Only mLTDExtendStatus changes; the nullable extend-status booleans
    ''' below are left as they are.
    ''' </summary>
    Public Sub setLTDExtendStatus(pOneEnum As EMLTDExtendStatus, pBoolean As Boolean?)
        If pBoolean.GetValueOrDefault(False) Then
            mLTDExtendStatus = mLTDExtendStatus Or pOneEnum
        Else
            mLTDExtendStatus = mLTDExtendStatus And Not pOneEnum
        End If
    End Sub

    ''' <summary>
    ''' Nullable so that Nothing can stand apart from an explicit False. This member is the only
    ''' extend-status boolean with an export tag.
    ''' </summary>
    <ExportDataAttribute("{rsEMLTDExtendStatus_mReelAlarmDisable}", EMExportDataAttribute.emBoolean, False, mOPCTagName:="ReelAlarmDisable")>
    <GaugeDataAttribute("{rsEMLTDExtendStatus_mReelAlarmDisable}", "mLTDReelAlarmDisable",)> _
    <DBField()> _
    Public Property mReelAlarmDisable As Boolean?


    ''' <summary>
    ''' The extend-status booleans are independent stored values. Nothing in setLTDExtendStatus
    ''' updates them, so they can disagree with the bits in mLTDExtendStatus.
    ''' </summary>
    <DBField()> _
    <GaugeDataAttribute("{rsEMLTDExtendStatus_mReelAlarm}", "mLTDReelAlarm",)> _
    Public Property mReelAlarm As Boolean?


    ''' <summary>
    ''' Nullable like its neighbours; the GaugeDataAttribute key string differs from the property
    ''' name in letter case.
    ''' </summary>
    <DBField()> _
    <GaugeDataAttribute("{rsEMLTDExtendStatus_mProbeUncalibrated}", "mLTDProbeUnCalibrated",)> _
    Public Property mProbeUncalibrated As Boolean?


    <DBField()> _
    <GaugeDataAttribute("{rsEMLTDExtendStatus_mMetric}", "mLTDMetric",)> _
    Public Property mMetric As Boolean?


    ''' <summary>
    ''' The property name uses IntervalTimer while the resource key names InternalTimer; both
    ''' strings are used exactly as written.
    ''' </summary>
    <DBField()> _
    <GaugeDataAttribute("{rsEMLTDExtendStatus_mInternalTimer}", "mLTDIntervalTimer",)> _
    Public Property mIntervalTimer As Boolean?

    <DBField()> _
    <GaugeDataAttribute("{rsEMLTDExtendStatus_mDriveDisable}", "mLTDDriveDisable",)> _
    Public Property mDriveDisable As Boolean?


    <DBField()> _
    <GaugeDataAttribute("{rsEMLTDExtendStatus_mBitTestMode}", "mLTDBitTestMode",)> _
    Public Property mBitTestMode As Boolean?


    ''' <summary>
    ''' Nullable flag keyed mLTDSimulatorMode.
    ''' </summary>
    <DBField()> _
    <GaugeDataAttribute("{rsEMLTDExtendStatus_mSimulatorMode}", "mLTDSimulatorMode",)> _
    Public Property mSimulatorMode As Boolean?


    <DBField()> _
    <GaugeDataAttribute("{rsEMLTDExtendStatus_mBottomReference}", "mBottomReference",)> _
    Public Property mBottomReference As Boolean?


    ''' <summary>
    ''' The sensor flags here use keys without the mLTD prefix, unlike most of this group.
    ''' </summary>
    <DBField()> _
    <GaugeDataAttribute("{rsEMLTDExtendStatus_mLowerSensor}", "mLowerSensor",)> _
    Public Property mLowerSensor As Boolean?


    <DBField()> _
    <GaugeDataAttribute("{rsEMLTDExtendStatus_mUpperSensor}", "mUpperSensor",)> _
    Public Property mUpperSensor As Boolean?


    <DBField()> _
    <GaugeDataAttribute("{rsEMLTDExtendStatus_mInterlock}", "mInterlock",)> _
    Public Property mInterlock As Boolean?


    ''' <summary>
    ''' Nullable flag keyed mLTDProbeAtLiquidLevel.
    ''' </summary>
    <DBField()> _
    <GaugeDataAttribute("{rsEMLTDExtendStatus_mProbeAtLiquidLevel}", "mLTDProbeAtLiquidLevel",)> _
    Public Property mProbeAtLiquidLevel As Boolean?


    <DBField()> _
    <GaugeDataAttribute("{rsEMLTDExtendStatus_mSCNotResponding}", "mLTDSCNotResponding",)> _
    Public Property mSCNotResponding As Boolean?


    ''' <summary>
    ''' The last extend-status flag; its key adds the mLTD prefix to the resource suffix.
    ''' </summary>
    <DBField()> _
    <GaugeDataAttribute("{rsEMLTDExtendStatus_mAlarmBitTestMode}", "mLTDAlarmBitTestMode",)> _
    Public Property mAlarmBitTestMode As Boolean?

#End Region

    ''' <summary>
    ''' The level, density and temperature alarm flags are plain Boolean. A flag that was never read
    ''' and one that was cleared both show False, unlike the nullable deviation flags further down.
    ''' </summary>
    <ExportDataAttribute("{rsLTDDensityLA}", EMExportDataAttribute.emBoolean, mOPCTagName:="DensityLA")>
    <DBField()> _
    <GaugeDataAttribute("{rsLTDDensityLA}", "LTDLowDensity",)> _
    Public Property mLowDensity() As Boolean

    <ExportDataAttribute("{rsLTDDensityHA}", EMExportDataAttribute.emBoolean, mOPCTagName:="DensityHA")>
    <DBField()> _
    <GaugeDataAttribute("{rsLTDDensityHA}", "LTDHighDensity",)> _
    Public Property mHighDensity() As Boolean

    ''' <summary>
    ''' Exported as a boolean OPC tag, like the other three density and temperature alarms. The four
    ''' level alarms below carry no export attribute.
    ''' </summary>
    <ExportDataAttribute("{rsLTDTemperatureLA}", EMExportDataAttribute.emBoolean, mOPCTagName:="TemperatureLA")>
    <DBField()> _
    <GaugeDataAttribute("{rsLTDTemperatureLA}", "mLowTemperature",)> _
    Public Property mLowTemperature() As Boolean

    <ExportDataAttribute("{rsLTDTemperatureHA}", EMExportDataAttribute.emBoolean, mOPCTagName:="TemperatureHA")>
    <DBField()> _
    <GaugeDataAttribute("{rsLTDTemperatureHA}", "mHighTemperature",)> _
    Public Property mHighTemperature() As Boolean

    ''' <summary>
    ''' Level alarm flags are stored and mapped for gauge data only, with no OPC tag.
    ''' </summary>
    <DBField()> _
    <GaugeDataAttribute("{rsLTDLevelLL}", "LTDLLLevel",)> _
    Public Property mLLLevel() As Boolean

    <DBField()> _
    <GaugeDataAttribute("{rsLTDLevelHH}", "LTDHHLevel",)> _
    Public Property mHHLevel() As Boolean

    <DBField()> _
    <GaugeDataAttribute("{rsLTDLevelLA}", "mLLevel",)> _
    Public Property mLLevel() As Boolean

    <DBField()> _
    <GaugeDataAttribute("{rsLTDLevelHA}", "mHLevel",)> _
    Public Property mHLevel() As Boolean

    ''' <summary>
    ''' Starts as Nothing, and the export property and getTemDeviation both treat Nothing as the
    ''' unknown state.
    ''' </summary>
    Private _ProfileTemperatureDeviation As Boolean?

    <DBField()> _
    <GaugeDataAttribute("{rsLTDProfileTemperatureDeviation}", "LTDProfileTemperatureDeviation",)> _
    Public Property mProfileTemperatureDeviation() As Boolean?
        Set(value As Boolean?)
            ' Stores the value with no change notification, unlike the status-string setters.
            _ProfileTemperatureDeviation = value
        End Set
        Get
            ' The getter returns Nothing while the value is unset.
            Return _ProfileTemperatureDeviation
        End Get
    End Property

    ''' <summary>
    ''' Maps the three-state flag to a number for export: Nothing gives 0, False gives 1, True gives
    ''' 2.
    ''' </summary>
    <ExportDataAttribute("{rsLTDProfileTemperatureDeviation}", EMExportDataAttribute.emNumber)>
    Public ReadOnly Property mProfileTemperatureDeviationExport As Short
        Get
            ' The Nothing check must come before the equality test; comparing Nothing with True
            ' yields Nothing, and If would treat that as False and fall through to 1.
            If mProfileTemperatureDeviation Is Nothing Then
                Return 0
            ElseIf mProfileTemperatureDeviation = True Then
                Return 2
            Else
                Return 1
            End If
        End Get
    End Property

    ''' <summary>
    ''' Backing field for the density deviation flag, Nothing until first assigned.
    ''' </summary>
    Private _ProfileDensityDeviation As Boolean?

    <DBField()> _
    <GaugeDataAttribute("{rsLTDProfileDensityDeviation}", "LTDProfileDensityDeviation",)> _
    Public Property mProfileDensityDeviation() As Boolean?
        Set(value As Boolean?)
            ' No notification and no validation: the assigned value, Nothing included, is stored
            ' as it is.
            _ProfileDensityDeviation = value
        End Set
        Get
            ' The getter returns Nothing while the value is unset.
            Return _ProfileDensityDeviation
        End Get
    End Property

    ''' <summary>
    ''' Same 0, 1, 2 export mapping as the temperature deviation, so 0 means unknown rather than no
    ''' deviation.
    ''' </summary>
    <ExportDataAttribute("{rsLTDProfileDensityDeviation}", EMExportDataAttribute.emNumber)>
    Public ReadOnly Property mProfileDensityDeviationExport As Short
        Get
            ' Checked for Nothing first for the same reason as the temperature export.
            If mProfileDensityDeviation Is Nothing Then
                Return 0
            ElseIf mProfileDensityDeviation = True Then
                Return 2
            Else
                Return 1
            End If
        End Get
    End Property

    ''' <summary>
    ''' Combines both deviation checks. Each partial result is time-stamped with setTimeNow. The
    ''' overall result starts as Unknown and takes a partial result's value only when that result
    ''' isTrue, so it stays Unknown when both report no deviation. Messages from both are appended
    ''' in every case, density first. For example, density No and temperature Yes gives the
    ''' temperature's result with both messages.
    ''' </summary>
    Public Function getDeviationInfo() As YesNoResult(Of TwoParameter(Of YesNoResult, YesNoResult))
        Dim xResult = New TwoParameter(Of YesNoResult, YesNoResult)
        xResult.mValue1 = getDensityDeviation().setTimeNow
        xResult.mValue2 = getTemDeviation().setTimeNow
        Dim xYesNoResult = YesNoResult(Of TwoParameter(Of YesNoResult, YesNoResult)).createUnknown
        ' Density is applied first. If both results are true, the temperature result assigned two
        ' lines later is the one that remains.
        If xResult.mValue1.isTrue Then xYesNoResult.mResult = xResult.mValue1.mResult
        ' The info is appended whether or not the result was taken, and appendInfoAutoSeparation
        ' inserts its own separator between the two messages.
        xYesNoResult.appendInfoAutoSeparation(xResult.mValue1.mInfo)
        If xResult.mValue2.isTrue Then xYesNoResult.mResult = xResult.mValue2.mResult
        xYesNoResult.appendInfoAutoSeparation(xResult.mValue2.mInfo)
        Return xYesNoResult
    End Function

    ''' <summary>
    ''' Turns the nullable flag into a Yes, No or Unknown result, each carrying its own localized
    ''' message.
    ''' </summary>
    Private Function getDensityDeviation() As YesNoResult
        If mProfileDensityDeviation IsNot Nothing Then
            If mProfileDensityDeviation = True Then
                Return YesNoResult.createYes(My.Resources.RSTankGaugeEntity.rsProfileDensityDeviation)
            Else
                Return YesNoResult.createNo(My.Resources.RSTankGaugeEntity.rsProfileDensityNotDeviation)
            End If
        Else
            Return YesNoResult.createUnknown(My.Resources.RSTankGaugeEntity.rsProfileDensityDeviationUnknow)
        End If
    End Function

    ''' <summary>
    ''' The same three-way mapping as getDensityDeviation, applied to the temperature deviation
    ''' flag.
    ''' </summary>
    Private Function getTemDeviation() As YesNoResult
        If mProfileTemperatureDeviation IsNot Nothing Then
            If mProfileTemperatureDeviation = True Then
                Return YesNoResult.createYes(My.Resources.RSTankGaugeEntity.rsProfileTemperatureDeviation)
            Else
                Return YesNoResult.createNo(My.Resources.RSTankGaugeEntity.rsProfileTemperatureNotDeviation)
            End If
        Else
            Return YesNoResult.createUnknown(My.Resources.RSTankGaugeEntity.rsProfileTemperatureDeviationUnknow)
        End If
    End Function

    ''' <summary>
    ''' The profile limit flags are plain Boolean stored values, and nothing here derives them from
    ''' the setpoints that follow.
    ''' </summary>
    <DBField()> _
    <GaugeDataAttribute("{rsProfileTemperatureLA}", "LTDProfileTemL",)> _
    Public Property mProfileTemL() As Boolean


    <DBField()> _
    <GaugeDataAttribute("{rsProfileTemperatureHA}", "LTDProfileTemH",)> _
    Public Property mProfileTemH() As Boolean


    <DBField()> _
    <GaugeDataAttribute("{rsProfileDensityLA}", "LTDProfileDensityL",)> _
    Public Property mProfileDensityL() As Boolean


    <DBField()> _
    <GaugeDataAttribute("{rsProfileDensityHA}", "LTDProfileDensityH",)> _
    Public Property mProfileDensityH() As Boolean


    ''' <summary>
    ''' Profile scan parameters: a first point and an increment as Double, and a dwell time as
    ''' Integer, all defaulting to 0.
    ''' </summary>
    <DBField()> _
    <GaugeDataAttribute("{rsProfileFirstPoint}", "mProfileFirstPoint",)> _
    Public Property mProfileFirstPoint() As Double


    <DBField()> _
    <GaugeDataAttribute("{rsProfilemIncrement}", "mProfilemIncrement",)> _
    Public Property mProfilemIncrement() As Double


    <DBField()> _
    <GaugeDataAttribute("{rsProfileDwellTime}", "mProfileDwellTime",)> _
    Public Property mProfileDwellTime() As Integer


    ''' <summary>
    ''' Top-scan parameters: first point, increment, total distance, direction and dwell time. They
    ''' are stored as given; this class checks no range.
    ''' </summary>
    <DBField()> _
    <GaugeDataAttribute("{rsTopScanFirstPoint}", "mTopScanFirstPoint",)> _
    Public Property mTopScanFirstPoint() As Double


    <DBField()> _
    <GaugeDataAttribute("{rsTopScanIncrement}", "mTopScanIncrement",)> _
    Public Property mTopScanIncrement() As Double


    <DBField()> _
    <GaugeDataAttribute("{rsTopScanTotalDistance}", "mTopScanTotalDistance",)> _
    Public Property mTopScanTotalDistance() As Double


    ''' <summary>
    ''' Direction is stored as a raw Integer, not an enum, so any value is accepted.
    ''' </summary>
    <DBField()> _
    <GaugeDataAttribute("{rsTopScanDirection}", "mTopScanDirection",)> _
    Public Property mTopScanDirection() As Integer


    <DBField()> _
    <GaugeDataAttribute("{rsTopScanDwellTime}", "mTopScanDwellTime",)> _
    Public Property mTopScanDwellTime() As Integer


    ''' <summary>
    ''' The automatic-profile settings are Integers defaulting to 0, including the enable flag,
    ''' which is kept as a number rather than a Boolean.
    ''' </summary>
    <DBField()> _
    <GaugeDataAttribute("{rsAutomaticProfileMode}", "mAutomaticProfileMode",)> _
    Public Property mAutomaticProfileMode() As Integer


    <DBField()> _
    <GaugeDataAttribute("{rsAutomaticProfileInterval}", "mAutomaticProfileInterval",)> _
    Public Property mAutomaticProfileInterval() As Integer


    <DBField()> _
    <GaugeDataAttribute("{rsAutomaticProfileEnable}", "mAutomaticProfileEnable",)> _
    Public Property mAutomaticProfileEnable() As Integer


    ''' <summary>
    ''' Hour and minute for the automatic profile are separate Integers, and no time value is
    ''' composed from them here.
    ''' </summary>
    <DBField()> _
    <GaugeDataAttribute("{rsAutomaticProfileHour}", "mAutomaticProfileHour",)> _
    Public Property mAutomaticProfileHour() As Integer


    <DBField()> _
    <GaugeDataAttribute("{rsAutomaticProfileMinute}", "mAutomaticProfileMinute",)> _
    Public Property mAutomaticProfileMinute() As Integer


    ''' <summary>
    ''' The alarm setpoints are Double values defaulting to 0, and the alarm flags above are not
    ''' computed from them in this class.
    ''' </summary>
    <DBField()> _
    <GaugeDataAttribute("{rsLowDensityAlarmSetPoint}", "mLowDensityAlarmSetPoint",)> _
    Public Property mLowDensityAlarmSetPoint() As Double


    <DBField()> _
    <GaugeDataAttribute("{rsHighDensityAlarmSetPoint}", "mHighDensityAlarmSetPoint",)> _
    Public Property mHighDensityAlarmSetPoint() As Double


    <DBField()> _
    <GaugeDataAttribute("{rsLowTemperatureAlarmSetPoint}", "mLowTemperatureAlarmSetPoint",)> _
    Public Property mLowTemperatureAlarmSetPoint() As Double


    <DBField()> _
    <GaugeDataAttribute("{rsHighTemperatureAlarmSetPoint}", "mHighTemperatureAlarmSetPoint",)> _
    Public Property mHighTemperatureAlarmSetPoint() As Double


    ''' <summary>
    ''' Level alarm setpoints, stored next to the density and temperature ones under their own
    ''' database fields.
    ''' </summary>
    <DBField()> _
    <GaugeDataAttribute("{rsLLLevelAlarmSetPoint}", "mLLLevelAlarmSetPoint",)> _
    Public Property mLLLevelAlarmSetPoint() As Double


    <DBField()> _
    <GaugeDataAttribute("{rsHHLevelAlarmSetPoint}", "mHHLevelAlarmSetPoint",)> _
    Public Property mHHLevelAlarmSetPoint() As Double


    <DBField()> _
    <GaugeDataAttribute("{rsLowLevelAlarmSetPoint}", "mLowLevelAlarmSetPoint",)> _
    Public Property mLowLevelAlarmSetPoint() As Double


    <DBField()> _
    <GaugeDataAttribute("{rsHighLevelAlarmSetPoint}", "mHighLevelAlarmSetPoint",)> _
    Public Property mHighLevelAlarmSetPoint() As Double


    ''' <summary>
    ''' The deviation setpoints close the setpoint group; getDeviationInfo reads only the deviation
    ''' flags, not these values.
    ''' </summary>
    <DBField()> _
    <GaugeDataAttribute("{rsTemperatureDeviationAlarmSetPoint}", "mTemperatureDeviationAlarmSetPoint",)> _
    Public Property mTemperatureDeviationAlarmSetPoint() As Double


    <DBField()> _
    <GaugeDataAttribute("{rsDensityDeviationAlarmSetPoint}", "mDensityDeviationAlarmSetPoint",)> _
    Public Property mDensityDeviationAlarmSetPoint() As Double

    ''' <summary>
    ''' Guards Dispose so the cleanup runs once no matter how many times it is called.
    ''' </summary>
    Private _disposed As Boolean = False

    ''' <summary>
    ''' The parameterless constructor fixes the gauge class to PCLTD.
    ''' </summary>
    Public Sub New()
        MyBase.New(EnumGaugeClass.PCLTD)
    End Sub

    ''' <summary>
    ''' Lets a caller or subclass pick another gauge class while keeping all of this entity's
    ''' members.
    ''' </summary>
    Public Sub New(pGaugeType As EnumGaugeClass)
        MyBase.New(pGaugeType)
    End Sub

    ''' <summary>
    ''' Releases the two status objects and the profile, then clears the references and the array
    ''' backing fields. The flag is set in Finally, so a repeat call skips everything, even after a
    ''' failed first attempt.
    ''' </summary>
    Protected Overrides Sub Dispose(pDisposing As Boolean)
        If _disposed = False Then
            Try
                ' The release runs whether pDisposing is True or False.
                If mCurrentTemperatureStatusX IsNot Nothing Then mCurrentTemperatureStatusX.Dispose()
                If mCurrentDensityStatusX IsNot Nothing Then mCurrentDensityStatusX.Dispose()
                If mProfile IsNot Nothing Then mProfile.Dispose()

                'Set large fields to null
                mCurrentTemperatureStatusX = Nothing
                mCurrentDensityStatusX = Nothing
                mProfile = Nothing
                ' Auto-property backing fields are cleared directly, which avoids going through
                ' the public setters.
                _mLTDProfileDensities = Nothing
                _mLTDProfileDensitiesStatus = Nothing
                _mLTDProfileLevels = Nothing
                _mLTDProfileTemperatures = Nothing
            Finally
                ' Set even when a Dispose call above throws, which prevents a second attempt from
                ' disposing the same objects again.
                _disposed = True
            End Try
            ' Base cleanup runs after this class's own state has been released, and only on the
            ' first call.
            MyBase.Dispose(pDisposing)
        End If
    End Sub

    ''' <summary>MT框中出现的设备引用了此值，暂时不要删除
    ''' MT框出现 主机框也可使用，用于判断格式
    ''' </summary>
    Public Property mInDeviceParameterForm As Boolean?
        Get
            ' Stored outside this class's fields through getOuterBoolValue and setOuterValue,
            ' keyed by NameOf the property. Renaming the property changes the key, so values
            ' stored under the old name would no longer be found.
            Return getOuterBoolValue(NameOf(mInDeviceParameterForm))
        End Get
        Set(value As Boolean?)
            setOuterValue(NameOf(mInDeviceParameterForm), value)
        End Set
    End Property

    ''' <summary>
    ''' The values from here on follow the same pattern: a Decimal? kept through
    ''' getOuterDecimalValue and setOuterValue, with the property's own name as the key. They carry
    ''' no DBField attribute, unlike the properties above.
    ''' </summary>
    Public Property systemSettingsUnitID As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(systemSettingsUnitID))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(systemSettingsUnitID), value)
        End Set
    End Property

    Public Property systemSettingsUnits As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(systemSettingsUnits))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(systemSettingsUnits), value)
        End Set
    End Property

    Public Property systemSettingsSystemSerialNumber As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(systemSettingsSystemSerialNumber))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(systemSettingsSystemSerialNumber), value)
        End Set
    End Property

    ''' <summary>
    ''' Year and month are separate keyed values, like the other system-settings entries.
    ''' </summary>
    Public Property systemSettingsYear As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(systemSettingsYear))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(systemSettingsYear), value)
        End Set
    End Property

    Public Property systemSettingsMonth As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(systemSettingsMonth))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(systemSettingsMonth), value)
        End Set
    End Property

    Public Property systemSettingsCPUCardSoftwareVersion As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(systemSettingsCPUCardSoftwareVersion))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(systemSettingsCPUCardSoftwareVersion), value)
        End Set
    End Property

    ''' <summary>
    ''' The current-data time parts are three independent keyed values; no time value is assembled
    ''' from them.
    ''' </summary>
    Public Property currentDataCurrentHour As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(currentDataCurrentHour))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(currentDataCurrentHour), value)
        End Set
    End Property

    Public Property currentDataCurrentMinute As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(currentDataCurrentMinute))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(currentDataCurrentMinute), value)
        End Set
    End Property

    Public Property currentDataCurrentSecond As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(currentDataCurrentSecond))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(currentDataCurrentSecond), value)
        End Set
    End Property

    ''' <summary>
    ''' These configuration values are stored separately from the mProfileTemperatureDeviation and
    ''' mProfileDensityDeviation flags, which getDeviationInfo reads.
    ''' </summary>
    Public Property alarmConfigurationTemperatureProfileDeviation As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(alarmConfigurationTemperatureProfileDeviation))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(alarmConfigurationTemperatureProfileDeviation), value)
        End Set
    End Property

    Public Property alarmConfigurationDensityProfileDeviation As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(alarmConfigurationDensityProfileDeviation))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(alarmConfigurationDensityProfileDeviation), value)
        End Set
    End Property

    ''' <summary>
    ''' The drive-configuration group uses the same name-keyed storage; each entry is read and
    ''' written on its own.
    ''' </summary>
    Public Property mDriveConfigurationLevelScale As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mDriveConfigurationLevelScale))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mDriveConfigurationLevelScale), value)
        End Set
    End Property

    Public Property mDriveConfigurationSlowSpeed As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mDriveConfigurationSlowSpeed))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mDriveConfigurationSlowSpeed), value)
        End Set
    End Property

    Public Property mDriveConfigurationReference As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mDriveConfigurationReference))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mDriveConfigurationReference), value)
        End Set
    End Property

    Public Property mDriveConfigurationInterlock As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mDriveConfigurationInterlock))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mDriveConfigurationInterlock), value)
        End Set
    End Property

    Public Property mDriveConfigurationPowerUpAction As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mDriveConfigurationPowerUpAction))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mDriveConfigurationPowerUpAction), value)
        End Set
    End Property

    ''' <summary>
    ''' Kept separately from the mReelAlarmDisable flag above; the two are not linked here.
    ''' </summary>
    Public Property mDriveConfigurationReelAlarmDisable As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mDriveConfigurationReelAlarmDisable))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mDriveConfigurationReelAlarmDisable), value)
        End Set
    End Property

    Public Property mDriveConfigurationInstantBottomStop As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mDriveConfigurationInstantBottomStop))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mDriveConfigurationInstantBottomStop), value)
        End Set
    End Property

    ''' <summary>
    ''' Stored separately from the mDriveDisable extend-status flag.
    ''' </summary>
    Public Property mDriveConfigurationDriveDisable As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mDriveConfigurationDriveDisable))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mDriveConfigurationDriveDisable), value)
        End Set
    End Property

    ''' <summary>
    ''' The sensor-configuration trip points start here, each stored under its own property name.
    ''' </summary>
    Public Property mSensorConfigurationLowerSensorTripPoint As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mSensorConfigurationLowerSensorTripPoint))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mSensorConfigurationLowerSensorTripPoint), value)
        End Set
    End Property

    Public Property mSensorConfigurationUpperSensorTripPoint As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mSensorConfigurationUpperSensorTripPoint))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mSensorConfigurationUpperSensorTripPoint), value)
        End Set
    End Property

    Public Property mSensorConfigurationBottomReferenceTripPoint As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mSensorConfigurationBottomReferenceTripPoint))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mSensorConfigurationBottomReferenceTripPoint), value)
        End Set
    End Property

    Public Property mSensorConfigurationLowerSensorShortedTripPoint As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mSensorConfigurationLowerSensorShortedTripPoint))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mSensorConfigurationLowerSensorShortedTripPoint), value)
        End Set
    End Property

    Public Property mSensorConfigurationReelAlarmSetPoint As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mSensorConfigurationReelAlarmSetPoint))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mSensorConfigurationReelAlarmSetPoint), value)
        End Set
    End Property

    Public Property mSensorConfigurationCorrectLevelSensors As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mSensorConfigurationCorrectLevelSensors))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mSensorConfigurationCorrectLevelSensors), value)
        End Set
    End Property

    ''' <summary>
    ''' The sensor-calibration values follow the same keyed pattern.
    ''' </summary>
    Public Property mSensorCalibrationNitrogenPoint As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mSensorCalibrationNitrogenPoint))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mSensorCalibrationNitrogenPoint), value)
        End Set
    End Property

    Public Property mSensorCalibrationIcePoint As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mSensorCalibrationIcePoint))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mSensorCalibrationIcePoint), value)
        End Set
    End Property

    Public Property mSensorCalibrationTzero As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mSensorCalibrationTzero))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mSensorCalibrationTzero), value)
        End Set
    End Property

    Public Property mSensorCalibrationDzero As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mSensorCalibrationDzero))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mSensorCalibrationDzero), value)
        End Set
    End Property

    Public Property mSensorCalibrationK As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mSensorCalibrationK))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mSensorCalibrationK), value)
        End Set
    End Property

    Public Property mSensorCalibrationTC As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mSensorCalibrationTC))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mSensorCalibrationTC), value)
        End Set
    End Property

    ''' <summary>
    ''' The host-configuration entries keep host 1 and host 2 under distinct names, so the two hosts
    ''' never share a key.
    ''' </summary>
    Public Property mHostConfigurationHost1Configuration As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHostConfigurationHost1Configuration))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHostConfigurationHost1Configuration), value)
        End Set
    End Property

    Public Property mHostConfigurationHost1BaudRate As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHostConfigurationHost1BaudRate))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHostConfigurationHost1BaudRate), value)
        End Set
    End Property

    Public Property mHostConfigurationHost1InterfaceType As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHostConfigurationHost1InterfaceType))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHostConfigurationHost1InterfaceType), value)
        End Set
    End Property

    Public Property mHostConfigurationHost2Configuration As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHostConfigurationHost2Configuration))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHostConfigurationHost2Configuration), value)
        End Set
    End Property

    Public Property mHostConfigurationHost2BaudRate As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHostConfigurationHost2BaudRate))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHostConfigurationHost2BaudRate), value)
        End Set
    End Property

    Public Property mHostConfigurationHost2InterfaceType As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHostConfigurationHost2InterfaceType))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHostConfigurationHost2InterfaceType), value)
        End Set
    End Property

    ''' <summary>
    ''' A single compatibility setting shared by both hosts.
    ''' </summary>
    Public Property mHostConfigurationModbusCompatibility As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHostConfigurationModbusCompatibility))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHostConfigurationModbusCompatibility), value)
        End Set
    End Property

    ''' <summary>
    ''' Host 1 scaling: low and high limits with low and high scale values for level, temperature
    ''' and density, plus a temperature offset.
    ''' </summary>
    Public Property mHost1ModbusScalingLevelLowLimit As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHost1ModbusScalingLevelLowLimit))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHost1ModbusScalingLevelLowLimit), value)
        End Set
    End Property

    Public Property mHost1ModbusScalingLevelHighLimit As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHost1ModbusScalingLevelHighLimit))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHost1ModbusScalingLevelHighLimit), value)
        End Set
    End Property

    Public Property mHost1ModbusScalingLevelLowScaleValue As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHost1ModbusScalingLevelLowScaleValue))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHost1ModbusScalingLevelLowScaleValue), value)
        End Set
    End Property

    Public Property mHost1ModbusScalingLevelHighScaleValue As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHost1ModbusScalingLevelHighScaleValue))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHost1ModbusScalingLevelHighScaleValue), value)
        End Set
    End Property

    Public Property mHost1ModbusScalingTemperatureLowLimit As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHost1ModbusScalingTemperatureLowLimit))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHost1ModbusScalingTemperatureLowLimit), value)
        End Set
    End Property

    Public Property mHost1ModbusScalingTemperatureHighLimit As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHost1ModbusScalingTemperatureHighLimit))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHost1ModbusScalingTemperatureHighLimit), value)
        End Set
    End Property

    Public Property mHost1ModbusScalingTemperatureLowScaleValue As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHost1ModbusScalingTemperatureLowScaleValue))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHost1ModbusScalingTemperatureLowScaleValue), value)
        End Set
    End Property

    Public Property mHost1ModbusScalingTemperatureHighScaleValue As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHost1ModbusScalingTemperatureHighScaleValue))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHost1ModbusScalingTemperatureHighScaleValue), value)
        End Set
    End Property

    ''' <summary>
    ''' The offset exists only for temperature, in host 1's group and again in host 2's.
    ''' </summary>
    Public Property mHost1ModbusScalingTemperatureOffset As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHost1ModbusScalingTemperatureOffset))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHost1ModbusScalingTemperatureOffset), value)
        End Set
    End Property

    Public Property mHost1ModbusScalingDensityLowLimit As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHost1ModbusScalingDensityLowLimit))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHost1ModbusScalingDensityLowLimit), value)
        End Set
    End Property

    Public Property mHost1ModbusScalingDensityHighLimit As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHost1ModbusScalingDensityHighLimit))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHost1ModbusScalingDensityHighLimit), value)
        End Set
    End Property

    Public Property mHost1ModbusScalingDensityLowScaleValue As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHost1ModbusScalingDensityLowScaleValue))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHost1ModbusScalingDensityLowScaleValue), value)
        End Set
    End Property

    Public Property mHost1ModbusScalingDensityHighScaleValue As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHost1ModbusScalingDensityHighScaleValue))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHost1ModbusScalingDensityHighScaleValue), value)
        End Set
    End Property

    ''' <summary>
    ''' Host 2 scaling mirrors host 1's names with Host2 in the key, so edits to one host's values
    ''' leave the other's untouched.
    ''' </summary>
    Public Property mHost2ModbusScalingLevelLowLimit As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHost2ModbusScalingLevelLowLimit))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHost2ModbusScalingLevelLowLimit), value)
        End Set
    End Property

    Public Property mHost2ModbusScalingLevelHighLimit As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHost2ModbusScalingLevelHighLimit))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHost2ModbusScalingLevelHighLimit), value)
        End Set
    End Property

    Public Property mHost2ModbusScalingLevelLowScaleValue As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHost2ModbusScalingLevelLowScaleValue))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHost2ModbusScalingLevelLowScaleValue), value)
        End Set
    End Property

    Public Property mHost2ModbusScalingLevelHighScaleValue As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHost2ModbusScalingLevelHighScaleValue))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHost2ModbusScalingLevelHighScaleValue), value)
        End Set
    End Property

    Public Property mHost2ModbusScalingTemperatureLowLimit As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHost2ModbusScalingTemperatureLowLimit))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHost2ModbusScalingTemperatureLowLimit), value)
        End Set
    End Property

    Public Property mHost2ModbusScalingTemperatureHighLimit As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHost2ModbusScalingTemperatureHighLimit))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHost2ModbusScalingTemperatureHighLimit), value)
        End Set
    End Property

    Public Property mHost2ModbusScalingTemperatureLowScaleValue As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHost2ModbusScalingTemperatureLowScaleValue))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHost2ModbusScalingTemperatureLowScaleValue), value)
        End Set
    End Property

    Public Property mHost2ModbusScalingTemperatureHighScaleValue As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHost2ModbusScalingTemperatureHighScaleValue))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHost2ModbusScalingTemperatureHighScaleValue), value)
        End Set
    End Property

    ''' <summary>
    ''' The temperature offset for host 2 sits between its temperature and density entries, the same
    ''' position as in host 1's group.
    ''' </summary>
    Public Property mHost2ModbusScalingTemperatureOffset As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHost2ModbusScalingTemperatureOffset))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHost2ModbusScalingTemperatureOffset), value)
        End Set
    End Property

    Public Property mHost2ModbusScalingDensityLowLimit As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHost2ModbusScalingDensityLowLimit))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHost2ModbusScalingDensityLowLimit), value)
        End Set
    End Property

    Public Property mHost2ModbusScalingDensityHighLimit As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHost2ModbusScalingDensityHighLimit))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHost2ModbusScalingDensityHighLimit), value)
        End Set
    End Property

    Public Property mHost2ModbusScalingDensityLowScaleValue As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHost2ModbusScalingDensityLowScaleValue))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHost2ModbusScalingDensityLowScaleValue), value)
        End Set
    End Property

    ''' <summary>
    ''' The last host 2 scaling value, stored through the same name-keyed accessors as every
    ''' configuration entry in this block.
    ''' </summary>
    Public Property mHost2ModbusScalingDensityHighScaleValue As Decimal?
        Get
            Return getOuterDecimalValue(NameOf(mHost2ModbusScalingDensityHighScaleValue))
        End Get
        Set(value As Decimal?)
            setOuterValue(NameOf(mHost2ModbusScalingDensityHighScaleValue), value)
        End Set
    End Property


End Class
