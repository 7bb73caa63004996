''' <summary>
''' The alert panel docked at the bottom of the host window: the alerts of the tank monitor
''' (TankAlert.getShowAlertList) in a grid, red while active and blue once handled, with the
''' actions handle, batch handle, silence and close. The buttons follow the user's rights (the
''' keys in their Tag); handling and silencing need a configured server station. The grid is
''' refreshed whenever the alert list raises a new, removed or updated alert.
''' </summary>
Public Class UCAlertShow
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Assigned by run; its new, removed and updated alert events all lead to refreshList. Setting
    ''' it to Nothing on Disposed detaches those handlers.
    ''' </summary>
    Private WithEvents _Alert As TankAlert
    ''' <summary>
    ''' Set only after run has bound to an alert list. If run returns early, it stays False, so the
    ''' next Load tries again.
    ''' </summary>
    Private _loaded As Boolean
    ''' <summary>
    ''' The list bound at the last refresh. Batch handling works from this copy, not from a fresh
    ''' fetch.
    ''' </summary>
    Private _alarms As List(Of DataAlarm)

    ''' <summary>
    ''' With automatic columns off, only the columns added in New appear. Single full-row selection
    ''' makes CurrentRow the one alarm that the reply action works on.
    ''' </summary>
    Private WithEvents xGrid As New DataGridView With {.Dock = DockStyle.Fill, .AutoGenerateColumns = False, .ReadOnly = True,
        .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .RowHeadersVisible = False,
        .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False}
    ''' <summary>
    ''' This column and the set-value column have no DataPropertyName. DataBindingComplete fills
    ''' them row by row.
    ''' </summary>
    Private ReadOnly xColumnStatusText As New DataGridViewTextBoxColumn With {.HeaderText = "状态", .Width = 70}
    Private ReadOnly xColumnSetValue As New DataGridViewTextBoxColumn With {.HeaderText = "设定值", .Width = 70}
    Private ReadOnly xBar As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 30, .FlowDirection = FlowDirection.LeftToRight}
    ''' <summary>
    ''' Each button's Tag is the right key that the right function checks.
    ''' </summary>
    Private WithEvents xButtonReply As New Button With {.Text = "处理", .Tag = "DalnoLix.TankMonitor.Access.AlertView.Reply", .AutoSize = True}
    Private WithEvents xBatchAccess As New Button With {.Text = "批处理", .Tag = "DalnoLix.TankMonitor.Access.AlertView.BatchReply", .AutoSize = True}
    Private WithEvents xStopSound As New Button With {.Text = "消音", .Tag = "DalnoLix.TankMonitor.Access.AlertView.StopSound", .AutoSize = True}
    Private WithEvents xBtnClose As New Button With {.Text = "关闭", .Tag = "DalnoLix.TankMonitor.Access.AlertView.Close", .AutoSize = True}
    Private ReadOnly xText As New Label With {.AutoSize = True, .ForeColor = Color.Red, .Padding = New Padding(8, 6, 0, 0)}

    ''' <summary>
    ''' The grid is added before the bar so that docking places the bar at the top and the fill grid
    ''' takes only the space left over.
    ''' </summary>
    Public Sub New()
        addColumn("fAlertTime", "最初报警时间", 130)
        addColumn("fAlertUpdateTime", "报警更新时间", 130)
        addColumn("fObjectName", "对像", 90)
        addColumn("fAlertSubject", "报警主题", 140)
        addColumn("fAlertContent", "内容", 200)
        addColumn("fAlertValue", "报警值", 70)
        xGrid.Columns.Add(xColumnSetValue)
        xGrid.Columns.Add(xColumnStatusText)
        addColumn("fReplyUser", "处理人", 70)
        addColumn("freplyTime", "处理时间", 130)
        addColumn("fReplyContent", "处理结果", 160)
        xBar.Controls.AddRange(New Control() {xButtonReply, xBatchAccess, xStopSound, xBtnClose, xText})
        Me.Controls.Add(xGrid)
        Me.Controls.Add(xBar)
        Me.Size = New Size(800, 180)
    End Sub

    Private Sub addColumn(pField As String, pHeader As String, pWidth As Integer)
        xGrid.Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = pField, .HeaderText = pHeader, .Width = pWidth})
    End Sub

    ''' <summary>
    ''' Once True, refreshList returns at once. Disposed sets it.
    ''' </summary>
    Public Property mHalt As Boolean

    Public Property mLoaded As Boolean
        Get
            Return _loaded
        End Get
        Set(value As Boolean)
            _loaded = value
        End Set
    End Property

    ''' <summary>
    ''' Binds the panel to the module's alert list; a client station loads the stored alerts first.
    ''' </summary>
    Public Sub run()
        ' These early returns leave _loaded False, so the binding is retried later.
        If Me.DesignMode OrElse MyHub.mModuleMain Is Nothing Then Return
        _Alert = MyHub.mModuleMain.mAlert
        If _Alert Is Nothing Then Return
        ' A server station skips loading and shows the list it already holds.
        If Not MyHub.mBase.mLocalIsServer Then _Alert.loadDataAlert()
        refreshList()
        _loaded = True
    End Sub

    Private Sub UCAlertShow_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Not _loaded Then run()
    End Sub

    Private Sub refreshList()
        ' The halt and disposal check comes before marshalling. A call from a non-UI thread is
        ' posted back to this method on the UI thread, and the check runs again there.
        If mHalt OrElse Me.IsDisposed Then Return
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(AddressOf refreshList))
            Return
        End If
        If _Alert Is Nothing Then Return
        ' Clearing the source first makes the grid rebind from scratch on every refresh.
        xGrid.DataSource = Nothing
        _alarms = _Alert.getShowAlertList()
        xGrid.DataSource = _alarms
        ' Button states follow each refresh, because active alerts and sound may have changed.
        checkControl()
    End Sub

    Private Sub _Alert_changed(sender As Object, e As AlertEventArgs) Handles _Alert.eNewAlert, _Alert.eRemoveAlert, _Alert.eUpdateAlert
        refreshList()
    End Sub

    ''' <summary>
    ''' Status text, colour and, for user-defined alerts, the configured value of each row.
    ''' </summary>
    Private Sub xGrid_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles xGrid.DataBindingComplete
        For Each lRow As DataGridViewRow In xGrid.Rows
            Dim lAlarm As DataAlarm = TryCast(lRow.DataBoundItem, DataAlarm)
            If lAlarm Is Nothing Then Continue For
            lRow.Cells(xColumnStatusText.Index).Value = DalnoLix.Entity.EnumProvider.getAlertStateText(lAlarm.fStatus)
            ' For example, a row with status g_eComplete is drawn blue, and a row with any other
            ' status is drawn red.
            lRow.DefaultCellStyle.ForeColor = If(lAlarm.fStatus = DalnoLix.Contracts.Base.StatusEnum.g_eComplete, Color.Blue, Color.Red)
            Dim lSetValue As String = String.Empty
            ' A user-defined alert carries its configuration's GID as its class.
            If _Alert IsNot Nothing Then
                ' When no configuration matches the class GID, the set-value cell stays empty.
                Dim lConfig As Base_Alarm = _Alert.getAlarmConfigByGID(lAlarm.fClassGID)
                If lConfig IsNot Nothing Then lSetValue = CStr(lConfig.fAlertValue)
            End If
            lRow.Cells(xColumnSetValue.Index).Value = lSetValue
        Next
    End Sub

    Private Function right(pButton As Button) As Boolean
        Return MyHub.mBase.user.myUserRight.checkPurview(CStr(pButton.Tag))
    End Function

    Private Sub checkControl()
        If _Alert Is Nothing Then Return
        ' The close button needs only the right. The other buttons also need a configured server
        ' station, and they need either a playing sound or an active alert.
        Dim lServer As Boolean = MyHub.mBase.mLocalIsServer AndAlso MyHub.mBase.mGlobalProperty.mSystemConfigOK
        xBtnClose.Enabled = right(xBtnClose)
        xStopSound.Enabled = lServer AndAlso right(xStopSound) AndAlso _Alert.mSoundPlaying
        xButtonReply.Enabled = lServer AndAlso right(xButtonReply) AndAlso _Alert.haveActiveAlert
        xBatchAccess.Enabled = lServer AndAlso right(xBatchAccess) AndAlso _Alert.haveActiveAlert
        ' The message text is cleared only when no reply is pending, so a warning stays visible
        ' while alerts still wait.
        If Not _Alert.needReply Then xText.Text = String.Empty
    End Sub

    Private ReadOnly Property mCurrentAlarm As DataAlarm
        Get
            ' Nothing when no row is selected. The reply handler then shows a prompt.
            If xGrid.CurrentRow Is Nothing Then Return Nothing
            Return TryCast(xGrid.CurrentRow.DataBoundItem, DataAlarm)
        End Get
    End Property

    ''' <summary>
    ''' Double-clicking the grid also runs this handler.
    ''' </summary>
    Private Sub xButtonReply_Click(sender As Object, e As EventArgs) Handles xButtonReply.Click, xGrid.DoubleClick
        If Not MyHub.mBase.user.Identity.IsAuthenticated Then Return
        Dim lAlarm As DataAlarm = mCurrentAlarm
        If lAlarm Is Nothing Then
            xText.Text = "请选择要确认的报警。"
            Return
        End If
        ' Completed alarms are refused before the dialog opens.
        If lAlarm.fStatus = DalnoLix.Contracts.Base.StatusEnum.g_eComplete Then
            xText.Text = "当前报警已处理完成,不能重复处理。"
            Return
        End If
        Using lDialog As New DlgAlertReply With {.mAlert = lAlarm}
            If lDialog.ShowDialog(Me) = DialogResult.OK Then
                ' The reply is sent only on OK. The grid refreshes after the dialog closes,
                ' whichever way it closed.
                _Alert.replyAlert(lAlarm, lDialog.mContent)
                MyHub.mBase.mAppLog.writeLog("处理了报警。" & lAlarm.fGID.ToString, ExtendModuleEnum.tankMonitor)
            End If
        End Using
        refreshList()
    End Sub

    Private Sub xBatchAccess_Click(sender As Object, e As EventArgs) Handles xBatchAccess.Click
        If Not MyHub.mBase.user.Identity.IsAuthenticated OrElse _alarms Is Nothing Then Return
        ' Every non-complete alarm in the bound list is taken, not only the selected row. For
        ' example, 5 rows with 2 complete give 3 alarms, all replied with one content.
        Dim lList As List(Of DataAlarm) = _alarms.Where(Function(p) p.fStatus <> DalnoLix.Contracts.Base.StatusEnum.g_eComplete).ToList()
        If lList.Count = 0 Then
            xText.Text = "没有要批处理的报警。"
            Return
        End If
        Using lDialog As New DlgAlertReply
            ' A cancelled dialog returns before refreshList, so the grid is left as it was.
            If lDialog.ShowDialog(Me) <> DialogResult.OK Then Return
            _Alert.replyBatchAlert(lList, lDialog.mContent)
            MyHub.mBase.mAppLog.writeLog("批处理报警。", ExtendModuleEnum.tankMonitor)
        End Using
        refreshList()
    End Sub

    Private Sub xStopSound_Click(sender As Object, e As EventArgs) Handles xStopSound.Click
        ' A failure message is shown only when the result is not handleOK. checkControl then runs
        ' either way to update the silence button.
        Dim lResult As HandleResult(Of String) = _Alert.stopAllSound()
        If lResult.mResult <> EMHandleResult.handleOK Then xText.Text = lResult.mValue
        checkControl()
    End Sub

    ''' <summary>
    ''' Closing is refused while alerts wait for a reply on a configured server station.
    ''' </summary>
    Private Sub xBtnClose_Click(sender As Object, e As EventArgs) Handles xBtnClose.Click
        ' On a client station, or before the system is configured, closing is always allowed.
        If MyHub.mBase.mLocalIsServer AndAlso MyHub.mBase.mGlobalProperty.mSystemConfigOK AndAlso _Alert.needReply Then
            xText.Text = "还有未处理的报警，无法关闭"
            Return
        End If
        _Alert.setAlertFormVisible(False)
    End Sub

    Private Sub UCAlertShow_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' This stops any refresh that is already queued through BeginInvoke from touching the
        ' disposed control.
        mHalt = True
        _Alert = Nothing
        _alarms = Nothing
    End Sub
End Class
