' A dialog for a tank's shell temperature alarms. It covers six alarm kinds (HH, H, L, LL, DIFF,
' HDIFF), and each kind has an enable flag, a nullable limit and a display colour. On load, run
' copies the stored settings into the controls and leaves OK disabled. Any later edit enables OK.
' OK writes every control back inside a begin/end edit pair on the tank config and closes with an
' OK result.
Imports DalnoLix.Entity
Public Class FMShellTemAlarmConfig

    Implements DalnoLix.Entity.IRunControl

    ''' <summary>
    ''' Must be assigned before the form loads. showData and saveData dereference
    ''' mInnerExtend.mShellTemConfig with no null check, and saveData writes straight into that
    ''' object.
    ''' </summary>
    Public mTankBase As DalnoLix.Entity.Config_Tank
    ''' <summary>
    ''' 显示数据
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub showData()
        With mTankBase.mInnerExtend.mShellTemConfig
            xEnableDIFF.Checked = .mDiffEnable

            xEnableHDIFF.Checked = .mHDiffEnable
            xEnableH.Checked = .mHEnable
            xEnableHH.Checked = .mHHEnable
            xEnableL.Checked = .mLEnable
            xEnableLL.Checked = .mLLEnable


            ' A null limit is shown as empty text, so an unset limit stays distinct from a zero limit.
            xHH.Text = If(.mHH.HasValue, CStr(.mHH.Value), String.Empty)
            xH.Text = If(.mH.HasValue, CStr(.mH.Value), String.Empty)
            xL.Text = If(.mL.HasValue, CStr(.mL.Value), String.Empty)
            xLL.Text = If(.mLL.HasValue, CStr(.mLL.Value), String.Empty)
            xDIFF.Text = If(.mDiff.HasValue, CStr(.mDiff.Value), String.Empty)

            xHDIFF.Text = If(.mHDiff.HasValue, CStr(.mHDiff.Value), String.Empty)

            ' Colours are copied for every alarm kind, whether or not that kind is enabled.
            xColorHH.SelectedColor = .mHHColor
            xColorH.SelectedColor = .mHColor
            xColorL.SelectedColor = .mLColor
            xColorLL.SelectedColor = .mLLColor
            xColorDIFF.SelectedColor = .mDiffColor
            xColorHDIFF.SelectedColor = .mHDiffColor
        End With
    End Sub

    Private Sub saveData()
        ' The Finally makes endEdit(True) run even if copying a control value throws, so every
        ' beginEdit is paired with an endEdit.
        mTankBase.beginEdit()
        Try
            With mTankBase.mInnerExtend.mShellTemConfig
                .mDiffEnable = xEnableDIFF.Checked
                .mHDiffEnable = xEnableHDIFF.Checked
                .mHEnable = xEnableH.Checked
                .mHHEnable = xEnableHH.Checked
                .mLEnable = xEnableL.Checked
                .mLLEnable = xEnableLL.Checked

                ' Each limit box is parsed back into a nullable value, the reverse of the text
                ' formatting in showData.
                .mHH = Lorvinix.Helper.NumericHelper.getNullableDoubleNumeric(xHH.Text, False)
                .mH = Lorvinix.Helper.NumericHelper.getNullableDoubleNumeric(xH.Text, False)
                .mL = Lorvinix.Helper.NumericHelper.getNullableDoubleNumeric(xL.Text, False)
                .mLL = Lorvinix.Helper.NumericHelper.getNullableDoubleNumeric(xLL.Text, False)
                .mDiff = Lorvinix.Helper.NumericHelper.getNullableDoubleNumeric(xDIFF.Text, False)
                .mHDiff = Lorvinix.Helper.NumericHelper.getNullableDoubleNumeric(xHDIFF.Text, False)

                .mHHColor = xColorHH.SelectedColor
                .mHColor = xColorH.SelectedColor
                .mLColor = xColorL.SelectedColor
                .mLLColor = xColorLL.SelectedColor
                .mDiffColor = xColorDIFF.SelectedColor
                .mHDiffColor = xColorHDIFF.SelectedColor
            End With
        Finally
            mTankBase.endEdit(True)
        End Try
    End Sub

    Public Property mLoaded As Boolean Implements Entity.IRunControl.mLoaded

    Public Sub bindEvent() Implements Entity.IRunControl.bindEvent

    End Sub

    Public Sub breakEvent() Implements Entity.IRunControl.breakEvent

    End Sub

    Public Sub disposeMe() Implements Entity.IRunControl.disposeMe
        ' mHalt is raised before breakEvent, so it is already set while the handlers are being
        ' unhooked.
        mHalt = True
        breakEvent()
    End Sub

    Public Property mHalt As Boolean Implements Entity.IRunControl.mHalt

    ''' <summary>
    ''' The order matters: bind first, then fill the controls, then reset OK.
    ''' </summary>
    Public Sub run() Implements Entity.IRunControl.run
        bindEvent()
        showData()
        ' Filling the controls in showData raises their changed events, and each of those calls
        ' checkControl(True). Resetting here means OK stays disabled until the user actually edits
        ' something.
        checkControl(False)
    End Sub

    ''' <summary>
    ''' OK is the only control gated by the change state. Cancel is always available.
    ''' </summary>
    Private Sub checkControl(pIsChanged As Boolean)
        xOK.Enabled = pIsChanged
    End Sub

    Private Sub FMShellTemAlarmConfig_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        disposeMe()
    End Sub

    Private Sub FMShellTemAlarmConfig_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        run()
        ' mLoaded becomes True only after run has completed.
        mLoaded = True
    End Sub

    Private Sub xOK_Click(sender As Object, e As EventArgs) Handles xOK.Click
        saveData()
        ' When the form is shown as a dialog, setting DialogResult closes it, which raises
        ' FormClosed and so calls disposeMe.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub xCancel_Click(sender As Object, e As EventArgs) Handles xCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' One handler serves all six enable checkboxes, because any toggle counts as a change.
    ''' </summary>
    Private Sub xEnableHH_CheckedChanged(sender As Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles xEnableHH.CheckedChanged, _
        xEnableDIFF.CheckedChanged, xEnableHDIFF.CheckedChanged, xEnableH.CheckedChanged, xEnableL.CheckedChanged, xEnableLL.CheckedChanged
        checkControl(True)
    End Sub

    ''' <summary>
    ''' All six limit text boxes share this handler. Every keystroke marks the form as changed, even
    ''' if the text ends up the same as the stored value.
    ''' </summary>
    Private Sub xHH_TextChanged(sender As Object, e As EventArgs) Handles xDIFF.TextChanged, xHH.TextChanged, xHDIFF.TextChanged, _
        xH.TextChanged, xL.TextChanged, xLL.TextChanged
        checkControl(True)
    End Sub


    ''' <summary>
    ''' All six colour pickers share this handler and enable OK on any selection.
    ''' </summary>
    Private Sub xColorHH_SelectedColorChanged(sender As Object, e As EventArgs) Handles xColorHH.SelectedColorChanged, _
        xColorHDIFF.SelectedColorChanged, xColorDIFF.SelectedColorChanged, xColorH.SelectedColorChanged, _
        xColorL.SelectedColorChanged, xColorLL.SelectedColorChanged
        checkControl(True)
    End Sub
End Class
