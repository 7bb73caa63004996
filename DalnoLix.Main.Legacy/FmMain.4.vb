' Adds the main window's hosting services. Panels, ribbon content, status-bar items, MDI children
' and the caption are supplied by other code, and add-in toolbars are built from JSON layout
' definitions. Every public entry point first checks InvokeRequired and re-invokes itself on the
' form's UI thread, so callers may use any thread. Bottom and left dock items are keyed by the
' control's Name plus "Dock". The add, show, hide and remove methods for one control must all see
' the same Name. The ribbon bars created for add-ins and the status-bar items taken from other
' bars are tracked in fields so later removal or shutdown can find them again.
Option Explicit On
Imports DalnoLix.Main.ElbeniaGlobal
Imports DalnoLix.Main.ElbeniaGlobal.EnumManager
Imports DevComponents.DotNetBar
Imports DalnoLix.ShareModuleV104
Imports DalnoLix.Main.Base
Imports System.Windows.Forms
Imports System.Collections.ObjectModel
Imports Newtonsoft.Json
Imports Lorvinix.ShareModuleV103
Partial Public Class FMMain
    Inherits DevComponents.DotNetBar.OfficeForm
    Implements DalnoLix.ShareModuleV104.IMDIForm

    ''' <summary>
    ''' Maps a Bar's Name joined with its hash code to the items copied from it into xBarStatus, so
    ''' removal takes out exactly that set. For example, a bar named "barA" with hash 123 gets the
    ''' key "barA123". Registering the same Bar twice makes Dictionary.Add throw on the duplicate
    ''' key.
    ''' </summary>
    Private _barContainerCache As New Dictionary(Of String, List(Of BaseItem))

