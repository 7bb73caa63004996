' Builds the main window's ribbon, status bar and dock layout, and keeps them current. Menu
' visibility comes from the host role and module settings. Per-item rights are applied by walking
' the ribbon items recursively with a callback. The left and bottom dock sizes are restored and
' saved through a lazily created storage proxy. Help messages in the status label clear themselves
' after a delay, and channel items on the communication panel are updated from global events.
' Callbacks that may arrive on other threads are re-posted to the UI thread with BeginInvoke
' before any control is touched.
Imports System.Data.SqlClient
Imports System.Threading

Imports Lorvinix.ShareModule
Imports Lorvinix.Contracts.Share

Imports Lorvinix.WinForm.DotNetBarHelper
Imports DalnoLix.Contracts.Base
Imports DalnoLix.Entity
Imports DalnoLix.ShareModule
Imports DalnoLix.Contracts.Main
Imports DevComponents.DotNetBar
Imports DevComponents.Instrumentation
Imports DalnoLix.Contracts.Main.V1
Imports DalnoLix.Base

Partial Public Class FMMain
    Inherits DevComponents.DotNetBar.OfficeForm
    Implements IHostMainUI, Contracts.Main.IMDIForm, IHostMainV1

    Private Delegate Sub _GlobalEvent_globalStatusChangeCaller(sender As Object, e As GlobalStatusChangedEventArgs)
