' Edits a tank's real-time configuration in a dialog: a tank tree chooses the tank, and a tab
' strip holds one settings page for each area the user has rights to. The tabs are rebuilt
' whenever the tank changes. Each page's user control is created only when its tab is first
' clicked, and is then kept in _UserControlList. Every page raises changed into controlChanged,
' which enables Apply and OK once loading has finished and all created pages report ready. Saving
' writes each created page and then saves, refreshes and logs the tank; run must call showTree,
' showUserControl and bindEvent in that order.
Imports DalnoLix.Entity

''' <summary>
''' The page list only ever holds pages whose tabs were clicked for the current tank, so checkReady,
''' loadData and saveData cover those pages alone.
''' </summary>
Public Class FMTankParameter

    Inherits MaxFormBase




#Region "罐组件相关定义"

    ''' <summary>
    ''' 所有控件集合
    ''' </summary>
    ''' <remarks></remarks>
    Private _UserControlList As New List(Of DalnoLix.ITankFormPart)

#End Region

    ''' <summary>
    ''' Index of the last tab whose page was created; -1 means none yet, and showUserControl clamps
    ''' it into range before use.
    ''' </summary>
    Private _lastTabIndex As Integer = -1
    ''' <summary>
    ''' Name of that same tab, used in preference to the index when tabs are rebuilt.
    ''' </summary>
    Private _lastTabName As String

    ''' <summary>
    ''' Fixed identifier for this form, handed to the tank tree in showTree.
    ''' </summary>
    Private _MyClassGID As Guid = New Guid("{6944CF76-56B2-4407-86BF-EDB682820347}")
    ''' <summary>
    ''' Tank being edited; it stays Guid.Empty until set through mTankGID or filled in by the Load
    ''' handler.
    ''' </summary>
    Private _CurrentGID As Guid = Guid.Empty
    ''' <summary>
    ''' Reset at the start of each saveData and set when saveData catches an error, so xOK_Click can
    ''' keep the dialog open.
    ''' </summary>
    Private _saveFailed As Boolean = False

#Region "实现 ITankFormPartContainer"

    ''' <summary>
    ''' Setting this before the form loads chooses the tank to open on; after load it only passes
    ''' the new identifier to pages already created and does not rebuild the tabs.
    ''' </summary>
    Public Property mTankGID As System.Guid
        Get
            Return _CurrentGID
        End Get
        Set(ByVal value As System.Guid)
            _CurrentGID = value
            If Not _UserControlList Is Nothing AndAlso _UserControlList.Count > 0 Then
                _UserControlList.ForEach(Sub(p) p.mTankGID = value)
            End If
        End Set
    End Property

#End Region

    Private Sub FMTankParameter_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

        disposeMe()

    End Sub

    Private Sub FMTankParameter_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Set when closing starts; the disposal work itself happens in the FormClosed and Disposed
        ' handlers.
        mHalt = True

    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get

            Dim xParams As System.Windows.Forms.CreateParams = MyBase.CreateParams
            ' The window is created with the main application form's window handle as its parent.
            xParams.Parent = MyHub.globalMainFormAdapter.getForm.Handle

            Return xParams
        End Get
    End Property

#Region "启动关闭"

    Private Sub FMTankParameter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Without an identifier given through mTankGID, the form opens on the tank currently
        ' selected in the main tank view.
        If _CurrentGID.Equals(Guid.Empty) Then
            _CurrentGID = MyHub.mModuleMain.mTankView.mCurrentTank.mGID
        End If

        run()
        ' Set only after run, so changed events raised while the first page loads reach
        ' checkControl with mLoaded False and leave Apply and OK disabled.
        mLoaded = True

    End Sub

    Private Sub showTree()

        xTankTree.init(_MyClassGID, _CurrentGID, DalnoLix.Entity.EMObjectType.Tank, DalnoLix.Entity.EMObjectType.otNone)
        xTankTree.run()

    End Sub

#End Region

