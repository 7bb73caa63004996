' Fits a straight line of P7 against gauge level from the form's history records, drops outlying
' points and refits, then shows a new LP value, where the fitted line reaches zero P7, on a chart
' with its formula and R². showChartAndValue moves the work onto the main form's thread, and
' showChartAndValue2 gathers the pairs. showChartAndValue2 then reruns showChartAndValueInternal
' while noise removal keeps shrinking the lists, and finally signals _showChartWait. needUpdateLP
' later checks whether _ObsDiff and the valid point count left by the last fit are large enough to
' adopt the result. Closing the form sets mHalt, which makes a pending chart pass return early.
Imports Lorvinix.Common
Imports DalnoLix.Common
Imports DalnoLix.Entity
Imports DalnoLix.BaseObject

Imports System.Threading
Imports LumenWorks.Framework.IO.Csv
Imports DalnoLix.ShareModuleV201
Imports System.ComponentModel
Imports Lorvinix.ShareModuleV200
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class FMLPAmendment
    Inherits DevComponents.DotNetBar.Office2007Form
    Implements IFormRun
    Implements ITankContainer

    Public ReadOnly Property mLPNew As Decimal
        Get
            Return _LPNew
        End Get
    End Property

    Public ReadOnly Property mObsDiff As Decimal
        Get
            Return _ObsDiff
        End Get
    End Property

    Private _mShowByUser As Boolean

    Public Property mShowByUser As Boolean
        Get
            Return _mShowByUser
        End Get
        Set(value As Boolean)
            _mShowByUser = value
        End Set
    End Property

    Public Property mTank As TankBase Implements ITankContainer.mTank
        Get
            Return _Tank
        End Get
        Set(value As TankBase)
            ' Assigning a tank immediately refreshes the analysis settings shown for it, so the
            ' setter has that side effect on every assignment.
            _Tank = value
            showLPAnalyzeConfig()
        End Set
    End Property

    Public Property mGauge As GaugeBase
        Get
            Return _Gauge
        End Get
        Set(value As GaugeBase)
            ' Event hookups are broken on the outgoing gauge before the field is overwritten,
            ' because afterwards the old instance can no longer be reached.
            If (Not IsNothing(_Gauge)) Then
                breakGaugeEvent()
            End If
            _Gauge = value
        End Set
    End Property

    Public Function needUpdateLP() As OKCancelResult
        ' Both checks must pass: the absolute observed-density gap must reach the configured
        ' maximum, and enough points must have survived noise removal in the last fit.
        If (Math.Abs(_ObsDiff) < MyHub.mModuleMain.mProperty.mObsDensityDiffMax) Then
            Return OKCancelResult.createCancelResult("预测视密度和当前视密度差值未到设定值")
            '值太小，不用改变
        End If
        If (_validDataCounter < MyHub.mModuleMain.mProperty.mUpdateLPNeedDataCounterMin) Then
            Return OKCancelResult.createCancelResult("有效分析数据点数不足，参数值不能采用")
        End If

        Return OKCancelResult.mOKResult
    End Function

    Public Sub setTimeRange(pBeginTime As Date, pEndTime As Date, pRunInBack As Boolean)
        _beginTime = pBeginTime
        _endTime = pEndTime
        _runInBack = pRunInBack
        ' The time range is stored before init runs, so init sees the new range and the
        ' run-in-background flag.
        init()
    End Sub

    Private Sub FMLPAmendment_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        disposeMe()
        ' mHalt is raised after disposal so that a chart pass still running on another thread
        ' returns early and leaves xP7 hidden.
        mHalt = True
    End Sub

    Private Sub FMLPAmendment_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        If _mShowByUser Then
            run()
        End If
        mLoaded = True
        checkControl()
    End Sub

    Private Sub showChartAndValue()
        ' Invoke is synchronous, so checkControl below runs only after the chart pass has finished
        ' on the main form's thread.
        If (MyHub.globalMainFormAdapter.getForm.InvokeRequired) Then
            MyHub.globalMainFormAdapter.getForm.Invoke(
                New System.Action(AddressOf showChartAndValue2))
        Else
            showChartAndValue2()
        End If
        checkControl()
    End Sub

    Private Sub showChartAndValue2()
        Dim xLevelList As New List(Of Double)
        Dim yP7List As New List(Of Double)

        Try
            ' Returning here still runs the Finally block, so _showChartWait is set even when the
            ' form is closing.
            If (mHalt) Then Return
            xP7.Visible = False
            For Each ff As TankHistoryData In _historyList
                If (ff.fLevel IsNot Nothing AndAlso ff.fP7 IsNot Nothing) Then
                    ' Only records with both level and P7 present are used; level is divided by
                    ' 1000 before fitting, so 2500 becomes 2.5 on the chart.
                    xLevelList.Add(ff.fLevel / 1000)
                    yP7List.Add(ff.fP7)
                End If
            Next
            showChartAndValueResult = SuccessFailResult.mDoNothingResult

            ' Each pass that removes noise returns resultContinue and loops again on the already
            ' shrunk lists; the loop stops at the first end result or after 11 passes.
            For i As Integer = 0 To 10
                Dim hr As ProcessResult = showChartAndValueInternal(xLevelList, yP7List)
                If (hr.mResult = EMProcessResult.resultEnd) Then
                    If (hr.mStatus = EMSuccessFail.resultSuccess) Then
                        showChartAndValueResult = SuccessFailResult.mSuccessResult
                        Exit For  '显示曲线解释款
                    Else
                        showChartAndValueResult = SuccessFailResult.createFailResult(hr.mInfo)
                        Exit For '错误信息已输出，无需再次
                    End If
                End If
                hr = Nothing
            Next
            ' The count reported is what is left after noise removal, not the number of history
            ' records.
            xDataCount.mValue = xLevelList.Count
        Finally
            If (Not mHalt) Then xP7.Visible = True
            ' The wait handle is signalled in Finally so a thread waiting for the chart is
            ' released on success, failure or exception.
            _showChartWait.Set()
        End Try
    End Sub


    Private Function showChartAndValueInternal(pXLevelList As List(Of Double), pYP7List As List(Of Double)) As ProcessResult
        Dim formulaAnnotation As RectangleAnnotation = xChartP7.Annotations("xAnnotationFormula")
        For Each ss As Series In xChartP7.Series
            If (ss.Points.Count > 0) Then
                ss.Points.Clear()
            End If
        Next
        xLPNew.mValue = Nothing
        xSlope.mValue = Nothing
        xIntercept.mValue = Nothing
        xCorrelation.mValue = Nothing
        formulaAnnotation.Text = ""
        xObsDensityCalc.mValue = Nothing
        xCalcObsDensityDiff.mValue = Nothing

        ' More than 50 points are required; with fewer, the chart is disabled and the pass ends as
        ' a failure.
        If (pXLevelList.Count <= 50) Then
            xChartP7.Enabled = False
            Return ProcessResult.createEndResult(EMSuccessFail.resultFail, "LP趋势分析：有效采样数据点不够，无法执行分析")
        End If
        xChartP7.Series("xSeriesP7").Points.DataBindXY(pXLevelList, pYP7List)
        ' The chart's Linear forecasting formula writes the fitted values for the P7 series into
        ' xSeriesForecasting, from which slope and intercept are read back.
        xChartP7.DataManipulator.FinancialFormula(FinancialFormula.Forecasting, "Linear ,0,false,false", "xSeriesP7:Y", "xSeriesForecasting:Y")

        Try
            With xChartP7.Series("xSeriesForecasting")
                ' Take points (1, 10) and (2, 12): b = 2 and a = 12 - 2*2 = 8. When the first two
                ' levels are equal, a later point with a different level is used.
                Dim j As Integer = 1
                While (j < .Points.Count - 1 AndAlso .Points(j).XValue = .Points(0).XValue)
                    j += 1
                End While
                Dim b As Double = (.Points(j).YValues(0) - .Points(0).YValues(0)) / (.Points(j).XValue - .Points(0).XValue)
                xSlope.mValue = CDec(b)
                ' The intercept is taken from point 1 on the fitted line; any point on that line
                ' gives the same value.
                Dim a As Double = .Points(1).YValues(0) - b * .Points(1).XValue
                xIntercept.mValue = CDec(a)
                ' The first pass uses the begin threshold; if it drops any point, the caller
                ' refits before LP is computed.
                Dim hr As ProcessResult = excludeNoise(b, a, pXLevelList, pYP7List, False)
                If (hr.mResult = EMProcessResult.resultContinue) Then
                    Return hr.getSelf()
                End If
                hr = Nothing
                ' The second pass uses the end threshold and its result is ignored, so points it
                ' drops are not followed by another refit.
                excludeNoise(b, a, pXLevelList, pYP7List, True)
                _validDataCounter = pXLevelList.Count
                If (_mShowByUser) Then
                    If (_validDataCounter < MyHub.mModuleMain.mProperty.mUpdateLPNeedDataCounterMin) Then
                        showMessage("密度参数趋势分析：有效采样数据点少，谨慎使用结果值",
                                    EMMessageStatus.Warning, EMGlobalMessageShowLocation.Bottom)
                    End If
                End If

                ' LP is the level where the fitted line gives zero P7: with b = 2 and a = -8, LP =
                ' 8 / 2 = 4.
                _LPNew = -a / b
                xLPNew.mValue = _LPNew
                ' A non-positive LP still ends as success, but with a warning text, and skips the
                ' R² and annotation steps below.
                If (_LPNew <= 0) Then
                    xLPNew.mHelpText = "预测值LP异常，请谨慎使用"
                    Return ProcessResult.createEndResult(EMSuccessFail.resultSuccess, xLPNew.mHelpText)
                Else
                    xLPNew.mHelpText = String.Empty
                End If

                Dim hr2 As HandleInfoResult(Of Double) = Pearson(pYP7List, pXLevelList)
                Dim corrstr As String
                If (hr2.mResult = EMHandleResult.handleOK) Then
                    corrstr = Math.Round(hr2.mValue, 6).ToString
                Else
                    corrstr = ""
                End If
                hr2 = Nothing
                Dim _lpStr As String = ""
                ' The sign is written explicitly so the formula reads y=2x-8 or y=2x+8; an
                ' intercept of exactly zero adds nothing.
                If (a < 0) Then
                    _lpStr = a.ToString
                ElseIf (a > 0) Then
                    _lpStr = "+" & a.ToString
                End If
                Dim _str As String = String.Format("y={0}x{1}", b, _lpStr) & vbCrLf & "R2 = " & corrstr
                If (Not formulaAnnotation Is Nothing) Then
                    formulaAnnotation.Text = _str
                    ' The formula box is anchored to the last fitted point, so it follows the
                    ' right end of the line.
                    formulaAnnotation.AnchorDataPoint = xChartP7.Series("xSeriesForecasting").Points(xChartP7.Series("xSeriesForecasting").Points.Count - 1)
                Else
                    formulaAnnotation.Visible = False
                End If

                ' This is the chart's correlation between raw P7 and the fitted values, kept
                ' separately from the R² shown in the annotation.
                Dim Correl As Double = xChartP7.DataManipulator.Statistics.Correlation("xSeriesP7:Y", "xSeriesForecasting:Y")
                xCorrelation.mValue = CDec(Correl)
            End With
            Return ProcessResult.mEndResult
        Catch ex As Exception
            mBase.mDebugLog.writerError(Me, ex, "LP计算")
            Return ProcessResult.createEndResult(EMSuccessFail.resultFail, "LP计算出现错误：" & ex.Message)
        End Try
    End Function

    Private Function excludeNoise(pSlope As Double, pIntercept As Double,
                                  pXLevelList As List(Of Double), pYP7List As List(Of Double),
                                  pLast As Boolean) As ProcessResult
        ' An empty list ends the pass with do-nothing, so no refit is requested.
        If (pXLevelList.Count <= 0) Then
            Return ProcessResult.createEndResult(EMSuccessFail.resultDoNothing, "无可处理的数据点")
        End If
        If (pXLevelList.Count <> pYP7List.Count) Then
            Return ProcessResult.createEndResult(EMSuccessFail.resultSuccess, "数据点数据异常，XY数据总数不一致")
        End If

        ' Both thresholds are fractions of the expected value read from application settings, so
        ' the allowed band grows with the expected P7.
        Dim _exclude As Single
        If (pLast) Then
            _exclude = My.Settings.lpAmendment_noiseExcludeEnd
        Else
            _exclude = My.Settings.lpAmendment_noiseExcludeBegin
        End If
        Dim hr As New ProcessResult(EMProcessResult.resultEnd, EMSuccessFail.resultDoNothing)
        ' Walking from the end keeps the indices still to be checked valid after RemoveAt shifts
        ' later items down.
        For i As Integer = pXLevelList.Count - 1 To 0 Step -1
            Dim valueExpected As Double = pSlope * pXLevelList(i) + pIntercept
            ' With slope 2, intercept -8, level 10 and a threshold of 0.1, the expected value is
            ' 12 and the band is 1.2, so an actual value of 13.5 is removed. When the expected
            ' value is zero or negative, the right side is not positive, so the point is always
            ' removed.
            If (Math.Abs(valueExpected - pYP7List(i)) >= valueExpected * _exclude) Then
                pXLevelList.RemoveAt(i)
                pYP7List.RemoveAt(i)
                ' Any removal marks the result resultContinue, which makes the caller refit
                ' the line on the smaller lists.
                hr.mResult = EMProcessResult.resultContinue
            End If
        Next
        Return hr
    End Function

    Public Function Pearson(pYList As IEnumerable(Of Double), pXList As IEnumerable(Of Double)) As HandleInfoResult(Of Double)
        Dim n As Integer = 0 'elements count
        Dim sum_Multi As Double = 0 'sumOf(Multi)
        Dim avg_X As Double = 0 'average of X
        Dim avg_Y As Double = 0 'average of Y
        Dim sum_Pow_X As Double = 0 'Sum Power of X
        Dim sum_Pow_Y As Double = 0 'Sum Power of Y
        Dim dx As Double = 0 'Delta X to its average
        Dim dy As Double = 0 'Delta Y to its average
        Dim i As Integer = 0

        Try
            ' The first list drives the loop: a shorter second list fails, while extra items in
            ' the second list are ignored.
            Using e1 As IEnumerator(Of Double) = pYList.GetEnumerator
                Using e2 As IEnumerator(Of Double) = pXList.GetEnumerator
                    While (e1.MoveNext)
                        If (Not e2.MoveNext) Then
                            Return HandleInfoResult(Of Double).createNotOKResult(EMHandleResult.handleFail,
                               "计算R平方的参数长度必须一样")
                        End If
                        i = i + 1
                        Dim vx As Double = e1.Current
                        Dim vy As Double = e2.Current
                        ' Means and sums of squared deviations are updated in one pass; dx is the
                        ' deviation from the mean before this item, and dx squared times (n-1)/n
                        ' is added.
                        dx = vx - avg_X
                        n = n + 1
                        Dim sweep As Double = dx / n
                        dy = vy - avg_Y
                        Dim sweepY As Double = dy / n
                        avg_X = avg_X + sweep
                        avg_Y = avg_Y + sweepY
                        sum_Pow_X = sum_Pow_X + sweep * dx * (n - 1)
                        sum_Pow_Y = sum_Pow_Y + sweepY * dy * (n - 1)
                        ' The cross term uses the same one-pass update, so no second pass over the
                        ' data is needed.
                        sum_Multi = sum_Multi + dx * dy * (n - 1) / n
                    End While
                End Using
            End Using
            ' The value returned is r squared, not r: for (1,2), (2,4), (3,6) r is 1 and so is the
            ' result. With no items or zero variance, the division gives NaN rather than an
            ' exception.
            Return HandleInfoResult(Of Double).createOKResult((sum_Multi / Math.Sqrt(sum_Pow_X * sum_Pow_Y)) * (sum_Multi / Math.Sqrt(sum_Pow_X * sum_Pow_Y)))
        Catch ex As Exception
            mBase.mDebugLog.writerError(Me, ex, "R平方计算")
            Return New HandleInfoResult(Of Double)(EMHandleResult.handleFail, "计算R平方出现错误:" & ex.Message)
        End Try
    End Function
End Class
