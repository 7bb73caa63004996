' Implements the main window's hosting surface for add-ins and plug-ins. Add-ins supply ribbon
' parts as JSON, and their button commands are routed back through the eCommandHandle event.
' Hosted user controls are placed in the bottom and left dock bars, each under an item keyed by
' the control's Name plus "Dock". Child windows merge their ribbon bars and status-bar items into
' the main window's ribbon and status bar. Global application events update labels and menus. Most
' entry points re-invoke themselves on the UI thread when called from another thread, so their
' bodies always run on the form's thread.
Imports System.ComponentModel
Imports System.Threading
Imports DevComponents.DotNetBar
Imports Lorvinix.Contracts.Share
Imports Lorvinix.Multilingual
Imports Lorvinix.ShareModule
Imports Lorvinix.WinForm.DotNetBarHelper
Imports Newtonsoft.Json
Imports DalnoLix.ContractFramework.Entity

Imports DalnoLix.Contracts.Base
Imports DalnoLix.Contracts.Main
Imports DalnoLix.Contracts.Main.V1
Imports DalnoLix.Entity
Imports DalnoLix.ShareModule

Partial Public Class FMMain
    Inherits Global.DevComponents.DotNetBar.OfficeForm
    Implements IHostMainUI
    Implements DalnoLix.Contracts.Main.IMDIForm
    Implements DalnoLix.IMDIForm
    Implements IHostMainV1

#Region "变量定义"

#End Region

