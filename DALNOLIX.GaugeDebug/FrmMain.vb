''' <summary>
''' Hosts a debugging window where the user picks a gauge address and sends manual commands to it
''' through one shared protocol object. On load it reads the configuration, creates and starts the
''' protocol under a fresh GUID, fills the address combo from the configured gauge list and applies
''' the first entry. Choosing or typing an address reuses or creates that gauge in the protocol's
''' gauge list and hands it to the manual-command control. It also moves the mission-event
''' subscription to the new gauge. Those events may arrive off the UI thread; they drive a looping
''' progress bar and lock the address box while a measurement runs.
''' </summary>
Public Class FrmMain
    Implements IFormPartContainer

    Public mProtocolGID As Guid
    Public mGaugeAddress As Integer = 1

    Private _loaded As Boolean = False

    Private Delegate Sub _gauge_eMissionExecuteCaller(ByVal sender As Object, ByVal e As GaugeMissionEventArgs)

    ''' <summary>
    ''' The communication settings are saved only when the user confirms the modal dialog with OK;
    ''' any other result discards them.
    ''' </summary>
    Private Sub xConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xConfig.Click


        Dim tFrmConfigModify As FrmCommConfigModify = My.Forms.FrmCommConfigModify

        If tFrmConfigModify.ShowDialog = Windows.Forms.DialogResult.OK Then
            mConfig.saveConfigComm()
        End If
        tFrmConfigModify.Close()
        tFrmConfigModify = Nothing

    End Sub

    Private Sub FrmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Office2007ColorTable = DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Black

        mMainForm = Me

        mConfig.loadData()

        Me.mProtocolGID = Guid.NewGuid

        ' A new GUID is generated on every load. The protocol is initialised with the current
        ' communication config and started before any gauge is bound, because setGauge adds gauges
        ' to this protocol's list.
        mProtocol = New ProtocolEnraf(mProtocolGID)
        mProtocol.init(mConfig.mCurrentCommConfig)
        mProtocol.run()

        Me.bindGauge()
        ' bindGauge selects index 0 only when the list is non-empty. With no configured gauges
        ' nothing is selected and no gauge is set.
        If Me.xGaugeAddress.SelectedItem IsNot Nothing Then
            Me.setGauge(DirectCast(xGaugeAddress.SelectedItem, Config_Gauge))
        End If

    End Sub


    Private Sub bindGauge()

        Me.xGaugeAddress.DataSource = mConfig.mConfigComm.mGaugeList
        If mConfig.mConfigComm.mGaugeList.Count > 0 Then
            Me.xGaugeAddress.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' A configured entry takes precedence. Otherwise the free text is parsed, so typing "3"
    ''' targets address 3 even when it is not in the configured list.
    ''' </summary>
    Private Sub xGaugeAddress_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles xGaugeAddress.Validated

        Dim tAddress As Integer
        If xGaugeAddress.SelectedItem IsNot Nothing Then
            Me.setGauge(DirectCast(xGaugeAddress.SelectedItem, Config_Gauge))
        ElseIf Integer.TryParse(xGaugeAddress.Text, tAddress) Then
            setGauge(tAddress)
        End If

    End Sub

    Private Sub setGauge(ByVal pGaugeAddress As Integer)

        Me.mGaugeAddress = pGaugeAddress

        ' A zero or negative address is still stored, but it creates no gauge and leaves the
        ' manual-command control on its previous gauge.
        If pGaugeAddress > 0 Then


            Dim tGauge As GaugeBase

            ' Gauges are cached by address, so returning to an earlier address reuses the same
            ' instance instead of adding the key a second time.
            If mProtocol.mGaugeList.ContainsKey(pGaugeAddress) Then
                tGauge = mProtocol.mGaugeList.Item(pGaugeAddress)
            Else
                tGauge = New GaugeEnraf(pGaugeAddress)
                tGauge.mContextProtocol = mProtocol
                mProtocol.mGaugeList.Add(pGaugeAddress, tGauge)
            End If
            ' The handler is detached from the old gauge before switching. Without this, the
            ' previous gauge's missions would keep moving the progress bar and a gauge could raise
            ' into this form twice.
            If xManualCommand.mGauge IsNot Nothing Then
                RemoveHandler xManualCommand.mGauge.eMissionExecute, AddressOf Gauge_eMissionExecute
            End If
            xManualCommand.setGauge(tGauge)
            If xManualCommand.mGauge IsNot Nothing Then
                AddHandler xManualCommand.mGauge.eMissionExecute, AddressOf Gauge_eMissionExecute
            End If

        End If

        Me.checkControl(Me, True)

    End Sub

    Private Sub setGauge(ByVal pGaugeConfig As Config_Gauge)
        Me.setGauge(pGaugeConfig.mAddress)
    End Sub

    Private Sub Gauge_eMissionExecute(ByVal sender As Object, ByVal e As GaugeMissionEventArgs)
        ' BeginInvoke re-enters this same method on the UI thread without blocking the thread that
        ' raised the event.
        If Me.InvokeRequired Then
            Me.BeginInvoke(New _gauge_eMissionExecuteCaller(AddressOf Gauge_eMissionExecute), sender, e)
        Else

            ' Begin restarts the bar at 1 and locks address selection. End hides the bar and
            ' unlocks, so the gauge cannot be switched in the middle of a measurement.
            If e.mGaugeMission = EnumGaugeMission.manualCommandMeasureBegin Then

                xProgressBar.Value = 1
                Me.xTimerProgress.Enabled = True
                Me.xProgressBar.Visible = True
                Me.xGaugeAddress.Enabled = False

            ElseIf e.mGaugeMission = EnumGaugeMission.manualCommandMeasureEnd Then

                Me.xTimerProgress.Enabled = False
                Me.xProgressBar.Visible = False
                Me.xGaugeAddress.Enabled = True

            End If

            Me.Refresh()
            checkControl(sender, True)
        End If

    End Sub

    Private Sub xGaugeAddress_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles xGaugeAddress.Validating

        ' Validating runs before Validated. Non-numeric free text cancels the focus change, so
        ' Validated never tries to parse it.
        If xGaugeAddress.SelectedItem Is Nothing Then
            If Not IsNumeric(xGaugeAddress.Text) Then
                MsgBox("请输入正确的仪表地址", MsgBoxStyle.OkOnly, "")
                e.Cancel = True
            End If
        End If

    End Sub

    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean) Implements IFormPartContainer.checkControl
    End Sub

    Public Function checkReady(ByVal pThrowException As Boolean) As Boolean Implements IFormPartContainer.checkReady
        Return True
    End Function

    Public Sub loadData() Implements IFormPartContainer.loadData
    End Sub

    Public Property mLoaded() As Boolean Implements IFormPartContainer.mLoaded
        Get
            Return Me._loaded
        End Get
        Set(ByVal value As Boolean)
            Me._loaded = value
        End Set
    End Property

    Public Sub saveData(ByVal pSaveToStorage As Boolean) Implements IFormPartContainer.saveData
    End Sub

    Private Sub xTimerProgress_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTimerProgress.Tick

        ' The bar only cycles to show activity. With a 0 to 100 range it climbs from 1 to 100,
        ' wraps to 0 and climbs again until it is hidden.
        If xProgressBar.Visible Then
            If xProgressBar.Value < xProgressBar.Maximum Then
                xProgressBar.Value += 1
            Else
                xProgressBar.Value = xProgressBar.Minimum
            End If
        End If

    End Sub

    Private Sub xAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xAbout.Click
        Dim tBox As AboutBox = My.Forms.AboutBox
        tBox.ShowDialog()
        tBox.Close()
        tBox = Nothing
    End Sub
End Class
