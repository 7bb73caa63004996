' Computes tank measurements for a gauging before the operation and a gauging after it, shows the
' results on the form, and derives the change between the two. calcBefore and calcAfter each fetch
' the selected tank into mTank1 or mTank2, copy the entered values into it, run its calculation
' and display the outputs. calcChange reads both fields, so both sides must be set first.
' createBeforeSnape and createAfterSnape wrap those calculations to produce snapshot records and
' flag them as manual entries when the inputs differed from the tank's fetched data. The load
' buttons fill the input controls from the tank's current data or from the last stored task.
Imports DevComponents
Imports DalnoLix.AddView
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.ShareModuleV200.MsgHelper
Imports DalnoLix

Partial Public Class FMCalc
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "计算 -- 计算基础函数"

    ''' <summary>
    ''' 作业前计算
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function calcBefore() As SuccessFailResult(Of Boolean)
        ' Becomes True when a compared input differs from the fetched tank data, and ends up as
        ' the snapshot's manual-entry flag. Moisture and water level are written but never
        ' compared, so changing only those leaves it False.
        Dim tIsChanged As Boolean = False

        If mTank1 IsNot Nothing Then
            mTank1 = Nothing
        End If

        '得到前尺的计算船罐的引用（mTank1）
        mTank1 = MyHub.mMain.mHost.getHostTankFarm.getNewTankByGID(xTank.SelectedValue)
        With mTank1
            '将用户输出的值设置到前尺计算船罐中（mTank1）
            If .mData.mLevel.GetValueOrDefault <> CDec(xLevel1.Value * 1000) Then tIsChanged = True
            .mData.mLevel = CDec(xLevel1.Value * 1000)
            If .mData.mTemperature.GetValueOrDefault <> CDec(xTemperature1.Value) Then tIsChanged = True
            .mData.mTemperature = xTemperature1.Value
            If .mData.fTambient.GetValueOrDefault <> CDec(xAirTemperature1.Value) Then tIsChanged = True
            .mData.fTambient = xAirTemperature1.Value
            .mData.fMoistrue = xMoistrue1.Value
            .mData.mWaterLevel = xWaterLevel1.Value
            If .mData.mRefDensity.GetValueOrDefault <> CDec(xRefDensity1.Value) Then tIsChanged = True
            .mData.mRefDensity = xRefDensity1.Value

            '计算并判断
            Dim tSuccessFail = .calculate()
            ' On a failed calculation the failure is returned carrying the change flag and the
            ' display is left as it was, while mTank1 still holds the inputs just assigned.
            If tSuccessFail.mResult <> EMSuccessFail.resultSuccess Then
                Return tSuccessFail.toSuccessFailResult(tIsChanged)
            Else
                tSuccessFail = Nothing
            End If

            '将前尺计算的结果显示到窗体
            xGTOV1.Text = .mData.fGTOV.ToString
            xWaterVolume1.Text = .mData.mWaterVolume.ToString
            xVCF1.Text = .mData.mVCF.ToString
            xObsDensity1.Text = .mData.mObsDensity.ToString
            xHYCorrectionVol1.Text = .mData.fHYCorrectionVol.ToString
            xTov1.Text = .mData.mTOV.ToString
            xTGSV1.Text = .mData.mTGSV.ToString
            xWeightInAir1.Text = .mData.mWeightInAir.ToString
            xWeightInVacuo1.Text = .mData.mWeightInVacuo.ToString
        End With

        ' Success carries the change flag, which createBeforeSnape copies into the snapshot.
        Return SuccessFailResult(Of Boolean).createSuccessResult(tIsChanged)
    End Function

    ''' <summary>
    ''' 作业后计算
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function calcAfter() As SuccessFailResult(Of Boolean)
        ' Same flow as calcBefore, but for the after gauging held in mTank2.
        Dim tIsChanged As Boolean = False

        'mTank2
        If mTank2 IsNot Nothing Then
            mTank2 = Nothing
        End If

        '得到后尺的计算船罐的引用（mTank2）
        mTank2 = MyHub.mMain.mHost.getHostTankFarm.getNewTankByGID(xTank.SelectedValue)
        With mTank2
            '将用户输出的值设置到后尺计算船罐中（mTank2）
            If .mData.mLevel.GetValueOrDefault <> CDec(xLevel2.Value * 1000) Then tIsChanged = True
            .mData.mLevel = CDec(xLevel2.Value * 1000)
            If .mData.mTemperature.GetValueOrDefault <> CDec(xTemperature2.Value) Then tIsChanged = True
            .mData.mTemperature = xTemperature2.Value
            ' Here the air-temperature control maps to fVapourTem rather than fTambient, matching
            ' what xInputReal2_Click and xInputLastRecord2_Click load back into it.
            If .mData.fVapourTem.GetValueOrDefault <> CDec(xAirTemperature2.Value) Then tIsChanged = True
            .mData.fVapourTem = xAirTemperature2.Value
            .mData.fMoistrue = xMoistrue2.Value
            .mData.mWaterLevel = xWaterLevel2.Value
            If .mData.mRefDensity.GetValueOrDefault <> CDec(xRefDensity2.Value) Then tIsChanged = True
            .mData.mRefDensity = xRefDensity2.Value

            '计算并判断
            Dim tSuccessFail = .calculate()
            If tSuccessFail.mResult <> EMSuccessFail.resultSuccess Then
                Return tSuccessFail.toSuccessFailResult(tIsChanged)
            Else
                tSuccessFail = Nothing
            End If

            '将后尺计算的结果显示到窗体
            xGTOV2.Text = .mData.fGTOV.ToString
            xWaterVolume2.Text = .mData.mWaterVolume.ToString
            xVCF2.Text = .mData.mVCF.ToString
            xObsDensity2.Text = .mData.mObsDensity.ToString
            xHYCorrectionVol2.Text = .mData.fHYCorrectionVol.ToString
            xTov2.Text = .mData.mTOV.ToString
            xTGSV2.Text = .mData.mTGSV.ToString
            xWeightInAir2.Text = .mData.mWeightInAir.ToString
            xWeightInVacuo2.Text = .mData.mWeightInVacuo.ToString
        End With

        Return SuccessFailResult(Of Boolean).createSuccessResult(tIsChanged)
    End Function

    ''' <summary>
    ''' 作业前、后计算，得到实际和账面数据
    ''' </summary>
    Private Function calcChange() As SuccessFailResult
        ' Only the presence of each tank reference is checked; it can come from
        ' calcBefore/calcAfter or from the manual-load buttons.
        If mTank1 Is Nothing Then
            Return SuccessFailResult.createFailResult("请完善并计算前尺数据")
        End If

        If mTank2 Is Nothing Then
            Return SuccessFailResult.createFailResult("请完善并计算后尺数据")
        End If

        ' Every difference is absolute and treats a missing value as 0, so which side is larger
        ' does not change the figures.
        Try
            '前后两个船罐的密度差
            xObsDensityChanged.Text = Math.Abs(mTank2.mData.mObsDensity.GetValueOrDefault - mTank1.mData.mObsDensity.GetValueOrDefault)

            '水分差
            xMositrueChanged.Text = Math.Abs(mTank2.mData.fMoistrue.GetValueOrDefault - mTank1.mData.fMoistrue.GetValueOrDefault)

            'TOV差
            xTovChanged.Text = Math.Abs(mTank2.mData.mTOV.GetValueOrDefault - mTank1.mData.mTOV.GetValueOrDefault)

            'TGSV差
            xTGSVChanged.Text = Math.Abs(mTank2.mData.mTGSV.GetValueOrDefault - mTank1.mData.mTGSV.GetValueOrDefault)

            '实际重量
            Dim tChanged = Math.Abs(mTank2.mData.mWeightInAir.GetValueOrDefault - mTank1.mData.mWeightInAir.GetValueOrDefault)
            ' Actual moved weight is the absolute difference of weight in air: for example, 1200.5
            ' before and 1000.2 after give 200.3, whichever direction the transfer went.
            xWeightInAirChanged.Text = tChanged

            ' An empty book amount is filled with the actual weight, so the waste below is then
            ' computed from the same figure.
            If String.IsNullOrEmpty(xBookAmount.Text) Then
                xBookAmount.Value = tChanged
            End If

            If Not String.IsNullOrEmpty(xBookAmount.Text) Then
                ' Waste is book minus actual, rounded to three decimals: book 205 and actual 200.3
                ' give 4.7. A negative result means more moved than booked.
                xWaste.Text = Math.Round(CDec(xBookAmount.Value) - tChanged, 3)
            End If

            Return SuccessFailResult.mSuccessResult
        Catch ex As Exception
            ' Any exception, such as a failed conversion of the book amount, becomes a failure
            ' carrying its message.
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try
    End Function
#End Region

#Region "作业参数-任务管理--接口函数"
    ''' <summary>
    ''' 创建一个新的任务数据
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function createNewTask() As SuccessFailResult(Of ITankTaskDataAddInView)
        ' The new task is keyed by the configured owner GID and the tank currently selected in
        ' xTank.
        Return mTaskManager.createNewTaskData(MyHub.mConfig.mOwnerGID, xTank.SelectedValue).getSelf
    End Function
#End Region

#Region "作业参数-保存时间---按键 xSaveTime_ButtonCustomClick "
    Private Sub xSaveTime_ButtonCustomClick(sender As Object, e As EventArgs) Handles xSaveTime1.ButtonCustomClick
        ' Stamps the before-gauging time with the current local time; xSaveTime2 below does the
        ' same for the after gauging.
        xSaveTime1.Value = Now
    End Sub

    Private Sub xSaveTime2_ButtonCustomClick(sender As Object, e As EventArgs) Handles xSaveTime2.ButtonCustomClick
        xSaveTime2.Value = Now
    End Sub
#End Region

#Region "作业参数-从前检尺手动输入录入数据 -- 按键 xConfirm_Click"

    ''' <summary>
    ''' 前检尺手动录入数据
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub xInputReal1_Click(sender As Object, e As EventArgs) Handles xInputReal1.Click
        ' Fills the before inputs from the selected tank's current data and keeps that tank in
        ' mTank1. Moisture and water level are left as they were, unlike in showSnapeBefore.
        If mTank1 IsNot Nothing Then
            mTank1 = Nothing
        End If

        '得到前尺的计算船罐的引用（mTank1）
        mTank1 = MyHub.mMain.mHost.getHostTankFarm.getNewTankByGID(xTank.SelectedValue)

        With mTank1
            If Not .mData.mLevel.HasValue Then
                xLevel1.Value = 0
            Else
                ' The stored level is divided by 1000 back to the control's scale, the inverse of
                ' calcBefore: 2345 shows as 2.345.
                xLevel1.Value = .mData.mLevel.Value / 1000
            End If
            xTemperature1.Value = .mData.mTemperature.GetValueOrDefault(0)
            xAirTemperature1.Value = .mData.fTambient.GetValueOrDefault(0)
            xRefDensity1.Value = .mData.mRefDensity.GetValueOrDefault(0)
            xSaveTime1.Value = .mData.mUpdateTime
        End With

        checkControl()
    End Sub
#End Region

#Region "作业参数-从后检尺手动输入录入数据 -- 按键 xConfirm_Click"

    ''' <summary>
    ''' 后检尺手动录入数据
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub xInputReal2_Click(sender As Object, e As EventArgs) Handles xInputReal2.Click
        If mTank2 IsNot Nothing Then
            mTank2 = Nothing
        End If

        '得到后尺的计算船罐的引用（mTank2）
        mTank2 = MyHub.mMain.mHost.getHostTankFarm.getNewTankByGID(xTank.SelectedValue)

        With mTank2
            If Not .mData.mLevel.HasValue Then
                xLevel2.Value = 0
            Else
                xLevel2.Value = .mData.mLevel.Value / 1000
            End If
            xTemperature2.Value = .mData.mTemperature.GetValueOrDefault(0)
            xAirTemperature2.Value = .mData.fVapourTem.GetValueOrDefault(0)
            xRefDensity2.Value = .mData.mRefDensity.GetValueOrDefault(0)
            xSaveTime2.Value = .mData.mUpdateTime
        End With

        checkControl()
    End Sub
#End Region

#Region "作业参数-前检尺自动导入上一次()数据 -- 按键 xInputLastRecord_Click"

    ''' <summary>
    ''' 前检尺自动导入上一次数据
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub xInputLastRecord1_Click(sender As Object, e As EventArgs) Handles xInputLastRecord1.Click
        ' Without a selected tank there is nothing to look up.
        If xTank.SelectedIndex < 0 Then
            Exit Sub
        End If

        If mTask IsNot Nothing Then
            mTask = Nothing
        End If

        ' mTask was cleared above, so a failed lookup leaves it Nothing after the message is
        ' shown.
        Dim tLast = mTaskManager.getLastTaskFromDB(MyHub.mConfig.mOwnerGID, xTank.SelectedValue)
        If tLast.mResult <> EMSuccessFail.resultSuccess Then
            MsgBox(tLast.mInfo, , My.Application.Info.Title)
            Exit Sub
        End If

        mTask = tLast.mValue

        '根据作业开始/结果的不同，设置不同的作业引用和数据
        Dim tSnape As ITankSnapeDataAddInView
        With mTask
            ' A non-empty end sub-GID means the task has an end gauging, whose snapshot is
            ' preferred as this operation's before data. If that snapshot is missing, the begin
            ' snapshot is used instead.
            If .fEndSubGID <> System.Guid.Empty Then
                tSnape = .mEndSnapeData
                If tSnape Is Nothing Then
                    tSnape = .mBeginSnapeData
                End If
            Else
                tSnape = .mBeginSnapeData
            End If
        End With

        If tSnape Is Nothing Then
            MsgBox("无效的作业记录数据", , My.Application.Info.Title)
            Exit Sub
        End If

        '展示前检尺数据
        showSnapeBefore(tSnape)
        checkControl()
    End Sub

    ''' <summary>
    ''' 前检尺显示
    ''' </summary>
    ''' <param name="pSnape"></param>
    ''' <remarks></remarks>
    Private Sub showSnapeBefore(pSnape As ITankSnapeDataAddInView)
        ' Unlike the direct tank load, this also fills moisture and water level, and takes the
        ' time from the snapshot's fSaveTime.
        If pSnape Is Nothing Then
            Exit Sub
        End If
        With pSnape
            If Not .mLevel.HasValue Then
                xLevel1.Value = 0
            Else
                xLevel1.Value = .mLevel.Value / 1000
            End If
            xTemperature1.Value = .mTemperature.GetValueOrDefault(0)
            xAirTemperature1.Value = .fTambient.GetValueOrDefault(0)
            xMoistrue1.Value = .fMoistrue.GetValueOrDefault(0)
            xWaterLevel1.Value = .mWaterLevel.GetValueOrDefault(0)
            xRefDensity1.Value = .mRefDensity.GetValueOrDefault(0)
            xSaveTime1.Value = .fSaveTime
        End With
    End Sub