#Region "Arg"
    ''' <summary>
    ''' Walks a container depth-first, descending into nested ItemContainers and handing ButtonItems
    ''' to callBaseItemAction; other item types are skipped, and pAction is never applied to the
    ''' container itself.
    ''' </summary>
    Private Function callItemContainerAction(pItemContainer As ItemContainer, pAction As Func(Of BaseItem, Object, SuccessFailResult), pState As Object, pExitWhenSuccess As Boolean) As SuccessFailResult
        If pItemContainer Is Nothing Then Return SuccessFailResult.mDoNothingResult
        If pItemContainer.SubItems.Count > 0 Then
            Dim lBaseItem As BaseItem
            For Each lBaseItem In pItemContainer.SubItems
                If TypeOf lBaseItem Is ItemContainer Then
                    Dim lPreResult = callItemContainerAction(CType(lBaseItem, DevComponents.DotNetBar.ItemContainer), pAction, pState, pExitWhenSuccess)
                    ' A child's success ends the walk early only when pExitWhenSuccess is set;
                    ' otherwise every child is visited.
                    If pExitWhenSuccess AndAlso lPreResult.mResult = EMSuccessFail.resultSuccess Then
                        Return SuccessFailResult.mSuccessResult
                    End If
                ElseIf TypeOf lBaseItem Is ButtonItem Then
                    Dim lPreResult = callBaseItemAction(CType(lBaseItem, DevComponents.DotNetBar.ButtonItem), pAction, pState, pExitWhenSuccess)
                    If pExitWhenSuccess AndAlso lPreResult.mResult = EMSuccessFail.resultSuccess Then
                        Return SuccessFailResult.mSuccessResult
                    End If
                End If

            Next
        End If
        ' Returns do-nothing both for an empty container and for a full walk, so the callback's
        ' own results are not reported to the caller unless an early success occurred.
        Return SuccessFailResult.mDoNothingResult

    End Function
    ''' <summary>
    ''' Post-order walk: ButtonItem sub-items are handled before pAction runs on the item itself.
    ''' For button A with sub-buttons B and C, the calls go B, C, A.
    ''' </summary>
    Private Function callBaseItemAction(pBaseItem As BaseItem, pAction As Func(Of BaseItem, Object, SuccessFailResult), pState As Object, pExitWhenSuccess As Boolean) As SuccessFailResult
        If pBaseItem Is Nothing Then Return SuccessFailResult.mDoNothingResult
        If pBaseItem.SubItems.Count > 0 Then
            Dim lBaseItem As BaseItem
            For Each lBaseItem In pBaseItem.SubItems
                If TypeOf lBaseItem Is ButtonItem Then
                    Dim lPreResult = callBaseItemAction(CType(lBaseItem, DevComponents.DotNetBar.ButtonItem), pAction, pState, pExitWhenSuccess)
                    ' With pExitWhenSuccess set, any child that reports true or false stops the
                    ' walk, and that result is returned without the parent's action running.
                    If pExitWhenSuccess AndAlso (lPreResult.isFalse() OrElse lPreResult.isTrue()) Then
                        Return lPreResult.getSelf()
                    End If
                End If

            Next
        End If

        ' A throwing callback is logged and turned into an exception result here, so a failure on
        ' one item does not escape the recursion.
        Try
            Return pAction(pBaseItem, pState)
        Catch Err As Exception
            Return MyHub.mBase.createExceptionResultAndLog("{41B8BA5F-9E0A-4D6A-B919-48487E00FF0F}", Err, NameOf(callBaseItemAction))
        End Try
    End Function
#End Region
#Region "AutoSize"
    ''' <summary>
    ''' Switches auto-sizing on or off for the ribbon control and each of its bars and panels
    ''' together.
    ''' </summary>
    Protected Overridable Sub setAutoSize(pAutoSize As Boolean)
        Me.xRibbonControl.AutoSize = pAutoSize
        Me.RibbonBar1.AutoSize = pAutoSize
        Me.RibbonBar2.AutoSize = pAutoSize
        Me.RibbonBar3.AutoSize = pAutoSize
        Me.xRibbonSystem3.AutoSize = pAutoSize
        Me.xRibbonSystemPanel.AutoSize = pAutoSize
        Me.RibbonPanel1.AutoSize = pAutoSize

    End Sub
#End Region
#Region "Login"
    ''' <summary>
    ''' Called from a worker thread, it re-posts itself to the UI thread and returns at once, so the
    ''' menu changes happen later and asynchronously.
    ''' </summary>
    Private Sub CheckMenu()
        If Me.InvokeRequired Then
            Dim lInvoker As New System.Action(AddressOf CheckMenu)
            Me.BeginInvoke(lInvoker)
        Else
            If MyHub.mBase.isDBServer = False Then
                Me.menuDBBack.Visible = False
                Me.xSysClearHistory.Visible = False
            End If
            '---------------------------------------------------------Multi
            If Not MyHub.mBase.isMonitHost Then
                Me.xMenuCommView.Visible = False

                Dim lVisible = MyHub.mBase.mAppSetting.getModuleSettingValue(Of Boolean)(ExtendModuleEnum.tankMonitor, "mClientSideEditProduct", False)
                Me.mnu2GoodsInfo.Visible = lVisible
                Me.xMenuTankGroup.Visible = False
                Dim lVisible2 = MyHub.mBase.mAppSetting.getModuleSettingValue(Of Boolean)(ExtendModuleEnum.tankMonitor, "mClientSideEditTankVolumeTable", False)
                Me.mnu2Tank.Visible = lVisible2

                Dim lVisible3 = MyHub.mBase.mAppSetting.getModuleSettingValue(Of Boolean)(ExtendModuleEnum.tankMonitor, "mClientSideEditDepartment", False)
                Me.mnu2Dept.Visible = lVisible3

                Dim lVisible4 = MyHub.mBase.mAppSetting.getModuleSettingValue(Of Boolean)(ExtendModuleEnum.tankMonitor, "mClientSideEditOperator", False)
                Me.mnu2Operator.Visible = lVisible4

                Me.mnu2Provider.Visible = False
                Me.mnu2Client.Visible = False
                Me.mnu2Car.Visible = False
                Me.MenuItemTrain.Visible = False
                Me.mnu2Ship.Visible = False
            End If
            ' A ribbon bar is shown only if at least one of its menus is visible. On a client both
            ' of these groups end up hidden, while on the monitor host the result depends on the
            ' menus' current state.
            Me.RibbonBar2.Visible = Me.mnu2Provider.Visible Or Me.mnu2Client.Visible
            Me.xRibbonSystem3.Visible = Me.mnu2Car.Visible Or Me.MenuItemTrain.Visible Or Me.mnu2Ship.Visible

            ' The rights check runs after the visibility changes, then the ribbon is redrawn.
            Me.checkMDIFormRight()
            Me.xRibbonControl.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Exceptions raised while walking the ribbon are logged and returned as a fail result carrying
    ''' the message, rather than being rethrown.
    ''' </summary>
    Private Function checkMDIFormRight() As SuccessFailResult
        Try
            callRibbonAction(AddressOf Me.disableIfNoRight, True, False)
            Return SuccessFailResult.mSuccessResult
        Catch Err As Exception
            MyHub.mBase.mDebugLog.writerError(Me, Err)
            Return SuccessFailResult.createFailResult(Err.Message)
        End Try
    End Function

    ''' <summary>
    ''' Callback for the ribbon walk: pState carries the enabled flag as a Boolean. A missing item
    ''' or state means do-nothing, and a state that CBool cannot convert throws into the walker's
    ''' catch.
    ''' </summary>
    Private Function disableIfNoRight(pBaseItem As BaseItem, pState As Object) As SuccessFailResult
        If pBaseItem Is Nothing OrElse pState Is Nothing Then
            Return SuccessFailResult.mDoNothing
        Else
            Dim lEnabled = CBool(pState)
            MyHub.mBase.mUserManager.disableIfNoRight(pBaseItem, lEnabled)
            Return SuccessFailResult.mSuccess
        End If
    End Function