#Region "实现IHostMain接口"
    ''' <summary>
    ''' 增加扩展的UI接口
    ''' </summary>
    Public Function addExtendUIDefind(pUIDefind As String) As ISuccessFailResult Implements IHostMainV1.addExtendUIDefind
        ' Fails without touching the UI until the main window's own initialisation has succeeded.
        ' Any exception from parsing the JSON or from building the UI becomes a failure result
        ' instead of propagating.
        Dim xResult As ISuccessFailResult

        If Not mInitResult.isTrue Then
            xResult = SuccessFailResult.createFail(My.Resources.rMainUINotInit)
            Return xResult
        End If

        Try
            ' The string must be JSON for a UICreateDefine. Building the ribbon parts from it is
            ' left to createMainUIFormDefine.
            Dim xCreateUI As Lorvinix.WinForm.DotNetBarHelper.UICreateDefine = JsonConvert.DeserializeObject(Of Lorvinix.WinForm.DotNetBarHelper.UICreateDefine)(pUIDefind)
            xResult = createMainUIFormDefine(xCreateUI)
            Return xResult
        Catch ex As Exception
            xResult = SuccessFailResult.createExceptionFail("{B313B57F-1AE3-48DC-A02A-6909E1AB72A4}", "addExtendUIDefind", ex)
            Return xResult
        End Try
    End Function

    ''' <summary>
    ''' The ribbon parts of the add-ins that the add-in manager activated, from the JSON of their
    ''' getMainFormPartDefine; their buttons' commands go back to the add-in manager. Without
    ''' add-ins the result is DoNothing; the first part that fails ends with its result.
    ''' </summary>
    Public Function showAddIn() As SuccessFailResult
        Dim lAddInDict As Dictionary(Of String, DalnoLix.HostSide.IAddInMainHostView) = mAddInManager.getAddInMainDict
        If lAddInDict Is Nothing OrElse lAddInDict.Count <= 0 Then Return SuccessFailResult.mDoNothing
        ' Removing the handler before adding it keeps the add-in manager subscribed exactly once,
        ' however often showAddIn runs. Without this, each click would be handled once per earlier
        ' call.
        RemoveHandler eCommandHandle, AddressOf mAddInManager.handleCommand
        AddHandler eCommandHandle, AddressOf mAddInManager.handleCommand
        For Each lAddIn As DalnoLix.HostSide.IAddInMainHostView In lAddInDict.Values
            Dim lResult As ISuccessFailResult = addExtendUIDefind(lAddIn.getMainFormPartDefine)
            If lResult.isFalse Then Return CType(lResult, SuccessFailResult)
        Next
        Return SuccessFailResult.mSuccess
    End Function

    ''' <summary>
    ''' Raising eCommandHandle passes the key, command name and parameter to whatever showAddIn
    ''' subscribed, which is the add-in manager's handleCommand.
    ''' </summary>
    Private Sub onMEFCommandHandle(pKeyName As String, pCommandName As String, pCommandParameter As String)
        RaiseEvent eCommandHandle(pKeyName, pCommandName, pCommandParameter)
    End Sub


    ''' <summary>
    ''' The item key is the control's Name plus "Dock"; a control named "logView" lives under
    ''' "logViewDock". With pInit True the item is added and selected but the bar is not shown. This
    ''' lets a control be registered during start-up without popping the bar open.
    ''' </summary>
    Public Sub addBottomDockControl(pControl As UserControl, pInit As Boolean, pCaption As String) Implements Contracts.Main.IMDIForm.addBottomDockControl
        If Me.InvokeRequired Then
            Dim xInvoke As Action(Of UserControl, Boolean, String) = AddressOf addBottomDockControl
            Me.Invoke(xInvoke, New Object() {pControl, pInit, pCaption})
        Else
            If pControl Is Nothing Then Return
            Dim xDockName As String = pControl.Name & "Dock"
            ' If an item with this name already exists, it is removed first and its control
            ' disposed unless that is the control being added again, so the bar never holds two
            ' items under one name.
            If xDockBarBottom.Items.Contains(xDockName) Then
                Dim xOldItem = TryCast(xDockBarBottom.Items(xDockName), DockContainerItem)
                ' removeBottomDockControl disposes whatever control the old item still holds.
                ' Detaching the control here keeps it alive when the same instance is being added
                ' again.
                If xOldItem IsNot Nothing AndAlso xOldItem.Control Is pControl Then xOldItem.Control = Nothing
                removeBottomDockControl(xDockName)
            End If
            Dim xDockBottomItem = New DockContainerItem(xDockName, pCaption)
            xDockBottomItem.Control = pControl
            xDockBarBottom.Items.Add(xDockBottomItem)
            xDockBarBottom.RecalcLayout()
            xDockBarBottom.SelectedDockContainerItem = xDockBarBottom.Items(xDockName)
            ' The removal above may already have hidden the bar if that left it empty. When pInit
            ' is True the bar therefore stays hidden until a show call.
            If Not pInit Then
                xDockBarBottom.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Makes the control's item visible, creating it when absent with the control's Tag as caption.
    ''' Turning AutoHide off keeps the bar docked open rather than collapsed to a tab. The new item
    ''' is selected and the bar shown.
    ''' </summary>
    Public Sub showBottomDockControl(pControl As UserControl) Implements Contracts.Main.IMDIForm.showBottomDockControl
        If xDockBarBottom.InvokeRequired Then
            Dim xAction As New Action(Of UserControl)(AddressOf showBottomDockControl)
            xDockBarBottom.Invoke(xAction, pControl)
            Return
        End If
        If pControl Is Nothing Then Return
        Dim xDockName As String = pControl.Name & "Dock"
        If xDockBarBottom.Items.Contains(xDockName) Then
            xDockBarBottom.Items(xDockName).Visible = True
        Else
            Dim xDockBottomItem = New DockContainerItem(xDockName, CStr(pControl.Tag))
            xDockBarBottom.Items.Add(xDockBottomItem)
            xDockBottomItem.Control = pControl
        End If
        pControl.Visible = True
        If xDockBarBottom.AutoHide Then
            xDockBarBottom.AutoHide = False
        End If
        xDockBarBottom.SelectedDockContainerItem = xDockBarBottom.Items(xDockName)
        xDockBarBottom.Show()
    End Sub

    ''' <summary>
    ''' Takes the control's Name, not the dock key; the "Dock" suffix is added here. The check runs
    ''' on the UI thread, and its Boolean comes back through Invoke.
    ''' </summary>
    Public Function existBottomDockControl(pControlName As String) As Boolean Implements Contracts.Main.IMDIForm.existBottomDockControl, DalnoLix.IMDIForm.existBottomDockControl
        If Me.InvokeRequired Then
            Dim xAction As New Func(Of String, Boolean)(AddressOf existBottomDockControl)
            Return CBool(Me.Invoke(xAction, pControlName))
        End If
        Dim xDockName As String = pControlName & "Dock"
        Return xDockBarBottom.Items.Contains(xDockName)
    End Function

    ''' <summary>
    ''' Acts only on an existing item and never creates one. Unlike the overload that takes the
    ''' control, it leaves the hosted control's own Visible as it is.
    ''' </summary>
    Public Sub showBottomDockControl(pControlName As String) Implements Contracts.Main.IMDIForm.showBottomDockControl, DalnoLix.IMDIForm.showBottomDockControl
        If Me.InvokeRequired Then
            Dim xAction As New Action(Of String)(AddressOf showBottomDockControl)
            Me.Invoke(xAction, pControlName)
            Return
        End If
        Dim xDockName As String = pControlName & "Dock"
        If xDockBarBottom.Items.Contains(xDockName) Then
            xDockBarBottom.SelectedDockContainerItem = xDockBarBottom.Items(xDockName)
            xDockBarBottom.SelectedDockContainerItem.Visible = True
            If xDockBarBottom.AutoHide Then
                xDockBarBottom.AutoHide = False
            End If
            xDockBarBottom.Visible = True
            xDockBarBottom.RecalcSize()
            xDockBarBottom.Select()
            xDockBarBottom.Show()
        End If

    End Sub

    ''' <summary>
    ''' The control is hidden and then removed through the name-based overload, which also disposes
    ''' it. A caller must not reuse the control afterwards.
    ''' </summary>
    Public Sub removeBottomDockControl(pControl As UserControl) Implements Contracts.Main.IMDIForm.removeBottomDockControl, DalnoLix.IMDIForm.removeBottomDockControl
        If Me.InvokeRequired Then
            Dim xAction As New Action(Of UserControl)(AddressOf removeBottomDockControl)
            Me.Invoke(xAction, pControl)
            Return
        End If
        If pControl Is Nothing Then Return
        pControl.Visible = False
        Dim xDockName As String = pControl.Name & "Dock"
        removeBottomDockControl(xDockName)
    End Sub

    ''' <summary>
    ''' Expects the full dock key with the "Dock" suffix, unlike existBottomDockControl and the
    ''' public showBottomDockControl, which take the bare control name. A null or empty key returns
    ''' at once and skips the hide check below.
    ''' </summary>
    Private Sub removeBottomDockControl(pControlName As String)
        If Me.InvokeRequired Then
            Dim xAction As New Action(Of String)(AddressOf removeBottomDockControl)
            Me.Invoke(xAction, pControlName)
            Return
        End If
        If String.IsNullOrEmpty(pControlName) Then Return
        If xDockBarBottom.Items.Contains(pControlName) Then
            Dim xItem = CType(xDockBarBottom.Items(pControlName), DockContainerItem)
            If Not xItem Is Nothing AndAlso Not xItem.Control Is Nothing Then
                xItem.Control.Dispose()
                xItem.Control = Nothing
            End If
            xDockBarBottom.Items.Remove(pControlName)
        End If
        ' The bar is hidden when it is empty or when none of its remaining items is visible. An
        ' item hidden by hideBottomDockControl therefore does not keep the bar open.
        If xDockBarBottom.Items.Count = 0 Then
            xDockBarBottom.Hide()
        Else
            For Each xFormItem As BaseItem In xDockBarBottom.Items
                If xFormItem.Visible = True Then Return
            Next
            xDockBarBottom.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Hides the item but keeps both the item and its control, so showBottomDockControl can bring
    ''' it back. The bar is hidden once every item is invisible; an empty bar is left alone.
    ''' </summary>
    Public Sub hideBottomDockControl(pControl As UserControl) Implements Contracts.Main.IMDIForm.hideBottomDockControl
        If Me.InvokeRequired Then
            Dim xAction As New Action(Of UserControl)(AddressOf hideBottomDockControl)
            Me.Invoke(xAction, pControl)
            Return
        End If
        If pControl Is Nothing Then Return
        pControl.Visible = False
        Dim xDockName As String = pControl.Name & "Dock"
        If xDockBarBottom.Items.Contains(xDockName) Then
            xDockBarBottom.Items(xDockName).Visible = False
        End If
        If xDockBarBottom.Items.Count > 0 Then
            For Each xFormItem As BaseItem In xDockBarBottom.Items
                If xFormItem.Visible = True Then Return
            Next
            xDockBarBottom.Hide()
        End If
    End Sub

    ''' <summary>
    ''' pControl must not be Nothing, because its Name is read directly. An existing item keeps its
    ''' original caption and control; the bar is only shown and that item selected. A new item is
    ''' added but the bar is not explicitly shown.
    ''' </summary>
    Public Sub addLeftDockControl(pControl As UserControl, pCaption As String) Implements Contracts.Main.IMDIForm.addLeftDockControl
        If Me.InvokeRequired Then
            Dim xAction As New Action(Of UserControl, String)(AddressOf addLeftDockControl)
            Me.Invoke(xAction, New Object() {pControl, pCaption})
        Else
            Dim xDockName As String = pControl.Name & "Dock"
            If xDockBarLeft.Items.Contains(xDockName) Then
                xDockBarLeft.Show()
            Else
                Dim xDockLeftItem = New DockContainerItem(xDockName, pCaption)
                xDockBarLeft.Items.Add(xDockLeftItem)
                xDockLeftItem.Control = pControl
                xDockBarLeft.RecalcLayout()
            End If
            xDockBarLeft.SelectedDockContainerItem = xDockBarLeft.Items(xDockName)
        End If
    End Sub

    Public Sub addRightDockControl(pControl As UserControl, pCaption As String) Implements Contracts.Main.IMDIForm.addRightDockControl

    End Sub

    ''' <summary>
    ''' Removes the item without disposing its control, unlike the bottom-bar removal. The bar is
    ''' hidden only when no items are left, whatever their visibility.
    ''' </summary>
    Public Sub removeLeftDockControl(pControl As UserControl) Implements Contracts.Main.IMDIForm.removeLeftDockControl, DalnoLix.IMDIForm.removeLeftDockControl
        If Me.InvokeRequired Then
            Dim xAction As Action(Of UserControl) = AddressOf removeLeftDockControl
            Me.Invoke(xAction, pControl)
        Else
            If xDockBarLeft.Items.Contains(pControl.Name & "Dock") Then
                xDockBarLeft.Items.Remove(pControl.Name & "Dock")
            End If
            If xDockBarLeft.Items.Count = 0 Then
                xDockBarLeft.Hide()
            End If
        End If
    End Sub

    Public Sub removeRightDockControl(pControl As UserControl) Implements Contracts.Main.IMDIForm.removeRightDockControl, DalnoLix.IMDIForm.removeRightDockControl

    End Sub

    ' The framework's IMDIForm (DalnoLix), through which the plug-in loader hands this window to a
    ' plug-in, names its dock members without a caption: the control's Tag gives it.
    Private Sub addLeftDockControl(pControl As UserControl) Implements DalnoLix.IMDIForm.addLeftDockControl
        addLeftDockControl(pControl, CStr(pControl.Tag))
    End Sub

    Private Sub addRightDockControl(pControl As UserControl) Implements DalnoLix.IMDIForm.addRightDockControl
        addRightDockControl(pControl, CStr(pControl.Tag))
    End Sub

    ''' <summary>
    ''' Passes pInit False, so the bottom bar is shown as soon as the control is added.
    ''' </summary>
    Private Sub addBottomDockControl(pControl As UserControl) Implements DalnoLix.IMDIForm.addBottomDockControl
        If pControl Is Nothing Then Return
        addBottomDockControl(pControl, False, CStr(pControl.Tag))
    End Sub

    ''' <summary>
    ''' Sets the caption label on the UI thread, marshalling synchronously when called from another
    ''' thread.
    ''' </summary>
    Private Sub setCaptionText(pText As String) Implements DalnoLix.IMDIForm.setCaptionText
        If Me.InvokeRequired Then
            Me.Invoke(New Action(Of String)(AddressOf setCaptionText), pText)
        Else
            xLabCaption.Text = pText
        End If
    End Sub

    ''' <summary>
    ''' The ribbon item named pControlName takes the command.
    ''' </summary>
    Private Sub bindingCommand(pCommand As Command, pControlName As String) Implements DalnoLix.IMDIForm.bindingCommand
        ' The lambda returns the do-nothing result for every item with another name, so the walk
        ' moves on. It returns success only on the item it changes, and pExitWhenSuccess True then
        ' stops the walk at the first item named pControlName.
        If Me.InvokeRequired Then
            Me.Invoke(New Action(Of Command, String)(AddressOf bindingCommand), pCommand, pControlName)
            Return
        End If
        callRibbonAction(Function(pItem As BaseItem, pState As Object)
                             If pItem Is Nothing OrElse pItem.Name <> pControlName Then Return SuccessFailResult.mDoNothingResult
                             pItem.Command = pCommand
                             Return SuccessFailResult.mSuccessResult
                         End Function, Nothing, True)
    End Sub


    Private Sub xDockBarLeft_AutoHideChanged(sender As Object, e As EventArgs) Handles xDockBarLeft.AutoHideChanged
        ' Runs only once _load is set, so AutoHide changes raised while the form is still loading
        ' do not call createSizeSaveProxy.
        If _load Then createSizeSaveProxy()
    End Sub

    Private Sub xDockBarLeft_BarStateChanged(sender As Object, e As BarStateChangedEventArgs) Handles xDockBarLeft.BarStateChanged

    End Sub


    Private Sub xDockBarLeft_AutoHideDisplay(sender As Object, e As AutoHideDisplayEventArgs) Handles xDockBarLeft.AutoHideDisplay

    End Sub


