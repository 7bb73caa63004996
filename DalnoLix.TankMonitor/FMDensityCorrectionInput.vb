' Works out an observed density for one tank from a manually entered reference density and an
' observed temperature. The caller sets mTankGID first, because the tank farm lookups on MyHub use
' it both to fill in the tank's measured temperature and to reach its product calculator. The
' result is stored in mObsDensity and shown in xManualObsDensity. OK and Cancel only set
' DialogResult, so the caller reads mObsDensity afterwards.
Imports Lorvinix.ShareModuleV200

Public Class FMDensityCorrectionInput

#Region "属性"
  Public Property mTankGID As Guid
  Public Property mObsDensity As Decimal?
#End Region

#Region "密度计算"

  ''' <summary>
  ''' Despite the button name, this only copies the tank's measured temperature into the temperature
  ''' field, and an unknown tank GUID leaves the field unchanged.
  ''' </summary>
  Private Sub xCalcFromRefDensity_Click(sender As System.Object, e As System.EventArgs) Handles xCalcFromRefDensity.Click

    Dim xRefTank As TankData = MyHub.mModuleMain.mTankFarm.getTankData(mTankGID)
    If (Not xRefTank Is Nothing) Then
      '使用罐的实测温度
      xObsTemperature.mValue = xRefTank.fTemperature
    End If
  End Sub

  Private Sub xCalcObs_Click(sender As System.Object, e As System.EventArgs)
    ' Early validation returns leave mObsDensity as it was, so OK reflects the last successful or
    ' cleared result rather than the current inputs.
    manualDensityValueChanged()
    If (Me.mObsDensity.HasValue) Then
      Me.xOK.Enabled = True
    Else
      Me.xOK.Enabled = False
    End If
  End Sub
  ''' <summary>
  ''' 使用标密计算密度
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub manualDensityValueChanged()
    '重新标识
    Dim xRefDensity = Me.xManualRefDensity.mValue
    Dim xRefDensityDBL As Double? = xRefDensity
    ' A missing density defaults to 0 here, so an empty field and a non-positive value are both
    ' rejected.
    If (xRefDensityDBL.GetValueOrDefault(0) <= 0) Then
      xManualRefDensity.mHelpText = "请输入正确的密度值"
      Return
    End If

    Dim xObsTemperature = Me.xObsTemperature.mValue
    Dim xObsTemperatureDBL As Double? = xObsTemperature
    If (Not xObsTemperatureDBL.HasValue) Then
      Me.xObsTemperature.mHelpText = "请输入正确的温度值"
      Return
    End If

    Dim xRefTank As TankBase = MyHub.mModuleMain.mTankFarm.getTank(Me.mTankGID)
    If (xRefTank Is Nothing) Then
      MsgBox("当前未绑定关联罐的信息，无法执行密度计算!", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
      Return
    End If
    If (xRefTank.mCalculator Is Nothing OrElse xRefTank.mCalculator.mProductCalculator Is Nothing) Then
      MsgBox("当前罐未关联产品或指定产品计算器,无法计算视密度", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
      Return
    End If

    Try
      Dim xResult = xRefTank.mCalculator.mProductCalculator.getObsDensity(CDec(xRefDensityDBL.Value), CDec(xObsTemperatureDBL.Value))
      If (xResult.mResult <> EMSuccessFail.resultSuccess) Then
        ' A failed calculation clears mObsDensity so that OK cannot pass on a stale density.
        Me.mObsDensity = New Nullable(Of Decimal)
        MsgBox(xResult.mInfo, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
      Else
        Me.mObsDensity = xResult.mValue
      End If
      Me.xManualObsDensity.mValue = Me.mObsDensity
    Catch ex As Exception
      ' Exceptions are only logged, so mObsDensity and the displayed value keep their previous
      ' state.
      MyHub.mBase.mDebugLog.writerError(Me, ex, "使用标密计算视密度")
    End Try
  End Sub
#End Region

#Region "确定和取消"
  Private Sub xOK_Click(sender As System.Object, e As System.EventArgs) Handles xOK.Click
    Me.DialogResult = Windows.Forms.DialogResult.OK
  End Sub

  Private Sub xCancel_Click(sender As System.Object, e As System.EventArgs) Handles xCancel.Click
    Me.DialogResult = Windows.Forms.DialogResult.Cancel
  End Sub
#End Region

End Class
