' A dialog edits the mixed-density settings held in mTankConfig.mInnerExtend.mMixDensity. On load,
' loadData copies those settings into the controls and the OK button starts disabled; any later
' control change re-enables it through checkControl. OK writes the controls back with saveData,
' raises the settings' change event and closes with DialogResult OK. Cancel closes without
' writing. mTankConfig must be set before the form loads, or nothing is loaded or saved.
Imports DalnoLix.Base
Imports DalnoLix.Entity
Imports DevComponents.DotNetBar
Imports Lorvinix.DBProxy
Public Class FMMixDensityConfig
    ''' <summary>
    ''' The caller assigns this. saveData edits the object in place, so the caller sees the changes
    ''' directly.
    ''' </summary>
    Public mTankConfig As DalnoLix.Entity.Config_Tank

    Private Sub xOK_Click(sender As Object, e As EventArgs) Handles xOK.Click
        saveData()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub FMMixDensityConfig_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        loadData()
        ' This runs after loadData because the value assignments there fire the change handlers,
        ' which enable OK. Disabling afterwards makes the dialog open unchanged.
        checkControl(False)
    End Sub
    Private Sub loadData()
        If mTankConfig Is Nothing = False Then
            With mTankConfig.mInnerExtend.mMixDensity
                xSamplingPoint.Value = .mLevelSampling
                xTopMargin.Value = .mTopMargin
                xBottomMargin.Value = .mBottomMargin
                ' mFactorType is a bit set: each checkbox shows its own bit, so both, one or
                ' neither can be checked.
                xFactorType1.Checked = (.mFactorType And TankConfig_MixDensity.EnumFactorType.通过两种密度值调整) > 0
                xFactorType2.Checked = (.mFactorType And TankConfig_MixDensity.EnumFactorType.固定修正系数) > 0
                ' The active factor is stored as a fraction and shown as a percent. For example, a
                ' stored 0.05 displays as 5.
                xActiveFactor.Value = .mActiveFactor * 100
                xSettledFactor.Value = .mSettledFactor
                xGetNearbyWhenNoValue.Checked = .mGetNearbyWhenNoValue
                xDisableFactorWhenLowLevel.Checked = .mDisableFactorWhenLowLevel
                xFactorLevel.Value = .mFactorLevel
            End With
        End If
    End Sub
    Private Sub saveData()
        If mTankConfig Is Nothing = False Then
            With mTankConfig.mInnerExtend.mMixDensity
                .mLevelSampling = xSamplingPoint.Value
                .mTopMargin = xTopMargin.Value
                .mBottomMargin = xBottomMargin.Value
                ' Each checkbox sets or clears only its own bit, so any other bits in mFactorType
                ' are kept as they were.
                If xFactorType1.Checked = True Then
                    .mFactorType = .mFactorType Or TankConfig_MixDensity.EnumFactorType.通过两种密度值调整
                Else
                    .mFactorType = .mFactorType And Not TankConfig_MixDensity.EnumFactorType.通过两种密度值调整
                End If

                If xFactorType2.Checked = True Then
                    .mFactorType = .mFactorType Or TankConfig_MixDensity.EnumFactorType.固定修正系数
                Else
                    .mFactorType = .mFactorType And Not TankConfig_MixDensity.EnumFactorType.固定修正系数
                End If

                ' This reverses the load scaling: a displayed 5 is stored as 0.05.
                .mActiveFactor = xActiveFactor.Value / 100
                .mSettledFactor = xSettledFactor.Value
                .mGetNearbyWhenNoValue = xGetNearbyWhenNoValue.Checked
                .mDisableFactorWhenLowLevel = xDisableFactorWhenLowLevel.Checked
                .mFactorLevel = xFactorLevel.Value

                ' The event is raised once, after every field is written, so listeners see the
                ' complete new settings.
                .raiseValueChangedEvent()
            End With

        End If
    End Sub
    ''' <summary>
    ''' OK is enabled only when pIsChanged is True, and that is also the default when the argument
    ''' is omitted.
    ''' </summary>
    Private Sub checkControl(Optional ByVal pIsChanged As Boolean = True)
        xOK.Enabled = False
        If pIsChanged Then xOK.Enabled = True
    End Sub


    Private Sub xCancel_Click(sender As Object, e As EventArgs) Handles xCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub xSamplingPoint_ValueChanged(sender As Object, e As EventArgs) Handles xSamplingPoint.ValueChanged
        xSamplingPoint.Text = xSamplingPoint.Value
        checkControl(True)
    End Sub

    Private Sub xFactorType1_CheckedChanged(sender As Object, e As CheckBoxChangeEventArgs) Handles xFactorType1.CheckedChanged
        checkControl(True)
    End Sub

    Private Sub xFactorType2_CheckedChanged(sender As Object, e As CheckBoxChangeEventArgs) Handles xFactorType2.CheckedChanged
        checkControl(True)
    End Sub

    ''' <summary>
    ''' One handler serves both margin controls.
    ''' </summary>
    Private Sub xTopMargin_ValueChanged(sender As Object, e As EventArgs) Handles xTopMargin.ValueChanged, xBottomMargin.ValueChanged
        checkControl(True)
    End Sub

    ''' <summary>
    ''' One handler serves both the active and settled factor controls.
    ''' </summary>
    Private Sub xActiveFactor_ValueChanged(sender As Object, e As EventArgs) Handles xActiveFactor.ValueChanged, xSettledFactor.ValueChanged
        checkControl(True)
    End Sub

    Private Sub xGetNearbyWhenNoValue_CheckedChanged(sender As Object, e As EventArgs) Handles xGetNearbyWhenNoValue.CheckedChanged
        checkControl(True)
    End Sub

    Private Sub xDisableFactorWhenLowLevel_CheckedChanged(sender As Object, e As EventArgs) Handles xDisableFactorWhenLowLevel.CheckedChanged
        checkControl(True)
    End Sub

    Private Sub xFactorLevel_ValueChanged(sender As Object, e As EventArgs) Handles xFactorLevel.ValueChanged
        checkControl(True)
    End Sub
End Class
