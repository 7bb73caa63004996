' Merges this form's ribbon and status bar into a host MDI window and shows the Modbus, database
' and OPC export menu items and status labels according to the hub's function flags and
' properties. Once start has run, creation events from the main hub make the form subscribe to
' each new export's closed, timeout and renewed events, and each of those writes a status text
' into the matching label. Message-center messages are routed either to the global status bar or
' to those same labels. Each configuration menu item asks for the system password, shows a dialog,
' then closes the matching export and hands reopening to a helper. Disposal removes every handler
' and the merge.
Imports Lorvinix.Contracts.Share
Imports Lorvinix.ShareModule
Imports DalnoLix.Contracts.Base
Imports DalnoLix.Contracts.Main
Imports DalnoLix.Entity

Public Class FMTMFMain
    Inherits MaxFormBase
    Private _globalEvent As GlobalEvent
    Private _HelpAgent As HelpAgent
    ''' <summary>
    ''' Host window set by mergeMDI; removeMerge does nothing while this is Nothing.
    ''' </summary>
    Private _MDI As IMDIForm

    Public Sub New()
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' 融入主MDI窗体
    ''' </summary>
    ''' <param name="pMDI"></param>
    ''' <remarks></remarks>
    Friend Sub mergeMDI(ByVal pMDI As IMDIForm)
        _MDI = pMDI
        ' The field is assigned before the check, so passing Nothing also drops any earlier host,
        ' and a later removeMerge then skips the host calls.
        If _MDI Is Nothing Then
            Return
        End If
        pMDI.addRibbonMergeContainer(xMergeContainer1)
        pMDI.addStatusBarContainer(xBarStatus)
        ' Called after both containers are added, so the host resizes its docks with them already
        ' in place.
        pMDI.resizeDockControl()
        checkButton()
    End Sub

    Private Sub checkButton()
        With MyHub.mMain
            ' mFunctionConfig is treated as a bit mask. When the Modbus bit is set, the config
            ' item is shown, while the label and status text follow mModbusExportEnable. With the
            ' bit set and export disabled, only the menu item is visible.
            If (.mFunctionConfig And FunctionEnum.modbusFunction) > 0 Then '不同部件中导出控件要求
                Me.xTMModbusExportConfig.Visible = True
                Me.xLableModbus.Visible = MyHub.mMain.mProperty.mModbusExportEnable
                Me.xModbusExport.Visible = MyHub.mMain.mProperty.mModbusExportEnable
            Else
                Me.xTMModbusExportConfig.Visible = False
                Me.xLableModbus.Visible = False
                Me.xModbusExport.Visible = False
            End If
            '
            If (.mFunctionConfig And FunctionEnum.databaseFunction) > 0 Then '不同部件中导出控件要求
                Me.xTMDBExportConfig.Visible = True
                Me.xLabDB.Visible = MyHub.mMain.mProperty.mDBExportEnable
                Me.xDBExport.Visible = MyHub.mMain.mProperty.mDBExportEnable
            Else
                Me.xTMDBExportConfig.Visible = False
                Me.xLabDB.Visible = False
                Me.xDBExport.Visible = False
            End If
            '
            If (.mFunctionConfig And FunctionEnum.opcFunction) > 0 Then '不同部件中导出控件要求
                Me.xTMOPCConfig.Visible = True
                Me.xLabOpc.Visible = MyHub.mMain.mProperty.mOPCServerEnable
                Me.xOpcExport.Visible = MyHub.mMain.mProperty.mOPCServerEnable
            Else
                Me.xTMOPCConfig.Visible = False
                Me.xLabOpc.Visible = False
                Me.xOpcExport.Visible = False
            End If
        End With
    End Sub
    Private Sub FMTMFMain_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Handlers are removed before the merge is undone, so hub events raised afterwards no
        ' longer reach this disposed form.
        breakEvent()
        removeMerge()
    End Sub

    ''' <summary>
    ''' 移除与主MDI窗体的合并
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub removeMerge()
        If _MDI Is Nothing Then
            Return
        End If
        _MDI.removeMergeContainer(xMergeContainer1)
        _MDI.removeStatusBarContainer(xBarStatus)
    End Sub

    Private Sub xTMModbusExportConfig_Click(sender As Object, e As EventArgs) Handles xTMModbusExportConfig.Click
        ' Each configuration action returns at once if the password check fails.
        If MyHub.mBase.systemConfigCheckPassword = False Then
            Return
        End If
        Using lConfigFrom As New FrmModbusValueIndex()
            ' A restart also happens when the dialog does not return OK but its mNeedRestart
            ' result is yes, for example when it was cancelled after a change flagged as needing a
            ' restart.
            If lConfigFrom.ShowDialog = DialogResult.OK OrElse lConfigFrom.mNeedRestart.mResult = EMYesNo.resultYes Then
                ' closeModbusExport runs before the helper is called and only its result is
                ' passed. checkAndOpenModbusExport is passed as a delegate, so the helper decides
                ' whether and when to reopen.
                SuccessFailResult.doFuncListWithFailHandler(MyHub.mMain.closeModbusExport(),
                    Sub(pFailInfo As SuccessFailResult)
                        If pFailInfo.mResult = EMSuccessFail.resultFail Then
                            MyHub.mBase.mMessageCenter.addBoxMessage($"{My.Resources.rFailedModbusOutputRestart}:{pFailInfo.mInfo}",
                                                                     EMMessageStatus.MsgError, 30)
                            ' After the failure is reported, the export is closed again rather
                            ' than left as the failed open left it.
                            MyHub.mMain.closeModbusExport()
                        End If
                    End Sub,
                                                        AddressOf MyHub.mMain.checkAndOpenModbusExport)
            End If
            lConfigFrom.Close()
        End Using
    End Sub

    Private Sub xTMDBExportConfig_Click(sender As Object, e As EventArgs) Handles xTMDBExportConfig.Click
        If MyHub.mBase.systemConfigCheckPassword = False Then
            Return
        End If
        Using lConfigFrom As New FrmDBExportConfig()
            ' Unlike the Modbus item, only an OK result triggers the close and reopen here.
            If lConfigFrom.ShowDialog = DialogResult.OK Then
                SuccessFailResult.doFuncListWithFailHandler(MyHub.mMain.closeDBExport(),
                    Sub(pFailInfo As SuccessFailResult)
                        If pFailInfo.mResult = EMSuccessFail.resultFail Then
                            MyHub.mBase.mMessageCenter.addBoxMessage($"{My.Resources.rFailedDBOutputRestart}:{pFailInfo.mInfo}",
                                                                     EMMessageStatus.MsgError, 30)
                            MyHub.mMain.closeDBExport()
                        End If
                    End Sub,
                                                        AddressOf MyHub.mMain.checkAndOpenDatabaseExport)
            End If
            lConfigFrom.Close()
        End Using
    End Sub

    Private Sub xToolStripMenuItemRestart_Click(sender As Object, e As EventArgs) Handles xToolStripMenuItemRestart.Click
        If MyHub.mBase.systemConfigCheckPassword = False Then
            Return
        End If
        Try
            ' restartAllExportAsync is not awaited, so the Catch covers the confirmation box and
            ' anything the call throws before it returns. Errors are both logged and shown to the
            ' user.
            If MsgBox(My.Resources.rConfirmRestart, MsgBoxStyle.YesNo, My.Application.Info.Title) = MsgBoxResult.Yes Then '询问是否要重新开始
                MyHub.mMain.restartAllExportAsync()
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("xToolStripMenuItemRestart_Click", ex)
            MyHub.mBase.mMessageCenter.addBoxMessage($"{My.Resources.rErrRestart}:{ex.Message}", EMMessageStatus.MsgError, 60)
        End Try
    End Sub

    ''' <summary>
    ''' Sends the text to the status bar through the global message event, not to this form's own
    ''' labels.
    ''' </summary>
    Public Sub showHelp(pMessage As String, Optional pHelpStatus As EMMessageStatus = EMMessageStatus.MsgNormal)
        MyHub.mBase.mGlobalEvent.raiseGlobalMessageEvent(EMGlobalMessageShowLocation.StatusBar, pMessage, pHelpStatus)
    End Sub

    Private Sub newMessage(sender As Object, e As DalnoLix.MessageCenter.OneTEventArgsOfMessage)
        ' Messages tagged with the export base class ID go to the global status bar. All others
        ' are tried against the three export labels.
        If e.mMessage.fClassGID = TankMonitorExportBase.sClassGID Then
            MyHub.mBase.mGlobalEvent.raiseGlobalMessageEvent(EMGlobalMessageShowLocation.StatusBar,
                                                             e.mMessage.fMessage,
                                                             e.mMessage.fMessageStatus)
        Else
            showSubHelp(e.mMessage)
        End If
    End Sub

    Private Sub showSubHelp(pInfo As MessageCenter.MessageItem)
        ' Returning on a disposed form keeps BeginInvoke from being called on a dead handle. In
        ' design mode no hub messages are shown.
        If Me.IsDisposed OrElse Me.DesignMode Then
            Return
        End If
        If Me.InvokeRequired Then
            Dim lDelegate As New Action(Of MessageCenter.MessageItem)(AddressOf showSubHelp)
            ' BeginInvoke queues this same method on the UI thread without blocking the
            ' message-center thread, and the second pass takes the Else branch.
            Me.BeginInvoke(lDelegate, New Object() {pInfo})
        Else
            ' The database export is matched by sStatusGID, the other two by sClassGID. A message
            ' whose ID matches none of them is dropped.
            If DBExport.sStatusGID = pInfo.fClassGID Then
                setDBExportInfo(pInfo.fMessage)
            ElseIf ModbusExport.sClassGID = pInfo.fClassGID Then
                setModbusExportInfo(pInfo.fMessage)
            ElseIf OPCServer.sClassGID = pInfo.fClassGID Then
                setOpcExportInfo(pInfo.fMessage)
            End If
        End If
    End Sub

    Public Sub setModbusExportInfo(pInfo As String)
        ' These setters use Invoke, so a worker thread waits until the label text has been set on
        ' the UI thread.
        If Me.InvokeRequired Then
            Dim lDelegate As New Action(Of String)(AddressOf setModbusExportInfo)
            Me.Invoke(lDelegate, New Object() {pInfo})
        Else
            Me.xModbusExport.Text = pInfo
        End If
    End Sub

    Public Sub setOpcExportInfo(pInfo As String)
        If Me.InvokeRequired Then
            Dim lDelegate As New Action(Of String)(AddressOf setOpcExportInfo)
            Me.Invoke(lDelegate, New Object() {pInfo})
        Else
            Me.xOpcExport.Text = pInfo
        End If
    End Sub

    Public Sub setDBExportInfo(pInfo As String)
        If Me.InvokeRequired Then
            Dim lDelegate As New Action(Of String)(AddressOf setDBExportInfo)
            Me.Invoke(lDelegate, New Object() {pInfo})
        Else
            Me.xDBExport.Text = pInfo
        End If
    End Sub

    ''' <summary>
    ''' Returns success and changes nothing. runStatusChanged and start both call it.
    ''' </summary>
    Private Function showRunStatus() As SuccessFailResult
        Return SuccessFailResult.mSuccessResult
    End Function

    '运行Export发生变化时处理函数
    Private Function bindEvent() As SuccessFailResult
        ' Called from start. AddHandler adds another subscription on each call, so repeated start
        ' calls would make every event run the handlers more than once. breakEvent removes one
        ' subscription per call.
        If MyHub.mMain IsNot Nothing Then
            AddHandler MyHub.mMain.eRunStatusChanged, AddressOf runStatusChanged
            AddHandler MyHub.mMain.eModbusExportCreate, AddressOf modbusExportCreate
            AddHandler MyHub.mMain.eOPCExportCreate, AddressOf opcExportCreate
            AddHandler MyHub.mMain.eDBExportCreate, AddressOf dbExportCreate
        End If
        If MyHub.mBase.mMessageCenter IsNot Nothing Then
            AddHandler MyHub.mBase.mMessageCenter.eNewMessage, AddressOf newMessage
        End If
        Return SuccessFailResult.mSuccessResult
    End Function

    Private Sub runStatusChanged(sender As Object, e As EventArgs)
        showRunStatus()
    End Sub

    Private Sub dbExportCreate(sender As Object, e As TEventArg(Of DBExport))
        ' The handlers are attached to MyHub.mMain.mDBExport, not to e.mArg, so the hub property
        ' must already hold the new export when this event is raised.
        If e.mArg IsNot Nothing Then
            bindDBEvent()
            setDBExportInfo(My.Resources.rStart)
        End If
    End Sub

    Private Sub bindDBEvent()
        If MyHub.mMain Is Nothing OrElse MyHub.mMain.mDBExport Is Nothing Then
            Return
        End If
        ' These stay attached until the export raises eClosed or the form is disposed.
        AddHandler MyHub.mMain.mDBExport.eClosed, AddressOf dbExportClosed
        AddHandler MyHub.mMain.mDBExport.eCommTimeout, AddressOf dbExportTimeout
        AddHandler MyHub.mMain.mDBExport.eCommRenewed, AddressOf dbExportRenew
    End Sub

    Private Sub breakDBEvent()
        If MyHub.mMain Is Nothing OrElse MyHub.mMain.mDBExport Is Nothing Then
            Return
        End If
        RemoveHandler MyHub.mMain.mDBExport.eClosed, AddressOf dbExportClosed
        RemoveHandler MyHub.mMain.mDBExport.eCommTimeout, AddressOf dbExportTimeout
        RemoveHandler MyHub.mMain.mDBExport.eCommRenewed, AddressOf dbExportRenew
    End Sub

    Private Sub dbExportClosed(sender As Object, e As CommEventArgs)
        ' Closing unsubscribes, so a later creation event binds the new export without leaving old
        ' subscriptions behind.
        breakDBEvent()
        Me.setDBExportInfo(My.Resources.rsClose)
    End Sub

    Private Sub dbExportTimeout(sender As Object, e As CommEventArgs)
        ' A communication timeout is shown as an interruption. The label keeps that text until a
        ' renew or close event arrives.
        Me.setDBExportInfo(My.Resources.rsInterrupt)
    End Sub

    Private Sub dbExportRenew(sender As Object, e As CommEventArgs)
        ' The label first shows the regained state, then a delayed call with 30000 as its delay
        ' switches it to running. The IsDisposed check covers a form that closed while the call
        ' was pending.
        Me.setDBExportInfo(My.Resources.rsRegain)
        MyHub.mBase.mDelayAgent.addOneDelayCaller(
            Sub()
                If Not Me.IsDisposed Then Me.setDBExportInfo(My.Resources.rsRunning)
            End Sub, Nothing, 30000)
    End Sub

    Private Sub modbusExportCreate(sender As Object, e As TEventArg(Of ModbusExport))
        ' Same pattern as the database export: bind to the hub's current Modbus export, then show
        ' the start text.
        If e.mArg IsNot Nothing Then
            bindModbusEvent()
            setModbusExportInfo(My.Resources.rStart)
        End If
    End Sub

    Private Sub bindModbusEvent()
        ' Unlike the database variant, this assumes MyHub.mMain itself is not Nothing.
        If MyHub.mMain.mModbusExport Is Nothing Then
            Return
        End If
        AddHandler MyHub.mMain.mModbusExport.eClosed, AddressOf modbusClosed
        AddHandler MyHub.mMain.mModbusExport.eCommTimeout, AddressOf modbusCommTimeout
        AddHandler MyHub.mMain.mModbusExport.eCommRenewed, AddressOf modbusCommRenew
    End Sub

    Private Sub breakModbusEvent()
        If MyHub.mMain.mModbusExport Is Nothing Then
            Return
        End If
        RemoveHandler MyHub.mMain.mModbusExport.eClosed, AddressOf modbusClosed
        RemoveHandler MyHub.mMain.mModbusExport.eCommTimeout, AddressOf modbusCommTimeout
        RemoveHandler MyHub.mMain.mModbusExport.eCommRenewed, AddressOf modbusCommRenew
    End Sub

    Private Sub modbusClosed(sender As Object, e As EventArgs)
        ' Unsubscribes on close, as dbExportClosed does.
        breakModbusEvent()
        Me.setModbusExportInfo(My.Resources.rsClose)
    End Sub

    Private Sub modbusCommTimeout(sender As Object, e As EventArgs)
        Me.setModbusExportInfo(My.Resources.rsInterrupt)
    End Sub

    Private Sub modbusCommRenew(sender As Object, e As EventArgs)
        ' Regained, then running after the delayed call, with the same dispose check as the
        ' database export.
        Me.setModbusExportInfo(My.Resources.rsRegain)
        MyHub.mBase.mDelayAgent.addOneDelayCaller(
            Sub()
                If Not Me.IsDisposed Then Me.setModbusExportInfo(My.Resources.rsRunning)
            End Sub, Nothing, 30000)
    End Sub

    Private Function breakEvent() As SuccessFailResult
        ' Removes the hub, per-export and message-center subscriptions that bindEvent and the
        ' create handlers added.
        If MyHub.mMain IsNot Nothing Then
            RemoveHandler MyHub.mMain.eRunStatusChanged, AddressOf runStatusChanged
            RemoveHandler MyHub.mMain.eModbusExportCreate, AddressOf modbusExportCreate
            RemoveHandler MyHub.mMain.eOPCExportCreate, AddressOf opcExportCreate
            RemoveHandler MyHub.mMain.eDBExportCreate, AddressOf dbExportCreate
            breakDBEvent()
            breakModbusEvent()
            breakOPCEvent()
        End If
        If MyHub.mBase.mMessageCenter IsNot Nothing Then
            RemoveHandler MyHub.mBase.mMessageCenter.eNewMessage, AddressOf newMessage
        End If
        Return SuccessFailResult.mSuccessResult
    End Function

    Private Sub opcExportCreate(sender As Object, e As TEventArg(Of OPCServer))
        ' Same pattern for the OPC server.
        If e.mArg IsNot Nothing Then
            bindOPCEvent()
            Me.setOpcExportInfo(My.Resources.rStart)
        End If
    End Sub

    Private Sub bindOPCEvent()
        ' Like the Modbus variant, this assumes MyHub.mMain is not Nothing.
        If MyHub.mMain.mOPCServer Is Nothing Then
            Return
        End If
        AddHandler MyHub.mMain.mOPCServer.eClosed, AddressOf opcServerClosed
        AddHandler MyHub.mMain.mOPCServer.eCommTimeout, AddressOf opcCommTimeout
        AddHandler MyHub.mMain.mOPCServer.eCommRenewed, AddressOf opcCommRenew
    End Sub

    Private Sub breakOPCEvent()
        If MyHub.mMain.mOPCServer Is Nothing Then
            Return
        End If
        RemoveHandler MyHub.mMain.mOPCServer.eClosed, AddressOf opcServerClosed
        RemoveHandler MyHub.mMain.mOPCServer.eCommTimeout, AddressOf opcCommTimeout
        RemoveHandler MyHub.mMain.mOPCServer.eCommRenewed, AddressOf opcCommRenew
    End Sub

    Private Sub opcServerClosed(sender As Object, e As EventArgs)
        ' Unsubscribes on close, as the other exports do.
        breakOPCEvent()
        Me.setOpcExportInfo(My.Resources.rsClose)
    End Sub

    Private Sub opcCommTimeout(sender As Object, e As EventArgs)
        Me.setOpcExportInfo(My.Resources.rsInterrupt)
    End Sub

    Private Sub opcCommRenew(sender As Object, e As EventArgs)
        ' Regained, then running after the delayed call, as for the other exports.
        Me.setOpcExportInfo(My.Resources.rsRegain)
        MyHub.mBase.mDelayAgent.addOneDelayCaller(
            Sub()
                If Not Me.IsDisposed Then Me.setOpcExportInfo(My.Resources.rsRunning)
            End Sub, Nothing, 30000)
    End Sub

    ''' <summary>
    ''' Returns success without any setup.
    ''' </summary>
    Public Function init() As SuccessFailResult
        Return SuccessFailResult.mSuccessResult
    End Function

    Public Function start() As SuccessFailResult
        ' Until start runs, no hub or message events reach this form, so the labels keep their
        ' designer text.
        bindEvent()
        showRunStatus()
        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' Async Sub because it awaits closeOPCServerAsync. The dialog stays undisposed until the
    ''' awaited close and the helper call finish, since the Using block spans the Await.
    ''' </summary>
    Private Async Sub xTMOPCConfig_Click(sender As Object, e As EventArgs) Handles xTMOPCConfig.Click
        If MyHub.mBase.systemConfigCheckPassword = False Then
            Return
        End If
        Using lConfigFrom As New FrmOPCServerConfig()
            If lConfigFrom.ShowDialog = DialogResult.OK Then
                ' The user is told about the change before the OPC server is closed and reopened.
                MyHub.mBase.mMessageCenter.addBoxMessage(My.Resources.rInfoOPCConfigChanged, EMMessageStatus.MsgInfo, 30)
                SuccessFailResult.doFuncListWithFailHandler(Await MyHub.mMain.closeOPCServerAsync(),
                    Sub(pFailInfo As SuccessFailResult)
                        ' On failure only a message is shown; unlike the Modbus and database
                        ' handlers, no second close is made.
                        If pFailInfo.mResult = EMSuccessFail.resultFail Then
                            MyHub.mBase.mMessageCenter.addBoxMessage($"{My.Resources.rFailedOPCRestart}:{pFailInfo.mInfo}",
                                                                     EMMessageStatus.MsgError, 30)
                        End If
                    End Sub,
                                                        AddressOf MyHub.mMain.checkAndOpenOPCServer)
            End If
            lConfigFrom.Close()
        End Using
    End Sub
End Class