#End Region

#Region "作业参数-后检尺自动导入上一次 -- 按键 xInputLastRecord_Click"

    ''' <summary>
    ''' 后检尺自动导入上一次数据
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub xInputLastRecord2_Click(sender As Object, e As EventArgs) Handles xInputLastRecord2.Click
        If xTank.SelectedIndex < 0 Then
            Exit Sub
        End If

        If mTask IsNot Nothing Then
            mTask = Nothing
        End If

        Dim tLast = mTaskManager.getLastTaskFromDB(MyHub.mConfig.mOwnerGID, xTank.SelectedValue)
        If tLast.mResult <> EMSuccessFail.resultSuccess Then
            MsgBox(tLast.mInfo, , My.Application.Info.Title)
            Exit Sub
        End If

        mTask = tLast.mValue

        '根据作业开始/结果的不同，设置不同的作业引用和数据
        Dim tSnape As ITankSnapeDataAddInView
        With mTask
            ' Same choice as the before load, but without falling back to the begin snapshot, so
            ' an ended task that lacks end data reports an invalid record.
            If .fEndSubGID <> System.Guid.Empty Then
                tSnape = .mEndSnapeData
            Else
                tSnape = .mBeginSnapeData
            End If
        End With

        If tSnape Is Nothing Then
            MsgBox("无效的作业记录数据", , My.Application.Info.Title)
            Exit Sub
        End If

        With tSnape
            If Not .mLevel.HasValue Then
                xLevel2.Value = 0
            Else
                xLevel2.Value = .mLevel.Value / 1000
            End If
            xTemperature2.Value = .mTemperature.GetValueOrDefault(0)
            ' The after air temperature comes from fVapourTem, matching calcAfter.
            xAirTemperature2.Value = .fVapourTem.GetValueOrDefault(0)
            xMoistrue2.Value = .fMoistrue.GetValueOrDefault(0)
            xWaterLevel2.Value = .mWaterLevel.GetValueOrDefault(0)
            xRefDensity2.Value = .mRefDensity.GetValueOrDefault(0)
            xSaveTime2.Value = .fSaveTime
        End With

        checkControl()
    End Sub
