' Edits a tank configuration row in place through a modal dialog. Load copies the row's fields
' into the controls, and OK writes the control values back onto the same row before closing with
' OK. Cancel closes without touching the row.
Imports DalnoLix.Entity

Public Class DlgBallTankConfig

    ''' <summary>
    ''' The caller must assign this before the form loads, because Load reads its fields.
    ''' </summary>
    Public mBaseRow As DalnoLix.Entity.Config_Tank

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        With mBaseRow
            .fComputerWithTable = xComputerWithTableTrue.Checked
            .fBallTankRadii = xBallTankRadii.Value
            .fZeroLocation = xZeroLocation.Value
            .fEmptyVolume = xEmptyVolume.Value
        End With

        ' Setting DialogResult on a modal form closes it, and ShowDialog returns this value.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' The radius, zero location and empty volume inputs stay editable only while
    ''' xComputerWithTableFalse is checked.
    ''' </summary>
    Private Sub xComputerWithTableFalse_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xComputerWithTableFalse.CheckedChanged
        xBallTankRadii.Enabled = xComputerWithTableFalse.Checked
        xZeroLocation.Enabled = xComputerWithTableFalse.Checked
        xEmptyVolume.Enabled = xComputerWithTableFalse.Checked
    End Sub

    Private Sub DlgBallTankConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With mBaseRow
            xComputerWithTableTrue.Checked = .fComputerWithTable
            xBallTankRadii.Value = .fBallTankRadii
            xZeroLocation.Value = .fZeroLocation
            xEmptyVolume.Value = .fEmptyVolume
        End With
    End Sub
End Class
