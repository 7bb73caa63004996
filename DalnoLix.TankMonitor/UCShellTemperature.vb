' Shows the shell temperature points of one tank in a virtual-mode grid and an image view, fed by
' a ShellTemperatureController found as a Modbus extension on the tank's shell temperature gauge.
' A tank set through mTank is shown by run, either at once if the control has loaded or later by
' the Load handler. run finds the controller, subscribes to its change and filter events and to
' the global tank selection event, fills the filter combos and sizes the grid. Cells are pulled on
' demand from _DataList, and a temperature cell with a value also recolours its row from the
' tank's alarm settings. Handlers are removed before a tank is replaced and when the control is
' disposed.
Imports DalnoLix.Entity
Imports System.Drawing
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.OpcClient.DA

Public Class UCShellTemperature
    Implements ITankContainer
    Private _Tank As TankBase
    Private _ShellController As ShellTemperatureController
    ''' <summary>
    ''' The controller's filtered point list; the grid's RowCount is set from its count and
    ''' CellValueNeeded indexes into it by row.
    ''' </summary>
    Private _DataList As List(Of ETConfigShellTemperature)
    Public Property mTank As TankBase Implements ITankContainer.mTank
        Get
            Return _Tank
        End Get
        Set(value As TankBase)
            ' Nothing and design-time assignments are ignored, so the current tank stays in place.
            ' Handlers are removed while _ShellController still points at the old tank's
            ' controller. Before Load, the tank is only stored, and the Load handler displays it.
            If Not Me.DesignMode AndAlso value IsNot Nothing Then
                If _Tank IsNot Nothing Then
                    breakEvent()
                End If

                _Tank = value
                If mLoaded Then
                    run()
                End If
            End If
        End Set
    End Property


#Region "初始化"

    Sub New()
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Highlights this view when its tank is the selected one, and restores the default control
    ''' colour otherwise.
    ''' </summary>
    Public Sub setSelected(ByVal pSelected As Boolean)
        If pSelected Then
            BackColor = Color.LightBlue
        Else
            BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
    End Sub