#Region "装载 UI 组件"

    Private Sub clearUserControls()

        If Not _UserControlList Is Nothing Then
            If (_UserControlList.Count > 0) Then
                ' Each page is cast to IDisposable, so every ITankFormPart put in the list must
                ' implement it or the cast throws.
                _UserControlList.ForEach(Sub(p) CType(p, IDisposable).Dispose())
            End If
            _UserControlList.Clear()
        End If
    End Sub

    Private Sub clearTabItems()

        If Not xSuperTabControl Is Nothing Then
            If (xSuperTabControl.Tabs.Count > 0) Then
                For Each xTabItem As DevComponents.DotNetBar.BaseItem In xSuperTabControl.Tabs
                    xTabItem.Dispose()
                Next
                xSuperTabControl.Tabs.Clear()
            End If
        End If
    End Sub

    Private Sub showUserControl()

        ' Old tabs and pages are discarded without saving, so switching tanks drops any edits that
        ' were not applied.
        clearTabItems()
        clearUserControls()

        Dim xCurrentTank As TankBase = getCurrentTank()
        ' When no tank matches the identifier, the form is left with no tabs at all.
        If xCurrentTank Is Nothing Then Exit Sub

        '罐状态设置
        If MyHub.mBase.mUserManager.mRightManager.checkPurview("DalnoLix.TankMonitor.Base.RealConfig.Status") Then
            '罐状态参数
            Dim xTankStatusTab As DevComponents.DotNetBar.SuperTabItem = Me.xSuperTabControl.CreateTab("罐状态设置")
            xTankStatusTab.Name = "UCTankStatus"
            AddHandler xTankStatusTab.Click, AddressOf showTankStatusControl
        End If
        '流速设置
        If MyHub.mBase.mUserManager.mRightManager.checkPurview("DalnoLix.TankMonitor.Base.RealConfig.Flow") Then
            Dim xTankFlowTab As DevComponents.DotNetBar.SuperTabItem = Me.xSuperTabControl.CreateTab("流速设置")
            xTankFlowTab.Name = "UCTankFlowOption"
            AddHandler xTankFlowTab.Click, AddressOf showFlowControl
        End If
        '产品和密度
        If MyHub.mBase.mUserManager.mRightManager.checkPurview("DalnoLix.TankMonitor.Base.RealConfig.ProductAndDensity") Then
            Dim xTankProductTab As DevComponents.DotNetBar.SuperTabItem = Me.xSuperTabControl.CreateTab("产品和密度")
            xTankProductTab.Name = "UCProductCalcOptions"
            AddHandler xTankProductTab.Click, AddressOf showProductControl
        End If

        '料位/液位算法
        If MyHub.mBase.mUserManager.mRightManager.checkPurview("DalnoLix.TankMonitor.Base.RealConfig.CalcOptions") Then
            Dim xTankCalcOption As DevComponents.DotNetBar.SuperTabItem = Me.xSuperTabControl.CreateTab("罐计算参数配置")
            xTankCalcOption.Name = "UCTankCalcOptionsV2"
            AddHandler xTankCalcOption.Click, AddressOf showTankCalcOptionControl
        End If

        '罐数据来源配置
        If MyHub.mBase.mUserManager.mRightManager.checkPurview("DalnoLix.TankMonitor.Base.RealConfig.SourceConfig") Then

            ' The source selection page is offered only when the tank has more than one gauge.
            If xCurrentTank.gaugeCount > 1 Then
                Dim xSelectSourceGauge As DevComponents.DotNetBar.SuperTabItem = Me.xSuperTabControl.CreateTab("罐数据来源配置")
                xSelectSourceGauge.Name = "UCSelectSourceGauge"
                AddHandler xSelectSourceGauge.Click, AddressOf showSelectSourceGaugeControl
            End If
        End If

        'HIMS
        If Not xCurrentTank Is Nothing Then

            ' The Hims page needs both a Hims density measurement on the tank and the same
            ' ProductAndDensity right as the product page.
            If xCurrentTank.haveDensityMeasureType(EnumTankMonitor.EMDensityMeasureType.Hims) AndAlso MyHub.mBase.mUserManager.mRightManager.checkPurview("DalnoLix.TankMonitor.Base.RealConfig.ProductAndDensity") Then
                Dim xTankHims As DevComponents.DotNetBar.SuperTabItem = Me.xSuperTabControl.CreateTab("Hims密度")
                xTankHims.Name = "UCHimsOptions"
                AddHandler xTankHims.Click, AddressOf showHimsControl
            End If
        End If

        '其他设置
        If MyHub.mBase.mUserManager.mRightManager.checkPurview("DalnoLix.TankMonitor.Base.RealConfig.PressOptions") Then
            Dim xOtherFilterOption As DevComponents.DotNetBar.SuperTabItem = Me.xSuperTabControl.CreateTab("其他设置")
            xOtherFilterOption.Name = "UCOtherFilterOption"
            AddHandler xOtherFilterOption.Click, AddressOf otherFilterOptionControl
        End If

        If xSuperTabControl.Tabs.Count > 0 Then
            ' Restoring by name comes first because the set of tabs differs between tanks (the
            ' source and Hims tabs are conditional), so a stored index could point at a different
            ' page.
            If Not String.IsNullOrEmpty(_lastTabName) AndAlso xSuperTabControl.Tabs.Contains(_lastTabName) Then
                xSuperTabControl.Tabs(_lastTabName).RaiseClick()
            Else
                ' Example: on first load _lastTabIndex is -1, and with 4 tabs Min(-1, 3) = -1 and
                ' Max(-1, 0) = 0, the first tab; a stored index of 6 with 4 tabs becomes 3.
                _lastTabIndex = Math.Max(Math.Min(_lastTabIndex, xSuperTabControl.Tabs.Count - 1), 0)
                ' RaiseClick runs the tab's handler, and that handler is what creates the page for
                ' the tab shown on entry.
                xSuperTabControl.Tabs(_lastTabIndex).RaiseClick()
            End If
        End If

    End Sub

    ''' <summary>
    ''' 打开界面时的检查
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)

        ' Both buttons are disabled first and re-enabled only when loading is finished, the call
        ' reports a change and every created page is ready; a call with pIsChange False always
        ' leaves them disabled.
        xApplay.Enabled = False
        xOK.Enabled = False

        If Not mLoaded Then Exit Sub

        If pIsChange AndAlso checkReady() Then
            xApplay.Enabled = True
            xOK.Enabled = True
        End If
    End Sub

    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean

        ' Each entry is used as IMMSControl; the first page that is not ready stops the loop with
        ' False, and an empty list gives True.
        For Each xUserControl As DalnoLix.IMMSControl In _UserControlList

            If Not xUserControl.checkReady() Then
                Return False
            End If

        Next
        Return True
    End Function

    Public Sub loadData()

        If Not _UserControlList Is Nothing AndAlso _UserControlList.Count > 0 Then
            ' Reloads only the pages created so far.
            _UserControlList.ForEach(Sub(p) p.loadData())
        End If
    End Sub

    Property mLoaded As Boolean

    Public Sub saveData(ByVal pSaveToStorage As Boolean)

        Dim xTank As TankBase = MyHub.mModuleMain.mTankFarm.getTank(_CurrentGID)
        _saveFailed = False

        Try

            If Not _UserControlList Is Nothing AndAlso _UserControlList.Count > 0 Then
                ' Every created page saves first, receiving pSaveToStorage unchanged; the tank
                ' save, refresh and user log run only if none of the pages threw.
                _UserControlList.ForEach(Sub(p) p.saveData(pSaveToStorage))
            End If

            xTank.save()

            xTank.refreshContext()

            MyHub.mBase.mAppLog.addUserLog(Of DalnoLix.Entity.Config_Tank)(DalnoLix.Contracts.Base.EMLogType.Update, MyHub.mModuleMain.getExtendKey, "修改罐" + xTank.mTankName + "的实时参数", xTank.mConfig)

        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "FMTankParameter.saveData")
            ' The error is reported here and not rethrown; _saveFailed tells callers such as
            ' xOK_Click that the save did not succeed.
            _saveFailed = True
            ' The tank name is guarded because xTank may be Nothing when no tank matches
            ' _CurrentGID.
            MsgBox("修改罐" + If(xTank Is Nothing, "", xTank.mTankName) + "的实时参数出现错误" + ex.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
        End Try
    End Sub

    Private Function getCurrentTank() As TankBase

        Return MyHub.mModuleMain.mTankFarm.getTank(_CurrentGID)

    End Function

    Private Sub xApplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xApplay.Click
        saveData(True)

        If Not _UserControlList Is Nothing AndAlso _UserControlList.Count > 0 Then
            '应用后再检查Ready，解决单位题目问题
            _UserControlList.ForEach(Sub(p) p.checkReady())
        End If
        ' Passing False disables Apply and OK whether or not the save worked, until a page raises
        ' changed again.
        checkControl(sender, False)
    End Sub

    Private Sub xOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xOK.Click
        saveData(True)

        ' The dialog stays open when saveData reported an error.
        If _saveFailed Then Exit Sub

        ' Setting DialogResult closes the form when it is shown modally.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub xCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' 子控件发生变化时，虽然不用提示整个界面，但是按钮还是要启动的
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub controlChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        checkControl(sender, True)

    End Sub

#End Region

#Region "各Tab页面"

    Private Sub showTankStatusControl(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Every tab handler follows the same pattern: ignore hidden tabs, build the page only once
        ' per tab, bind it to the current tank, wire changed, add it to the list and remember the
        ' tab.
        Dim xTab As DevComponents.DotNetBar.SuperTabItem = CType(sender, DevComponents.DotNetBar.SuperTabItem)

        If Not xTab.Visible Then Return

        ' A tab that already hosts its page returns here, so the remembered tab is updated only
        ' when a page is first created.
        If xTab.AttachedControl.Controls.Count > 0 Then Exit Sub

        Dim xControl As New UCTankStatus With {.mTankGID = _CurrentGID}

        ' This page is loaded explicitly after its tank is set; the Hims, calculation and source
        ' pages get only mTankGID.
        xControl.loadData()
        xControl.Dock = DockStyle.Fill

        AddHandler xControl.changed, AddressOf controlChanged

        xTab.AttachedControl.Controls.Add(xControl)
        _UserControlList.Add(xControl)

        xSuperTabControl.SelectedTab = xTab
        _lastTabIndex = xSuperTabControl.SelectedTabIndex
        _lastTabName = xTab.Name

    End Sub

    Private Sub showFlowControl(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim xTab As DevComponents.DotNetBar.SuperTabItem = CType(sender, DevComponents.DotNetBar.SuperTabItem)
        If Not xTab.Visible Then Return

        If xTab.AttachedControl.Controls.Count > 0 Then Exit Sub

        Dim xControl As New UCTankFlowOption With {.mTankGID = _CurrentGID}

        xControl.loadData()
        xControl.Dock = DockStyle.Fill

        AddHandler xControl.changed, AddressOf controlChanged

        xTab.AttachedControl.Controls.Add(xControl)
        _UserControlList.Add(xControl)

        xSuperTabControl.SelectedTab = xTab
        _lastTabIndex = xSuperTabControl.SelectedTabIndex
        _lastTabName = xTab.Name

    End Sub

    Private Sub showProductControl(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim xTab As DevComponents.DotNetBar.SuperTabItem = CType(sender, DevComponents.DotNetBar.SuperTabItem)
        If Not xTab.Visible Then Return

        If xTab.AttachedControl.Controls.Count > 0 Then Exit Sub

        Dim xControl As New UCProductCalcOptions

        ' The product page takes the tank through setObject instead of mTankGID.
        xControl.setObject(_CurrentGID)
        xControl.Dock = DockStyle.Fill

        AddHandler xControl.changed, AddressOf controlChanged

        xTab.AttachedControl.Controls.Add(xControl)
        _UserControlList.Add(xControl)

        xSuperTabControl.SelectedTab = xTab
        _lastTabIndex = xSuperTabControl.SelectedTabIndex
        _lastTabName = xTab.Name

    End Sub

    Private Sub showHimsControl(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim xTab As DevComponents.DotNetBar.SuperTabItem = CType(sender, DevComponents.DotNetBar.SuperTabItem)
        If Not xTab.Visible Then Return

        If xTab.AttachedControl.Controls.Count > 0 Then Exit Sub

        Dim xControl As New UCHimsOptions With {.mTankGID = _CurrentGID}

        xControl.Dock = DockStyle.Fill

        AddHandler xControl.changed, AddressOf controlChanged

        xTab.AttachedControl.Controls.Add(xControl)
        _UserControlList.Add(xControl)

        xSuperTabControl.SelectedTab = xTab
        _lastTabIndex = xSuperTabControl.SelectedTabIndex
        _lastTabName = xTab.Name

    End Sub

    Private Sub showTankCalcOptionControl(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim xTab As DevComponents.DotNetBar.SuperTabItem = CType(sender, DevComponents.DotNetBar.SuperTabItem)
        If Not xTab.Visible Then Return
        If xTab.AttachedControl.Controls.Count > 0 Then Exit Sub

        Dim xControl As New UCTankCalcOptionsV2 With {.mTankGID = _CurrentGID}

        xControl.Dock = DockStyle.Fill

        AddHandler xControl.changed, AddressOf controlChanged

        xTab.AttachedControl.Controls.Add(xControl)
        _UserControlList.Add(xControl)

        xSuperTabControl.SelectedTab = xTab
        _lastTabIndex = xSuperTabControl.SelectedTabIndex
        _lastTabName = xTab.Name

    End Sub

    Private Sub otherFilterOptionControl(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim xTab As DevComponents.DotNetBar.SuperTabItem = CType(sender, DevComponents.DotNetBar.SuperTabItem)
        If Not xTab.Visible Then Return

        If xTab.AttachedControl.Controls.Count > 0 Then Exit Sub

        Dim xControl As New UCOtherFilterOption With {.mTankGID = _CurrentGID}

        xControl.Dock = DockStyle.Fill

        ' Loaded after Dock is set, unlike the status and flow pages, which load before it.
        xControl.loadData()

        AddHandler xControl.changed, AddressOf controlChanged

        xTab.AttachedControl.Controls.Add(xControl)
        _UserControlList.Add(xControl)

        xSuperTabControl.SelectedTab = xTab
        _lastTabIndex = xSuperTabControl.SelectedTabIndex
        _lastTabName = xTab.Name

    End Sub

    Private Sub showSelectSourceGaugeControl(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim xTab As DevComponents.DotNetBar.SuperTabItem = CType(sender, DevComponents.DotNetBar.SuperTabItem)
        If Not xTab.Visible Then Return

        If xTab.AttachedControl.Controls.Count > 0 Then Exit Sub

        Dim xControl As New UCSelectSourceGauge With {.mTankGID = _CurrentGID}

        xControl.Dock = DockStyle.Fill

        AddHandler xControl.changed, AddressOf controlChanged

        xTab.AttachedControl.Controls.Add(xControl)
        _UserControlList.Add(xControl)

        xSuperTabControl.SelectedTab = xTab
        _lastTabIndex = xSuperTabControl.SelectedTabIndex
        _lastTabName = xTab.Name

    End Sub

#End Region

#Region "IUCRun 实现"

    Public Sub bindEvent()

        ' Only the tree's selection event is wired here; each page's changed event is wired as the
        ' page is created.
        AddHandler xTankTree.eSelected, AddressOf tankSelected

    End Sub

    Public Sub breakEvent()

        RemoveHandler xTankTree.eSelected, AddressOf tankSelected

    End Sub

    Public Sub disposeMe()

        ' Runs from both FormClosed and Disposed; after the first pass _UserControlList is
        ' Nothing, which clearUserControls checks for.
        breakEvent()

        clearTabItems()
        clearUserControls()

        _UserControlList = Nothing

    End Sub

    Public Sub run()

        ' The tree is built before bindEvent, so selections it raises while building do not reach
        ' tankSelected; checkControl below runs before mLoaded is set and only disables the
        ' buttons.
        showTree()
        showUserControl()
        bindEvent()

        checkControl(Me, False)

    End Sub

#End Region

#Region "树结构事件"

    ''' <summary>
    ''' Set True by the FormClosing handler.
    ''' </summary>
    Property mHalt As Boolean
    Private Sub tankSelected(ByVal sender As Object, ByVal e As DalnoLix.TankMonitor.TankTreeEventArgs)

        Try

            ' Only tank nodes switch the form; the field is set directly rather than through
            ' mTankGID because showUserControl throws away and rebuilds every page anyway.
            If (e.mObjectType = DalnoLix.Entity.EMObjectType.Tank) Then
                _CurrentGID = e.mObjectGID
                showUserControl()
            End If

        Catch ex As Exception
            ' Errors while rebuilding the pages are only logged, leaving whatever tabs were built
            ' before the failure.
            MyHub.mBase.mDebugLog.writerError(Me, ex)
        End Try
    End Sub

#End Region

#Region ""

    Private Sub xTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTest.Click

    End Sub


#End Region

    Private Sub FMTankParameter_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' disposeMe runs again when the form's Disposed event follows.
        disposeMe()

    End Sub

End Class
