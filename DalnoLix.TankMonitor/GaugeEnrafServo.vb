' Handles the readings an Enraf servo gauge reports: density values, gauge alarm codes, level
' status codes and level values. All of them are written into the shared mData status objects and
' announced through the base-class events. handleServoDensity validates and publishes a density
' reading. handleGaugeAlarmStatus and handleLevelStatus map status characters onto fGaugeStatusX
' and fLevelStatusX. pushLevel routes a level value by its status character to the water-level or
' ordinary level path and, for float-type gauges, also publishes it as the float level.
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.Entity

Partial Public Class GaugeEnrafServo
    Inherits GaugeEnraf

    ''' <summary>
    ''' Stale statuses are dropped first, then each failing check adds its own fault, so one reading
    ''' can collect several. The accepted range excludes both bounds: 850 passes, while 200 and 2000
    ''' are both rejected. NaN fails only the first check, but -Infinity also fails the &lt;=200
    ''' check and +Infinity also fails the &gt;=2000 check.
    ''' </summary>
    Public Sub handleServoDensity(pServoDensity As Double, pDensityStatus As Char)
        Dim mResult As Boolean = True
        Try
            Me.mData.fServoDensityStatusX.removeNoneffectiveStatus()
            If Double.IsInfinity(pServoDensity) = True OrElse Double.IsNaN(pServoDensity) = True Then
                Me.mData.fServoDensityStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.fault)
                mResult = False
            End If
            If pServoDensity <= 200 Then
                Me.mData.fServoDensityStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.fault, "小于最小允许密度")
                mResult = False
            End If
            If pServoDensity >= 2000 Then
                Me.mData.fServoDensityStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.fault, "大于最大允许密度")
                mResult = False
            End If
            ' The timestamp and the status event go out whether or not the reading passed, so
            ' listeners see any fault. Only a valid reading replaces fServoDensity and raises the
            ' value event, and raiseEventReceiveEnd follows in both cases.
            mData.fServoDensityTime = DateTime.Now
            Me.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.Density, Me.mData.fServoDensityStatusX) '不管pDensity合法不合法，都要广播
            If mResult = True Then
                Me.mData.fServoDensity = pServoDensity
                Me.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.Density, pServoDensity)
            End If
            Me.raiseEventReceiveEnd()
        Catch ex As Exception
            ' The exception is only logged, and nothing is returned, so a caller cannot tell that
            ' the update failed.
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "GaugeEnrafServo.setServoDensity", "GaugeEnrafServo.setServoDensity")
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same mapping as the radar gauge. Recognised codes record a status on fGaugeStatusX
    ''' and raise a status event, and H and L also set the level alarm. The '-' code clears them,
    ''' while D, E, G and unknown codes do nothing but return success.
    ''' </summary>
    Public Overrides Function handleGaugeAlarmStatus(pGaugeStatus As Char) As SuccessFailResult
        Try
            Select Case pGaugeStatus
                Case "F"c '退出自动数据发送
                    mData.fGaugeStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.fault, "数据错误")
                    raiseEventStatusChanged(DalnoLix.Contracts.Base.EMDataStatus.fault, Me.mData.fGaugeStatusX)
                Case "C"c '马达限位开关
                    mData.fGaugeStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.fault, "马达限位开关")
                    raiseEventStatusChanged(DalnoLix.Contracts.Base.EMDataStatus.fixed, Me.mData.fGaugeStatusX)
                Case "B"c '被停滞
                    mData.fGaugeStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.fault, "block or freeze active")
                    raiseEventStatusChanged(DalnoLix.Contracts.Base.EMDataStatus.fixed, Me.mData.fGaugeStatusX)
                Case "H"c '高报警
                    mData.fGaugeStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.ha, "高报警")
                    mData.fLevelStatusX.applySingleStatus(DalnoLix.Contracts.Base.EMDataStatus.ha, "高报警")
                    Me.showGaugeLevelAlarm(DalnoLix.Contracts.Base.EnumAlertType.HighLevel)
                    raiseEventStatusChanged(DalnoLix.Contracts.Base.EMDataStatus.ha, Me.mData.fGaugeStatusX)
                Case "L"c '低报警
                    mData.fGaugeStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.la, "低报警")
                    mData.fLevelStatusX.applySingleStatus(DalnoLix.Contracts.Base.EMDataStatus.la, "低报警")
                    Me.showGaugeLevelAlarm(DalnoLix.Contracts.Base.EnumAlertType.LowLevel)
                    raiseEventStatusChanged(DalnoLix.Contracts.Base.EMDataStatus.la, Me.mData.fGaugeStatusX)
                Case "-"c
                    ' ha and la are removed from the level status only when present, and other
                    ' level statuses set by handleLevelStatus stay.
                    mData.fGaugeStatusX.removeUnnormalStatus("正常")
                    '20150423 仪表上报警是status的视觉效果，不是真正报警，不用通知管理软件
                    If Me.mData.fLevelStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.ha) = True Then
                        mData.fLevelStatusX.removeStatus(DalnoLix.Contracts.Base.EMDataStatus.ha)
                    End If
                    If Me.mData.fLevelStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.la) = True Then
                        mData.fLevelStatusX.removeStatus(DalnoLix.Contracts.Base.EMDataStatus.la)
                    End If
                    Me.showGaugeLevelAlarm(DalnoLix.Contracts.Base.EnumAlertType.NoAlert)
                    raiseEventStatusChanged(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, Me.mData.fGaugeStatusX)
                Case "D"c, "E"c, "G"c
                    '继续轮循：控制信号 （液位变化）
                    '控制信号: 马达向下 向上旋转（密度检测）
                    '控制信号: 马达已停止（密度检测）
                    '控制信号: 浮子（提浮子或校验） 
            End Select
            Return SuccessFailResult.mSuccessResult
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "GaugeEnrafRadar.handleGaugeAlarmStatus", "GaugeEnrafRadar.handleGaugeAlarmStatus")
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns True while density or water measuring is flagged. Otherwise the result depends on
    ''' whether the level status currently carries the action status.
    ''' </summary>
    Private Function gaugeMusearing() As Boolean
        If Me.mIsDensityMeasing = True OrElse Me.mIsWaterMeasing = True Then
            Return True
        Else
            Return Me.mData.fLevelStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.action)
        End If
    End Function

    ''' <summary>
    ''' Every code except the default replaces the level status with one entry: otherAlarm for F, C,
    ''' B, L, R, T, W and D, and manualValue for '&amp;'. Unlike the radar handler, 'F' applies
    ''' otherAlarm rather than adding a fault. The event is raised in every case, and there is no
    ''' exception guard.
    ''' </summary>
    Public Overrides Function handleLevelStatus(pLevelStatus As Char) As SuccessFailResult
        Dim sLevelStatusString = ""
        Select Case pLevelStatus
            Case "F"c
                sLevelStatusString = "液位信息无效！"
                Me.showGaugeLevelAlarm(DalnoLix.Contracts.Base.EnumAlertType.Communication)
                mData.fLevelStatusX.applySingleStatus(DalnoLix.Contracts.Base.EMDataStatus.otherAlarm, sLevelStatusString)
            Case "C"c
                sLevelStatusString = "马达限位开关"
                Me.mData.fLevelStatusX.applySingleStatus(DalnoLix.Contracts.Base.EMDataStatus.otherAlarm, sLevelStatusString)
            Case "B"c
                sLevelStatusString = "被停滞"
                Me.mData.fLevelStatusX.applySingleStatus(DalnoLix.Contracts.Base.EMDataStatus.otherAlarm, sLevelStatusString)
            Case "L"c
                sLevelStatusString = "提浮子或校验中"
                Me.mData.fLevelStatusX.applySingleStatus(DalnoLix.Contracts.Base.EMDataStatus.otherAlarm, sLevelStatusString)
            Case "R"c
                sLevelStatusString = "密度检测中"
                Me.mData.fLevelStatusX.applySingleStatus(DalnoLix.Contracts.Base.EMDataStatus.otherAlarm, sLevelStatusString)
            Case "T"c
                sLevelStatusString = "正寻找液面或测试"
                Me.mData.fLevelStatusX.applySingleStatus(DalnoLix.Contracts.Base.EMDataStatus.otherAlarm, sLevelStatusString)
            Case "W"c '已找到水位
                sLevelStatusString = "水位已找到"
                Me.mData.fLevelStatusX.applySingleStatus(DalnoLix.Contracts.Base.EMDataStatus.otherAlarm, sLevelStatusString)
            Case "D"c '正在寻找水位
                sLevelStatusString = "正在寻找水位"
                Me.mData.fLevelStatusX.applySingleStatus(DalnoLix.Contracts.Base.EMDataStatus.otherAlarm, sLevelStatusString)
            Case "&"c '仪表上手输液位
                sLevelStatusString = "仪表上手输液位"
                mData.fLevelStatusX.applySingleStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue, sLevelStatusString)
            Case Else 'OK
                sLevelStatusString = "正常"
                mData.fLevelStatusX.removeNoneffectiveStatus("正常")
        End Select
        Me.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.Current_Level_Float, mData.fLevelStatusX)
        Return SuccessFailResult.mSuccessResult
    End Function


    ''' <summary>
    ''' 'W' sends the value to pushWaterLevel, '-' and '&amp;' send it to the base level handling,
    ''' and any other character skips both. A fail from either path returns early. Otherwise the
    ''' float step below still runs, so on a float-type gauge a value tagged 'W', say 1234, goes to
    ''' pushWaterLevel and is also published as float level 1234.
    ''' </summary>
    Public Overrides Function pushLevel(pValue As Decimal, pValueStatus As Char) As SuccessFailResult
        If pValueStatus = "W"c Then '已找到水位
            Dim mResult = Me.pushWaterLevel(pValue)
            If mResult.mResult = EMSuccessFail.resultFail Then
                Return mResult.getSelf()
            End If
        ElseIf pValueStatus = "-"c _
            OrElse pValueStatus = "&"c Then
            Dim mResult = MyBase.pushLevel(pValue, pValueStatus)
            If mResult.mResult = EMSuccessFail.resultFail Then Return mResult.getSelf()
        End If
        Try
            '如果设备是浮子的
            If Me.mConfig.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.Dobber Then
                ' The float's status is reset on its own, so it does not take on the level status.
                ' The value is then set through setValueOnly, and both the status event and the
                ' value event for Current_Level_Dobber are raised.
                Me.mData.fDobberStatusX.removeNoneffectiveStatus() '浮子液位的状态不能用仪表的液位状态。
                Me.mData.fDobberStatusX.setValueOnly(Me.mData.fDobberLevel, pValue)
                Me.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.Current_Level_Dobber, Me.mData.fDobberStatusX)
                raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.Current_Level_Dobber, pValue)
            End If
            Return SuccessFailResult.mSuccessResult
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "GaugeEnrafServo.pushLevel", "GaugeEnrafServo.pushLevel")
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Passes configuration and data straight to GaugeEnraf; no servo-specific state is set up
    ''' here.
    ''' </summary>
    Sub New(pConfig As TM_Gauge_Config, pdata As GaugeData)
        MyBase.New(pConfig, pdata)
    End Sub

End Class