#End Region
#Region "App Size"
    Private Sub loadSize()
        ' The proxy is loaded from storage only when none exists yet. If a SizeChanged handler has
        ' already created an empty proxy, stored sizes are not read.
        If Me._LocalVarSaveProxy Is Nothing Then
            Me._LocalVarSaveProxy = AppDataStorageDictionaryConfig.getOneOrNothing(Me._myGID, "TableColumnSize",
                                                                                   MyHub.mBase.connection)
        End If
        If Not Me._LocalVarSaveProxy Is Nothing Then
            With Me._LocalVarSaveProxy
                ' Each size falls back to the current value when no key is stored, and is then
                ' clamped, so a stored width of 250 becomes 300 and a stored height of 150 becomes
                ' 200.
                Me.xDockSiteLeft.Width = Math.Max(300, CInt(.getValueOrDefault(Me.xDockSiteLeft.Name & ".Width", Me.xDockSiteLeft.Width)))
                Me.xDockSiteBottom.Height = Math.Max(200, CInt(.getValueOrDefault(Me.xDockSiteBottom.Name & ".Height", Me.xDockSiteBottom.Height)))
            End With
        End If

    End Sub
    ''' <summary>
    ''' Creates an empty proxy under the same ID and name as the stored one, so saveSize has
    ''' somewhere to write even when nothing was loaded.
    ''' </summary>
    Private Sub createSizeSaveProxy()
        If Me._LocalVarSaveProxy Is Nothing Then
            Me._LocalVarSaveProxy = New AppDataStorageDictionaryConfig(Me._myGID, "TableColumnSize")
        End If
    End Sub
    ''' <summary>
    ''' Skipped silently when there is no proxy or no usable connection. Keys are the control name
    ''' plus a suffix, matching the ones loadSize reads.
    ''' </summary>
    Private Sub saveSize()
        If Not Me._LocalVarSaveProxy Is Nothing Then
            Dim lDBConR = MyHub.mBase.getSafeAndActiveConnection()
            If lDBConR.mResult = EMSuccessFail.resultSuccess Then
                With Me._LocalVarSaveProxy
                    .setValueOrNew(Me.xDockBarLeft.Name & ".AutoHide", Me.xDockBarLeft.AutoHide)
                    .setValueOrNew(Me.xDockBarBottom.Name & ".AutoHide", Me.xDockBarBottom.AutoHide)
                    .setValueOrNew(Me.xDockSiteLeft.Name & ".Width", Me.xDockSiteLeft.Width)
                    .setValueOrNew(Me.xDockSiteBottom.Name & ".Height", Me.xDockSiteBottom.Height)
                    .save(lDBConR.mValue)
                End With
            End If
        End If
    End Sub
    ''' <summary>
    ''' 解决出事化加载测试失败的问题
    ''' </summary>
    Private Sub xDockSiteLeft_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xDockSiteLeft.SizeChanged
        ' Before _load is set, resizing during initialisation does not create the proxy, which
        ' leaves loadSize free to read the stored sizes first.
        If Me._load Then
            ''windows load event, not form load event
            createSizeSaveProxy()
        End If
    End Sub
    ''' <summary>
    ''' 解决出事化加载测试失败的问题
    ''' </summary>

    Private Sub xDockSiteBottom_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xDockSiteBottom.SizeChanged
        ' Same guard as the left dock site.
        If Me._load Then
            ''windows load event, not form load event
            createSizeSaveProxy()
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Maps the status to an icon and text colour, then shows the message with a default auto-clear
    ''' after 30000 ms.
    ''' </summary>
    Private Sub showStatus2Message(pMessage As String, pMessageStatus As EMMessageStatus, Optional pTimeoutMS As Integer = 30000)
        Dim lImage As System.Drawing.Image = My.Resources.rOwner_24
        Dim lForeColor As System.Drawing.Color

        Dim lPosition = eToastPosition.BottomRight

        Select Case pMessageStatus
            ' Nothing as a Color gives Color.Empty, so the label falls back to its inherited
            ' colour.
            Case EMMessageStatus.mToClear, EMMessageStatus.mNone
                lForeColor = Nothing
            Case EMMessageStatus.mWarn
                lImage = My.Resources.rHelpAlert_16px
                lForeColor = System.Drawing.Color.Orange
            Case EMMessageStatus.mException, EMMessageStatus.mFetalException
                lImage = My.Resources.rHelpFail_16px
                lForeColor = System.Drawing.Color.OrangeRed
            Case EMMessageStatus.mSuccess
                lImage = My.Resources.rHelpSuccess_16px
                lForeColor = System.Drawing.Color.LightGreen
            ' Fail, normal and both debug statuses keep the default owner icon and an empty
            ' colour.
            Case EMMessageStatus.mFail

            Case EMMessageStatus.mNormal

            Case EMMessageStatus.mDebugTrace

            Case EMMessageStatus.mToDebugLog

        End Select

        showStatus2MessageInternal(pMessage, lImage, lForeColor, pTimeoutMS)
    End Sub
    Private Sub showStatus2MessageInternal(pMessage As String, pImage As System.Drawing.Image, pForeColor As System.Drawing.Color, pTimeoutMS As Integer)
        ' A message equal to the current text, ignoring case, changes nothing, and its clear timer
        ' is not re-armed.
        If String.Compare(Me.xHelp.Text, pMessage, True) = 0 Then
            Return
        Else
            Me.xHelp.Text = pMessage
            Me.xHelp.Image = pImage
            Me.xHelp.ForeColor = pForeColor
            Me.xHelp.Tag = pTimeoutMS
            ' Only timeouts above 100 ms schedule a clear, keyed by _LabelHelpKeyGID; a shorter or
            ' zero timeout leaves the message in place until another one replaces it.
            If pTimeoutMS > 100 Then
                MyHub.mBase.mDelayAgent.checkAndAddOneDelayCaller(Me._LabelHelpKeyGID, New TimerCallback(AddressOf clearHelpInfo), Nothing, pTimeoutMS)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Timer callback that may run off the UI thread. It does nothing once the form is hidden or
    ''' disposed, and otherwise re-posts itself with the same state.
    ''' </summary>
    Private Sub clearHelpInfo(pState As Object)
        '-------------------------------停止状态下不要更新Message
        If Not (Me.Visible AndAlso Not Me.IsDisposed) Then Return
        If Me.InvokeRequired And Thread.CurrentThread.IsAlive Then
            Dim lDelegate = New TimerCallback(AddressOf clearHelpInfo)
            Me.BeginInvoke(lDelegate, New Object() {pState})
            Return
        End If
        Me.xHelp.Text = ""
        Me.xHelp.Image = Nothing
        ' Restores the label's saved colour instead of leaving the last status colour.
        Me.xHelp.ForeColor = Me._LabelHelpForeColor
    End Sub
    Private Sub showMainInfo()
        ' The warehouse name and its ribbon caption are shown or hidden together by
        ' mShowUserTitle.
        Me.xUserCaption.Text = String.Format("{0}", MyHub.mBase.mGlobalProperty.mWarehouseName)
        Me.xRibbonBarCaption.Visible = MyHub.mBase.mGlobalProperty.mShowUserTitle
        Me.xUserCaption.Visible = MyHub.mBase.mGlobalProperty.mShowUserTitle

        Me.Text = My.Application.Info.ProductName
        ' On a client the window title is the product name followed by the client suffix.
        If MyHub.mBase.isMonitHost = False Then
            Me.Text += My.Resources.rClient
        End If
        Me.xLabCaption.Text = My.Application.Info.Title
    End Sub

