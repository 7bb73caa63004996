''' <summary>
''' LTD device commands of the LNG ribbon (FMTMLNGMain.xLTDDeviceCommands_Click): pick the LTD
''' gauge of an LNG tank and move its probe, switch its mode, read its profile or start a top scan
''' (FMTopScanParameter). The commands go to the gauge through its protocol.
''' </summary>
Public Class FMLTDDeviceParameter
    Inherits Form

    Friend WithEvents xGauge As ComboBox
    Friend WithEvents xRaise As Button
    Friend WithEvents xLower As Button
    Friend WithEvents xStop As Button
    Friend WithEvents xAutoMode As Button
    Friend WithEvents xCalibrateMode As Button
    Friend WithEvents xManualMode As Button
    Friend WithEvents xReadProfile As Button
    Friend WithEvents xTopScan As Button
    Friend WithEvents xClose As Button

    Public Sub New()
        Text = My.Resources.rLTDDeviceCommands
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ' The panel stacks the combo box and every button in one column; the 260-wide items plus 8
        ' padding on each side take 276 of the 280-wide client area.
        Dim lPanel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown, .Padding = New Padding(8)}
        xGauge = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 260}
        xRaise = newButton(My.Resources.rLTDRaiseProbe)
        xLower = newButton(My.Resources.rLTDLowerProbe)
        xStop = newButton(My.Resources.rLTDStopProbe)
        xAutoMode = newButton(My.Resources.rLTDAutoMode)
        xCalibrateMode = newButton(My.Resources.rLTDCalibrateMode)
        xManualMode = newButton(My.Resources.rLTDManualMode)
        xReadProfile = newButton(My.Resources.rLTDReadProfile)
        xTopScan = newButton(My.Resources.rLTDTopScan)
        xClose = newButton(My.Resources.rClose)
        lPanel.Controls.AddRange(New Control() {xGauge, xRaise, xLower, xStop, xAutoMode, xCalibrateMode, xManualMode, xReadProfile, xTopScan, xClose})
        Controls.Add(lPanel)
        ClientSize = New Size(280, 380)
        ' Esc clicks xClose, which closes the dialog.
        CancelButton = xClose
    End Sub

    Private Function newButton(pText As String) As Button
        Return New Button With {.Text = pText, .Width = 260, .Height = 28}
    End Function

    ''' <summary>
    ''' The LTD gauges of the running LNG tanks, by tank name; the commands stay off without one.
    ''' </summary>
    Private Sub FMLTDDeviceParameter_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Each entry pairs a tank name, shown in the list, with that tank's LTD gauge, returned as
        ' the selected value.
        Dim lList As New List(Of Lorvinix.ShareModule.ValueObject)
        For Each lTank As TankBase In MyHub.mModuleMain.mTankFarm.getTankList(True)
            ' Tanks that are not TankLNG, or whose getLTDGauge gives Nothing, are left out of the
            ' list.
            Dim lLTD As GaugeModbusRTULTD = If(TypeOf lTank Is TankLNG, CType(lTank, TankLNG).getLTDGauge, Nothing)
            If lLTD IsNot Nothing Then lList.Add(New Lorvinix.ShareModule.ValueObject(lTank.mTankName, lLTD))
        Next
        ' These name the ValueObject members to show and to return, and are set before DataSource
        ' so the binding uses them from the start.
        xGauge.DisplayMember = "text"
        xGauge.ValueMember = "theValue"
        xGauge.DataSource = lList
        ' Runs after binding so the buttons match the first gauge, or stay disabled when no tank
        ' has one.
        checkControl()
    End Sub

    Private ReadOnly Property mGauge As GaugeModbusRTULTD
        Get
            ' Gives Nothing when nothing is selected or the list is empty; the click handlers call
            ' mGauge without checking, relying on checkControl having disabled their buttons.
            Return TryCast(xGauge.SelectedValue, GaugeModbusRTULTD)
        End Get
    End Property

    Private Sub checkControl()
        Dim lHave As Boolean = mGauge IsNot Nothing
        ' xClose is not in this array, so the dialog can be closed even with no gauge.
        For Each lButton In New Button() {xRaise, xLower, xStop, xAutoMode, xCalibrateMode, xManualMode, xReadProfile, xTopScan}
            lButton.Enabled = lHave
        Next
    End Sub

    Private Sub xGauge_SelectedIndexChanged(sender As Object, e As EventArgs) Handles xGauge.SelectedIndexChanged
        checkControl()
    End Sub

    Private Sub xRaise_Click(sender As Object, e As EventArgs) Handles xRaise.Click
        ' Each command goes to the gauge selected at the moment of the click; its outcome is not
        ' checked here.
        mGauge.raiseProber()
    End Sub

    Private Sub xLower_Click(sender As Object, e As EventArgs) Handles xLower.Click
        mGauge.lowerProber()
    End Sub

    Private Sub xStop_Click(sender As Object, e As EventArgs) Handles xStop.Click
        mGauge.stopProber()
    End Sub

    Private Sub xAutoMode_Click(sender As Object, e As EventArgs) Handles xAutoMode.Click
        mGauge.setAutoMode()
    End Sub

    Private Sub xCalibrateMode_Click(sender As Object, e As EventArgs) Handles xCalibrateMode.Click
        mGauge.setCalibrateMode()
    End Sub

    Private Sub xManualMode_Click(sender As Object, e As EventArgs) Handles xManualMode.Click
        mGauge.setManualMode()
    End Sub

    Private Sub xReadProfile_Click(sender As Object, e As EventArgs) Handles xReadProfile.Click
        mGauge.startReadProfileDataFirst(False)
    End Sub

    Private Sub xTopScan_Click(sender As Object, e As EventArgs) Handles xTopScan.Click
        ' The top-scan dialog receives the selected gauge before it opens modally and is disposed
        ' once it closes.
        Using lForm As New FMTopScanParameter
            lForm.mGauge = mGauge
            lForm.ShowDialog(Me)
        End Using
    End Sub

    Private Sub xClose_Click(sender As Object, e As EventArgs) Handles xClose.Click
        Close()
    End Sub

End Class
