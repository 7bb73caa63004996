' Lets the user edit three calculation settings on a gauge configuration object, which the caller
' must assign to mGaugeConfig before showing the dialog. Load copies the stored values into the
' controls. OK writes them back and returns DialogResult.OK, while Cancel leaves the object
' untouched. OK stays disabled until the user changes a value or releases a key after loading
' finishes.
Imports DalnoLix.Entity

Public Class DlgMyHIMSCalculatorConfig
    Public mGaugeConfig As TM_Gauge_Config

    Private Sub DlgMyHIMSCalculatorConfig_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If mGaugeConfig Is Nothing Then Return

        ' The stored value is divided by 1000 for display, so a stored 1500 shows as 1.5, and
        ' xOK_Click multiplies by 1000 again when saving.
        xNotCalcBelow.Value = mGaugeConfig.mNotCalcBelow / 1000.0
        xDensityRevise.Value = mGaugeConfig.mDensityRevise
        xLP.Value = mGaugeConfig.mLP

        ' The flag is set only after the three assignments above, so the ValueChanged events they
        ' raise do not enable OK before the user has edited anything.
        _loaded = True
        checkControl(False)
    End Sub

    Private Sub xOK_Click(sender As Object, e As EventArgs) Handles xOK.Click
        ' Unlike Load, this handler does not check for Nothing, so mGaugeConfig must have been
        ' assigned before OK can be clicked.
        mGaugeConfig.mNotCalcBelow = xNotCalcBelow.Value * 1000.0
        mGaugeConfig.mDensityRevise = xDensityRevise.Value
        mGaugeConfig.mLP = xLP.Value
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub xCancel_Click(sender As Object, e As EventArgs) Handles xCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private _loaded As Boolean = False
    Private Sub x_ValueChanged(sender As Object, e As EventArgs) Handles xNotCalcBelow.ValueChanged, xLP.ValueChanged, xDensityRevise.ValueChanged
        If _loaded Then checkControl(True)
    End Sub

    Private Sub checkControl(pIsChanged As Boolean)
        If pIsChanged Then
            xOK.Enabled = True
        Else
            xOK.Enabled = False
        End If
    End Sub

    Private Sub x_KeyUp(sender As Object, e As KeyEventArgs) Handles xNotCalcBelow.KeyUp, xLP.KeyUp, xDensityRevise.KeyUp
        If _loaded Then checkControl(True)
    End Sub
End Class