#End Region

#Region "后台调用/作业前后检尺计算"

    ''' <summary>
    ''' 创建作业前检尺数据
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function createBeforeSnape() As SuccessFailResult(Of ITankSnapeDataAddInView)
        Dim tSnape As ITankSnapeDataAddInView = Nothing

        ' Runs the full before calculation, which also refreshes mTank1 and the displayed results.
        Dim tSuccessFail = calcBefore()
        If tSuccessFail.mResult <> EMSuccessFail.resultSuccess Then
            Return tSuccessFail.toSuccessFailResult(tSnape)
        End If

        If mTank1 Is Nothing OrElse mTank1.mData Is Nothing Then
            Return SuccessFailResult(Of ITankSnapeDataAddInView).createFailResult("无效的前尺计算数据").getSelf
        End If

        '创建快照
        tSnape = mTaskManager.createSnapeFromTankData(mTank1.mData)
        ' The snapshot is marked as manual entry when any compared input differed from the tank's
        ' fetched data.
        tSnape.fManualEntry = tSuccessFail.mValue
        Return SuccessFailResult(Of ITankSnapeDataAddInView).createSuccessResult(tSnape)
    End Function

    ''' <summary>
    ''' 创建作业后检尺数据
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function createAfterSnape() As SuccessFailResult(Of ITankSnapeDataAddInView)
        Dim tSnape As ITankSnapeDataAddInView = Nothing

        ' Runs the full after calculation, which also refreshes mTank2 and its displayed results.
        Dim tSuccessFail = calcAfter()
        If tSuccessFail.mResult <> EMSuccessFail.resultSuccess Then
            Return tSuccessFail.toSuccessFailResult(tSnape)
        End If

        If mTank2 Is Nothing OrElse mTank2.mData Is Nothing Then
            Return SuccessFailResult(Of ITankSnapeDataAddInView).createFailResult("无效的后尺计算数据").getSelf
        End If

        tSnape = mTaskManager.createSnapeFromTankData(mTank2.mData)
        ' The manual-entry flag comes from calcAfter's change flag, as in createBeforeSnape.
        tSnape.fManualEntry = tSuccessFail.mValue
        Return SuccessFailResult(Of ITankSnapeDataAddInView).createSuccessResult(tSnape)
    End Function
#End Region
End Class
