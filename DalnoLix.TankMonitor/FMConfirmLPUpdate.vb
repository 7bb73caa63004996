' Shows a confirmation dialog for one tank, comparing calculated observed and reference densities
' with the current reading. The caller fills it through setValue, and then Load calls run. When
' the tank's mEnableAutoUpdateLP flag is on, a timer counts ticks and answers OK by itself unless
' the user unchecks xAutoUpdate, which turns the flag off and saves it.
Imports DalnoLix.Entity
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.ShareModuleV201

Public Class FMConfirmLPUpdate
    Implements DalnoLix.Entity.IFormRun
    Private _Tank As TankBase
    ''' <summary>
    ''' Keeps this starting value only when no tank was set; run replaces it with the module
    ''' setting.
    ''' </summary>
    Private mLPUpdateAutoStartSecond As Integer = 30
    Private Sub FMConfirmLPUpdate_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' run reads _Tank, so setValue must be called before the form loads, or no countdown
        ' starts.
        run()
        mLoaded = True
    End Sub

    Public Sub setValue(pTank As TankBase, pObsDensityAfter As Double, pRefDensityAfter As Double, pObsDensityNow As Double, pDensityDiff As Double)
        _Tank = pTank
        xTankName.mInfo = pTank.mTankName
        xObsDensityCalc.mValue = pObsDensityAfter
        xRefDensityCalc.mValue = pRefDensityAfter
        xHimsDensityNow.mValue = pObsDensityNow
        xCalcObsDensityDiff.mValue = pDensityDiff
    End Sub

    Private Sub xOK_Click(sender As Object, e As EventArgs) Handles xOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub xCancel_Click(sender As Object, e As EventArgs) Handles xCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

#Region "IFormRun"
    Public Property mLoaded As Boolean Implements Entity.IFormRun.mLoaded
    Public Sub bindEvent() Implements Entity.IFormRun.bindEvent

    End Sub

    Public Sub breakEvent() Implements Entity.IFormRun.breakEvent

    End Sub

    Public Sub disposeMe()
        _Tank = Nothing
    End Sub

    Public Property mHalt As Boolean
    Private pTimerCount As Integer = 0
    Public Sub run() Implements Entity.IFormRun.run
        If _Tank IsNot Nothing Then
            xAutoUpdate.Checked = _Tank.mConfig.mInnerExtend.mEnableAutoUpdateLP
            ' Passes 5 as the fallback for the "mLPUpdateAutoStartSecond" setting.
            mLPUpdateAutoStartSecond = MyHub.mBase.mAppSetting.getModuleSettingValue(ExtendModuleEnum.common, "mLPUpdateAutoStartSecond", 5)
            xAutoUpdate.Text = String.Format("此罐自动确认更新(每次在{0}秒内可取消)", mLPUpdateAutoStartSecond)
            If _Tank.mConfig.mInnerExtend.mEnableAutoUpdateLP Then
                xTimerAuto.Start()
                xProgressTimer.Visible = True
                ' The bar's Maximum equals the tick limit, so each tick fills one step.
                xProgressTimer.Maximum = mLPUpdateAutoStartSecond
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' With a limit of 5, ticks 1 to 5 fill the bar and tick 6 sets OK, which ends a dialog shown
    ''' modally.
    ''' </summary>
    Private Sub xTimerAuto_Tick(sender As Object, e As EventArgs) Handles xTimerAuto.Tick
        pTimerCount += 1
        xProgressTimer.Value = Math.Min(xProgressTimer.Maximum, pTimerCount)
        If pTimerCount > mLPUpdateAutoStartSecond Then
            xTimerAuto.Stop()
            xProgressTimer.Visible = False
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            ' Unchecking saves the disabled flag and stops the countdown, so the dialog then waits
            ' for OK or Cancel.
            If xAutoUpdate.Checked = False Then
                _Tank.mConfig.mInnerExtend.mEnableAutoUpdateLP = False
                _Tank.saveConfig()
                xTimerAuto.Stop()
                xProgressTimer.Visible = False
            End If
        End If

    End Sub

    Private Sub FMConfirmLPUpdate_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' Drops the tank reference once the dialog has closed.
        Me.disposeMe()
    End Sub
End Class
