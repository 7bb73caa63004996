' Takes named values decoded from a Modbus RTU LTD gauge and stores them on the gauge, with one
' GaugeDataReceiveBase subclass per value, bound to its names by ATGaugeDataReceiveExtend
' attributes. Each parse first runs checkParameter, returns a do-nothing result for any gauge that
' is not a GaugeModbusRTULTD, then writes into the gauge's mData and registers an EMLTDRaiseEvent
' through regEvent. Profile header values (type, point count, month, day, hour, minute) register
' BeforeProfileDataLoaded, while per-point level, temperature and density register
' ProfileDataLoaded. Only the level handler creates points, and temperature and density only fill
' points that already exist, so a point's level must arrive before its other readings. Exceptions
' are logged through mBase.mDebugLog and returned as a fail result.
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200

''' <summary>
''' 接收状态的改变
''' </summary>
''' <remarks></remarks>
<ATGaugeDataReceiveExtend("mLTDSimulatorMode")> _
<ATGaugeDataReceiveExtend("mLTDReelAlarmDisable")> _
<ATGaugeDataReceiveExtend("mLTDReelAlarm")> _
<ATGaugeDataReceiveExtend("mLTDProbeUnCalibrated")> _
<ATGaugeDataReceiveExtend("mLTDMetric")> _
<ATGaugeDataReceiveExtend("mLTDIntervalTimer")> _
<ATGaugeDataReceiveExtend("mLTDDriveDisable")> _
<ATGaugeDataReceiveExtend("mLTDBitTestMode")> _
<ATGaugeDataReceiveExtend("mBottomReference")> _
<ATGaugeDataReceiveExtend("mLowerSensor")> _
<ATGaugeDataReceiveExtend("mUpperSensor")> _
<ATGaugeDataReceiveExtend("mInterlock")> _
<ATGaugeDataReceiveExtend("mLTDProbeAtLiquidLevel")> _
<ATGaugeDataReceiveExtend("mLTDSCNotResponding")> _
<ATGaugeDataReceiveExtend("mLTDAlarmBitTestMode")> _
Public Class GaugeLTDStatusChanged
    Inherits GaugeDataReceiveBase
    ''' <summary>
    ''' Lets parseValueForType store the value into mData first. Only when that succeeds does it
    ''' also set the matching EMLTDExtendStatus flag, stamp fGaugeStatusTime and register
    ''' StatusChanged. The caller gets the parseValueForType result back.
    ''' </summary>
    Public Overrides Function parse(ByVal pGauge As GaugeBase, ByVal pReceiveValue As IGaugeDataReceiveValue) As Lorvinix.ShareModule.SuccessFailResult
        Dim x As SuccessFailResult
        x = Me.checkParameter(pGauge, pReceiveValue)
        ' A failed parameter check is returned as it is, before the gauge type is tested.
        If (x.mResult <> EMSuccessFail.resultSuccess) Then Return x.getSelf
        x = Nothing

        ' A gauge of another type gets a do-nothing result, not a fail result, and its data is
        ' left untouched.
        If TypeOf (pGauge) IsNot GaugeModbusRTULTD Then Return SuccessFailResult.createDoNothingResult("不是LTD仪表对像")
        Try
            Dim mGauge As GaugeModbusRTULTD = pGauge
            ' If this fails, none of the flag, time stamp or event below is applied, and the
            ' failure is returned at the end of the Try.
            Dim pResult = Me.parseValueForType(mGauge.mData, pReceiveValue)

            If pResult.mResult = EMSuccessFail.resultSuccess Then
                ' getValue is converted implicitly to Boolean. A value that cannot convert throws,
                ' which ends in the Catch below before any flag is set.
                Dim mValue As Boolean = pReceiveValue.getValue
                ' The third argument True makes the comparison case-insensitive, so "mltdmetric"
                ' matches mLTDMetric. A name with no branch here sets no flag but still gets the
                ' time stamp and the event below.
                If String.Compare(pReceiveValue.getName, "mLTDSimulatorMode", True) = 0 Then
                    mGauge.mData.setLTDExtendStatus(EMLTDExtendStatus.mSimulatorMode, mValue)
                ElseIf String.Compare(pReceiveValue.getName, "mLTDReelAlarmDisable", True) = 0 Then
                    mGauge.mData.setLTDExtendStatus(EMLTDExtendStatus.mReelAlarmDisable, mValue)
                ElseIf String.Compare(pReceiveValue.getName, "mLTDReelAlarm", True) = 0 Then
                    mGauge.mData.setLTDExtendStatus(EMLTDExtendStatus.mReelAlarm, mValue)
                ElseIf String.Compare(pReceiveValue.getName, "mLTDProbeUnCalibrated", True) = 0 Then
                    mGauge.mData.setLTDExtendStatus(EMLTDExtendStatus.mProbeUnCalibrated, mValue)
                ElseIf String.Compare(pReceiveValue.getName, "mLTDMetric", True) = 0 Then
                    mGauge.mData.setLTDExtendStatus(EMLTDExtendStatus.mMetric, mValue)
                ElseIf String.Compare(pReceiveValue.getName, "mLTDIntervalTimer", True) = 0 Then
                    mGauge.mData.setLTDExtendStatus(EMLTDExtendStatus.mIntervalTimer, mValue)
                ElseIf String.Compare(pReceiveValue.getName, "mLTDDriveDisable", True) = 0 Then
                    mGauge.mData.setLTDExtendStatus(EMLTDExtendStatus.mDriveDisable, mValue)
                ElseIf String.Compare(pReceiveValue.getName, "mLTDBitTestMode", True) = 0 Then
                    mGauge.mData.setLTDExtendStatus(EMLTDExtendStatus.mBitTestMode, mValue)
                ElseIf String.Compare(pReceiveValue.getName, "mBottomReference", True) = 0 Then
                    mGauge.mData.setLTDExtendStatus(EMLTDExtendStatus.mBottomReference, mValue)
                ElseIf String.Compare(pReceiveValue.getName, "mLowerSensor", True) = 0 Then
                    mGauge.mData.setLTDExtendStatus(EMLTDExtendStatus.mLowerSensor, mValue)
                ElseIf String.Compare(pReceiveValue.getName, "mUpperSensor", True) = 0 Then
                    mGauge.mData.setLTDExtendStatus(EMLTDExtendStatus.mUpperSensor, mValue)
                ElseIf String.Compare(pReceiveValue.getName, "mInterlock", True) = 0 Then
                    mGauge.mData.setLTDExtendStatus(EMLTDExtendStatus.mInterlock, mValue)
                ElseIf String.Compare(pReceiveValue.getName, "mLTDProbeAtLiquidLevel", True) = 0 Then
                    mGauge.mData.setLTDExtendStatus(EMLTDExtendStatus.mProbeAtLiquidLevel, mValue)
                ElseIf String.Compare(pReceiveValue.getName, "mLTDSCNotResponding", True) = 0 Then
                    mGauge.mData.setLTDExtendStatus(EMLTDExtendStatus.mSCNotResponding, mValue)
                ElseIf String.Compare(pReceiveValue.getName, "mLTDAlarmBitTestMode", True) = 0 Then
                    mGauge.mData.setLTDExtendStatus(EMLTDExtendStatus.mAlarmBitTestMode, mValue)
                End If
                ' The time is stamped for every successful status value, even when the flag
                ' already held that value.
                mGauge.mData.fGaugeStatusTime = Date.Now
                mGauge.regEvent(EMLTDRaiseEvent.StatusChanged)
            End If
            ' Returns the parseValueForType result, whether or not the branches above ran.
            Return pResult.getSelf
        Catch ex As Exception
            ' Any exception, including a failed Boolean conversion or cast, becomes a fail result
            ' built from the exception. It is logged under this class name.
            Dim mResult = SuccessFailResult.createFailResult(ex)
            mBase.mDebugLog.writeOftenError(mResult.mInfo, "GaugeLTDStatusChanged")
            Return mResult.getSelf
        End Try
    End Function

End Class

''' <summary>
''' 接收基本数据
''' </summary>
''' <remarks></remarks>
<ATGaugeDataReceiveExtend("mXXXXXXXX")> _
Public Class GaugeLTDCommon
    Inherits GaugeDataReceiveBase
    ''' <summary>
    ''' Applies only the shared parameter check and parseValueForType. The success branch adds
    ''' nothing, so no event is registered and the parseValueForType result is returned unchanged.
    ''' </summary>
    Public Overrides Function parse(ByVal pGauge As GaugeBase, ByVal pReceiveValue As IGaugeDataReceiveValue) As Lorvinix.ShareModule.SuccessFailResult
        Dim x As SuccessFailResult
        x = Me.checkParameter(pGauge, pReceiveValue)
        If (x.mResult <> EMSuccessFail.resultSuccess) Then Return x.getSelf
        x = Nothing

        If TypeOf (pGauge) IsNot GaugeModbusRTULTD Then Return SuccessFailResult.createDoNothingResult("不是LTD仪表对像")
        Try
            Dim mGauge As GaugeModbusRTULTD = pGauge
            ' Storing the value is left entirely to parseValueForType, whose result decides what
            ' is returned.
            Dim pResult = Me.parseValueForType(mGauge.mData, pReceiveValue)

            If pResult.mResult = EMSuccessFail.resultSuccess Then

            End If
            Return pResult.getSelf
        Catch ex As Exception
            Dim mResult = SuccessFailResult.createFailResult(ex)
            ' Logs under this class name, so failures can be told apart from those of the other
            ' handlers.
            mBase.mDebugLog.writeOftenError(mResult.mInfo, "GaugeLTDCommon")
            Return mResult.getSelf
        End Try
    End Function

End Class


''' <summary>
''' 6、      Request Number Of Points:  读取 Profile Number Of Points NumberOfPoints 
''' </summary>
''' <remarks></remarks>
<ATGaugeDataReceiveExtend("mNumberOfPoints")> _
Public Class GaugeLTDNumberOfPoints
    Inherits GaugeDataReceiveBase
    ''' <summary>
    ''' Stores the announced number of profile points. This count limits how many points the level
    ''' handler may add. It also gates the density and temperature handlers, which skip every
    ''' reading while more points exist than this count.
    ''' </summary>
    Public Overrides Function parse(ByVal pGauge As GaugeBase, ByVal pReceiveValue As IGaugeDataReceiveValue) As Lorvinix.ShareModule.SuccessFailResult
        Dim x As SuccessFailResult
        x = Me.checkParameter(pGauge, pReceiveValue)
        If (x.mResult <> EMSuccessFail.resultSuccess) Then Return x.getSelf
        x = Nothing

        If TypeOf (pGauge) IsNot GaugeModbusRTULTD Then Return SuccessFailResult.createDoNothingResult("不是LTD仪表对像")
        Try
            Dim mGauge As GaugeModbusRTULTD = pGauge
            ' The received value is converted implicitly to the field's type. A value that cannot
            ' convert throws and is caught below.
            mGauge.mData.mNumberOfPoints = pReceiveValue.getValue
            ' Registers BeforeProfileDataLoaded, like the other profile header handlers.
            mGauge.regEvent(EMLTDRaiseEvent.BeforeProfileDataLoaded)
        Catch ex As Exception
            Dim mResult = SuccessFailResult.createFailResult(ex)
            mBase.mDebugLog.writeOftenError(mResult.mInfo, "GaugeLTDNumberOfPoints")
            Return mResult.getSelf
        End Try
        ' Success is returned directly, without calling parseValueForType.
        Return SuccessFailResult.mSuccessResult
    End Function
