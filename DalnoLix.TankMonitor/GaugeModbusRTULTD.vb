' Drives a Modbus RTU tank gauge that has a movable probe, and turns its readings into alarms,
' status flags and stored profiles. Value changes seen during a receive cycle are recorded as bits
' in _RaiseEventEnum through regEvent. raiseEventReceiveEnd flushes them with raiseRegEvent, which
' raises events, adds or removes tank alerts and updates value status. A profile run is a chain of
' steps: startProfileScan, then profileMeasureComplete, then startReadProfileDataFirst, then
' startReadProfileDataSecond, then profileDataLoadComplete. The later steps run only when their
' flag comes through raiseRegEvent, and the chain ends by averaging the points, filling the
' fixed-length point arrays and saving the profile in one transaction.
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.ShareModuleV201
Public Class GaugeModbusRTULTD
    Inherits GaugeModbusRTU

    ''' <summary>
    ''' Each alarm class GUID is passed both when an alert is added and when it is removed. That
    ''' pairing lets removeInstrumentAlert clear only this kind of alarm for this gauge's mGID.
    ''' </summary>
    Public Shared ReadOnly mAlarmClassDensity As Guid = New Guid("{F6B7538C-6524-4917-995A-F26F8C85D87A}")
    Public Shared ReadOnly mAlarmClassTemperature As Guid = New Guid("{817AD8F7-21BA-4843-B73D-C9409B236E52}")
    Public Shared ReadOnly mAlarmClassLevel As Guid = New Guid("{88ACD26B-F244-4DF9-A741-92D9FC3E71A5}")
    Public Shared ReadOnly mAlarmClassProfileTemDeviation As Guid = New Guid("{2297951F-EF80-4656-B3AC-F33C92F4AD4F}")
    Public Shared ReadOnly mAlarmClassProfileDensityDeviation As Guid = New Guid("{F66E8273-C12B-4A09-BC0A-545065FA6FD7}")

    ''' <summary>
    ''' Base init runs first. Assigning _GlobalEvent then hooks the WithEvents handler.
    ''' createProfileOPCData fills the point arrays before any profile has been read: with no
    ''' profile they come out empty, and when mHalt is set they are left untouched.
    ''' </summary>
    Public Overrides Function init() As HandleResult
        MyBase.init()
        _GlobalEvent = MyHub.mBase.mGlobalEvent
        createProfileOPCData()
        Return HandleResult.mOKResult
    End Function

    ''' <summary>
    ''' Assigning this WithEvents field attaches _GlobalEvent_eGlobalTimer to the global timer.
    ''' Replacing or clearing the field detaches that handler.
    ''' </summary>
    Private WithEvents _GlobalEvent As GlobalEvent

    Private Sub _GlobalEvent_eGlobalTimer(sender As Object, e As TimerEventArgs) Handles _GlobalEvent.eGlobalTimer

    End Sub

    ''' <summary>
    ''' Loads the Modbus requests stored for this gauge's mGID and registers them with the content
    ''' manager. It then switches off every GaugeLTDData field and switches back on only those
    ''' covered by the loaded items. The disable must come before the enable, or the enabled fields
    ''' would be cleared again.
    ''' </summary>
    Protected Overrides Sub loadModbusItem()
        Using rDB As New TM_ModbusRequestDA()
            Dim rItems = rDB.getListByObject(mGID)
            mContentManager.addModbusItem(rItems)

            Dim rType = GetType(GaugeLTDData)
            disableAllGaugeDataField(rType)
            enableModbusItemDataField(rItems, rType)
        End Using
    End Sub
    ''' <summary>
    ''' Records which way the speed is stepping while the probe is at medium speed going up. It is
    ''' True after stepping down from fast, and then the next raise goes to slow rather than fast.
    ''' </summary>
    Dim _raiseSpeedDown As Boolean = False
    ''' <summary>
    ''' Each call writes one coil, chosen from the speed the polled data last reported. Starting
    ''' from stop, repeated calls give UpSlow, UpMedium (flag False), UpFast, UpMedium (flag True),
    ''' UpSlow, UpMedium, and so on. This relies on mData having been refreshed between calls. If no
    ''' up or down flag is set at all, the Else branch also writes UpMedium.
    ''' </summary>
    Public Sub raiseProber()
        If mData.mStop OrElse mData.mDownFast OrElse mData.mDownMedium OrElse mData.mDownSlow Then
            mContextProtocol.requestWriteSingleCoil(Me, "LTDUpSlow", True)
        ElseIf mData.mUpSlow Then
            mContextProtocol.requestWriteSingleCoil(Me, "LTDUpMedium", True)
            _raiseSpeedDown = False
        ElseIf mData.mUpMedium Then
            If _raiseSpeedDown Then
                mContextProtocol.requestWriteSingleCoil(Me, "LTDUpSlow", True)
            Else
                mContextProtocol.requestWriteSingleCoil(Me, "LTDUpFast", True)
            End If
        Else
            mContextProtocol.requestWriteSingleCoil(Me, "LTDUpMedium", True)
            _raiseSpeedDown = True
        End If
    End Sub
    ''' <summary>
    ''' Same role as _raiseSpeedDown, but for downward travel: it is True after stepping from fast
    ''' back to medium.
    ''' </summary>
    Dim _lowerSpeedDown As Boolean = False
    ''' <summary>
    ''' Mirror of raiseProber for downward travel. If the probe is stopped or moving up, the first
    ''' call always writes DownSlow, so a reversal never begins at medium or fast speed.
    ''' </summary>
    Public Sub lowerProber()
        If mData.mStop OrElse mData.mUpFast OrElse mData.mUpMedium OrElse mData.mUpSlow Then
            mContextProtocol.requestWriteSingleCoil(Me, "LTDDownSlow", True)
        ElseIf mData.mDownSlow Then
            mContextProtocol.requestWriteSingleCoil(Me, "LTDDownMedium", True)
            _lowerSpeedDown = False
        ElseIf mData.mDownMedium Then
            If _lowerSpeedDown Then
                mContextProtocol.requestWriteSingleCoil(Me, "LTDDownSlow", True)
            Else
                mContextProtocol.requestWriteSingleCoil(Me, "LTDDownFast", True)
            End If
        Else
            mContextProtocol.requestWriteSingleCoil(Me, "LTDDownMedium", True)
            _lowerSpeedDown = True
        End If
    End Sub

    ''' <summary>
    ''' Writes the stop coil only when the data does not already report the probe as stopped, so
    ''' repeated presses send nothing extra.
    ''' </summary>
    Public Sub stopProber()
        If Not mData.mStop Then
            mContextProtocol.requestWriteSingleCoil(Me, "LTDStop", True)
        End If
    End Sub

    Public Sub New(pConfig As TM_Gauge_Config, pData As GaugeLTDData)
        MyBase.New(pConfig, pData)
    End Sub

    ''' <summary>
    ''' Flags collected while processing one receive cycle are handled here, before the base
    ''' end-of-receive work. Several values that changed together therefore give one notification
    ''' each; the LTD data's edit ends with the cycle (its views refresh on the data's eEndEdit).
    ''' </summary>
    Public Overrides Sub raiseEventReceiveEnd()
        raiseRegEvent(True)
        MyBase.raiseEventReceiveEnd()
        mData.endEdit(True)
    End Sub