#Region "事件 "

    ''' <summary>
    ''' Highlights this view first, then raises the global selection with itself as sender. Its own
    ''' handler ignores that event, while every other subscribed view clears its highlight because
    ''' the GID differs.
    ''' </summary>
    Private Sub raiseEventSeleted(ByVal pEvent As TankEventArgs)
        setSelected(True)
        MyHub.mModuleMain.mEvent.raiseEventSelectTank(Me, mTank.mGID, mTank.mTankName)
    End Sub
    Private Sub _myEvent_eSelectTank(sender As Object, e As TwoEventArgs(Of Guid, String))
        ' Events raised by this control are skipped because raiseEventSeleted has already
        ' highlighted it.
        If sender Is Nothing OrElse Me.Equals(sender) Then Return
        If IsDisposed OrElse (Not Visible) Then Exit Sub
        ' Events from other threads are queued onto the UI thread with BeginInvoke, which
        ' re-enters this handler there. Hidden or disposed views drop the event.
        If InvokeRequired Then
            If Visible AndAlso (Not IsDisposed) Then
                Dim d As New EventHandler(Of TwoEventArgs(Of Guid, String))(AddressOf _myEvent_eSelectTank)
                BeginInvoke(d, New Object() {sender, e})
            End If
        Else
            If e Is Nothing Then Return
            If e.m1 = mTank.mGID Then
                setSelected(True)
            Else
                setSelected(False)
            End If
        End If
    End Sub

#End Region


    Public Property mLoaded As Boolean
    ''' <summary>
    ''' Called from run after _ShellController is set. The image view gets the same tank and
    ''' controller, so both views show one data source.
    ''' </summary>
    Public Sub bindEvent()
        If _ShellController IsNot Nothing Then
            AddHandler _ShellController.eChanged, AddressOf data_Changed
            AddHandler _ShellController.eFilterChanged, AddressOf filter_Changed
            UcShellTemperatureImageView1.setParameter(_Tank, _ShellController)
        End If
        If MyHub.mModuleMain.mEvent IsNot Nothing Then
            AddHandler MyHub.mModuleMain.mEvent.eSelectTank, AddressOf _myEvent_eSelectTank
        End If
        AddHandler UcShellTemperatureImageView1.eTemPointClick, AddressOf temPointClick
    End Sub

    ''' <summary>
    ''' Mirrors bindEvent so that run can bind again for a new tank without doubling handlers on the
    ''' shared global event.
    ''' </summary>
    Sub breakEvent()
        If _ShellController IsNot Nothing Then
            RemoveHandler _ShellController.eChanged, AddressOf data_Changed
            RemoveHandler _ShellController.eFilterChanged, AddressOf filter_Changed
        End If
        If MyHub.mModuleMain.mEvent IsNot Nothing Then
            RemoveHandler MyHub.mModuleMain.mEvent.eSelectTank, AddressOf _myEvent_eSelectTank
        End If
        If UcShellTemperatureImageView1 IsNot Nothing Then
            RemoveHandler UcShellTemperatureImageView1.eTemPointClick, AddressOf temPointClick
        End If
    End Sub

    ''' <summary>
    ''' Runs on Disposed. It detaches handlers so that the controller and the global event hub stop
    ''' calling into the disposed control, then drops its references.
    ''' </summary>
    Public Sub disposeMe()
        If _DataList IsNot Nothing AndAlso _DataList.Count > 0 Then
            _DataList.Clear()
        End If
        breakEvent()
        _DataList = Nothing
        _ShellController = Nothing
        _Tank = Nothing
    End Sub

#End Region

    Private Sub loadSelect()
        DalnoLix.Entity.EnumProvider.bindEMList(Of EMTankMount)(xInstallMount.ComboBoxEx, "全部")
        DalnoLix.Entity.EnumProvider.bindEMList(Of EMTankShellLayer)(xShellLayer.ComboBoxEx, "全部")
    End Sub
    ''' <summary>
    ''' Takes the controller's current filtered list and sets RowCount so the grid asks
    ''' CellValueNeeded for each row. An empty or missing list leaves zero rows.
    ''' </summary>
    Private Function loadData() As HandleResult
        If _ShellController Is Nothing Then Return HandleResult.mFailResult
        _DataList = _ShellController.getFilterRunDataList
        If _DataList IsNot Nothing AndAlso _DataList.Count > 0 Then
            xDataGridView.RowCount = _DataList.Count
        Else
            xDataGridView.RowCount = 0
        End If
        xDataGridView.Refresh()
        Return HandleResult.mOKResult
    End Function


#Region "实现接口 IUCRun"

    Public Property mHalt As Boolean
    ''' <summary>
    ''' Warns through the message center and stops when the tank has no shell temperature gauge, the
    ''' gauge is not Modbus, or it has no ShellTemperatureController extension. The last case also
    ''' hides the view. Only a resolved controller leads to binding, filters and data loading, in
    ''' that order.
    ''' </summary>
    Public Sub run()
        If _Tank Is Nothing Then Return
        xTankName.Text = mTank.mTankName
        xProductName.Text = mTank.mProductName
        Dim tGaugeShellTemperature As GaugeBase = _Tank.getGaugeByDuty(DalnoLix.Entity.EMGaugeDuty.mTemperature_Shell)
        If tGaugeShellTemperature Is Nothing OrElse Not (TypeOf (tGaugeShellTemperature) Is GaugeModbusBase) Then
            MyHub.mBase.mMessageCenter.addMessageBoxMessage("当前罐未配置表皮温度仪表，将不显示表皮温度数据", EMMessageStatus.mWarning, 30)
            Return
        End If
        Dim tGaugeModbusBase As GaugeModbusBase = DirectCast(tGaugeShellTemperature, GaugeModbusBase)
        If tGaugeModbusBase Is Nothing Then
            MyHub.mBase.mMessageCenter.addMessageBoxMessage("当前罐未配置表皮温度仪表，将不显示表皮温度数据", EMMessageStatus.mWarning, 30)
            Return
        End If
        ' The controller is looked up by the key the ShellTemperatureController class exposes, so
        ' any other extension on the gauge is not used here.
        Dim tExtendController As IModbusExtendController = tGaugeModbusBase.getExtendByKey(ShellTemperatureController.sModbusExtendClass)
        If tExtendController Is Nothing Then

            MyHub.mBase.mMessageCenter.addMessageBoxMessage("当前罐未配置表皮温度仪表，将不显示表皮温度数据", EMMessageStatus.mWarning, 30)
        End If
        _ShellController = DirectCast(tExtendController, ShellTemperatureController)
        If _ShellController Is Nothing Then
            MyHub.mBase.mMessageCenter.addMessageBoxMessage("当前罐未配置表皮温度仪表，将不显示表皮温度数据", EMMessageStatus.mWarning, 30)
            Me.Hide()
            Return
        End If
        ' A view hidden for an earlier tank without a controller is shown again for this one.
        Me.Show()
        bindEvent()
        loadSelect()
        loadData()
    End Sub

#End Region

    Private Sub UCShellTemperature_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        disposeMe()
    End Sub
    Private Sub UCShellTemperature_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Not Me.DesignMode Then
            run()
            mLoaded = True
        End If
    End Sub

    ''' <summary>
    ''' Raised by the controller when values change. Refresh makes the grid request cell values
    ''' again, which also re-runs checkAlarm for the temperature cells.
    ''' </summary>
    Private Sub data_Changed(sender As Object, e As EventArgs)
        If Me.InvokeRequired Then
            Dim d As New EventHandler(AddressOf data_Changed)
            Me.BeginInvoke(d, sender, e)
            Return
        End If

        xDataGridView.Refresh()
    End Sub
    ''' <summary>
    ''' Virtual-mode supplier. Row indexes outside _DataList get no value.
    ''' </summary>
    Private Sub xDataGridView_CellValueNeeded(sender As Object, e As DataGridViewCellValueEventArgs) Handles xDataGridView.CellValueNeeded
        If e.RowIndex < 0 OrElse e.RowIndex >= _DataList.Count Then Return
        Select Case e.ColumnIndex
            Case xColumnIndex.Index
                e.Value = _DataList(e.RowIndex).fIndex
            Case xColumnTag.Index
                e.Value = _DataList(e.RowIndex).fTag
            Case xColumnTem.Index
                e.Value = _DataList(e.RowIndex).fTemperature
                ' Row colours are worked out each time a temperature cell is fetched, so they
                ' follow the latest reading on every repaint.
                checkAlarm(e.RowIndex, _DataList(e.RowIndex).fTemperature)
                If _DataList(e.RowIndex).fUpdateTime.HasValue Then
                    xDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = _DataList(e.RowIndex).fUpdateTime.Value
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Picks one row colour in priority order: high or low limit alarms first, then deviation from
    ''' the controller's average, otherwise the default. Example with H=60, HH=80 and both enabled:
    ''' 85 gives the HH colour, 70 gives the H colour. If H is disabled, 70 falls through to the
    ''' deviation check.
    ''' </summary>
    Private Sub checkAlarm(pRowIndex As Integer, pTemValue As Double?)
        If Not pTemValue.HasValue Then Return
        Dim tShellTemConfig As EBShellTemAlarmConfig = mTank.mConfig.mInnerExtend.mShellTemConfig
        ' HH is only tested once the value is above H, and LL only once it is below L.
        If pTemValue > tShellTemConfig.mH Then
            If tShellTemConfig.mHHEnable AndAlso pTemValue > tShellTemConfig.mHH Then
                xDataGridView.Rows(pRowIndex).DefaultCellStyle.BackColor = tShellTemConfig.mHHColor
                Return
            Else
                If tShellTemConfig.mHEnable Then
                    xDataGridView.Rows(pRowIndex).DefaultCellStyle.BackColor = tShellTemConfig.mHColor
                    Return
                End If
            End If
        ElseIf pTemValue < tShellTemConfig.mL Then
            If tShellTemConfig.mLLEnable AndAlso pTemValue < tShellTemConfig.mLL Then
                xDataGridView.Rows(pRowIndex).DefaultCellStyle.BackColor = tShellTemConfig.mLLColor
                Return
            Else
                If tShellTemConfig.mLEnable Then
                    xDataGridView.Rows(pRowIndex).DefaultCellStyle.BackColor = tShellTemConfig.mLColor
                    Return
                End If
            End If
        End If
        ' Example: average 40, reading 47, mDiff 5, mHDiff 10. The deviation of 7 is above 5 but
        ' not above 10, so the row gets the Diff colour if that colour is enabled.
        If _ShellController.mAvgTem IsNot Nothing Then
            Dim tDiff As Double = Math.Abs(pTemValue.Value - _ShellController.mAvgTem.Value)
            If tDiff > tShellTemConfig.mDiff Then
                If tShellTemConfig.mHDiffEnable AndAlso tDiff > tShellTemConfig.mHDiff Then
                    xDataGridView.Rows(pRowIndex).DefaultCellStyle.BackColor = tShellTemConfig.mHDiffColor
                    Return
                Else
                    If tShellTemConfig.mDiffEnable Then
                        xDataGridView.Rows(pRowIndex).DefaultCellStyle.BackColor = tShellTemConfig.mDiffColor
                        Return
                    End If
                End If
            End If
        End If
        ' Setting Nothing clears any colour from an earlier reading once the value is back in
        ' range.
        xDataGridView.Rows(pRowIndex).DefaultCellStyle.BackColor = Nothing

        tShellTemConfig = Nothing
    End Sub
    Private Sub xDataGridView_Click(sender As Object, e As EventArgs) Handles xDataGridView.Click
        raiseEventSeleted(New TankEventArgs(mTank.mGID))
    End Sub


    Private Sub PanelEx2_Click(sender As Object, e As EventArgs)
        raiseEventSeleted(New TankEventArgs(mTank.mGID))
    End Sub

    ''' <summary>
    ''' Only sets the controller's filter. The grid is rebuilt by filter_Changed when the controller
    ''' raises eFilterChanged.
    ''' </summary>
    Private Sub xInstallMount_SelectedIndexChanged(sender As Object, e As EventArgs) Handles xInstallMount.SelectedIndexChanged
        If xInstallMount.SelectedIndex >= 0 Then
            Dim tValueObject As Lorvinix.ShareModule.ValueObject(Of EMTankMount) = xInstallMount.SelectedItem
            _ShellController.mFilterMount = tValueObject.mValue
        End If
    End Sub

    Private Sub xShellLayer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles xShellLayer.SelectedIndexChanged
        If xShellLayer.SelectedIndex >= 0 Then
            Dim tValueObject As Lorvinix.ShareModule.ValueObject(Of EMTankShellLayer) = xShellLayer.SelectedItem
            _ShellController.mFilterShellLayer = tValueObject.mValue
        End If
    End Sub

    Private Sub UcShellTemperatureImageView1_Click(sender As Object, e As EventArgs) Handles UcShellTemperatureImageView1.Click
        raiseEventSeleted(New TankEventArgs(mTank.mGID))
    End Sub

    ''' <summary>
    ''' Clicking a point in the image view selects the grid row with the same shell point GID. If
    ''' the point is not in the filtered list, the selection is only cleared.
    ''' </summary>
    Private Sub temPointClick(sender As Object, e As ShellTemEventArgs)
        Dim tIndex As Integer = _DataList.FindIndex(Function(p As ETConfigShellTemperature) p.fShellTemGID = e.mValue.fShellTemGID)
        Me.xDataGridView.ClearSelection()
        If tIndex >= 0 Then
            Me.xDataGridView.Rows(tIndex).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' Filter changes can change which points are listed, so the row count is rebuilt through
    ''' loadData rather than just repainted. Calls from other threads are marshalled first.
    ''' </summary>
    Private Sub filter_Changed(sender As Object, e As EventArgs)
        If Me.InvokeRequired Then
            Dim d As New EventHandler(AddressOf filter_Changed)
            Me.BeginInvoke(d, sender, e)
            Return
        End If
        loadData()
    End Sub
End Class