End Class

''' <summary>
''' 8、      Request Profile Day： 读取ProfileUnit Day
''' </summary>
''' <remarks></remarks>
<ATGaugeDataReceiveExtend("mProfileDay")> _
Public Class GaugeLTDProfileDay
    Inherits GaugeDataReceiveBase
    ''' <summary>
    ''' Stores the profile's day field and registers BeforeProfileDataLoaded. It does not check that
    ''' the value is a valid day.
    ''' </summary>
    Public Overrides Function parse(ByVal pGauge As GaugeBase, ByVal pReceiveValue As IGaugeDataReceiveValue) As Lorvinix.ShareModule.SuccessFailResult
        Dim x As SuccessFailResult
        x = Me.checkParameter(pGauge, pReceiveValue)
        If (x.mResult <> EMSuccessFail.resultSuccess) Then Return x.getSelf
        x = Nothing

        If TypeOf (pGauge) IsNot GaugeModbusRTULTD Then Return SuccessFailResult.createDoNothingResult("不是LTD仪表对像")
        Try
            Dim mGauge As GaugeModbusRTULTD = pGauge
            ' Assigned by implicit conversion; a value that cannot convert throws and is caught
            ' below.
            mGauge.mData.mProfileDay = pReceiveValue.getValue
            mGauge.regEvent(EMLTDRaiseEvent.BeforeProfileDataLoaded)
        Catch ex As Exception
            Dim mResult = SuccessFailResult.createFailResult(ex)
            mBase.mDebugLog.writeOftenError(mResult.mInfo, "GaugeLTDProfileDay")
            Return mResult.getSelf
        End Try
        Return SuccessFailResult.mSuccessResult
    End Function
