' Shows one small pressure view per filtered tank in a scrolling container and keeps a current
' view in step with the shared tank view's current tank, in both directions. Load stores the
' shared event sources, subscribes to current-tank changes, fills the air-pressure label and then
' builds the views. A reload event rebuilds every view. Activation points the shared gauge-access
' menu at this form's command and re-checks whether that command is enabled. Closing unhooks and
' disposes the views and drops the event sources.
Imports DalnoLix.TankMonitor.Entity

Public Class FrmMultiTankPressView

#Region "local变量"
    ''' <summary>
    ''' Its Handles clauses only take effect once Load assigns it, and stop when FormClosed sets it
    ''' to Nothing; the same holds for _MyEvent.
    ''' </summary>
    Private WithEvents _GlobalEvent As GlobalEvent
    Private WithEvents _MyEvent As MyEvent
    ''' <summary>
    ''' The view to scroll into sight. It is set by building, by a click or double-click, or by a
    ''' current-tank change, and it is Nothing when the filter is empty.
    ''' </summary>
    Private _CurrentTankView As SmallTankPressView
    Private _Tank As TankBase
#End Region

    ''' <summary>
    ''' Rebuilds the views from scratch. Old views are halted, unhooked and disposed first, so they
    ''' no longer raise selection events into this form.
    ''' </summary>
    Private Sub showTanks()
        If xTankContainer.Controls.Count > 0 Then
            clearTankView(True)
            _CurrentTankView = Nothing
        End If
        Try
            Dim pTankView As SmallTankPressView
            Dim pFilter As Dictionary(Of Guid, TankBase) = MyHub.mModuleMain.mTankView.mTankFileter.getFilterTankDict()
            If pFilter.Count > 0 Then
                For Each pTank As TankBase In pFilter.Values
                    ' Only the first filtered tank can be made current here: once it is set, this
                    ' test fails for every later tank.
                    If MyHub.mModuleMain.mTankView.mCurrentTank Is Nothing Then
                        MyHub.mModuleMain.mTankView.changCurrentTank(pTank, False)
                    End If
                    pTankView = New SmallTankPressView()
                    pTankView.mTank = pTank
                    pTankView.Name = pTank.mTankName
                    AddHandler pTankView.eTankSelected, AddressOf pTank_eTankSelected
                    AddHandler pTankView.eTankDoubleSelected, AddressOf pTank_eTankDoubleSelected
                    xTankContainer.Controls.Add(pTankView)
                    ' The first view added becomes the current view, whichever tank the shared
                    ' view treats as current.
                    If _CurrentTankView Is Nothing Then
                        _CurrentTankView = pTankView
                    End If
                    pTankView.ContextMenuStrip = MyHub.mModuleMainForm.xMenuStripTank
                Next
            Else
                _CurrentTankView = Nothing
            End If
        Catch ex As Exception
            ' The exception is logged and not rethrown, so any views added before the failure stay
            ' in the container.
            MyHub.mBase.mDebugLog.writerDebugError("FrmMultiTankView.showTanks", ex, "mMutexBaseTank")
        End Try
    End Sub
    ''' <summary>
    ''' Views to dispose are collected and disposed only after Controls.Clear(). Disposing a control
    ''' removes it from its parent's collection, which would change the collection while it is being
    ''' enumerated. With the default False, views are only unhooked and removed, not disposed.
    ''' </summary>
    Private Sub clearTankView(Optional ByVal pDispose As Boolean = False)
        Dim pTankView As SmallTankPressView
        Dim pTankViews As New List(Of SmallTankPressView)
        For Each pControl As Control In xTankContainer.Controls
            If TypeOf (pControl) Is SmallTankPressView Then
                pTankView = CType(pControl, SmallTankPressView)
                Dim pTank As TankBase = pTankView.mTank
                pTankView.mHalt = True
                RemoveHandler pTankView.eTankSelected, AddressOf pTank_eTankSelected
                RemoveHandler pTankView.eTankDoubleSelected, AddressOf pTank_eTankDoubleSelected
                If pDispose Then
                    pTankViews.Add(pTankView)
                End If
            End If
        Next
        xTankContainer.Controls.Clear()
        If pDispose Then
            If pTankViews.Count > 0 Then
                For Each pView As SmallTankPressView In pTankViews
                    pView.disposeMe()
                Next
                pTankViews.Clear()
            End If
        End If
    End Sub

    Private Sub pTank_eTankDoubleSelected(sender As Object, e As TankEventArgs)
        Dim pTView As SmallTankPressView = CType(sender, SmallTankPressView)
        setSelected(pTView)
        ' A double-click selects the view like a single click and then opens the tank in the
        ' single-tank view.
        MyHub.mModuleMain.mTankView.showSingleView(pTView.mTank)
    End Sub
    Private Sub pTank_eTankSelected(sender As Object, e As TankEventArgs)
        setSelected(CType(sender, SmallTankPressView))
    End Sub
    ''' <summary>
    ''' The raised selection event may come back as a current-tank change; currentTankChanged
    ''' ignores it when the tank is already the current view's tank.
    ''' </summary>
    Private Sub setSelected(pTankView As SmallTankPressView)
        _CurrentTankView = pTankView
        xTankContainer.ScrollControlIntoView(_CurrentTankView)
        MyHub.mModuleMain.mEvent.raiseEventSelectTank(Me, pTankView.mTank.mGID, pTankView.mTank.mTankName)
    End Sub
    Private Sub FrmMultiTankView_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' The form is maximized whenever it is activated, unless multi-view mode is on.
        If Not MyHub.mBase.mGlobalProperty.mMultiView Then
            Me.WindowState = FormWindowState.Maximized
        End If
        ' The menu strip is shared between forms, so the command is rebound on every activation to
        ' follow the active form.
        Call contextCommand()
        checkControl()
        If _CurrentTankView IsNot Nothing Then
            Me.xTankContainer.ScrollControlIntoView(_CurrentTankView)
        End If
    End Sub

    Private Sub FrmMultiTankView_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Call clearTankView(True)
        If MyHub.mModuleMain.mTankView IsNot Nothing Then
            RemoveHandler MyHub.mModuleMain.mTankView.eCurrentTankChanged, AddressOf currentTankChanged
        End If
        _MyEvent = Nothing
        _GlobalEvent = Nothing
    End Sub
    Private Sub FrmMultiTankView_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub xTankContainer_Click(sender As Object, e As EventArgs) Handles xTankContainer.Click
        If _CurrentTankView IsNot Nothing Then
            Me.xTankContainer.ScrollControlIntoView(_CurrentTankView)
        End If
    End Sub

    Private Sub FrmMultiTankView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        _GlobalEvent = MyHub.mBase.mGlobalEvent
        _MyEvent = MyHub.mModuleMain.mEvent
        run()
        showTanks()
    End Sub

    ''' <summary>
    ''' Each call to bindEvents adds another subscription, and FormClosed removes only one.
    ''' </summary>
    Public Sub run()
        bindEvents()
        Me.xAirPress.Text = MyHub.mBase.mGlobalProperty.airPressure
    End Sub
    Public Sub bindEvents()
        AddHandler MyHub.mModuleMain.mTankView.eCurrentTankChanged, AddressOf currentTankChanged
    End Sub

    ''' <summary>
    ''' Searches the views for one whose tank equals the shared current (or default) tank. It does
    ''' nothing if that tank is already current or if no view matches. It scrolls only while the
    ''' form is visible.
    ''' </summary>
    Private Sub currentTankChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim pTank As TankBase = MyHub.mModuleMain.mTankView.getCurrentOrDefaultTank
        If pTank IsNot Nothing AndAlso (_CurrentTankView Is Nothing OrElse _CurrentTankView.mTank Is Nothing OrElse _CurrentTankView.mTank.Equals(pTank) = False) Then
            For Each pControl As Control In xTankContainer.Controls
                If TypeOf (pControl) Is SmallTankPressView Then
                    Dim pTView As SmallTankPressView = CType(pControl, SmallTankPressView)
                    If pTView.mTank.Equals(pTank) Then
                        _CurrentTankView = pTView
                        If Me.Visible Then
                            Me.xTankContainer.ScrollControlIntoView(_CurrentTankView)
                        End If
                        Exit Sub
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub contextCommand()
        MyHub.mModuleMainForm.xMenuGaugeAccess.Command = xCmdGaugeAccess
    End Sub

    Private Sub xClose_Click(sender As Object, e As EventArgs) Handles xClose.Click
        Me.Close()
    End Sub

    Private Sub _MyEvent_eTMEvent(sender As Object, e As TMEventArgs) Handles _MyEvent.eTMEvent
        ' Only the tank-reload event is acted on; every other event kind is ignored.
        If e.mEvent = DalnoLix.Entity.EnumTankMonitor.EnumTMEvents.mTankReload Then
            Me.showTanks()
        End If
    End Sub
    Private Sub _GlobalEvent_eUserRightChange(sender As Object, e As EventArgs) Handles _GlobalEvent.eUserRightChange
        ' On a foreign thread, the handler re-queues itself on the UI thread with BeginInvoke and
        ' returns; the queued call then runs checkControl.
        If Me.InvokeRequired Then
            Dim pHandler As EventHandler = AddressOf _GlobalEvent_eUserRightChange
            Me.BeginInvoke(pHandler, {sender, e})
            Exit Sub
        End If
        checkControl()
    End Sub

    Private Sub _GlobalEvent_globalStatusChange(ByVal sender As Object, ByVal e As GlobalStatusChangedEventArgs) Handles _GlobalEvent.globalStatusChange
        ' Returns before any marshalling when the form is disposed or hidden.
        If Me.IsDisposed Then Exit Sub
        If Me.Visible = False Then Exit Sub

        If Me.InvokeRequired Then
            Dim pHandler As New _GlobalEvent_globalStatusChangeCaller(AddressOf _GlobalEvent_globalStatusChange)
            Me.BeginInvoke(pHandler, {sender, e})
            Exit Sub
        End If

    End Sub

    Private Sub checkControl()
        If Not MyHub.mBase.mGlobalProperty.mSystemConfigOK OrElse Not MyHub.mBase.mLocalIsServer Then
            xCmdGaugeAccess.Enabled = False
        Else
            xCmdGaugeAccess.Enabled = True
        End If
        xCmdGaugeAccess.Enabled = xCmdGaugeAccess.Enabled AndAlso MyHub.mBase.mUserManager.mRightManager.checkPurview("DalnoLix.TankMonitor.Access.GaugeAccess")
    End Sub

    ''' <summary>
    ''' Matches the globalStatusChange signature so BeginInvoke can call the handler again with
    ''' typed arguments.
    ''' </summary>
    Private Delegate Sub _GlobalEvent_globalStatusChangeCaller(ByVal sender As Object, ByVal e As GlobalStatusChangedEventArgs)
End Class