#End Region

    Private Sub _GlobalEvent_eRunModeChanged() Handles _GlobalEvent.eRunModeChanged
        CheckMenu()
    End Sub

    Private Sub _GlobalEvent_globalStatusChange(sender As Object, e As GlobalStatusChangedEventArgs) Handles _GlobalEvent.globalStatusChange
        ' Events arriving after the form is hidden or disposed are ignored, so no label is touched
        ' on a dead form. The call is marshalled synchronously with Invoke, which blocks the
        ' raising thread until the label is updated.
        If Not Me.Visible OrElse Me.IsDisposed Then Return
        If Me.InvokeRequired And Thread.CurrentThread.IsAlive Then
            Dim xInvoke As New _GlobalEvent_globalStatusChangeCaller(AddressOf _GlobalEvent_globalStatusChange)
            Me.Invoke(xInvoke, sender, e)
        Else
            ' Both authorization states show mAuthorizationInfo, in red when invalid and white
            ' when informational. For YourMessage, e must be an MMSEventArgs, because it is cast
            ' directly to read myValue. Any other status leaves the label unchanged.
            If e.mGlobalStatus = GlobalStatuChangedEmum.SNInValid Then
                labValid.Visible = True
                labValid.Text = MyHub.mBase.mSNControler.mAuthorizationInfo
                labValid.ForeColor = Color.Red
            ElseIf e.mGlobalStatus = GlobalStatuChangedEmum.SNInfo Then
                labValid.Visible = True
                labValid.Text = MyHub.mBase.mSNControler.mAuthorizationInfo
                labValid.ForeColor = Color.White
            ElseIf e.mGlobalStatus = GlobalStatuChangedEmum.YourMessage Then
                labValid.Visible = True
                labValid.Text = CType(e, MMSEventArgs).myValue.ToString
            End If
        End If
    End Sub

    Private Sub _GlobalEvent_eForceClose(sender As Object, e As EventArgs) Handles _GlobalEvent.eForceCloseApp
        If Me.InvokeRequired Then
            Dim xInvoke As New EventHandler(AddressOf _GlobalEvent_eForceClose)
            ' BeginInvoke queues the close without blocking the thread that raised the event.
            Me.BeginInvoke(xInvoke, sender, e)
        Else
            ' The flag is set before Close so it is already True while the form's closing events
            ' run.
            MyHub.mBase.mSystemForceClose = True
            Me.Close()
        End If
    End Sub

    Private Sub _GlobalEvent_eUserRightChange(sender As Object, e As EventArgs) Handles _GlobalEvent.eUserRightChanging
        If Not Me.Visible OrElse Me.IsDisposed Then Return
        If Me.InvokeRequired Then
            Dim xInvoke As New EventHandler(AddressOf _GlobalEvent_eUserRightChange)
            Me.BeginInvoke(xInvoke, sender, e)
        Else
            ' Login state decides the button texts, whether the change-password item is shown and
            ' whether the login button opens its sub-items. The main info and menus are then
            ' refreshed to match.
            If MyHub.mBase.mUserManager.isLogin Then
                xBtnLogin.Text = MyHub.mBase.mUserName
                xBtnLogin2.Text = My.Resources.rsIsLogin
                mnuFileModifyPassword.Visible = True
                xBtnLogin.ShowSubItems = True
            Else
                xBtnLogin.Text = My.Resources.rsNotlogin
                xBtnLogin2.Text = My.Resources.rsNotlogin
                mnuFileModifyPassword.Visible = False
                xBtnLogin.ShowSubItems = False
            End If
            showMainInfo()
            CheckMenu()
        End If
    End Sub

    Private Sub _GlobalEvent_eAppLoadEnd(sender As Object, e As EventArgs) Handles _GlobalEvent.eAppLoadEnd
        If Me.IsDisposed OrElse Not Me.Visible Then Return
        If Me.InvokeRequired Then
            Dim xInvoke As New EventHandler(AddressOf _GlobalEvent_eAppLoadEnd)
            Me.BeginInvoke(xInvoke, sender, e)
        Else
            labValid.Text = MyHub.mBase.mSNControler.mAuthorizationInfo
            ' The label is white for an official version and red otherwise.
            labValid.ForeColor = IIf(MyHub.mBase.mSNControler.mOfficialVersion, Color.White, Color.Red)

            showMessage(My.Resources.rsSystemReady, EMGlobalMessageShowLocation.StatusBar, EMMessageStatus.Information, 0)
        End If
    End Sub

    ''' <summary>
    ''' Only refreshes the main info display on the UI thread; hidden or disposed forms are skipped,
    ''' as in the other global handlers.
    ''' </summary>
    Private Sub globalPropertyChanged(sender As Object, e As PropertyChangedEventArgs)
        If Not Me.Visible OrElse Me.IsDisposed Then Return
        If Me.InvokeRequired Then
            Dim xInvoke As New PropertyChangedEventHandler(AddressOf globalPropertyChanged)
            Me.BeginInvoke(xInvoke, sender, e)
        Else
            showMainInfo()
        End If
    End Sub

    Private Sub bindEvent()

    End Sub

    Private Sub breakEvent()

    End Sub