End Class

''' <summary>
''' 17、  Request Profile Density：  读取的Profile Density
''' </summary>
''' <remarks></remarks>
<ATGaugeDataReceiveExtend("LTDProfileDensity")> _
Public Class GaugeLTDProfileDensity
    Inherits GaugeDataReceiveBase
    ''' <summary>
    ''' Writes a density reading into an existing point at getArrayIndex. All of these must hold: a
    ''' profile exists, the list is non-empty, the list holds no more points than mNumberOfPoints,
    ''' and the index is in range. For example, with mNumberOfPoints = 3 and three points loaded by
    ''' level readings, index 2 is updated while index 3 is ignored.
    ''' </summary>
    Public Overrides Function parse(ByVal pGauge As GaugeBase, ByVal pReceiveValue As IGaugeDataReceiveValue) As Lorvinix.ShareModule.SuccessFailResult
        Dim x As SuccessFailResult
        x = Me.checkParameter(pGauge, pReceiveValue)
        If (x.mResult <> EMSuccessFail.resultSuccess) Then Return x.getSelf
        x = Nothing

        If TypeOf (pGauge) IsNot GaugeModbusRTULTD Then Return SuccessFailResult.createDoNothingResult("不是LTD仪表对像")
        Try
            Dim mGauge As GaugeModbusRTULTD = pGauge
            Dim mArrayIndex As Integer = pReceiveValue.getArrayIndex
            With mGauge.mData
                If .mProfile IsNot Nothing Then
                    With .mProfile
                        ' An empty or missing point list skips the reading, since this handler
                        ' never creates points.
                        If .mPointsReceive IsNot Nothing AndAlso .mPointsReceive.Count > 0 Then
                            Dim xCount As Integer = .mPointsReceive.Count
                            ' If the list has grown past mNumberOfPoints, for instance after a
                            ' smaller count arrived later, every density reading is ignored.
                            If xCount <= mGauge.mData.mNumberOfPoints Then
                                If mArrayIndex >= 0 AndAlso mArrayIndex < .mPointsReceive.Count Then
                                    .mPointsReceive(mArrayIndex).fDensity = pReceiveValue.getValue
                                    ' setInsert(True) is called on every point updated here, as
                                    ' the level handler does for existing points.
                                    .mPointsReceive(mArrayIndex).setInsert(True)
                                End If
                            End If
                        End If
                    End With
                End If
            End With
            ' ProfileDataLoaded is registered even when the guards above skipped the reading, and
            ' success is still returned.
            mGauge.regEvent(EMLTDRaiseEvent.ProfileDataLoaded)
        Catch ex As Exception
            Dim mResult = SuccessFailResult.createFailResult(ex)
            mBase.mDebugLog.writeOftenError(mResult.mInfo, "GaugeLTDProfileDensity")
            Return mResult.getSelf
        End Try
        Return SuccessFailResult.mSuccessResult
    End Function
