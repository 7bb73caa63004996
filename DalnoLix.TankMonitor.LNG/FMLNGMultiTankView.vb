' Shows each tank passed by the tank view's filter as its own UCLNGTank control inside
' xTankContainer, and tracks which view is selected. On load the form takes the shared event
' sources from MyHub and builds the views. A later filter-change event rebuilds them, clearing any
' old views first. A click scrolls a tank view into view, and a double click also asks the tank
' view module for its single-tank display. On activation and on each user-right change, the gauge
' access command is enabled or disabled from the system config, the server role and the user's
' purview.
Imports DalnoLix
Imports DalnoLix.Entity
Imports DalnoLix.Entity.EnumTankMonitor
Imports DalnoLix.Entity.EnumTank
Imports DalnoLix.TankMonitor
Imports Lorvinix.ShareModuleV103.UIShareModule


Public Class FMLNGMultiTankView
    Inherits DalnoLix.MaxFormBase

    ''' <summary>
    ''' Assigned in Load and set to Nothing on close; because it is WithEvents, each assignment
    ''' attaches or detaches the Handles-bound user-right handler.
    ''' </summary>
    Private WithEvents _GlobalEvent As DalnoLix.GlobalEvent

    ''' <summary>
    ''' Same WithEvents lifecycle as _GlobalEvent; it delivers the filter-change events that rebuild
    ''' the views.
    ''' </summary>
    Private WithEvents _MyEvent As MyEvent
    ''' <summary>
    ''' The view last selected by the user; showTanks sets it only when no view is held yet.
    ''' </summary>
    Private _CurrentTankView As UCLNGTank
    Private _Tank As TankBase

    ''' <summary>
    ''' 显示罐
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub showTanks()
        ' Rebuilding on top of existing views would duplicate them, so the old views are unhooked
        ' and disposed first.
        If xTankContainer.Controls.Count > 0 Then
            clearTankView()
        End If

        Dim rGenerator As New Random
        Dim pWidth As Integer = 103
        Dim pMax As Double = Double.MinValue
        Dim pMin As Double = Double.MaxValue
        Dim pTankView As UCLNGTank


        Try
            For Each pTank As TankBase In MyHub.mModuleMain.mTankView.mTankFileter.getFilterTankDict().Values

                ' Makes sure the module has a current tank: when none is set, the first filtered
                ' tank becomes current.
                If MyHub.mModuleMain.mTankView.mCurrentTank Is Nothing Then
                    MyHub.mModuleMain.mTankView.changCurrentTank(pTank, False)
                End If

                pTankView = New UCLNGTank
                pTankView.mTank = pTank
                pTankView.Name = pTank.mTankName


                ' These handlers must be removed again in clearTankView before the view is
                ' disposed.
                AddHandler pTankView.eTankSelected, AddressOf pTank_eTankSelected
                AddHandler pTankView.eTankDoubleSelected, AddressOf pTank_eTankDoubleSelected

                xTankContainer.Controls.Add(pTankView)
                If _CurrentTankView Is Nothing Then
                    _CurrentTankView = pTankView
                End If
                pTankView.ContextMenuStrip = MyHub.mModuleMainForm.xMenuStripTank
                ' Tracks the largest and smallest configured volume, e.g. volumes 500 and 2000
                ' leave pMin at 500 and pMax at 2000.
                pMax = Math.Max(pTank.mConfig.fVolume, pMax)
                pMin = Math.Min(pTank.mConfig.fVolume, pMin)
            Next
        Catch ex As Exception
            ' An exception ends the loop, so tanks after the failing one get no view; the error is
            ' logged and not rethrown.
            MyHub.mBase.mDebugLog.writerDebugError("FrmMultiTankView.showTanks", ex, "mMutexBaseTank")
        End Try
    End Sub
    ''' <summary>
    ''' 清除罐显示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub clearTankView()
        For Each pControl As Control In xTankContainer.Controls
            If TypeOf pControl Is UCLNGTank Then
                Dim pTankView As UCLNGTank = pControl
                Dim pTank As TankBase = pTankView.mTank
                ' Handlers are detached before disposeMe, so the form holds no delegates on the
                ' discarded view and gets no events from it.
                RemoveHandler pTankView.eTankSelected, AddressOf pTank_eTankSelected
                RemoveHandler pTankView.eTankDoubleSelected, AddressOf pTank_eTankDoubleSelected
                pTankView.disposeMe()
            End If
        Next
        ' Also removes any controls that are not UCLNGTank, which the loop above did not dispose.
        xTankContainer.Controls.Clear()
    End Sub

    Private Sub pTank_eTankDoubleSelected(ByVal sender As Object, ByVal e As TankEventArgs)
        ' Selects the view first, then switches the module to its single-tank display.
        showSelected(sender)
        MyHub.mModuleMain.mTankView.showSingleView()
    End Sub
    Private Sub pTank_eTankSelected(ByVal sender As Object, ByVal e As TankEventArgs)
        showSelected(sender)
    End Sub

    ''' <summary>
    ''' 选中罐并滚动到可见位置
    ''' </summary>
    ''' <param name="pTankView"></param>
    ''' <remarks></remarks>
    Private Sub showSelected(ByVal pTankView As UCLNGTank)
        _CurrentTankView = pTankView
        xTankContainer.ScrollControlIntoView(_CurrentTankView)
    End Sub


    Private Sub FrmMultiTankView_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' In multi-view mode the window state is left alone; otherwise the form is maximised.
        If MyHub.mBase.mGlobalProperty.mMultiView Then
        Else
            Me.WindowState = FormWindowState.Maximized
        End If
        contextCommand()
        '如果非数据库服务器禁用设置菜单
        '如果数据库不合法，禁用设置菜单
        checkControl()
    End Sub

    Private Sub FrmMultiTankView_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposes the tank views, then drops both event sources so their Handles-bound handlers
        ' stop firing on a closed form.
        clearTankView()
        _MyEvent = Nothing
        _GlobalEvent = Nothing
    End Sub

    Private Sub FrmMultiTankView_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub FrmMultiTankView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        _GlobalEvent = MyHub.mBase.mGlobalEvent
        _MyEvent = MyHub.mModuleMain.mEvent
        showTanks()
    End Sub
    Private Sub contextCommand()
    End Sub

    Private Sub xClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim f As Form = New FMTEst
        f.ShowDialog()
        f.Close()
    End Sub

    Private Sub _MyEvent_eTMEvent(ByVal sender As Object, ByVal e As TMEventArgs) Handles _MyEvent.eTMEvent
        ' Only a change of the tank filter rebuilds the views. Other events are ignored.
        If e.mEvent = EnumTankMonitor.EnumTMEvents.eFilterChange Then
            showTanks()
        End If
    End Sub