#Region "实现IMDIForm接口"
    ''' <summary>
    ''' 将指定窗体的ribbon添加到主窗体的ribbon
    ''' </summary>
    Public Sub addRibbonMergeContainer(pContainer As RibbonBarMergeContainer) Implements Contracts.Main.IMDIForm.addRibbonMergeContainer, DalnoLix.IMDIForm.addRibbonMergeContainer
        ' The container's tab group is created first if needed, with its title taken from the
        ' container's Tag when that is a non-empty string. The tab is placed into that group
        ' before the container's ribbon bars are merged.
        If Me.InvokeRequired Then
            Dim xInvoke As Action(Of RibbonBarMergeContainer) = AddressOf addRibbonMergeContainer
            Me.Invoke(xInvoke, pContainer)
            Return
        End If
        If xRibbonControl.TabGroups(pContainer.MergeRibbonGroupName) Is Nothing Then
            Dim xTabGroup As New RibbonTabItemGroup
            xTabGroup.Name = pContainer.MergeRibbonGroupName
            If Not pContainer.Tag Is Nothing AndAlso Not String.IsNullOrEmpty(CStr(pContainer.Tag)) Then
                xTabGroup.GroupTitle = CStr(pContainer.Tag)
            End If
            xRibbonControl.TabGroups.Add(xTabGroup)
        End If
        ' A missing target tab is created in the group. An index above zero inserts it there: 3
        ' places it at position 3, while 0 or less calls CreateRibbonTab without an index. An
        ' existing target tab is only made visible again.
        If Not String.IsNullOrEmpty(pContainer.MergeIntoRibbonTabItemName) Then
            If Not Me.RibbonControl.Items.Contains(pContainer.MergeIntoRibbonTabItemName) Then
                Dim xIndex As Integer = -1
                If pContainer.MergeRibbonTabItemIndex > 0 Then xIndex = pContainer.MergeRibbonTabItemIndex
                If xIndex < 0 Then
                    With xRibbonControl.CreateRibbonTab(pContainer.RibbonTabText, pContainer.MergeIntoRibbonTabItemName)
                        .Group = xRibbonControl.TabGroups(pContainer.MergeRibbonGroupName)
                    End With
                Else
                    With xRibbonControl.CreateRibbonTab(pContainer.RibbonTabText, pContainer.MergeIntoRibbonTabItemName, xIndex)
                        .Group = xRibbonControl.TabGroups(pContainer.MergeRibbonGroupName)
                    End With
                End If
            Else
                If TypeOf (Me.RibbonControl.Items(pContainer.MergeIntoRibbonTabItemName)) Is RibbonTabItem Then
                    With CType(Me.RibbonControl.Items(pContainer.MergeIntoRibbonTabItemName), DevComponents.DotNetBar.RibbonTabItem)
                        .Visible = True
                    End With
                End If
            End If
        End If
        pContainer.MergeRibbonBars(xRibbonControl)
        xRibbonControl.Refresh()
        Return
    End Sub

    ''' <summary>
    ''' 将指定窗体的ribbon从主窗体的ribbon删除
    ''' </summary>
    Public Sub removeMergeContainer(pContainer As RibbonBarMergeContainer) Implements Contracts.Main.IMDIForm.removeMergeContainer, DalnoLix.IMDIForm.removeMergeContainer
        If Me.InvokeRequired Then
            Dim xInvoke As Action(Of RibbonBarMergeContainer) = AddressOf removeMergeContainer
            Me.Invoke(xInvoke, pContainer)
            Return
        End If
        ' If the container's tab is the selected one, the first visible tab is selected before
        ' that tab's bars are removed, so the ribbon is not left showing the tab being emptied.
        If xRibbonControl.SelectedRibbonTabItem.Equals(pContainer.RibbonTabItem) Then xRibbonControl.SelectFirstVisibleRibbonTab()

        pContainer.RemoveMergedRibbonBars(xRibbonControl)
        xRibbonControl.Refresh()
    End Sub

    ''' <summary>
    ''' 将指定窗体的statusbar添加到主窗体的statusbar
    ''' </summary>
    Public Sub addStatusBarContainer(pContainer As Bar) Implements Contracts.Main.IMDIForm.addStatusBarContainer, DalnoLix.IMDIForm.addStatusBarContainer
        If Me.InvokeRequired Then
            Dim xInvoke As Action(Of Bar) = AddressOf addStatusBarContainer
            Me.Invoke(xInvoke, pContainer)
            Return
        End If
        ' The items are copied into a list before being added to the status bar. That same list is
        ' stored so removeStatusBarContainer can take out exactly these items.
        Dim xCache As New List(Of BaseItem)
        Dim xItems As IEnumerator = pContainer.Items.GetEnumerator
        While xItems.MoveNext
            xCache.Add(TryCast(xItems.Current, BaseItem))
        End While
        xBarStatus.Items.AddRange(xCache.ToArray)
        ' The key is the bar's Name followed by its hash code; a bar named "barInfo" with hash
        ' 4312 gives "barInfo4312". Dictionary.Add throws on a duplicate key, so the same bar
        ' cannot be added twice without first being removed.
        _barContainerCache.Add(pContainer.Name & pContainer.GetHashCode, xCache)

        xBarStatus.Refresh()
    End Sub

    ''' <summary>
    ''' 将指定窗体的statusbar从主窗体的statusbar删除
    ''' </summary>
    Public Sub removeStatusBarContainer(pContainer As Bar) Implements Contracts.Main.IMDIForm.removeStatusBarContainer, DalnoLix.IMDIForm.removeStatusBarContainer
        If Me.InvokeRequired Then
            Dim xInvoke As Action(Of Bar) = AddressOf removeStatusBarContainer
            Me.Invoke(xInvoke, pContainer)
            Return
        End If
        ' Only the same Bar instance produces the same key. An unknown container is ignored, and
        ' the status bar is then not refreshed.
        If _barContainerCache.ContainsKey(pContainer.Name & pContainer.GetHashCode) Then
            xBarStatus.Items.RemoveRange(_barContainerCache(pContainer.Name & pContainer.GetHashCode).ToArray)
            _barContainerCache.Remove(pContainer.Name & pContainer.GetHashCode)
            xBarStatus.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Walks every top-level ribbon item, passing pAction and pState down to each tab, the
    ''' application button and top-level buttons. With pExitWhenSuccess it returns the first child
    ''' result that is either true or false. Otherwise every item is visited and the do-nothing
    ''' result is returned.
    ''' </summary>
    Private Function callRibbonAction(pAction As Func(Of BaseItem, Object, SuccessFailResult), pState As Object, Optional pExitWhenSuccess As Boolean = False) As SuccessFailResult
        If xRibbonControl.Items.Count <= 0 Then Return SuccessFailResult.mDoNothingResult
        For Each xItem As BaseItem In xRibbonControl.Items
            If TypeOf (xItem) Is RibbonTabItem Then
                Dim xResult As SuccessFailResult = callRibbonTabAction(TryCast(xItem, RibbonTabItem), pAction, pState, pExitWhenSuccess)
                If pExitWhenSuccess Then
                    If xResult.isFalse OrElse xResult.isTrue Then Return xResult.getSelf
                End If
            ElseIf TypeOf (xItem) Is ApplicationButton Then
                Dim xResult As SuccessFailResult = callApplicationButtonAction(TryCast(xItem, ApplicationButton), pAction, pState, pExitWhenSuccess)
                If pExitWhenSuccess Then
                    If xResult.isFalse OrElse xResult.isTrue Then Return xResult.getSelf
                End If
            ElseIf TypeOf (xItem) Is ButtonItem Then
                Dim xResult As SuccessFailResult = callBaseItemAction(TryCast(xItem, ButtonItem), pAction, pState, pExitWhenSuccess)
                If pExitWhenSuccess Then
                    If xResult.isFalse OrElse xResult.isTrue Then Return xResult.getSelf
                End If
            End If
        Next
        Return SuccessFailResult.mDoNothing
    End Function

    ''' <summary>
    ''' Visits the application menu's item containers and buttons. With pExitWhenSuccess it stops
    ''' only when a child reports resultSuccess, so a failure from one child does not end the walk
    ''' here.
    ''' </summary>
    Private Function callApplicationButtonAction(pAppButton As ApplicationButton, pAction As Func(Of BaseItem, Object, SuccessFailResult), pState As Object, pExitWhenSuccess As Boolean) As SuccessFailResult
        If pAppButton.SubItems.Count <= 0 Then Return SuccessFailResult.mDoNothingResult
        For Each xItem As BaseItem In pAppButton.SubItems
            If TypeOf (xItem) Is ItemContainer Then
                Dim xResult As SuccessFailResult = callItemContainerAction(TryCast(xItem, ItemContainer), pAction, pState, pExitWhenSuccess)
                If pExitWhenSuccess AndAlso xResult.mResult = EMSuccessFail.resultSuccess Then Return SuccessFailResult.mSuccessResult
            ElseIf TypeOf (xItem) Is ButtonItem Then
                Dim xResult As SuccessFailResult = callBaseItemAction(TryCast(xItem, ButtonItem), pAction, pState, pExitWhenSuccess)
                If pExitWhenSuccess AndAlso xResult.mResult = EMSuccessFail.resultSuccess Then Return SuccessFailResult.mSuccessResult
            End If
        Next
        Return SuccessFailResult.mDoNothingResult
    End Function

    ''' <summary>
    ''' Only RibbonBar controls on the tab's panel are searched; other controls on the panel are
    ''' skipped.
    ''' </summary>
    Private Function callRibbonTabAction(pRibbonTab As RibbonTabItem, pAction As Func(Of BaseItem, Object, SuccessFailResult), pState As Object, pExitWhenSuccess As Boolean) As SuccessFailResult
        If pRibbonTab.Panel.Controls.Count <= 0 Then Return SuccessFailResult.mDoNothingResult
        For Each xControl As Control In pRibbonTab.Panel.Controls
            If TypeOf (xControl) Is DevComponents.DotNetBar.RibbonBar Then
                Dim xResult As SuccessFailResult = callRibbonBarAction(TryCast(xControl, DevComponents.DotNetBar.RibbonBar), pAction, pState, pExitWhenSuccess)
                If pExitWhenSuccess AndAlso xResult.mResult = EMSuccessFail.resultSuccess Then Return SuccessFailResult.mSuccessResult
            End If
        Next
        Return SuccessFailResult.mDoNothingResult
    End Function

    ''' <summary>
    ''' Item containers are searched recursively, and buttons are handed to callBaseItemAction.
    ''' Items of any other type in the bar are not visited. As in the other walkers, only
    ''' resultSuccess ends the loop early.
    ''' </summary>
    Private Function callRibbonBarAction(pRibbonBar As RibbonBar, pAction As Func(Of BaseItem, Object, SuccessFailResult), pState As Object, pExitWhenSuccess As Boolean) As SuccessFailResult
        If pRibbonBar.Items.Count <= 0 Then Return SuccessFailResult.mDoNothingResult
        For Each xItem As BaseItem In pRibbonBar.Items
            If TypeOf (xItem) Is ItemContainer Then
                Dim xResult As SuccessFailResult = callItemContainerAction(TryCast(xItem, ItemContainer), pAction, pState, pExitWhenSuccess)
                If pExitWhenSuccess AndAlso xResult.mResult = EMSuccessFail.resultSuccess Then Return SuccessFailResult.mSuccessResult
            ElseIf TypeOf (xItem) Is ButtonItem Then
                Dim xResult As SuccessFailResult = callBaseItemAction(xItem, pAction, pState, pExitWhenSuccess)
                If pExitWhenSuccess AndAlso xResult.mResult = EMSuccessFail.resultSuccess Then Return SuccessFailResult.mSuccessResult
            End If
        Next
        Return SuccessFailResult.mDoNothingResult
    End Function
#End Region


End Class