End Class

''' <summary>
''' 10、    Request Profile Hour ：  读取Profile Unit Hour
''' </summary>
''' <remarks></remarks>
<ATGaugeDataReceiveExtend("mProfileHour")> _
Public Class GaugeLTDProfileHour
    Inherits GaugeDataReceiveBase
    ''' <summary>
    ''' Stores the profile's hour field and registers BeforeProfileDataLoaded. The value is not
    ''' range-checked.
    ''' </summary>
    Public Overrides Function parse(ByVal pGauge As GaugeBase, ByVal pReceiveValue As IGaugeDataReceiveValue) As Lorvinix.ShareModule.SuccessFailResult
        Dim x As SuccessFailResult
        x = Me.checkParameter(pGauge, pReceiveValue)
        If (x.mResult <> EMSuccessFail.resultSuccess) Then Return x.getSelf
        x = Nothing

        If TypeOf (pGauge) IsNot GaugeModbusRTULTD Then Return SuccessFailResult.createDoNothingResult("不是LTD仪表对像")
        Try
            Dim mGauge As GaugeModbusRTULTD = pGauge
            ' Assigned by implicit conversion; a failed conversion is caught below.
            mGauge.mData.mProfileHour = pReceiveValue.getValue
            mGauge.regEvent(EMLTDRaiseEvent.BeforeProfileDataLoaded)
        Catch ex As Exception
            Dim mResult = SuccessFailResult.createFailResult(ex)
            mBase.mDebugLog.writeOftenError(mResult.mInfo, "GaugeLTDProfileHour")
            Return mResult.getSelf
        End Try
        Return SuccessFailResult.mSuccessResult
    End Function
