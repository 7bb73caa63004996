''' <summary>
''' Edits the floating-roof settings of one tank config row. On load, the row's values fill the
''' controls. On OK, two height checks run, then the values are written back to the row between
''' beginEdit and endEdit(True). mBaseRow must be set before showing; if it is Nothing, the controls
''' keep their defaults and OK writes nothing.
''' </summary>
Public Class DlgTankFuDingConfig

    Public mTank As TankBase
    Public mBaseRow As DalnoLix.Entity.Config_Tank

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Both checks run before any write, so a rejected entry leaves the row untouched and the
        ' dialog open. Equal values fail, e.g. float 1.2 with support 1.2.
        If xFuDingFloatHeight.Value <= xFuDingZhiChengHeight.Value Then
            MsgBox("起浮高度要大于支撑高度", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Return
        End If
        If xNotMeasure1H.Value <= xNotMeasure1L.Value Then
            MsgBox("不计量段高要大于不计量段低", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Return
        End If

        If mBaseRow IsNot Nothing Then
            With mBaseRow
                .beginEdit()
                .fFuDingWeight = xFuDingWeight.Value
                .fFuDingZhiChengHeight = xFuDingZhiChengHeight.Value
                .fFuDingBeginHeight = xFuDingFloatHeight.Value
                .fNotMeasure1H = xNotMeasure1H.Value
                .fNotMeasure1L = xNotMeasure1L.Value
                .fFloatTrayCalcByWeight = xByMass.Checked
                .endEdit(True)
            End With
        End If

        ' In WinForms, setting DialogResult closes a modal dialog.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub DlgTankFuDingConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If mBaseRow IsNot Nothing Then
            With mBaseRow
                xFuDingWeight.Value = .fFuDingWeight
                xFuDingZhiChengHeight.Value = .fFuDingZhiChengHeight
                xFuDingFloatHeight.Value = .fFuDingBeginHeight
                xNotMeasure1H.Value = .fNotMeasure1H
                xNotMeasure1L.Value = .fNotMeasure1L
                xByMass.Checked = .fFloatTrayCalcByWeight
            End With
        End If
    End Sub

    ''' <summary>
    ''' Fills the non-measured band from the roof heights, so a float height above the support
    ''' height also passes the band check on OK.
    ''' </summary>
    Private Sub xCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCopy.Click
        xNotMeasure1H.Value = xFuDingFloatHeight.Value
        xNotMeasure1L.Value = xFuDingZhiChengHeight.Value
    End Sub
End Class