#Region "事件"
    Public Event eLTDModeChanged As EventHandler(Of LTDModeChangedEventArgs)
    Public Event eProfileDataLoaded As EventHandler(Of LTDProfileDataLoadedEventArgs)
    Public Event eProbeRunChanged As EventHandler
    Public Event eLTDStatusChanged As EventHandler
    Public Event eDensityAlarm As EventHandler
    Public Event eTemAlarm As EventHandler
    Public Event eLevelAlarm As EventHandler
    Public Event eProfileTemAlarm As EventHandler
    Public Event eProfileDensityAlarm As EventHandler
    Public Event eProfileTemperatureDeviation As EventHandler
    Public Event eProfileDensityDeviation As EventHandler

    ''' <summary>
    ''' Checks the compiler-generated backing field so the LTDModeChangedEventArgs is only built
    ''' when a handler is attached. With no handlers, RaiseEvent would do nothing anyway.
    ''' </summary>
    Private Sub raiseEventLTDModeChanged(pE As LTDModeChangedEventArgs)
        If eLTDModeChangedEvent IsNot Nothing Then
            RaiseEvent eLTDModeChanged(Me, pE)
        End If
    End Sub
    ''' <summary>
    ''' The event args carry the current mData, so handlers see the profile as it stands when
    ''' profileDataLoadComplete raises this event.
    ''' </summary>
    Private Sub raiseEventProfileDataLoaded()
        If eProfileDataLoadedEvent IsNot Nothing Then
            RaiseEvent eProfileDataLoaded(Me, New LTDProfileDataLoadedEventArgs(mData))
        End If
    End Sub