End Class

''' <summary>
''' 15、  Request Profile Level： 读取Profile Level
''' </summary>
''' <remarks></remarks>
<ATGaugeDataReceiveExtend("LTDProfileLevel")> _
Public Class GaugeLTDProfileLevel
    Inherits GaugeDataReceiveBase
    ''' <summary>
    ''' Creates or updates the point at getArrayIndex with the level reading, tagging it with the
    ''' profile's fProfileGID. This is the only handler that adds points, so later temperature and
    ''' density readings depend on it.
    ''' </summary>
    Public Overrides Function parse(ByVal pGauge As GaugeBase, ByVal pReceiveValue As IGaugeDataReceiveValue) As Lorvinix.ShareModule.SuccessFailResult
        Dim x As SuccessFailResult
        x = Me.checkParameter(pGauge, pReceiveValue)
        If (x.mResult <> EMSuccessFail.resultSuccess) Then Return x.getSelf
        x = Nothing

        If TypeOf (pGauge) IsNot GaugeModbusRTULTD Then Return SuccessFailResult.createDoNothingResult("不是LTD仪表对像")
        Try
            Dim mGauge As GaugeModbusRTULTD = pGauge
            Dim mArrayIndex As Integer = pReceiveValue.getArrayIndex
            With mGauge.mData
                ' Without a profile, nothing is stored, but ProfileDataLoaded is still registered
                ' below.
                If .mProfile IsNot Nothing Then
                    With .mProfile
                        Dim xCount As Integer = .mPointsReceive.Count
                        ' An existing index is always updated. The strict "<" means a new point
                        ' is only added while the list is below mNumberOfPoints. Once the count
                        ' reaches it, level readings for new indexes are dropped. With
                        ' mNumberOfPoints = 0, no point is ever added.
                        If (mArrayIndex >= 0 AndAlso mArrayIndex < xCount) OrElse xCount < mGauge.mData.mNumberOfPoints Then
                            ' Repeats the index test to choose between updating and appending. An
                            ' out-of-range index reaches the Else only when the list is still
                            ' below mNumberOfPoints.
                            If mArrayIndex >= 0 AndAlso mArrayIndex < .mPointsReceive.Count Then
                                ' The GID is copied on updates too, so an existing point follows
                                ' the profile's current fProfileGID.
                                .mPointsReceive(mArrayIndex).fProfileGID = .fProfileGID
                                .mPointsReceive(mArrayIndex).fLevel = pReceiveValue.getValue
                                ' Existing points are marked with setInsert(True). New points
                                ' below instead go through autoChangeRowState.
                                .mPointsReceive(mArrayIndex).setInsert(True)
                            Else
                                ' The new point is appended at the end, not placed at the received
                                ' index. With mNumberOfPoints = 4, two points held and index 5, it
                                ' becomes element 2.
                                Dim xPoint = New LTDProfilePoint
                                xPoint.fProfileGID = .fProfileGID
                                xPoint.fLevel = pReceiveValue.getValue
                                .mPointsReceive.Add(xPoint)
                                ' autoChangeRowState is called only after the point has been added
                                ' to the list.
                                xPoint.autoChangeRowState()
                            End If
                        End If
                    End With
                End If
            End With
            ' Registered on every successful pass, whether a point was added, updated or dropped.
            mGauge.regEvent(EMLTDRaiseEvent.ProfileDataLoaded)
        Catch ex As Exception
            Dim mResult = SuccessFailResult.createFailResult(ex)
            mBase.mDebugLog.writeOftenError(mResult.mInfo, "GaugeLTDProfileLevel")
            Return mResult.getSelf
        End Try
        Return SuccessFailResult.mSuccessResult
    End Function
End Class

''' <summary>
''' 9、      Request Profile Minute： 读取Profile Unit Minute
''' </summary>
''' <remarks></remarks>
<ATGaugeDataReceiveExtend("mProfileMinute")> _
Public Class GaugeLTDProfileMinute
    Inherits GaugeDataReceiveBase
    ''' <summary>
    ''' Stores the profile's minute field and registers BeforeProfileDataLoaded, with no range
    ''' check.
    ''' </summary>
    Public Overrides Function parse(ByVal pGauge As GaugeBase, ByVal pReceiveValue As IGaugeDataReceiveValue) As Lorvinix.ShareModule.SuccessFailResult
        Dim x As SuccessFailResult
        x = Me.checkParameter(pGauge, pReceiveValue)
        If (x.mResult <> EMSuccessFail.resultSuccess) Then Return x.getSelf
        x = Nothing

        If TypeOf (pGauge) IsNot GaugeModbusRTULTD Then Return SuccessFailResult.createDoNothingResult("不是LTD仪表对像")
        Try
            Dim mGauge As GaugeModbusRTULTD = pGauge
            ' Assigned by implicit conversion; a value that cannot convert throws and is caught
            ' below.
            mGauge.mData.mProfileMinute = pReceiveValue.getValue
            mGauge.regEvent(EMLTDRaiseEvent.BeforeProfileDataLoaded)
        Catch ex As Exception
            Dim mResult = SuccessFailResult.createFailResult(ex)
            mBase.mDebugLog.writeOftenError(mResult.mInfo, "GaugeLTDProfileMinute")
            Return mResult.getSelf
        End Try
        Return SuccessFailResult.mSuccessResult
    End Function
End Class

''' <summary>
''' 11、   Request Profile Month：  读取Profile Unit Month
''' </summary>
''' <remarks></remarks>
<ATGaugeDataReceiveExtend("mProfileMonth")> _
Public Class GaugeLTDProfileMonth
    Inherits GaugeDataReceiveBase
    ''' <summary>
    ''' Stores the profile's month field and registers BeforeProfileDataLoaded, with no range check.
    ''' </summary>
    Public Overrides Function parse(ByVal pGauge As GaugeBase, ByVal pReceiveValue As IGaugeDataReceiveValue) As Lorvinix.ShareModule.SuccessFailResult
        Dim x As SuccessFailResult
        x = Me.checkParameter(pGauge, pReceiveValue)
        If (x.mResult <> EMSuccessFail.resultSuccess) Then Return x.getSelf
        x = Nothing

        If TypeOf (pGauge) IsNot GaugeModbusRTULTD Then Return SuccessFailResult.createDoNothingResult("不是LTD仪表对像")
        Try
            Dim mGauge As GaugeModbusRTULTD = pGauge
            ' Assigned by implicit conversion; a failed conversion ends in the Catch below.
            mGauge.mData.mProfileMonth = pReceiveValue.getValue
            mGauge.regEvent(EMLTDRaiseEvent.BeforeProfileDataLoaded)
        Catch ex As Exception
            Dim mResult = SuccessFailResult.createFailResult(ex)
            mBase.mDebugLog.writeOftenError(mResult.mInfo, "GaugeLTDProfileMonth")
            Return mResult.getSelf
        End Try
        Return SuccessFailResult.mSuccessResult
    End Function
