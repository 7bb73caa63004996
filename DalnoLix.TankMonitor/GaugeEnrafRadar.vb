' Interprets the single-character status codes an Enraf radar gauge reports and turns them into
' entries on the shared gauge data. handleGaugeAlarmStatus writes gauge-level conditions into
' mData.fGaugeStatusX. For high and low alarms it also copies them into mData.fLevelStatusX and
' the alarm display. handleLevelStatus writes only the level status. Each handler ends by raising
' a change event so listeners read the updated status objects, and the constructor hands
' configuration and data straight to GaugeEnraf.
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201

Public Class GaugeEnrafRadar
    Inherits GaugeEnraf

    ''' <summary>
    ''' Each recognised code records a status and raises an event. Codes D, E and G, and any
    ''' character not listed, change nothing and still return success. An exception from the status
    ''' objects or event handlers is logged and returned as a fail result rather than propagated.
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
                    ' The alarm is applied as the single level status rather than added to it, so
                    ' the level shows only the high alarm until the '-' case removes it.
                    mData.fLevelStatusX.applySingleStatus(DalnoLix.Contracts.Base.EMDataStatus.ha, "高报警")
                    Me.showGaugeLevelAlarm(DalnoLix.Contracts.Base.EnumAlertType.HighLevel)
                    raiseEventStatusChanged(DalnoLix.Contracts.Base.EMDataStatus.ha, Me.mData.fGaugeStatusX)
                Case "L"c '低报警
                    mData.fGaugeStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.la, "低报警")
                    mData.fLevelStatusX.applySingleStatus(DalnoLix.Contracts.Base.EMDataStatus.la, "低报警")
                    Me.showGaugeLevelAlarm(DalnoLix.Contracts.Base.EnumAlertType.LowLevel)
                    raiseEventStatusChanged(DalnoLix.Contracts.Base.EMDataStatus.la, Me.mData.fGaugeStatusX)
                Case "-"c
                    ' Code '-' means the gauge is back to normal. Abnormal gauge statuses are
                    ' cleared, and ha and la are removed from the level status only when present,
                    ' so a level that never alarmed is left untouched.
                    mData.fGaugeStatusX.removeUnnormalStatus("正常")
                    '20150423 仪表上报警是news的视觉效果，不是真正报警，不用通知管理软件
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
    ''' Unlike the alarm handler, this method has no exception guard, so failures reach the caller.
    ''' Whatever the code, the level status is re-broadcast for Current_Level_Float, including after
    ''' the default branch clears it.
    ''' </summary>
    Public Overrides Function handleLevelStatus(pLevelStatus As Char) As SuccessFailResult
        Dim sLevelStatusString = ""

        Select Case pLevelStatus
            Case "F"c ' Data is not valid
                sLevelStatusString = "液位信息无效！"
                Me.showGaugeLevelAlarm(DalnoLix.Contracts.Base.EnumAlertType.Communication)
                ' Invalid data is added alongside the existing level statuses, while L and &
                ' replace them with a single status.
                mData.fLevelStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.fault, sLevelStatusString)
            Case "L"c
                sLevelStatusString = "校验中"
                mData.fLevelStatusX.applySingleStatus(DalnoLix.Contracts.Base.EMDataStatus.otherAlarm, sLevelStatusString)
            Case "&"c '仪表中手输液位
                sLevelStatusString = "仪表中手输液位"
                mData.fLevelStatusX.applySingleStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue, sLevelStatusString)
            Case Else 'OK
                sLevelStatusString = "正常"
                mData.fLevelStatusX.removeNoneffectiveStatus()
        End Select
        Me.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.Current_Level_Float, mData.fLevelStatusX)

        Return SuccessFailResult.mSuccessResult
    End Function


    Sub New(pConfig As TM_Gauge_Config, pData As GaugeData)
        MyBase.New(pConfig, pData)
    End Sub

End Class