#Region "Communication"
    Private Sub loadCommConfig()
        ' The panel is filled only on a monitor host whose system configuration loaded. In every
        ' other case it is hidden and removed from the status bar.
        If MyHub.mBase.mGlobalProperty.mSystemConfigOK AndAlso MyHub.mBase.isMonitHost Then
            Me.xCommPanel.Visible = True

            ' Items are cleared before reloading, so each configuration appears once.
            Me.xCommPanel.Items.Clear()
            Using lDA As New Config_CommunicationDA
                Dim lDataSource As List(Of Config_Communication) = lDA.loadAllCommData()
                If lDataSource IsNot Nothing AndAlso lDataSource.Count > 0 Then
                    For Each lCommConfig In lDataSource
                        ' Paused and assistant channels are left out, as are send-monitor channels
                        ' when that extension is not installed.
                        If lCommConfig.fPause = False AndAlso lCommConfig.fIsAssistant = False Then
                            If lCommConfig.fModule = ExtendModuleEnum.sendMonitor AndAlso MyHub.mBase.mySystemExtend.ContainsKey(ExtendModuleEnum.sendMonitor) = False Then
                                Continue For
                            End If
                            Dim lText As String = lCommConfig.fName
                            ' Each item is keyed by the channel's GID string, which is how the
                            ' comm event handlers find it later.
                            Dim lItem As New CommunicationInfoItem(lCommConfig.mGID.ToString, lText)
                            Me.xCommPanel.Items.Add(lItem)
                            ' The panel widens by 80 for each item it shows; for example, three
                            ' channels add 240.
                            Me.xCommPanel.Width += 80
                        End If

                    Next
                End If

            End Using
        Else
            Me.xCommPanel.Visible = False
            Me.xBarStatus.Controls.Remove(Me.xCommPanel)
        End If
        Me.xBarStatus.Refresh()
    End Sub

    Private Sub _GlobalEvent_eCommMessage(sender As Object, e As CommIOEventArgs) Handles _GlobalEvent.eCommIO
        ' These checks run before marshalling, so events for a hidden or disposed form, or without
        ' a channel config, are dropped on the calling thread.
        If Not (Me.Visible AndAlso Not Me.IsDisposed AndAlso Not (e Is Nothing)) Then Return
        If e.mCommConfig Is Nothing Then Return

        If Me.InvokeRequired Then
            Dim lDelegate = New CommIOEventHandler(AddressOf _GlobalEvent_eCommMessage)
            Me.BeginInvoke(lDelegate, New Object() {sender, e})
            Return
        End If

        If Not MyHub.mBase.mGlobalProperty.mSystemConfigOK Then
            Return
        End If
        If Not Me.xCommPanel.Visible Then
            Return
        End If
        ' Events for channels that have no item on the panel are ignored, as are message classes
        ' other than Out, In and Fail.
        If Me.xCommPanel.Items.Contains(e.mCommConfig.mGID.ToString) Then
            Dim lCommInfoItem As CommunicationInfoItem = Me.xCommPanel.Items(e.mCommConfig.mGID.ToString)
            If e.mCommMessageClass = DalnoLix.Entity.ModShareDefind.EMCommMessageClass.Out Then
                lCommInfoItem.showOut()
            ElseIf e.mCommMessageClass = DalnoLix.Entity.ModShareDefind.EMCommMessageClass.In Then
                lCommInfoItem.showIn()
            ElseIf e.mCommMessageClass = DalnoLix.Entity.ModShareDefind.EMCommMessageClass.Fail Then
                lCommInfoItem.showFail()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Updates a channel item's connected or disconnected indicator for the reported channel type,
    ''' using the same marshalling and guards as the message handler.
    ''' </summary>
    Private Sub _GlobalEvent_eCommConnectChanged(sender As Object, e As CommConnectChangedArgs) Handles _GlobalEvent.eCommConnectChanged
        If Not (Me.Visible AndAlso Not Me.IsDisposed) Then Return
        If Me.InvokeRequired Then
            Dim lDelegate = New EventHandler(Of CommConnectChangedArgs)(AddressOf _GlobalEvent_eCommConnectChanged)
            Me.BeginInvoke(lDelegate, New Object() {sender, e})
            Return
        End If
        If Not MyHub.mBase.mGlobalProperty.mSystemConfigOK Then
            Return
        End If
        If Not Me.xCommPanel.Visible Then
            Return
        End If
        If Me.xCommPanel.Items.Contains(e.mGID.ToString) Then
            Dim lCommInfoItem As CommunicationInfoItem = Me.xCommPanel.Items(e.mGID.ToString)
            Dim lChannel As DalnoLix.ShareModule.EMCommChannelType = e.mCommChannel
            If e.mConnected Then
                lCommInfoItem.showConnect(lChannel)
            Else
                lCommInfoItem.showDisconnect(lChannel)
            End If
        End If

    End Sub
#End Region

End Class
