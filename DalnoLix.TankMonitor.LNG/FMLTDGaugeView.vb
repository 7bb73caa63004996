''' <summary>
''' LTD gauge view of the LNG ribbon (FMTMLNGMain.xLTDGaugeView_Click): the readings and states of
''' the LTD gauge of the tank that setObject names (TankLNG.getLTDGauge), shown again whenever the
''' gauge reports a new mode, status, probe run or profile.
''' </summary>
Public Class FMLTDGaugeView
    Inherits DalnoLix.MaxFormBase
    Implements DalnoLix.Entity.IMDIChildForm

    Friend WithEvents xGaugeData As PropertyGrid
    Friend WithEvents xInfo As Label
    Private _Gauge As GaugeModbusRTULTD

    Public Sub New()
        xGaugeData = New PropertyGrid With {.Dock = DockStyle.Fill, .ToolbarVisible = False, .HelpVisible = False}
        xInfo = New Label With {.Dock = DockStyle.Top, .Height = 24, .TextAlign = ContentAlignment.MiddleLeft}
        Controls.Add(xGaugeData)
        Controls.Add(xInfo)
        Text = My.Resources.rLTDGauge
    End Sub

    ''' <summary>
    ''' A tank without an LTD gauge (or not an LNG tank) shows only its name and the do-nothing
    ''' result is returned.
    ''' </summary>
    Public Function setObject(pObjectGID As Guid, pUserState As Object) As SuccessFailResult Implements DalnoLix.Entity.IMDIChildForm.setObject
        bindGauge(Nothing)
        Dim lTank As TankLNG = TryCast(MyHub.mModuleMain.mTankFarm.getTank(pObjectGID), TankLNG)
        If lTank Is Nothing Then
            xInfo.Text = ""
            xGaugeData.SelectedObject = Nothing
            Return SuccessFailResult.mDoNothingResult
        End If
        Text = lTank.mTankName & " " & My.Resources.rLTDGauge
        bindGauge(lTank.getLTDGauge)
        If _Gauge Is Nothing Then
            xInfo.Text = lTank.mTankName & ": " & My.Resources.rNoLTDGauge
            xGaugeData.SelectedObject = Nothing
            Return SuccessFailResult.mDoNothingResult
        End If
        showGauge(Me, EventArgs.Empty)
        Return SuccessFailResult.mSuccessResult
    End Function

    Private Sub bindGauge(pGauge As GaugeModbusRTULTD)
        If _Gauge IsNot Nothing Then
            RemoveHandler _Gauge.eLTDStatusChanged, AddressOf showGauge
            RemoveHandler _Gauge.eProbeRunChanged, AddressOf showGauge
            RemoveHandler _Gauge.eLTDModeChanged, AddressOf showGauge
            RemoveHandler _Gauge.eProfileDataLoaded, AddressOf showGauge
        End If
        _Gauge = pGauge
        If _Gauge IsNot Nothing Then
            AddHandler _Gauge.eLTDStatusChanged, AddressOf showGauge
            AddHandler _Gauge.eProbeRunChanged, AddressOf showGauge
            AddHandler _Gauge.eLTDModeChanged, AddressOf showGauge
            AddHandler _Gauge.eProfileDataLoaded, AddressOf showGauge
        End If
    End Sub

    ''' <summary>
    ''' The gauge raises its events on the protocol's thread; the view is redrawn on the UI thread.
    ''' </summary>
    Private Sub showGauge(sender As Object, e As EventArgs)
        If IsDisposed OrElse _Gauge Is Nothing Then Return
        If InvokeRequired Then
            BeginInvoke(New EventHandler(AddressOf showGauge), sender, e)
            Return
        End If
        xInfo.Text = _Gauge.getMeasureInfo
        xGaugeData.SelectedObject = _Gauge.mData
        xGaugeData.Refresh()
    End Sub

    Private Sub FMLTDGaugeView_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        bindGauge(Nothing)
    End Sub

End Class