#Region "检查"
    ''' <summary>
    ''' 检查按钮启用禁用
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub checkControl()
        '如果非数据库服务器禁用设置菜单
        '如果数据库不合法，禁用设置菜单
        If Not MyHub.mBase.mGlobalProperty.mSystemConfigOK OrElse Not MyHub.mBase.mLocalIsServer Then
            ' The gauge access command needs both a valid system config and this machine acting as
            ' the server.
            xCmdGaugeAccess.Enabled = False
        Else
            xCmdGaugeAccess.Enabled = True
        End If

        ' Even when the first check passes, the user must also hold the gauge access purview.
        xCmdGaugeAccess.Enabled = xCmdGaugeAccess.Enabled AndAlso MyHub.mBase.mUserManager.mRightManager.checkPurview("DalnoLix.TankMonitor.Access.GaugeAccess")
    End Sub

    Private Sub _GlobalEvent_eUserRightChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles _GlobalEvent.eUserRightChange
        ' Skipped while the form is disposed or hidden; Activated runs checkControl again when the
        ' form is shown.
        If Not IsDisposed AndAlso Visible Then
            If InvokeRequired Then
                Dim d As New EventHandler(AddressOf _GlobalEvent_eUserRightChange)
                ' The event may be raised on another thread, so the same handler is posted to the
                ' UI thread, where it runs checkControl.
                Me.BeginInvoke(d, New Object() {sender, e})
            Else
                checkControl()
            End If
        End If
    End Sub
#End Region

    Private Sub xTankContainer_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles xTankContainer.MouseDoubleClick

    End Sub

End Class
