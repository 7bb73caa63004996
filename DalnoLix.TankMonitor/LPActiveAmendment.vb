' Keeps an Enraf gauge's LP parameter in line with a level-based LP model stored in the tank
' config. init loads and sorts the model points, sets a display average if none is stored, and
' hooks checkActiveLP to the system timer. It hooks the timer only on a server that is not
' lessProfessional, in mType2 mode. On each tick, checkActiveLP runs at most hourly. If the gauge
' LP is missing or more than an hour old, it requests a fresh read. Otherwise it interpolates an
' LP from the current level, shifts it by base minus average, and writes it directly or through a
' confirmation whose callback is updateLPFromMessage. A change to the tank's extended properties
' re-runs init, and Dispose detaches both handlers.
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201

''' <summary>
''' 罐动态LP自动校正逻辑控制
''' </summary>
Public Class LPActiveAmendment
    Implements IDisposable

    Private _tank As TankBase

    ''' <summary>
    ''' The list is held by reference from the tank config and sorted in place by init. getLPByLevel
    ''' treats index 0 as the lowest level and the last item as the highest.
    ''' </summary>
    Private _ActiveLPModule As List(Of JOActiveLPModule)

    ''' <summary>
    ''' Only subscribes to property changes here; the model itself is loaded only when init runs.
    ''' </summary>
    Public Sub New(ByVal pTank As TankBase) '检查必要数据
        _tank = pTank
        If _tank IsNot Nothing Then
            AddHandler _tank.eExtendPropertyChanged, AddressOf activeLPModuleChanged
        End If
    End Sub

    Public Function init() As SuccessFailResult
        Dim lModule As DalnoLix.Entity.Config_Tank = _tank.mConfig

        ' These early returns leave any existing timer subscription as it is.
        If MyHub.mBase.mLocalIsServer = False Then
            Return SuccessFailResult.mDoNothingResult
        End If
        If MyHub.mBase.mSNControler.lessProfessional = True Then
            Return SuccessFailResult.mDoNothingResult
        End If
        If lModule Is Nothing Then
            Return SuccessFailResult.createFailResult("配置对像为空")
        End If
        If lModule.mInnerExtend.mActiveLPModuleList Is Nothing Then
            Return SuccessFailResult.createFailResult("动态LP模型为空")
        End If
        _ActiveLPModule = lModule.mInnerExtend.mActiveLPModuleList

        If _ActiveLPModule.Count > 0 Then
            ' Sorting changes the config's own list, because _ActiveLPModule is that same object.
            _ActiveLPModule.Sort() '排下序
            '计算LP平均值，为了显示曲线 
            If _tank.mConfig.mInnerExtend.mActiveLPAmendmentAvgValue Is Nothing Then
                ' The average is computed only when unset, so a stored average survives later
                ' re-inits. For example, LPs 1.0, 1.2 and 1.5 give 3.7/3 = 1.2333.
                _tank.mConfig.mInnerExtend.mActiveLPAmendmentAvgValue = Math.Round(_ActiveLPModule.Average(Function(p) p.mLP), 4)
            End If
        Else '平均值为0，显示一条直线
            If _tank.mConfig.mInnerExtend.mActiveLPAmendmentAvgValue Is Nothing Then
                _tank.mConfig.mInnerExtend.mActiveLPAmendmentAvgValue = 0
            End If
        End If

        '挂接存载时间
        RemoveHandler MyHub.mBase.mSystemTimer.eOverTenSecond, AddressOf checkActiveLP
        If _tank.mConfig.mInnerExtend.mAutoLPAmendmentMode = EMLPAmendmentMode.mType2 Then
            AddHandler MyHub.mBase.mSystemTimer.eOverTenSecond, AddressOf checkActiveLP
        End If
        Return SuccessFailResult.mSuccessResult
    End Function

    Private Sub activeLPModuleChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
        ' A null or empty property name is the PropertyChanged convention for "everything
        ' changed", so it also reloads the model.
        If String.IsNullOrEmpty(e.PropertyName) OrElse e.PropertyName = "activeLPModule" Then
            init()
        End If
    End Sub