#Region "FUNCTION&SUB"

    ''' <summary>
    ''' Shutdown order: the restart flag is read first, and the property-change handler and both
    ''' timers are turned off before GlobalManager.systemClose, so callbacks stop reaching the form
    ''' while it is torn down. The dock panels and the form are disposed after that.
    ''' </summary>
    Private Sub FmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim mRestart As Boolean = mBase.mRestartFlag
        Try

            _GlobalEvent = Nothing
            If mBase.mGlobalProperty Is Nothing = False Then
                RemoveHandler mBase.mGlobalProperty.PropertyChanged, AddressOf globalPropertyChanged
            End If
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.mReadyStatus, "系统开始退出")
            xTimerCheckComm.Enabled = False
            xTimerShowTime.Enabled = False
            GlobalManager.systemClose()
            disposeMyControls()

            disposeMe()

            Application.Exit()

        Catch ex As Exception
            ' A failure in any cleanup step only shows its message; the Finally block still runs,
            ' so the process ends or restarts whatever happened.
            MsgBox(ex.Message)

        Finally
            ' The restart decision uses the flag value captured when closing began.
            If mRestart = True Then
                Application.Restart()
            Else
                destoryApp()
            End If
        End Try
    End Sub

    Private Sub destoryApp()
        If Me Is Nothing = True Then
            End
        Else
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' Acts as a toggle: a minimized or hidden window comes back maximized and focused, and any
    ''' other state minimizes it.
    ''' </summary>
    Private Sub xNotifyIcon1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        '显示窗体
        If Me.WindowState = FormWindowState.Minimized OrElse Me.Visible = False Then
            Me.WindowState = FormWindowState.Maximized
            Me.Visible = True
            Me.Activate()
        Else '隐藏窗体
            Me.WindowState = FormWindowState.Minimized
        End If
    End Sub

    ''' <summary>
    ''' initMyControls must run after InitializeComponent, because it walks the controls the
    ''' designer placed on xDockBarLeft.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        initMyControls()

    End Sub

    ''' <summary>
    ''' 底部dock control
    ''' </summary>
    ''' <param name="pControl"></param>
    ''' <param name="pInit">是否初始化添加,有些事件需要不显示</param>
    ''' <remarks></remarks>
    Public Sub addBottomDockControl(ByVal pControl As System.Windows.Forms.UserControl, ByVal pInit As Boolean) Implements DalnoLix.HostSide.IMainDockContainer.addBottomDockControl

        ' On a worker thread the call is re-run through Invoke with the same arguments, and the
        ' early exit keeps the body from also running on the wrong thread.
        If Me.InvokeRequired = True Then ''确定是否需要使用invoke 不然会出现创建控件的线程与使用控件的不是同一个线程的情况
            Dim d As New Action(Of System.Windows.Forms.UserControl, Boolean)(AddressOf addBottomDockControl)
            ' 若调用线程不是创建线程,使用invoke保证控件使用的是创建线程
            Me.Invoke(d, New Object() {pControl, pInit})
            Exit Sub

        End If
        ' A Nothing control is ignored. For a real one the key is Name + "Dock", so a control
        ' named "ucLog" is stored as "ucLogDock".
        If pControl Is Nothing = True Then Exit Sub
        Dim mControlName As String = pControl.Name + "Dock"
        If xDockBarBottom.Items.Contains(mControlName) Then

            ' An existing entry with the same key is removed first, which disposes the control it
            ' was hosting unless that is the control being added again.
            Dim mOldContainer As DockContainerItem = TryCast(xDockBarBottom.Items(mControlName), DockContainerItem)
            If mOldContainer Is Nothing = False AndAlso mOldContainer.Control Is pControl Then mOldContainer.Control = Nothing
            ' This goes through the same path as a normal removal, which may hide the bar if this
            ' was its only visible item. The bar is shown again below only when pInit is False.
            Call removeBottomDockControl(mControlName)

        End If
        ' The control's Tag becomes the container item's text.
        Dim mContainer As New DockContainerItem(mControlName, pControl.Tag)
        mContainer.Control = pControl
        xDockBarBottom.Items.Add(mContainer)
        ' Layout is recalculated before selection so the new tab exists in the bar's layout when
        ' it is made current.
        xDockBarBottom.RecalcLayout()
        xDockBarBottom.SelectedDockContainerItem = xDockBarBottom.Items.Item(mControlName)
        ' With pInit True the item is registered and selected but the bar stays as it was, for
        ' panels that should not appear yet.
        If pInit = False Then
            xDockBarBottom.Show()
        End If

    End Sub

    ''' <summary>
    ''' Unlike addBottomDockControl, an existing entry is only made visible again and is not
    ''' replaced. This overload never calls Show on the bar, so the panel appears only if the bar is
    ''' already shown.
    ''' </summary>
    Public Sub showBottomDockControl(ByVal pControl As System.Windows.Forms.UserControl) Implements DalnoLix.HostSide.IMainDockContainer.showBottomDockControl
        If xDockBarBottom.InvokeRequired = True Then ''确定是否需要使用invoke 不然会出现创建控件的线程与使用控件的不是同一个线程的情况
            Dim d As New Action(Of System.Windows.Forms.UserControl)(AddressOf showBottomDockControl)
            ' 若调用线程不是创建线程,使用invoke保证控件使用的是创建线程
            xDockBarBottom.Invoke(d, New Object() {pControl})
            Exit Sub

        End If
        If pControl Is Nothing = True Then Exit Sub
        Dim mControlName As String = pControl.Name + "Dock"
        If xDockBarBottom.Items.Contains(mControlName) Then

            xDockBarBottom.Items(mControlName).Visible = True

        Else

            Dim mContainer As New DockContainerItem(mControlName, pControl.Tag)
            xDockBarBottom.Items.Add(mContainer)
            mContainer.Control = pControl

        End If
        pControl.Visible = True
        xDockBarBottom.SelectedDockContainerItem = xDockBarBottom.Items(mControlName)
    End Sub

    ''' <summary>
    ''' Callers pass the bare control name; the "Dock" suffix is added here. When marshalled, the
    ''' Object returned by Invoke is converted to Boolean on return.
    ''' </summary>
    Public Function existBottomDockControl(pControlName As String) As Boolean Implements DalnoLix.HostSide.IMainDockContainer.existBottomDockControl
        If Me.InvokeRequired = True Then
            Dim d As New Func(Of String, Boolean)(AddressOf existBottomDockControl)
            Return Me.Invoke(d, New Object() {pControlName})
        Else
            Return xDockBarBottom.Items.Contains(pControlName + "Dock")
        End If
    End Function

    ''' <summary>
    ''' Works only on an entry that already exists. An unknown name does nothing, because no control
    ''' is available to create one. When the entry exists it also shows the bar.
    ''' </summary>
    Public Sub showBottomDockControl(ByVal pControlName As String) Implements DalnoLix.HostSide.IMainDockContainer.showBottomDockControl
        If Me.InvokeRequired = True Then
            Dim d As New Action(Of String)(AddressOf showBottomDockControl)
            Me.Invoke(d, New Object() {pControlName})
            Exit Sub
        End If

        Dim mControlName As String = pControlName + "Dock"
        If xDockBarBottom.Items.Contains(mControlName) Then

            xDockBarBottom.Items(mControlName).Visible = True
            xDockBarBottom.Show()
            xDockBarBottom.SelectedDockContainerItem = xDockBarBottom.Items(mControlName)

        End If

    End Sub

    ''' 移除底部dock control
    Public Sub removeBottomDockControl(ByVal pControl As System.Windows.Forms.UserControl) Implements DalnoLix.HostSide.IMainDockContainer.removeBottomDockControl
        ' The control is hidden and then handed to the private overload, which disposes it. The
        ' control cannot be reused after this call.
        If Me.InvokeRequired = True Then
            Dim d As New Action(Of System.Windows.Forms.UserControl)(AddressOf removeBottomDockControl)
            Me.Invoke(d, New Object() {pControl})
            Exit Sub
        End If
        If pControl Is Nothing = True Then Exit Sub
        Dim mControlName As String = pControl.Name + "Dock"
        pControl.Visible = False
        removeBottomDockControl(mControlName)

    End Sub

    ''' <summary>
    ''' Expects the full key including "Dock", not the bare control name. It disposes the hosted
    ''' control, removes the item, and then hides the bar if no item is left visible.
    ''' </summary>
    Private Sub removeBottomDockControl(ByVal pControlName As String)


        If Me.InvokeRequired Then
            Dim d As New Action(Of String)(AddressOf removeBottomDockControl)
            Me.Invoke(d, New Object() {pControlName})
            Exit Sub
        End If

        ' An empty key does nothing, not even the bar visibility check.
        If String.IsNullOrEmpty(pControlName) Then Exit Sub


        If xDockBarBottom.Items.Contains(pControlName) Then
            Dim mContainer As DockContainerItem = xDockBarBottom.Items(pControlName)
            If mContainer Is Nothing = False AndAlso mContainer.Control Is Nothing = False Then
                mContainer.Control.Dispose()
                mContainer.Control = Nothing
            End If
            xDockBarBottom.Items.Remove(pControlName)
        End If

        If xDockBarBottom.Items.Count = 0 Then
            xDockBarBottom.Hide()
        Else
            ' The first visible item leaves the bar shown. For example, if two items remain and
            ' both are hidden, the loop finishes and the bar is hidden.
            For Each Item As BaseItem In xDockBarBottom.Items
                If Item.Visible = True Then Exit Sub
            Next
            xDockBarBottom.Hide()
        End If

    End Sub

    ''' 隐藏底部dock control
    Public Sub hideBottomDockControl(ByVal pControl As System.Windows.Forms.UserControl) Implements DalnoLix.HostSide.IMainDockContainer.hideBottomDockControl
        ' Only hides: the item and its control stay registered and undisposed, so
        ' showBottomDockControl can bring them back.
        If Me.InvokeRequired = True Then
            Dim d As New Action(Of System.Windows.Forms.UserControl)(AddressOf hideBottomDockControl)
            Me.Invoke(d, New Object() {pControl})
            Exit Sub
        End If
        If pControl Is Nothing = True Then Exit Sub
        pControl.Visible = False
        Dim mControlName As String = pControl.Name + "Dock"

        If xDockBarBottom.Items.Contains(mControlName) Then
            xDockBarBottom.Items(mControlName).Visible = False
        End If
        ' When the bar has no items at all, its visibility is left unchanged here.
        If xDockBarBottom.Items.Count > 0 Then
            For Each Item As BaseItem In xDockBarBottom.Items
                If Item.Visible = True Then Exit Sub
            Next
            xDockBarBottom.Hide()
        End If

    End Sub
    ''' <summary>
    ''' Show control on left dock
    ''' </summary>
    ''' <param name="pControl"></param>
    ''' <remarks></remarks>
    Public Sub addLeftDockControl(ByVal pControl As System.Windows.Forms.UserControl) Implements DalnoLix.HostSide.IMainDockContainer.addLeftDockControl
        ' An already registered control is not added twice; the bar is shown and the item selected
        ' again. A new control is added without showing the bar.
        If Me.InvokeRequired Then
            Dim d As New Action(Of System.Windows.Forms.UserControl)(AddressOf addLeftDockControl)
            Me.Invoke(d, New Object() {pControl})
            Exit Sub
        End If

        Dim mControlName As String = pControl.Name + "Dock"
        If xDockBarLeft.Items.Contains(mControlName) Then
            xDockBarLeft.Show()
        Else
            Dim mContainer As New DockContainerItem(mControlName, pControl.Tag)
            xDockBarLeft.Items.Add(mContainer)
            mContainer.Control = pControl
            xDockBarLeft.RecalcLayout()
        End If
        xDockBarLeft.SelectedDockContainerItem = xDockBarLeft.Items.Item(mControlName)
    End Sub

    ''' <summary>
    ''' Runs in three steps: make sure a tab group named MergeRibbonGroupName exists, make sure the
    ''' target tab exists inside that group, then merge the container's ribbon bars into the ribbon.
    ''' </summary>
    Public Sub addRibbonMergeContainer(pContainer As DevComponents.DotNetBar.RibbonBarMergeContainer) Implements DalnoLix.HostSide.IMainRibbonContainer.addRibbonMergeContainer
        If Me.InvokeRequired = True Then
            Dim d As New Action(Of DevComponents.DotNetBar.RibbonBarMergeContainer)(AddressOf addRibbonMergeContainer)
            Me.Invoke(d, New Object() {pContainer})

        Else
            If Me.xRibbonControl.TabGroups(pContainer.MergeRibbonGroupName) Is Nothing Then
                Dim mRibbonTabGroup As New DevComponents.DotNetBar.RibbonTabItemGroup()
                mRibbonTabGroup.Name = pContainer.MergeRibbonGroupName
                ' Tag is an Object; the emptiness check and the title assignment rely on
                ' late-bound conversion to String.
                If pContainer.Tag Is Nothing = False AndAlso String.IsNullOrEmpty(pContainer.Tag) = False Then
                    mRibbonTabGroup.GroupTitle = pContainer.Tag
                End If

                Me.xRibbonControl.TabGroups.Add(mRibbonTabGroup)

            End If
            ' A tab is created only when a target tab name is given and no ribbon item already has
            ' that name.
            If String.IsNullOrEmpty(pContainer.MergeIntoRibbonTabItemName) = False AndAlso Me.RibbonControl.Items.Contains(pContainer.MergeIntoRibbonTabItemName) = False Then
                Dim mIndex As Integer = -1
                ' A negative MergeRibbonTabItemIndex is passed to CreateRibbonTab as -1.
                If pContainer.MergeRibbonTabItemIndex >= 0 Then
                    mIndex = pContainer.MergeRibbonTabItemIndex
                End If
                Dim mRibbonTabItem As DevComponents.DotNetBar.RibbonTabItem = Me.xRibbonControl.CreateRibbonTab(pContainer.RibbonTabText, pContainer.MergeIntoRibbonTabItemName, mIndex)
                mRibbonTabItem.Group = Me.xRibbonControl.TabGroups(pContainer.MergeRibbonGroupName)
                mRibbonTabItem = Nothing

            End If

            pContainer.MergeRibbonBars(Me.xRibbonControl)
            Me.xRibbonControl.Refresh()
        End If
    End Sub

    Public Sub addRightDockControl(pControl As System.Windows.Forms.UserControl) Implements DalnoLix.HostSide.IMainDockContainer.addRightDockControl


    End Sub

    ''' <summary>
    ''' The Bar's items are first copied into a list. That same list is added to xBarStatus and
    ''' stored in the cache, so removal later finds the identical items.
    ''' </summary>
    Public Sub addStatusBarContainer(pContainer As DevComponents.DotNetBar.Bar) Implements DalnoLix.HostSide.IMainStatusBarContainer.addStatusBarContainer
        If Me.InvokeRequired = True Then
            Dim d As New Action(Of DevComponents.DotNetBar.Bar)(AddressOf addStatusBarContainer)
            Me.Invoke(d, New Object() {pContainer})

        Else
            Dim mList As New List(Of BaseItem)
            Dim mEnumerator As IEnumerator = pContainer.Items.GetEnumerator()
            While mEnumerator.MoveNext()
                mList.Add(TryCast(mEnumerator.Current, BaseItem))
            End While
            Me.xBarStatus.Items.AddRange(mList.ToArray())
            Me._barContainerCache.Add(pContainer.Name & pContainer.GetHashCode, mList)
            Me.xBarStatus.Refresh()
        End If
    End Sub

    Public Sub removeStatusBarContainer(pContainer As DevComponents.DotNetBar.Bar) Implements DalnoLix.HostSide.IMainStatusBarContainer.removeStatusBarContainer
        If Me.InvokeRequired = True Then
            Dim d As New Action(Of DevComponents.DotNetBar.Bar)(AddressOf removeStatusBarContainer)
            Me.Invoke(d, New Object() {pContainer})
        Else
            ' The key is rebuilt from the Bar passed in, so removal only matches the same Bar
            ' instance that was added. An unknown Bar is ignored.
            If Me._barContainerCache.ContainsKey(pContainer.Name & pContainer.GetHashCode) = True Then
                Me.xBarStatus.Items.RemoveRange(Me._barContainerCache(pContainer.Name & pContainer.GetHashCode).ToArray)
                Me._barContainerCache.Remove(pContainer.Name & pContainer.GetHashCode)
                Me.xBarStatus.Refresh()
            End If

        End If

    End Sub

    Public Sub removeLeftDockControl(ByVal pControl As System.Windows.Forms.UserControl) Implements DalnoLix.HostSide.IMainDockContainer.removeLeftDockControl
        If Me.InvokeRequired Then
            Dim d As New Action(Of System.Windows.Forms.UserControl)(AddressOf removeLeftDockControl)
            Me.Invoke(d, New Object() {pControl})
            Exit Sub
        End If
        ' Unlike the bottom dock, the item is removed but the hosted control is not disposed. The
        ' bar hides only when no items are left.
        If xDockBarLeft.Items.Contains(pControl.Name + "Dock") Then
            xDockBarLeft.Items.Remove(pControl.Name + "Dock")
        End If
        If xDockBarLeft.Items.Count = 0 Then
            xDockBarLeft.Hide()
        End If

    End Sub

    Public Sub removeMergeContainer(pContainer As DevComponents.DotNetBar.RibbonBarMergeContainer) Implements DalnoLix.HostSide.IMainRibbonContainer.removeMergeContainer
        If Me.InvokeRequired = True Then
            Dim d As New Action(Of DevComponents.DotNetBar.RibbonBarMergeContainer)(AddressOf removeMergeContainer)
            Me.Invoke(d, New Object() {pContainer})
        Else
            '需要选择选择第一个tab item
            If Me.xRibbonControl.SelectedRibbonTabItem.Equals(pContainer.RibbonTabItem) Then
                Me.xRibbonControl.SelectFirstVisibleRibbonTab()
            End If
            pContainer.RemoveMergedRibbonBars(Me.xRibbonControl)
            Me.xRibbonControl.Refresh()
        End If
    End Sub

    Public Sub removeRightDockControl(pControl As System.Windows.Forms.UserControl) Implements DalnoLix.HostSide.IMainDockContainer.removeRightDockControl

    End Sub

    ''' <summary>
    ''' A Nothing form is ignored. MdiParent is set before Show so the child opens inside this
    ''' form's MDI area.
    ''' </summary>
    Public Sub showMDIChildren(pChildren As System.Windows.Forms.Form) Implements DalnoLix.HostSide.IMainForm.showMDIChildren
        If Me.InvokeRequired Then
            Dim d As New Action(Of System.Windows.Forms.Form)(AddressOf showMDIChildren)
            Me.Invoke(d, New Object() {pChildren})
            Exit Sub
        End If
        If pChildren Is Nothing = False Then
            pChildren.MdiParent = Me
            pChildren.Show()
        End If

    End Sub

    Public Function getForm() As System.Windows.Forms.Form Implements DalnoLix.HostSide.IMainForm.getForm

        Return Me

    End Function

    Public Sub setCaptionText(ByVal pText As String) Implements DalnoLix.HostSide.IMainForm.setCaptionText
        If Me.InvokeRequired = True Then
            Dim d As New Action(Of String)(AddressOf setCaptionText)
            Me.Invoke(d, New Object() {pText})
        Else
            ' Sets the caption label, not the window's Text.
            Me.xLabCaption.Text = pText
        End If
    End Sub

    Public Sub resizeDockControl() Implements DalnoLix.HostSide.IMainDockContainer.resizeDockControl
        If Me.InvokeRequired Then
            Dim d As New Action(AddressOf resizeDockControl)
            Me.Invoke(d)
            Exit Sub
        End If

        ' Hides the bottom bar only when it has no items. Unlike the remove and hide paths, it
        ' does not check whether any remaining item is visible.
        If Me.xDockBarBottom.Items.Count = 0 Then
            xDockBarBottom.Hide()
        End If


    End Sub


    ''' <summary>
    ''' Registers every UserControl the designer placed on the left bar as a dock item keyed Name +
    ''' "Dock". Other control types are skipped.
    ''' </summary>
    Private Sub initMyControls()
        For Each tmpcontrol As Control In Me.xDockBarLeft.Controls
            If TypeOf tmpcontrol Is UserControl Then
                Me.addLeftDockControl(tmpcontrol)
            End If
        Next
    End Sub

    Private Sub disposeMyControls()
        ' Nothing to do when the bar is missing or already empty; in that case _addInBars is not
        ' cleared either.
        If Me.xDockBarLeft Is Nothing OrElse Me.xDockBarLeft.Items.Count = 0 Then Exit Sub
        ' Walking backwards lets RemoveAt take out items without shifting the indices still to be
        ' visited.
        For i As Integer = Me.xDockBarLeft.Items.Count - 1 To 0 Step -1
            Dim tmpItem As BaseItem = Me.xDockBarLeft.Items.Item(i)
            If TypeOf tmpItem Is DockContainerItem Then
                Dim tmpContainer As DockContainerItem = tmpItem
                If tmpContainer Is Nothing = False AndAlso tmpContainer.Control Is Nothing = False Then
                    tmpContainer.Control.Dispose()
                    tmpContainer.Control = Nothing
                End If
            End If
            tmpItem.Dispose()
            Me.xDockBarLeft.Items.RemoveAt(i)
        Next
        Me.xDockBarLeft.Hide()
        ' This runs during FormClosed. Afterwards _addInBars is Nothing, so createAddInRibbonBar
        ' can no longer record bars.
        If Me._addInBars Is Nothing = False Then
            Me._addInBars.Clear()
        End If
        Me._addInBars = Nothing
    End Sub

    Private Sub xDockBarLeft_AutoHideChanged(sender As Object, e As System.EventArgs) Handles xDockBarLeft.AutoHideChanged

    End Sub

    Private Sub xDockBarLeft_BarStateChanged(sender As Object, e As BarStateChangedEventArgs) Handles xDockBarLeft.BarStateChanged

    End Sub

    Private Sub xDockBarLeft_AutoHideDisplay(sender As Object, e As AutoHideDisplayEventArgs) Handles xDockBarLeft.AutoHideDisplay

    End Sub

    Private Sub xTimerCheckComm_Tick(sender As System.Object, e As System.EventArgs) Handles xTimerCheckComm.Tick
        ' Each tick clears TopMost if something set it, so the main window does not stay above
        ' other windows.
        If Me.TopMost = True Then
            Me.TopMost = False
        End If


    End Sub

