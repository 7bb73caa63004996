' Derives an observed density for a tank from a manually entered reference density and an observed
' temperature. The temperature can be typed or read from the tank's live data. The calculate
' button validates the inputs, runs the tank's product calculator, and stores the result in
' mObsDensity and its display box. OK is enabled only when mObsDensity holds a value and closes
' the dialog with DialogResult.OK.
Imports DalnoLix
Imports DalnoLix.HostView
Imports Lorvinix.DBProxy
Imports DevComponents.DotNetBar
Imports System.Data.SqlClient
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.Base
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200
Imports System.Data.Linq
Imports Lorvinix.ShareModule.Data

Public Class FMRefToObsCalc
    Inherits MaxFormBase
    ''' <summary>
    ''' Both the live-temperature read and the tank lookup use this key, so it must be set before
    ''' either button is used.
    ''' </summary>
    Public Property mTankGID As Guid
    ''' <summary>
    ''' Stays Nothing until a calculation succeeds; a failed calculation resets it, but an early
    ''' exit on bad input keeps the previous value.
    ''' </summary>
    Public Property mObsDensity As Nullable(Of Decimal)

    Private Sub xReadObsTem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xReadObsTem.Click
        Dim mTankData As TankData = MyHub.mModuleMain.mTankFarm.getTankData(mTankGID)
        If mTankData IsNot Nothing Then
            xObsTemperature.mValue = mTankData.fTemperature
        End If

    End Sub

    Private Sub xCalcObs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCalcObs.Click
        manualDensityValueChanged()
        ' An earlier successful value can still enable OK when validation stopped early this time.
        If mObsDensity.HasValue Then
            xOK.Enabled = True
        Else
            xOK.Enabled = False
        End If

    End Sub

    Private Sub manualDensityValueChanged()
        Dim mManualRefDensity As Double? = xManualRefDensity.mValue

        ' Missing, zero and negative inputs all fail here, e.g. an empty box becomes 0 and only a
        ' help text is set.
        If mManualRefDensity.GetValueOrDefault(0) <= 0 Then
            xManualRefDensity.mHelpText = "请输入正确的密度值"
            Exit Sub
        End If

        Dim mObsTemperature As Double? = xObsTemperature.mValue
        If mObsTemperature Is Nothing Then
            xObsTemperature.mHelpText = "请输入正确的温度值"
            Exit Sub
        End If
        Dim tank As TankBase = MyHub.mModuleMain.mTankFarm.getTank(mTankGID)
        If tank Is Nothing Then
            MsgBox("当前未绑定关联罐的信息，无法执行密度计算!", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If
        If (tank.mCalculator Is Nothing OrElse tank.mCalculator.mProductCalculator Is Nothing) Then
            MsgBox("当前罐未关联产品或指定产品计算器,无法计算视密度", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If
        Try

            Dim m As SuccessFailResult(Of Decimal) = tank.mCalculator.mProductCalculator.getObsDensity(mManualRefDensity, mObsTemperature)
            If Not m.mResult = EMSuccessFail.resultSuccess Then
                mObsDensity = Nothing
                MsgBox(m.mInfo, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Else
                mObsDensity = m.mValue
            End If
            ' On failure this clears the display, since mObsDensity was just set to Nothing.
            xManualObsDensity.mValue = mObsDensity
            m = Nothing
        Catch ex As Exception
            ' Exceptions are only logged, so the user gets no message and mObsDensity may keep its
            ' earlier value.
            MyHub.mBase.mDebugLog.writerError(Me, ex, "使用标密计算视密度")
        End Try

    End Sub


    Private Sub xOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xOK.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub xCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