#End Region

    '因为密度等变化时，需要同时通知报警数据改变，所以有时需要同时设置多个数据后再同一通知程序罐对象。
    Public _RaiseEventEnum As EMLTDRaiseEvent
    ''' <summary>
    ''' OR-ing a bit in means the same flag registered several times within one cycle still gives a
    ''' single notification. If a combined value is passed and any one of its bits is already set,
    ''' none of its bits are added.
    ''' </summary>
    Public Sub regEvent(pEnum As EMLTDRaiseEvent)
        If (_RaiseEventEnum And pEnum) = 0 Then
            _RaiseEventEnum = _RaiseEventEnum Or pEnum
        End If
    End Sub

    ''' <summary>
    ''' When mLast is False, only the mode-change event can fire, because every other flag is gated
    ''' on mLast. The reset at the end still clears all flags, so with False the pending profile,
    ''' alarm and status flags are dropped. raiseEventReceiveEnd calls this with True.
    ''' </summary>
    Public Sub raiseRegEvent(mLast As Boolean)
        If (_RaiseEventEnum And EMLTDRaiseEvent.LTDModeChanged) > 0 Then
            raiseEventLTDModeChanged(New LTDModeChangedEventArgs(mData.mLTDMode))
        End If
        ' A finished profile scan flows into profileMeasureComplete, which goes on to request the
        ' first profile read.
        If (_RaiseEventEnum And EMLTDRaiseEvent.ProfileSanComplete) > 0 Then
            If mLast Then
                profileMeasureComplete("Profile 扫描测量结束", "", EMMessageStatus.mOK)
            End If
        End If
        ' fProfileText is passed as the mission value, so listeners receive the profile's
        ' timestamp key rather than the point data.
        If (_RaiseEventEnum And EMLTDRaiseEvent.ProfileReadComplete) > 0 Then
            If mLast Then
                profileDataLoadComplete("读取Profile数据结束", mData.mProfile.fProfileText, EMMessageStatus.mOK) '只显示profile
            End If
        End If
        ' Once the first read (point count and time) has arrived, this starts the point read,
        ' which relies on mNumberOfPoints and the date fields received in that first read.
        If (_RaiseEventEnum And EMLTDRaiseEvent.BeforeProfileRead2) > 0 Then
            If mLast Then
                startReadProfileDataSecond()
            End If
        End If
        If (_RaiseEventEnum And EMLTDRaiseEvent.LTDProbeRunChanged) > 0 Then
            If mLast Then
                RaiseEvent eProbeRunChanged(Me, EventArgs.Empty)
            End If
        End If
        If (_RaiseEventEnum And EMLTDRaiseEvent.LTDStatus) > 0 Then
            If mLast Then
                RaiseEvent eLTDStatusChanged(Me, EventArgs.Empty)
            End If
        End If
        ' Low density is checked before high, so if both flags are set only the low alarm is
        ' raised. The Else branch removes this gauge's density alarm class and clears both ha and
        ' la. Every branch ends by raising a value status change, so views refresh even when
        ' nothing is alarmed.
        If (_RaiseEventEnum And EMLTDRaiseEvent.Density) > 0 Then
            If mLast Then
                RaiseEvent eDensityAlarm(Me, EventArgs.Empty)
                If mData.mLowDensity Then
                    MyHub.mModuleMain.mAlert.addGaugeAlert(mContextTank.mGID,
                                                           "密度低报警",
                                                           "LTD密度低报",
                                                           mModuleMain.mUnitManager.formatDensityToUI(mData.fMeasureDensity, False),
                                                           DalnoLix.Contracts.Base.EnumAlertType.mLevelLo,
                                                           mContextTank.mTankName & mData.fGaugeAddress,
                                                           mGID,
                                                           mAlarmClassDensity)
                    mData.fMeasureDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.la, "LTD密度低报")
                    raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.fMeasureDensity, mData.fMeasureDensityStatusX)
                ElseIf mData.mHighDensity Then
                    MyHub.mModuleMain.mAlert.addGaugeAlert(mContextTank.mGID,
                                                           "密度高报警",
                                                           "LTD密度高报",
                                                           mModuleMain.mUnitManager.formatDensityToUI(mData.fMeasureDensity, False),
                                                           DalnoLix.Contracts.Base.EnumAlertType.mLevelLo,
                                                           mContextTank.mTankName & mData.fGaugeAddress,
                                                           mGID,
                                                           mAlarmClassDensity)
                    mData.fMeasureDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.ha, "LTD密度高报")
                    raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.fMeasureDensity, mData.fMeasureDensityStatusX)
                Else
                    MyHub.mModuleMain.mAlert.removeInstrumentAlert(mAlarmClassDensity, mGID)
                    mData.fMeasureDensityStatusX.removeStatus(DalnoLix.Contracts.Base.EMDataStatus.ha, False)
                    mData.fMeasureDensityStatusX.removeStatus(DalnoLix.Contracts.Base.EMDataStatus.la, False)
                    raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.fMeasureDensity, mData.fMeasureDensityStatusX)
                End If
            End If
        End If
        ' Same pattern as density: low wins over high, and clearing removes the temperature alarm
        ' class together with the ha and la status.
        If (_RaiseEventEnum And EMLTDRaiseEvent.Temeprature) > 0 Then
            If mLast Then
                RaiseEvent eTemAlarm(Me, EventArgs.Empty)
                If mData.mLowTemperature Then
                    MyHub.mModuleMain.mAlert.addGaugeAlert(mContextTank.mGID,
                                                           "温度低报警",
                                                           "LTD温度低报",
                                                           mModuleMain.mUnitManager.formatTemperatureToUI(mData.fTemperature, False),
                                                           DalnoLix.Contracts.Base.EnumAlertType.mLevelLo,
                                                           mContextTank.mTankName & mData.fGaugeAddress,
                                                           mGID,
                                                           mAlarmClassTemperature)
                    mData.fTemperatureStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.la, "LTD温度低报")
                    raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.fTemperature, mData.fTemperatureStatusX)
                ElseIf mData.mHighTemperature Then
                    MyHub.mModuleMain.mAlert.addGaugeAlert(mContextTank.mGID,
                                                           "温度高报警",
                                                           "LTD温度高报",
                                                           mModuleMain.mUnitManager.formatTemperatureToUI(mData.fTemperature, False),
                                                           DalnoLix.Contracts.Base.EnumAlertType.mLevelLo,
                                                           mContextTank.mTankName & mData.fGaugeAddress,
                                                           mGID,
                                                           mAlarmClassTemperature)
                    mData.fTemperatureStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.ha, "LTD温度高报")
                    raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.fTemperature, mData.fTemperatureStatusX)
                Else
                    MyHub.mModuleMain.mAlert.removeInstrumentAlert(mAlarmClassTemperature, mGID)
                    mData.fTemperatureStatusX.removeStatus(DalnoLix.Contracts.Base.EMDataStatus.ha, False)
                    mData.fTemperatureStatusX.removeStatus(DalnoLix.Contracts.Base.EMDataStatus.la, False)
                    raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.fTemperature, mData.fTemperatureStatusX)
                End If
            End If
        End If
        ' Level severity is tested in the order low-low, low, high-high, high, so the first flag
        ' that is set decides the alarm. Clearing removes every level alert of this class and all
        ' four level status bits.
        If (_RaiseEventEnum And EMLTDRaiseEvent.Level) > 0 Then
            If mLast Then
                RaiseEvent eLevelAlarm(Me, EventArgs.Empty)
                If mData.mLLLevel Then
                    MyHub.mModuleMain.mAlert.addGaugeAlert(mContextTank.mGID,
                                                            "液位低低报警",
                                                            "LTD液位低低报",
                                                            mModuleMain.mUnitManager.formatLengthToUI(mData.fLevel, False),
                                                            DalnoLix.Contracts.Base.EnumAlertType.mLevelLoLo,
                                                            mContextTank.mTankName & mData.fGaugeAddress,
                                                            mGID,
                                                            mAlarmClassLevel)
                    mData.fLevelStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.ll, "液位低低报警")
                    raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.fLevel, mData.fLevelStatusX)
                ElseIf mData.mLLevel Then
                    ' When the level falls back from low-low to low, the LoLo alert of the level
                    ' class is removed before the Lo alert is added, so both are not shown at
                    ' once.
                    MyHub.mModuleMain.mAlert.removeInstrumentAlert(mAlarmClassLevel, DalnoLix.Contracts.Base.EnumAlertType.mLevelLoLo, mGID)
                    MyHub.mModuleMain.mAlert.addGaugeAlert(mContextTank.mGID,
                                                            "液位低报警",
                                                            "LTD液位低报",
                                                            mModuleMain.mUnitManager.formatLengthToUI(mData.fLevel, False),
                                                            DalnoLix.Contracts.Base.EnumAlertType.mLevelLo,
                                                            mContextTank.mTankName & mData.fGaugeAddress,
                                                            mGID,
                                                            mAlarmClassLevel)
                    mData.fLevelStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.la, "液位低报警")
                    raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.fLevel, mData.fLevelStatusX)
                ElseIf mData.mHHLevel Then
                    MyHub.mModuleMain.mAlert.addGaugeAlert(mContextTank.mGID,
                                                            "液位高高报警",
                                                            "LTD液位高高报",
                                                            mModuleMain.mUnitManager.formatLengthToUI(mData.fLevel, False),
                                                            DalnoLix.Contracts.Base.EnumAlertType.mLevelHHi,
                                                            mContextTank.mTankName & mData.fGaugeAddress,
                                                            mGID,
                                                            mAlarmClassLevel)
                    mData.fLevelStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.hh, "液位高高报警")
                    raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.fLevel, mData.fLevelStatusX)
                ElseIf mData.mHLevel Then
                    ' Likewise, when dropping from high-high to high, the HHi alert is removed
                    ' before the Hi alert is added.
                    MyHub.mModuleMain.mAlert.removeInstrumentAlert(mAlarmClassLevel, DalnoLix.Contracts.Base.EnumAlertType.mLevelHHi, mGID)
                    MyHub.mModuleMain.mAlert.addGaugeAlert(mContextTank.mGID,
                                                            "液位高报警",
                                                            "LTD液位高报",
                                                            mModuleMain.mUnitManager.formatLengthToUI(mData.fLevel, False),
                                                            DalnoLix.Contracts.Base.EnumAlertType.mLevelHi,
                                                            mContextTank.mTankName & mData.fGaugeAddress,
                                                            mGID,
                                                            mAlarmClassLevel)
                    mData.fLevelStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.ha, "液位高报警")
                    raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.fLevel, mData.fLevelStatusX)
                Else
                    MyHub.mModuleMain.mAlert.removeInstrumentAlert(mAlarmClassLevel, mGID)
                    mData.fLevelStatusX.removeStatus(DalnoLix.Contracts.Base.EMDataStatus.hh, False)
                    mData.fLevelStatusX.removeStatus(DalnoLix.Contracts.Base.EMDataStatus.ha, False)
                    mData.fLevelStatusX.removeStatus(DalnoLix.Contracts.Base.EMDataStatus.la, False)
                    mData.fLevelStatusX.removeStatus(DalnoLix.Contracts.Base.EMDataStatus.ll, False)
                    raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.fLevel, mData.fLevelStatusX)
                End If
            End If
        End If

        ' The profile temperature and density flags only raise events; they add no alerts and
        ' change no status.
        If (_RaiseEventEnum And EMLTDRaiseEvent.ProfileTemperature) > 0 Then
            If mLast Then
                RaiseEvent eProfileTemAlarm(Me, EventArgs.Empty)
            End If
        End If
        If (_RaiseEventEnum And EMLTDRaiseEvent.ProfileDensity) > 0 Then
            If mLast Then
                RaiseEvent eProfileDensityAlarm(Me, EventArgs.Empty)
            End If
        End If
        ' Deviation alarms carry an empty value text and type mInstruments1. They are removed by
        ' their own class GUID when the deviation flag clears.
        If (_RaiseEventEnum And EMLTDRaiseEvent.ProfileTemperatureDeviation) > 0 Then
            If mLast Then
                RaiseEvent eProfileTemperatureDeviation(Me, EventArgs.Empty)
                If mData.mProfileTemperatureDeviation Then
                    MyHub.mModuleMain.mAlert.addGaugeAlert(mContextTank.mGID,
                                                            "分层温度偏差报警",
                                                            "LTD分层温度偏差报警",
                                                            "",
                                                            DalnoLix.Contracts.Base.EnumAlertType.mInstruments1,
                                                            mContextTank.mTankName & mData.fGaugeAddress,
                                                            mGID,
                                                            mAlarmClassProfileTemDeviation)
                Else
                    MyHub.mModuleMain.mAlert.removeInstrumentAlert(mAlarmClassProfileTemDeviation, mGID)
                End If
            End If
        End If
        If (_RaiseEventEnum And EMLTDRaiseEvent.ProfileDensityDeviation) > 0 Then
            If mLast Then
                RaiseEvent eProfileDensityDeviation(Me, EventArgs.Empty)
                If mData.mProfileDensityDeviation Then
                    MyHub.mModuleMain.mAlert.addGaugeAlert(mContextTank.mGID,
                                                            "分层密度偏差报警",
                                                            "LTD分层密度偏差报警",
                                                            "",
                                                            DalnoLix.Contracts.Base.EnumAlertType.mInstruments1,
                                                            mContextTank.mTankName & mData.fGaugeAddress,
                                                            mGID,
                                                            mAlarmClassProfileDensityDeviation)
                Else
                    MyHub.mModuleMain.mAlert.removeInstrumentAlert(mAlarmClassProfileDensityDeviation, mGID)
                End If
            End If
        End If

        ' The reset runs after every branch, whatever mLast was, so each cycle starts from None.
        _RaiseEventEnum = EMLTDRaiseEvent.None
    End Sub

    ''' <summary>
    ''' Narrows the base data to GaugeLTDData. The constructor only accepts GaugeLTDData, which
    ''' keeps the CType from failing.
    ''' </summary>
    Public Shadows ReadOnly Property mData As GaugeLTDData
        Get
            Return CType(MyBase.mData, GaugeLTDData)
        End Get
    End Property

    ''' <summary>
    ''' Values that arrive with a ModbusItem attached are mapped onto GaugeLTDData fields. Anything
    ''' else goes to the base handling.
    ''' </summary>
    Public Overrides Function receiveValueCallCenter(e As GaugeValueReceivedEventArgs) As SuccessFailResult
        If TypeOf (e.mAdditionalData) Is ModbusItem Then
            Dim rType As Type = Nothing
            rType = GetType(GaugeLTDData)
            Return receiveValueForType(rType, CType(e.mAdditionalData, ModbusItem))
        End If

        Return MyBase.receiveValueCallCenter(e)
    End Function


    Protected Overrides Sub Dispose(disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

#Region "任务控制"
    ''' <summary>
    ''' Task info is shown while _IsCommDirectly is True. That is set when a top scan, profile scan
    ''' or profile read starts, and cleared by the mode setters and when a profile finishes.
    ''' </summary>
    Public Overrides ReadOnly Property mShowTaskInfo As Boolean
        Get
            Return _IsCommDirectly
        End Get
    End Property
    Public Overrides Function getMeasureInfo() As String
        Return mData.mModeText
    End Function

    ''' <summary>
    ''' 程序中监控进度信息
    ''' </summary>
    Public Sub measureProgress(pMessage As String, pBackground As Boolean)
        MyHub.mBase.mDebugLog.writerDebug(String.Concat("返回进度信息", pMessage), "GaugeAccess")
        raiseEventMissionHandler(DalnoLix.ShareModule.EnumGaugeMission.mMeasureInfo, pMessage, EMMessageStatus.mOK)
        pMessage = mContextTank.mTankName & pMessage
        If pBackground Then
            MyHub.mBase.mMessageCenter.addNotSaveMessage(pMessage, EMMessageStatus.mInfor, EMGlobalMessageShowLocation.mMessageList, EMImportanceDegree.mNormal)
        End If
    End Sub

#Region "TopScan"
    ''' <summary>
    ''' Without a protocol object, the error goes to the message list for background runs and to a
    ''' modal box otherwise, and no packet is sent. The five scan-parameter register writes are
    ''' queued ahead of the mode coil and sent as one batch, so the parameters are written before
    ''' the top scan mode is set.
    ''' </summary>
    Public Sub startTopScan(pbackground As Boolean)
        If mContextProtocol Is Nothing Then
            Dim rMsg As String = "当前串口或协议类不存在，无法进行扫描任务"
            If pbackground Then
                MyHub.mBase.mMessageCenter.addMessage(rMsg, EMMessageStatus.mError, EMGlobalMessageShowLocation.mMessageList)
            Else
                MsgBox(rMsg, vbOKOnly, MyHub.mBase.appTitle)
            End If
            Exit Sub
        End If
        With mData
            addBatchPacket(EMModbusFunction.WriteSingleRegister, "mTopScanFirstPoint", .mTopScanFirstPoint, True)
            addBatchPacket(EMModbusFunction.WriteSingleRegister, "mTopScanIncrement", .mTopScanIncrement, False)
            addBatchPacket(EMModbusFunction.WriteSingleRegister, "mTopScanTotalDistance", .mTopScanTotalDistance, False)
            addBatchPacket(EMModbusFunction.WriteSingleRegister, "mTopScanDirection", .mTopScanDirection, False)
            addBatchPacket(EMModbusFunction.WriteSingleRegister, "mTopScanDwellTime", .mTopScanDwellTime, False)
            addBatchPacket(EMModbusFunction.ForceSingleCoil, "LTDModeTopScan", True, False)
            mContextProtocol.requestWriteBatch(getBatchPacket())
            _IsCommDirectly = True
        End With
        MyHub.mBase.mAppLog.addSystemLog(EMLogType.mCommunication, mModuleMain.getExtendKey(), "执行Top Scan,罐" & mContextTank.mTankName)
        raiseEventMissionHandler(DalnoLix.ShareModule.EnumGaugeMission.mTopScan, "自顶扫描开始", EMMessageStatus.mInfor)
    End Sub
#End Region


#Region "Profile扫描"
    ''' <summary>
    ''' Uses the same protocol guard as startTopScan. Setting the profile mode coil starts the scan,
    ''' and completion comes back later through the ProfileSanComplete flag.
    ''' </summary>
    Sub startProfileScan(pbackground As Boolean)
        If mContextProtocol Is Nothing Then
            Dim rMsg As String = "当前串口或协议类不存在，无法进行扫描任务"
            If pbackground Then
                MyHub.mBase.mMessageCenter.addMessage(rMsg, EMMessageStatus.mError, EMGlobalMessageShowLocation.mMessageList)
            Else
                MsgBox(rMsg, vbOKOnly, MyHub.mBase.appTitle)
            End If
            Exit Sub
        End If
        mContextProtocol.requestWriteMultipleCoils(Me, "LTDModeProfile", 1)
        _IsCommDirectly = True
        MyHub.mBase.mAppLog.addSystemLog(EMLogType.mCommunication, mModuleMain.getExtendKey(), "执行Profile扫描,罐" & mContextTank.mTankName)
        raiseEventMissionHandler(DalnoLix.ShareModule.EnumGaugeMission.mProfileScan, "Profile扫描开始", EMMessageStatus.mInfor)
        MyHub.mBase.mDebugLog.writerTrace("Profile扫描开始" & mContextTank.mTankName, "Profile")
    End Sub

    ''' <summary>
    ''' Each mode setter writes its mode coil, clears _IsCommDirectly and reports mCancel, so a
    ''' running scan or read is shown as cancelled.
    ''' </summary>
    Public Sub setAutoMode()
        mContextProtocol.requestWriteSingleCoil(Me, "LTDModeAuto", True)
        _IsCommDirectly = False
        MyHub.mBase.mAppLog.addUserLog(EMLogType.mSet, mModuleMain.getExtendKey(), "LTD设为自动模式,罐" & mContextTank.mTankName)
        raiseEventMissionHandler(DalnoLix.ShareModule.EnumGaugeMission.mCancel, "取消任务", EMMessageStatus.mInfor)
    End Sub
    Public Sub setCalibrateMode()
        mContextProtocol.requestWriteSingleCoil(Me, "LTDModeCalibrate", True)
        _IsCommDirectly = False
        MyHub.mBase.mAppLog.addUserLog(EMLogType.mSet, mModuleMain.getExtendKey(), "LTD设为标定模式,罐" & mContextTank.mTankName)
        raiseEventMissionHandler(DalnoLix.ShareModule.EnumGaugeMission.mCancel, "取消任务", EMMessageStatus.mInfor)
    End Sub
    Public Sub setManualMode()
        mContextProtocol.requestWriteSingleCoil(Me, "LTDModeManual", True)
        _IsCommDirectly = False
        MyHub.mBase.mAppLog.addUserLog(EMLogType.mSet, mModuleMain.getExtendKey(), "LTD设为手动模式,罐" & mContextTank.mTankName)
        raiseEventMissionHandler(DalnoLix.ShareModule.EnumGaugeMission.mCancel, "取消任务", EMMessageStatus.mInfor)
    End Sub

    ''' <summary>
    ''' Profile扫描完成，并准备开始读取Profile数据
    ''' </summary>
    Public Sub profileMeasureComplete(pMessage As String, pValue As Object, pResultStatus As EMMessageStatus)
        _IsCommDirectly = False
        If String.IsNullOrEmpty(pMessage) Then
            pMessage = IIf(pResultStatus = EMMessageStatus.mOK, "Profile扫描结束", "Profile扫描失败")
        End If
        raiseEventMissionHandler(DalnoLix.ShareModule.EnumGaugeMission.mProfileScanComplete, pMessage, pResultStatus, pValue)
        pMessage = mContextTank.mTankName & pMessage
        MyHub.mBase.mDebugLog.writerDebug(pMessage, "GaugeAccess")
        MyHub.mBase.mAppLog.addSystemLog(EMLogType.mCommunication, mModuleMain.getExtendKey(), pMessage)
        MyHub.mBase.mDebugLog.writerTrace(String.Concat(pMessage, "开始读取Profile数据"), "Profile")
        startReadProfileDataFirst(False)
    End Sub

    ''' <summary>
    ''' 开始读取Profile数据
    ''' </summary>
    Public Sub startReadProfileDataFirst(pbackground As Boolean)
        If mContextProtocol Is Nothing Then
            Dim rMsg As String = "当前串口或协议类不存在，无法进行扫描任务"
            If pbackground Then
                MyHub.mBase.mMessageCenter.addMessage(rMsg, EMMessageStatus.mError, EMGlobalMessageShowLocation.mMessageList)
            Else
                MsgBox(rMsg, vbOKOnly, MyHub.mBase.appTitle)
            End If
            Exit Sub
        End If
        mContextProtocol.requestRead(Me, "BeforeLTDProfileRead", 0)
        _IsCommDirectly = True
        MyHub.mBase.mAppLog.addSystemLog(EMLogType.mCommunication, mModuleMain.getExtendKey(), "读取Profile数据,罐" & mContextTank.mTankName)
        raiseEventMissionHandler(DalnoLix.ShareModule.EnumGaugeMission.mProfileRead, "读取Profile数据开始", EMMessageStatus.mInfor)
        MyHub.mBase.mDebugLog.writerTrace("读取Profile点数和时间", "Profile")
    End Sub

    ''' <summary>
    ''' Reuses the existing profile object, or creates one, and gives every read a fresh
    ''' fProfileGID. Month and day use the current year. An impossible date, such as day 31 in a
    ''' 30-day month, throws in the DateTime constructor and is only logged, which leaves the
    ''' previous begin time and text in place. If month or day is missing or zero, the current time
    ''' is used instead.
    ''' </summary>
    Public Sub startReadProfileDataSecond()
        If mData.mProfile Is Nothing Then
            mData.mProfile = New LTDProfile()
        End If
        With mData
            .mProfile.fTankID = mContextTank.mGID
            .mProfile.fGaugeID = mGID
            .mProfile.fProfileGID = Guid.NewGuid

            Dim rTime As DateTime
            If .mProfileMonth IsNot Nothing AndAlso _
                .mProfileDay IsNot Nothing AndAlso _
                .mProfileMonth > 0 AndAlso .mProfileDay > 0 Then
                Try
                    rTime = New DateTime(DateTime.Now.Year, .mProfileMonth, .mProfileDay)
                    ' Hour and minute must both be set, 0 included. Otherwise begin time and profile
                    ' text keep whatever mData.mProfile already holds, because the profile object
                    ' is reused between reads.
                    If .mProfileHour IsNot Nothing AndAlso .mProfileMinute IsNot Nothing AndAlso .mProfileHour >= 0 AndAlso .mProfileMinute >= 0 Then
                        .mProfile.fBeginTime = New DateTime(rTime.Year, rTime.Month, rTime.Day, .mProfileHour, .mProfileMinute, 0)
                        ' fProfileText is the timestamp key that saveProfileData checks for
                        ' duplicates. Month 3, day 5, hour 14, minute 7 give a text ending in
                        ' 0305140700.
                        .mProfile.fProfileText = .mProfile.fBeginTime.ToString("yyyyMMddHHmmss")
                    End If
                Catch ex As Exception
                    MyHub.mBase.mDebugLog.writerError(Me, ex, "Profile时间读取")
                End Try
            Else
                .mProfile.fBeginTime = DateTime.Now
                .mProfile.fProfileText = .mProfile.fBeginTime.ToString("yyyyMMddHHmmss")
            End If

            ' A missing level is stored as 0 rather than left empty.
            .mProfile.fProductLevel = If(.fLevel, 0)
            .mProfile.fProfileNumber = .mNumberOfPoints
            .mProfile.fTopScanDirection = .mTopScanDirection
            .mProfile.fTopScanDistance = .mTopScanTotalDistance
            .mProfile.fUser = MyHub.mBase.mUserName
            .mProfile.fEndTime = DateTime.Now
            .mProfile.beginReceive()
            .mProfile.fSnapeGID = Guid.Empty
        End With
        MyHub.mBase.mDebugLog.writerTrace("Profile点数和时间读取完成，共" & If(mData.mNumberOfPoints, 1) & "点", "Profile")
        MyHub.mBase.mDebugLog.writerTrace("开始读取Profile数据", "Profile")
        ' Three units are requested per point, so 50 points asks for 150. With no point count the
        ' read assumes one point and asks for 3.
        mContextProtocol.requestRead(Me, "LTDProfileRead", 3 * If(mData.mNumberOfPoints, 1))
    End Sub

    ''' <summary>
    ''' 读取Profile数据完成
    ''' </summary>
    Public Sub profileDataLoadComplete(pMessage As String, pValue As Object, pResultStatus As EMMessageStatus)
        If String.IsNullOrEmpty(pMessage) Then
            pMessage = IIf(pResultStatus = EMMessageStatus.mOK, "读取Profile数据结束", "读取Profile数据失败")
        End If
        raiseEventMissionHandler(DalnoLix.ShareModule.EnumGaugeMission.mProfileReadComplete, pMessage, pResultStatus, pValue)
        pMessage = mContextTank.mTankName & pMessage
        MyHub.mBase.mDebugLog.writerDebug(pMessage, "GaugeAccess")
        MyHub.mBase.mAppLog.addSystemLog(EMLogType.mCommunication, mModuleMain.getExtendKey(), pMessage)
        MyHub.mBase.mDebugLog.writerTrace("Profile读取完成", "Profile")

        With mData.mProfile
            '计算平均温度和平均密度,要在调用createProfileOPCData和 saveProfileData 前计算
            If .mPointsReceive.Count > 0 Then
                ' Averages are taken over the received points. Densities 0.80, 0.82 and 0.84, for
                ' example, give fAvgDensity 0.82.
                mData.mProfile.fAvgDensity = Aggregate p In .mPointsReceive Into Average(p.fDensity)
                mData.mProfile.fAvgTem = Aggregate p In .mPointsReceive Into Average(p.fTem)
            Else
                mData.mProfile.fAvgDensity = Nothing
                mData.mProfile.fAvgTem = Nothing
            End If
            ' The gauge's temperature and density are overwritten only when both averages exist.
            ' With no received points, both averages are set to Nothing and neither value is
            ' overwritten.
            If .fAvgDensity IsNot Nothing AndAlso .fAvgTem IsNot Nothing Then
                setTemperature(mData.mProfile.fAvgTem)
                setMeasureDensity(mData.mProfile.fAvgDensity, "LTD平均密度值")
            End If
        End With
        MyHub.mBase.mDebugLog.writerTrace("计算平均密度和平均温度完成", "Profile")

        ' The tank's safe heights are copied into the profile so the saved record carries the
        ' limits in force when it was read.
        mData.mProfile.fMaxLevel = mContextTank.mTankMaxSafeHeight
        mData.mProfile.fMinLevel = mContextTank.mTankMinSafeHeight
        mData.mProfile.fEndTime = DateTime.Now

        Try
            MyHub.mBase.mDebugLog.writerTrace("开始创建For OPC Profile数据", "Profile")
            createProfileOPCData()
            MyHub.mBase.mDebugLog.writerTrace("完成创建For OPC Profile数据", "Profile")
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "创建OPC的Profile数据", "createProfileOPCData")
            MyHub.mBase.mDebugLog.writerTrace("创建For OPC Profile数据出现错误，请参考错误日志", "Profile")
        End Try
        saveProfileData()
        raiseEventProfileDataLoaded()
        _IsCommDirectly = False
        MyHub.mBase.mDebugLog.writerTrace("Profile数据执行全部完成", "Profile")
    End Sub

    ''' <summary>
    ''' Builds parallel arrays of density, level, temperature and status from mPoints, padded with
    ''' zeros to 200 entries. Real points get status -1 and padding gets 0. With 37 points, each
    ''' array holds 37 real entries followed by 163 zeros. With 200 or more points, no padding is
    ''' added. With no profile or no points, all four arrays are empty.
    ''' </summary>
    Private Sub createProfileOPCData()
        If mHalt Then Exit Sub
        '创建opc数据
        Dim rPointDensities As New List(Of Single)
        Dim rPointStatus As New List(Of SByte)
        Dim rPointLevels As New List(Of Single)
        Dim rPointTemperatures As New List(Of Single)
        If mData.mProfile IsNot Nothing AndAlso mData.mProfile.mPoints IsNot Nothing Then
            For i As Integer = 0 To mData.mProfile.mPoints.Count - 1
                With mData.mProfile.mPoints(i)
                    rPointDensities.Add(.fDensity)
                    rPointLevels.Add(.fLevel)
                    rPointTemperatures.Add(.fTem)
                    rPointStatus.Add(-1)
                End With
            Next
            If mData.mProfile.mPoints.Count < 200 Then
                For i As Integer = mData.mProfile.mPoints.Count To 199 '补齐200个点，读取OPC值时，只读取长度等于profile点数据的长度。
                    rPointDensities.Add(0)
                    rPointLevels.Add(0)
                    rPointTemperatures.Add(0)
                    rPointStatus.Add(0)
                Next
            End If
        End If

        mData.mLTDProfileDensities = rPointDensities.ToArray
        mData.mLTDProfileDensitiesStatus = rPointStatus.ToArray
        mData.mLTDProfileLevels = rPointLevels.ToArray
        mData.mLTDProfileTemperatures = rPointTemperatures.ToArray
    End Sub

    ''' <summary>
    ''' The duplicate check uses profile text together with gauge ID, so reading the same timestamp
    ''' again saves nothing. If the received-point buffer is Nothing, nothing is saved. endReceive
    ''' runs only after commit, so after a rollback the profile is still left receiving.
    ''' </summary>
    Private Sub saveProfileData()
        MyHub.mBase.mDebugLog.writerTrace("开始保存Profile数据到数据库", "Profile")
        Using rDA As New LTDProfileDBAccess()
            rDA.mCondition.fProfileText = mData.mProfile.fProfileText
            rDA.mCondition.fGaugeID = mGID
            If rDA.mFunctions.existByUnique() Then
                MyHub.mBase.mDebugLog.writerTrace("相同关键字的Profile数据已存在，退出保存", "Profile")
                Exit Sub
            End If
            If mData.mProfile.mPointsReceive Is Nothing Then
                MyHub.mBase.mDebugLog.writerTrace("Profile接收数据缓存丢失，退出保存", "Profile")
                Exit Sub
            End If
            rDA.beginTran()
            Try
                '先保存profile数据
                rDA.insertAndSubmit(mData.mProfile)

                Using rDAPointReceive As New LTDProfilePointsDBAccess()
                    ' The points accessor shares the profile accessor's transaction, so the
                    ' profile header and its points are committed or rolled back together.
                    rDAPointReceive.mTran = rDA.mTran
                    rDAPointReceive.insertAllAndSubmit(mData.mProfile.mPointsReceive)
                End Using

                rDA.commitTran()
                mData.mProfile.endReceive()
                MyHub.mBase.mAppLog.addSystemLog(EMLogType.mAdd, mModuleMain.getExtendKey(), "保存Profile数据")
                MyHub.mBase.mDebugLog.writerTrace("保存Profile数据到数据库完成", "Profile")
            Catch ex As Exception
                ' Any failure in either insert rolls back both. The error is logged and not
                ' rethrown, so profileDataLoadComplete still goes on to raise the loaded event.
                rDA.rollbackTran()
                MyHub.mBase.mDebugLog.writerTrace("保存Profile数据出现错误，请参考错误日志", "Profile")
                MyHub.mBase.mDebugLog.writerError(Me, ex, "保存LTD Profile数据时出现错误,保存已取消")
            End Try
        End Using
    End Sub
#End Region

#End Region

End Class