#Region "AddIn"

    ''' <summary>
    ''' 显示所有已经安装的addin的主界面内容
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function showAddIn() As SuccessFailResult Implements DalnoLix.HostSide.IMainAddInContainer.showAddIn
        ' Returns mDoNothingResult when no add-ins are listed. Otherwise each add-in's main-form
        ' JSON is deserialized into a UICreateDefine and built. mSuccessResult is returned once
        ' the loop finishes, and an exception from deserialization or building leaves the method
        ' without a result.
        Dim mAddInDict As Dictionary(Of String, DalnoLix.HostSide.IAddInMainHostView) = mAddInManager.getAddInMainDict
        If mAddInDict Is Nothing OrElse Not mAddInDict.Count > 0 Then Return SuccessFailResult.mDoNothingResult
        For Each tmpPair As KeyValuePair(Of String, DalnoLix.HostSide.IAddInMainHostView) In mAddInDict
            Dim tmpSettingF As String = tmpPair.Value.getMainFormPartDefine
            Dim tmpDefine As UICreateDefine = JsonConvert.DeserializeObject(Of UICreateDefine)(tmpSettingF)
            Me.createAddInFormPart(tmpPair.Value, tmpDefine)
        Next
        Return SuccessFailResult.mSuccessResult

    End Function

    ''' <summary>
    ''' 根据define定义，创建addin的界面内容
    ''' </summary>
    ''' <param name="pAddIn"></param>
    ''' <param name="pDefine"></param>
    ''' <remarks></remarks>
    Private Sub createAddInFormPart(pAddIn As DalnoLix.HostSide.IAddInMainHostView, pDefine As UICreateDefine)
        ' Build order: the default tab comes first, then the listed tabs in their order, then the
        ' status-bar items. Tabs without ribbon bars are skipped, so no empty tab is created.
        If pDefine.mDefaultRibbonTab Is Nothing = False Then
            If pDefine.mDefaultRibbonTab.mRibbonBar Is Nothing = False AndAlso pDefine.mDefaultRibbonTab.mRibbonBar.Count > 0 Then
                Me.createAddInRibbonTab(pAddIn, pDefine, pDefine.mDefaultRibbonTab)
            End If
        End If

        If pDefine.mRibbonTabList Is Nothing = False AndAlso pDefine.mRibbonTabList.Count > 0 Then
            For Each tmpTab As RibbonTabDefine In pDefine.mRibbonTabList
                If tmpTab.mRibbonBar Is Nothing = False AndAlso tmpTab.mRibbonBar.Count > 0 Then
                    Me.createAddInRibbonTab(pAddIn, pDefine, tmpTab)
                End If
            Next
        End If

        If pDefine.mStatusBar Is Nothing = False AndAlso pDefine.mStatusBar.mBaseItem.Count > 0 Then
            For Each tmpItem As ControlDefine In pDefine.mStatusBar.mBaseItem
                Me.createStatusControl(pAddIn, pDefine, tmpItem)
            Next
            ' The status bar is resized once, after all the add-in's items are in.
            Me.xBarStatus.RecalcSize()
        End If

    End Sub

    Private Sub createAddInRibbonTab(pAddIn As DalnoLix.HostSide.IAddInMainHostView, pDefine As UICreateDefine, pDefineRibbonTab As RibbonTabDefine)
        ' The tab's name comes from getBoxName applied to the add-in key and the tab name.
        Dim RibbonTabItem As DevComponents.DotNetBar.RibbonTabItem = Me.xRibbonControl.CreateRibbonTab(pDefineRibbonTab.mText, getBoxName(pDefine.mKeyName, pDefineRibbonTab.mName))
        If String.IsNullOrEmpty(pDefineRibbonTab.mGroup) = False Then
            For Each tmpGroup As DevComponents.DotNetBar.RibbonTabItemGroup In Me.xRibbonControl.TabGroups
                ' The group is matched by name ignoring case, so "tools" joins a group named
                ' "Tools". If nothing matches, the tab stays ungrouped.
                If String.Compare(tmpGroup.Name, pDefineRibbonTab.mGroup, True) = 0 Then
                    RibbonTabItem.Group = tmpGroup
                    Exit For
                End If
            Next
        End If
        If pDefineRibbonTab.mRibbonBar.Count > 0 Then

            For Each tmpBar As RibbonBarDefine In pDefineRibbonTab.mRibbonBar
                Me.createAddInRibbonBar(pAddIn, pDefine, RibbonTabItem, tmpBar)
            Next

        End If

    End Sub

    ''' <summary>
    ''' Every ribbon bar created for add-ins is recorded here; disposeMyControls clears the
    ''' collection on shutdown.
    ''' </summary>
    Private _addInBars As New Collection(Of DevComponents.DotNetBar.RibbonBar)
    Private Sub createAddInRibbonBar(pAddIn As DalnoLix.HostSide.IAddInMainHostView, pDefine As UICreateDefine, RibbonTabItem As DevComponents.DotNetBar.RibbonTabItem, pBarDefine As RibbonBarDefine)
        If pBarDefine Is Nothing Then Exit Sub
        ' The bar is filled with its items before it is placed in the tab panel and recorded in
        ' _addInBars.
        Dim ribbonBar1 As New DevComponents.DotNetBar.RibbonBar()
        ribbonBar1.TitleVisible = pBarDefine.mTitleVisible
        ribbonBar1.Text = pBarDefine.mText
        If pBarDefine.mBaseItem Is Nothing = False AndAlso pBarDefine.mBaseItem.Count > 0 Then

            For Each tmpItem As ControlDefine In pBarDefine.mBaseItem
                Me.createAddInControl(pAddIn, pDefine, ribbonBar1, tmpItem)

            Next

        End If
        RibbonTabItem.Panel.Controls.Add(ribbonBar1)
        Me._addInBars.Add(ribbonBar1)

    End Sub

    ''' <summary>
    ''' 根据定义，创建menu bar下，tab下，ribbon bar的工具栏具体内容
    ''' </summary>
    ''' <param name="pAddIn"></param>
    ''' <param name="pBar"></param>
    ''' <param name="pControlDefine"></param>
    ''' <remarks></remarks>
    Private Sub createAddInControl(pAddIn As DalnoLix.HostSide.IAddInMainHostView, pDefine As UICreateDefine, pBar As DevComponents.DotNetBar.RibbonBar, pControlDefine As ControlDefine)
        If pControlDefine Is Nothing Then Exit Sub
        With pControlDefine
            Dim tmpBaseItem As BaseItem = Nothing
            ' The type name is compared upper-cased, so "ButtonItem" and "BUTTONITEM" both match.
            ' An unknown type leaves tmpBaseItem as Nothing, and no item is added.
            Select Case pControlDefine.mControlType.ToUpper
                Case "LABELITEM"
                    Dim tmpLabelItem As New LabelItem(getBoxName(pDefine.mKeyName, .mName), .mText)
                    tmpLabelItem.CommandParameter = .mCommandParameter
                    tmpLabelItem.ForeColor = .mForeColor
                    tmpLabelItem.BackColor = .mBackColor
                    ' GlobalName is set to the add-in's key on every item type built here.
                    tmpLabelItem.GlobalName = pDefine.mKeyName
                    tmpLabelItem.Tag = .mTag
                    tmpBaseItem = tmpLabelItem

                Case "SWITCHBUTTONITEM"
                    Dim tmpSwitchButtonItem As New SwitchButtonItem(getBoxName(pDefine.mKeyName, .mName), .mText)
                    tmpSwitchButtonItem.CommandParameter = .mCommandParameter
                    ' The switch's starting state comes from the command parameter: "true" or
                    ' "True" gives on, Nothing gives off, and other text makes Convert.ToBoolean
                    ' throw.
                    tmpSwitchButtonItem.Value = Convert.ToBoolean(.mCommandParameter)
                    tmpSwitchButtonItem.TextColor = .mForeColor
                    tmpSwitchButtonItem.SwitchBackColor = .mBackColor
                    tmpSwitchButtonItem.GlobalName = pDefine.mKeyName
                    tmpSwitchButtonItem.Tag = .mTag
                    ' All switch items created here share one handler; they differ only by the
                    ' name, tag and command parameter set above.
                    AddHandler tmpSwitchButtonItem.ValueChanged, AddressOf addInSwitchButtonValueChanged

                    tmpBaseItem = tmpSwitchButtonItem

                Case "BUTTONITEM"
                    Dim tmpBI As New ButtonItem(getBoxName(pDefine.mKeyName, .mName), .mText)
                    tmpBI.GlobalName = pDefine.mKeyName
                    tmpBI.Tag = .mTag
                    tmpBI.CommandParameter = .mCommandParameter
                    tmpBI.ForeColor = .mForeColor

                    ' All buttons share one Click handler in the same way.
                    AddHandler tmpBI.Click, AddressOf addInButtonValueChanged

                    ' A symbol takes priority: if both a symbol and an image file are given, the
                    ' file is never loaded.
                    If String.IsNullOrEmpty(.mSymbol) = False Then
                        tmpBI.Symbol = .mSymbol
                        If .mSymbolSize > 0 Then tmpBI.SymbolSize = .mSymbolSize
                        tmpBI.ButtonStyle = eButtonStyle.ImageAndText

                    ElseIf String.IsNullOrEmpty(.mImageFile) = False Then
                        ' Image.FromFile throws if the file is missing or is not an image, which
                        ' stops the whole add-in build.
                        tmpBI.Image = Image.FromFile(.mImageFile)
                        If (.mImageFixedSize.IsEmpty = False) Then tmpBI.ImageFixedSize = .mImageFixedSize
                        tmpBI.ButtonStyle = eButtonStyle.ImageAndText

                    End If
                    ' The position is assigned only when it differs from Left, so Left keeps the
                    ' button's default.
                    If .mImagePosition <> eImagePosition.Left Then
                        tmpBI.ImagePosition = .mImagePosition

                    End If
                    tmpBaseItem = tmpBI
            End Select
            If tmpBaseItem Is Nothing = False Then

                pBar.Items.Add(tmpBaseItem)
            End If
        End With
    End Sub


#End Region

#End Region


End Class