End Class

''' <summary>
''' 16、  Request Profile Temperature：  读取 Profile Temperature
''' </summary>
''' <remarks></remarks>
<ATGaugeDataReceiveExtend("LTDProfileTem")> _
Public Class GaugeLTDProfileTem
    Inherits GaugeDataReceiveBase
    ''' <summary>
    ''' Writes a temperature reading into an existing point, under the same guards as the density
    ''' handler. With mNumberOfPoints = 3 and two points received so far, index 1 is updated and
    ''' index 2 is ignored, because that point does not exist yet.
    ''' </summary>
    Public Overrides Function parse(ByVal pGauge As GaugeBase, ByVal pReceiveValue As IGaugeDataReceiveValue) As Lorvinix.ShareModule.SuccessFailResult
        Dim x As SuccessFailResult
        x = Me.checkParameter(pGauge, pReceiveValue)
        If (x.mResult <> EMSuccessFail.resultSuccess) Then Return x.getSelf
        x = Nothing

        If TypeOf (pGauge) IsNot GaugeModbusRTULTD Then Return SuccessFailResult.createDoNothingResult("不是LTD仪表对像")
        Try
            Dim mGauge As GaugeModbusRTULTD = pGauge
            Dim mArrayIndex As Integer = pReceiveValue.getArrayIndex
            With mGauge.mData
                If .mProfile IsNot Nothing Then
                    With .mProfile
                        ' An empty or missing list skips the reading, since only the level handler
                        ' adds points.
                        If .mPointsReceive IsNot Nothing AndAlso .mPointsReceive.Count > 0 Then
                            Dim xCount As Integer = .mPointsReceive.Count
                            ' When the list holds more points than mNumberOfPoints, every
                            ' temperature reading is dropped.
                            If xCount <= mGauge.mData.mNumberOfPoints Then
                                If mArrayIndex >= 0 AndAlso mArrayIndex < .mPointsReceive.Count Then
                                    .mPointsReceive(mArrayIndex).fTem = pReceiveValue.getValue
                                    .mPointsReceive(mArrayIndex).setInsert(True)
                                End If
                            End If
                        End If
                    End With
                End If
            End With
            ' ProfileDataLoaded is registered even when the reading was skipped.
            mGauge.regEvent(EMLTDRaiseEvent.ProfileDataLoaded)
        Catch ex As Exception
            Dim mResult = SuccessFailResult.createFailResult(ex)
            mBase.mDebugLog.writeOftenError(mResult.mInfo, "GaugeLTDProfileTem")
            Return mResult.getSelf
        End Try
        Return SuccessFailResult.mSuccessResult
    End Function
End Class

''' <summary>
''' 7、      Request Profile Type: 读取 Profile Type
''' </summary>
''' <remarks></remarks>
<ATGaugeDataReceiveExtend("mProfileType")> _
Public Class GaugeLTDProfileType
    Inherits GaugeDataReceiveBase
    ''' <summary>
    ''' Stores the profile type and registers BeforeProfileDataLoaded. Nothing here validates the
    ''' value.
    ''' </summary>
    Public Overrides Function parse(ByVal pGauge As GaugeBase, ByVal pReceiveValue As IGaugeDataReceiveValue) As Lorvinix.ShareModule.SuccessFailResult
        Dim x As SuccessFailResult
        x = Me.checkParameter(pGauge, pReceiveValue)
        If (x.mResult <> EMSuccessFail.resultSuccess) Then Return x.getSelf
        x = Nothing

        If TypeOf (pGauge) IsNot GaugeModbusRTULTD Then Return SuccessFailResult.createDoNothingResult("不是LTD仪表对像")
        Try
            Dim mGauge As GaugeModbusRTULTD = pGauge
            ' Assigned by implicit conversion; a value that cannot convert throws and is caught
            ' below.
            mGauge.mData.mProfileType = pReceiveValue.getValue
            mGauge.regEvent(EMLTDRaiseEvent.BeforeProfileDataLoaded)
        Catch ex As Exception
            Dim mResult = SuccessFailResult.createFailResult(ex)
            mBase.mDebugLog.writeOftenError(mResult.mInfo, "GaugeLTDProfileType")
            Return mResult.getSelf
        End Try
        ' Success is returned without calling parseValueForType, as in the other header handlers.
        Return SuccessFailResult.mSuccessResult
    End Function
End Class