#Region "动态LP自动校正"
    ''' <summary>
    ''' Starts at MinValue so the first tick after hooking passes the hourly gate at once.
    ''' </summary>
    Private _lastTime As Date = Date.MinValue
    ''' <summary>
    ''' 检查当前LP值是否需要调整
    ''' </summary>
    Private Sub checkActiveLP(ByVal sender As Object, ByVal e As EventArgs)
        Dim lNow = Date.Now
        If lNow.Subtract(_lastTime).TotalMinutes < 60 Then Exit Sub '一小时只处理一次
        ' A missing level or base value still stamps _lastTime, so the next attempt waits a full
        ' hour.
        If _tank.mData.fLevel Is Nothing Then
            _lastTime = lNow
            Exit Sub
        End If
        If _tank.mConfig.mInnerExtend.mActiveLPAmendmentBaseValue Is Nothing Then
            _lastTime = lNow
            Exit Sub
        End If

        ' A stale LP does not stamp _lastTime, so the next tick checks again and can pick up the
        ' value the read request refreshes.
        If checkLPTimeIsNew().mResult = EMYesNo.resultNo Then
            '质量表没有LP的最新时间值
            Dim lResult = beginReadTankLPValue()
            If lResult.mResult <> EMSuccessFail.resultSuccess Then
                MyHub.mBase.mMessageCenter.addMessage(_tank.mTankName & "读取LP值异常:" & lResult.mInfo, EMMessageStatus.mError)
            End If
            Exit Sub
        End If

        '取得现在的值
        Dim lNowValue As Double = _tank.mData.mInnerExtend.mEnrafGPUExtendCommand.mLP.Value
        ' The Finally stamps _lastTime on every exit from this block, including calculation
        ' failures and prompts, so these retry only after an hour.
        Try
            Dim lNewLPResult As OKCancelResult(Of Double) = getLPByLevel()
            If lNewLPResult.mResult <> EMOKCancel.resultOK Then
                MyHub.mBase.mMessageCenter.addMessage(_tank.mTankName & "计算动态LP值异常:" & lNewLPResult.mInfo, EMMessageStatus.mError)
                Exit Sub
            End If
            Dim lLPByLevel As Double = lNewLPResult.mValue
            Dim lAverageLP As Double = _tank.mConfig.mInnerExtend.mActiveLPAmendmentAvgValue.Value
            '计算偏移后的LP值
            Dim lNewValue As Double = lLPByLevel - lAverageLP + _tank.mConfig.mInnerExtend.mActiveLPAmendmentBaseValue.Value

            ' Differences of 0.01 or less are ignored. Larger ones are written straight away when
            ' auto-update is on. Otherwise they are offered through an OK/Cancel request that
            ' carries lNewValue at index 0 of its parameter array.
            If Math.Abs(lNowValue - lNewValue) > 0.01 Then
                '是否要直接修改
                If _tank.mConfig.mInnerExtend.mEnableAutoUpdateLP Then
                    Dim lSetLPResult As SuccessFailResult = updateLPToGauge(lNewValue)
                    If lSetLPResult.mResult = EMSuccessFail.resultSuccess Then
                        '更新LP值成功
                        Dim lInfo As String = _tank.mTankName & "动态LP更新仪表LP值:" & lNewValue
                        MyHub.mBase.mMessageCenter.addMessage(lInfo, EMMessageStatus.mInfor)
                        MyHub.mBase.mAppLog.addSystemLog(EMLogType.mInfor, MyHub.mModuleMain.getExtendKey, lInfo)
                    Else '更新 Failre 
                        Dim lInfo As String = _tank.mTankName & "动态LP更新仪表LP值失败：" & lSetLPResult.mInfo
                        MyHub.mBase.mMessageCenter.addMessage(lInfo, EMMessageStatus.mError)
                    End If
                    Exit Sub
                End If

                '要弹出方式
                MyHub.mBase.mMessageCenter.addRequestMessage(String.Concat("罐:", _tank.mTankName, "需要更新密度参数值，请确认是否执行?"), AddressOf updateLPFromMessage, EMConfirmType.mOKCancel, _tank.mGID, New Object() {lNewValue})

            End If
        Finally
            _lastTime = lNow
        End Try
    End Sub

    ''' <summary>
    ''' 确认更新LP值
    ''' </summary>
    Public Sub updateLPFromMessage(ByVal pMessage As ETCombinedMessage)
        ' Acts only on OK results whose class GID matches this tank.
        If pMessage.fHandleResult <> EMMessageHandleResult.mOK OrElse pMessage.fClassGID <> _tank.mGID Then Exit Sub
        '调用设置
        Dim lNewLP As Double = Convert.ToDouble(DirectCast(pMessage.mCallParameter, Object())(0))
        Dim lSetLPResult As SuccessFailResult = updateLPToGauge(lNewLP)
        If lSetLPResult.mResult = EMSuccessFail.resultSuccess Then
            '更新LP值成功
            Dim lInfo As String = _tank.mTankName & "更新密度参数值:" & lNewLP
            MyHub.mBase.mMessageCenter.addMessage(lInfo, EMMessageStatus.mInfor)
            MyHub.mBase.mAppLog.addSystemLog(EMLogType.mInfor, MyHub.mModuleMain.getExtendKey, lInfo)
        Else '更新 Failre 
            Dim lInfo As String = _tank.mTankName & "更新密度参数值失败：" & lSetLPResult.mInfo
            MyHub.mBase.mMessageCenter.addMessage(lInfo, EMMessageStatus.mError)
        End If


    End Sub

    ''' <summary>
    ''' 更新到Gauge
    ''' </summary>
    Private Function updateLPToGauge(ByVal pNewLP As Double) As SuccessFailResult
        ' Only the first gauge in the returned list is written.
        Dim lGaugesByProtocol As List(Of GaugeBase) = _tank.getEnrafHaveHimsGaugeList '返回支持Hims的Enraf仪表

        If lGaugesByProtocol Is Nothing OrElse lGaugesByProtocol.Count <= 0 Then
            Return SuccessFailResult.createFailResult("当前罐未配置Enraf具有Hims功能的仪表，无法更新密度参数")
        End If
        Dim lGauge As GaugeEnraf = lGaugesByProtocol(0) '没有考虑多个仪表的情况
        If lGauge Is Nothing Then Return SuccessFailResult.createFailResult("当前罐Enraf仪表参数配置异常，无法更新密度参数")
        Dim lRequest = New EnrafProtocolRequesAdapter(_tank.mContextProtocol)
        ' The three commands are sent in this order, with the LP setting between W2=ENRAF2 and EX.
        Dim lSetLPValue As List(Of String) = New List(Of String)({"W2=ENRAF2", getLPUpdateStr(pNewLP), "EX"})

        lRequest.requestList(lGauge, lSetLPValue)
        ' Success here means the requests were issued; the result of requestList is not examined.
        Return SuccessFailResult.mSuccessResult
    End Function

    Private Function getLPUpdateStr(ByVal pNewLP As Double) As String
        ' The format pads to three integer digits and four decimals, after a literal plus sign.
        ' Example: 1.3167 becomes "LP=+001.3167".
        Return "LP=+" & pNewLP.ToString("000.0000")
    End Function

    ''' <summary>
    ''' 通过动态LP模型，和罐液位，计算出 罐LP值
    ''' </summary>
    Private Function getLPByLevel() As OKCancelResult(Of Double)
        ' Without model points the caller reports a calculation error and makes no change.
        If _ActiveLPModule.Count = 0 Then Return OKCancelResult(Of Double).mCancel   '没有模型

        ' checkActiveLP has already confirmed that fLevel is not Nothing.
        Dim lLevel As Double = Convert.ToDouble(_tank.mData.fLevel.Value) '当前罐液位

        ' Levels outside the model range take the LP of the nearest end point; nothing is
        ' extrapolated.
        If lLevel <= _ActiveLPModule(0).mLevel Then
            Return OKCancelResult(Of Double).createOKResult(_ActiveLPModule(0).mLP)
        End If
        If lLevel >= _ActiveLPModule(_ActiveLPModule.Count - 1).mLevel Then
            Return OKCancelResult(Of Double).createOKResult(_ActiveLPModule(_ActiveLPModule.Count - 1).mLP)
        End If

        '找到最接近的两个点，根据求直线方程的方法求出LP值,二元一次方程
        '  的求法y=kx+b,---Y=(x-x1)/(x2-x1)*(y2-y1)+y1
        Dim lNewLP As Double = 0
        ' Scans adjacent pairs for the one that brackets the level. Example: points (1000, 1.2)
        ' and (2000, 1.5) at level 1500 give 0.5 * 0.3 + 1.2 = 1.35.
        For i As Integer = 0 To _ActiveLPModule.Count - 2
            Dim lMaxM As JOActiveLPModule = _ActiveLPModule(i)
            Dim lMinM As JOActiveLPModule = _ActiveLPModule(i + 1)
            ' An exact match on a point returns that point's LP directly.
            If lMaxM.mLevel = lLevel Then
                Return OKCancelResult(Of Double).createOKResult(lMaxM.mLP)
            End If
            If lMinM.mLevel = lLevel Then
                Return OKCancelResult(Of Double).createOKResult(lMinM.mLP)
            End If
            If lMaxM.mLevel < lLevel AndAlso lLevel < lMinM.mLevel Then
                Dim x1 As Double = lMaxM.mLevel
                Dim x2 As Double = lMinM.mLevel
                Dim y1 As Double = lMaxM.mLP
                Dim y2 As Double = lMinM.mLP
                Dim x As Double = lLevel
                lNewLP = (x - x1) / (x2 - x1) * (y2 - y1) + y1
                Exit For
            End If
        Next
        ' If no pair brackets the level, 0 is returned as an OK result.
        Return OKCancelResult(Of Double).createOKResult(lNewLP)
    End Function

    ''' <summary>
    ''' 检查质量表 LPTime时间是否是新的(1小时内)
    ''' </summary>
    Private Function checkLPTimeIsNew() As YesNoResult
        ' A missing LP counts as not new, which makes checkActiveLP request a read.
        If _tank.mData.mInnerExtend.mEnrafGPUExtendCommand.mLP Is Nothing Then Return YesNoResult.mNoResult
        Dim lNow = Date.Now
        ' A missing timestamp becomes MinValue and so always counts as older than an hour.
        Dim lLPLastUpdate As Date = _tank.mData.mInnerExtend.mEnrafGPUExtendCommand.mLPTime.GetValueOrDefault(Date.MinValue)
        If lNow.Subtract(lLPLastUpdate).TotalMinutes < 60 Then
            Return YesNoResult.mYesResult '小于60分钟，认为是新的
        End If
        Return YesNoResult.mNoResult
    End Function

    ''' <summary>
    ''' 开始读取利库表、仪表的密度参数值
    ''' </summary>
    Private Function beginReadTankLPValue() As SuccessFailResult
        Dim lGaugesByProtocol As List(Of GaugeBase) = _tank.getEnrafHaveHimsGaugeList
        If lGaugesByProtocol Is Nothing OrElse lGaugesByProtocol.Count <= 0 Then
            Return SuccessFailResult.createFailResult("当前罐未配置Enraf具有Hims功能的仪表，无法读取相关参数")
        End If
        Dim lGauge As GaugeEnraf = lGaugesByProtocol(0) '没有考虑多个仪表的情况
        If lGauge Is Nothing Then Return SuccessFailResult.createFailResult("当前罐Enraf仪表参数配置异常，无法读取相关参数")
        Dim lRequest = New EnrafProtocolRequesAdapter(lGauge)
        Dim lCurrentRequestCommand As List(Of String) = New List(Of String)({"LP"})
        ' Only the ZLP request is issued. Freshness is tested again by checkLPTimeIsNew on a later
        ' tick.
        lRequest.requestZLP(lGauge)
        Return SuccessFailResult.mSuccessResult
    End Function

#End Region

#Region "IDispose Support"

    Private disposedValue As Boolean ' 检测冗余的调用
    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' disposedValue makes repeated Dispose calls do nothing.
        If Not Me.disposedValue Then
            If disposing Then
                ' Detaching both handlers stops the tank event and the shared timer from calling
                ' this instance.
                If _tank IsNot Nothing Then
                    RemoveHandler _tank.eExtendPropertyChanged, AddressOf activeLPModuleChanged
                End If
                If MyHub.mBase IsNot Nothing AndAlso MyHub.mBase.mSystemTimer IsNot Nothing Then
                    RemoveHandler MyHub.mBase.mSystemTimer.eOverTenSecond, AddressOf checkActiveLP
                End If
            End If
            ' The references are cleared even when disposing is False.
            _tank = Nothing
            _ActiveLPModule = Nothing
        End If
        Me.disposedValue = True
    End Sub

    ' Visual Basic 添加此代码是为了正确实现可处置模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 请勿更改此代码。请将清理代码放入以上 Dispose(disposing As Boolean) 中。
        Dispose(True)
    End Sub

#End Region
End Class
