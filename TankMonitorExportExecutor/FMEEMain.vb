' Runs a tank-monitor export process as a tray form with Modbus, OPC server and database export
' channels, each with a switch, a config button and a metro tile for status. Load calls init,
' which creates the export manager and registers it and this form in MyHub. It then calls start,
' which binds events and starts the manager. Manager create events attach per-channel handlers and
' turn the switch on. Channel closed events detach them, reset the tile and turn the switch off.
' Switch changes made from code carry eEventSource.Code and are ignored, so only user changes ask
' for confirmation and persist the enable flag. Closing hides the form and is cancelled unless
' exit was confirmed, loading failed or Windows is shutting down.
Imports System.ComponentModel
Imports DevComponents.DotNetBar
Imports Lorvinix.Contracts.Share
Imports Lorvinix.Multilingual
Imports Lorvinix.ShareModule
Imports DalnoLix
Imports DalnoLix.Base
Imports DalnoLix.Contracts.Base
Imports DalnoLix.Contracts.Main
Imports DalnoLix.Entity
Imports DalnoLix.ShareModule
Imports DalnoLix.TankMonitor
Imports DalnoLix.TankMonitorFacade

''' <summary>
''' Implementing IMDIForm lets this form be stored as MyHub.mMainForm. Most host-UI members below
''' are no-ops here.
''' </summary>
Public Class FMEEMain
    Inherits DevComponents.DotNetBar.OfficeForm
    Implements Contracts.Main.IMDIForm

    ''' <summary>
    ''' Set only in the Load catch block. It lets Closing proceed, and it makes xClose close the
    ''' form and exit the application instead of just hiding.
    ''' </summary>
    Private _readyFail As Boolean = False
    ''' <summary>
    ''' Becomes True only after init and start both succeed. Until then the three switch handlers
    ''' return before doing anything.
    ''' </summary>
    Private _load As Boolean = False
    ''' <summary>
    ''' Created in init and published through MyHub.mMain. Every channel bind and break helper reads
    ''' its mModbusExport, mOPCServer and mDBExport properties. It is disposed and set to Nothing in
    ''' the Closed handler.
    ''' </summary>
    Public mExportManager As TMEEStankaloneMain

    ''' <summary>
    ''' setCulture runs before InitializeComponent, so whatever culture the helper applies is
    ''' already in effect when the designer code builds the controls.
    ''' </summary>
    Public Sub New()

        setCulture()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' On any exception it shows the error and ends the process, so in practice it only returns
    ''' mSuccess. The constructor ignores the result.
    ''' </summary>
    Private Function setCulture() As SuccessFailResult
        Try
            mMultilingualHelper = New MultilingualHelper(0)
            mMultilingualHelper.applyCultureByConfig()
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            ' End stops the process immediately after the message box, so a failed culture setup
            ' never reaches InitializeComponent.
            MessageBox.Show(String.Format("{0}:", My.Resources.rErrReadMultiLangConfig) & ex.Message, "")
            End
        End Try
    End Function
    Private mMultilingualHelper As MultilingualHelper
    ''' <summary>
    ''' Closing is cancelled unless this is True, loading failed or Windows is ending the session.
    ''' Only a confirmed exit sets it.
    ''' </summary>
    Private _userClosed As Boolean = False
    ''' <summary>
    ''' Hide runs in every case, even when the close is allowed to continue. For example, clicking
    ''' the window's close button before any confirmed exit gives _userClosed False, _readyFail
    ''' False and CloseReason.UserClosing. The close is cancelled, and the process keeps running in
    ''' the tray with the form hidden.
    ''' </summary>
    Private Sub FMEEMain_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The handler is bound to Closing, which supplies CancelEventArgs. The TryCast reads
        ' CloseReason when a FormClosingEventArgs arrives; otherwise mSessionEnding stays False.
        Dim mClosingArgs = TryCast(e, FormClosingEventArgs)
        Dim mSessionEnding = mClosingArgs IsNot Nothing AndAlso mClosingArgs.CloseReason = CloseReason.WindowsShutDown
        If Not _userClosed AndAlso Not _readyFail AndAlso Not mSessionEnding Then
            e.Cancel = True
        End If
        Hide()
    End Sub

    ''' <summary>
    ''' init must run before start, because start binds events on the manager that init creates.
    ''' throwIfFalseOrNothing also turns a Nothing result from init into an exception, so one catch
    ''' handles every failure.
    ''' </summary>
    Private Sub FMEEMain_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            init().throwIfFalseOrNothing()
            start().throwIfFalse()
            MyHub.mBase.mAppLog.addSystemLog(DalnoLix.EMLogType.unknown, DalnoLix.ExtendModuleEnum.tankMonitorFacade, My.Resources.rIndependentOuputStart)
            MyHub.mBase.mMessageCenter.addMessage(My.Resources.rIndependentOuputStart, TankMonitorExportBase.sClassGID, EMMessageStatus.mNormal, EMGlobalMessageShowLocation.StatusBar)
            ' Set last, so a switch value changed while init or start ran is never treated as a
            ' user action.
            _load = True
        Catch ex As Exception
            ' Both flags are set so the Closing handler lets the Close below go through rather
            ' than cancelling it.
            _readyFail = True
            _userClosed = True
            MyHub.mBase.createExceptionResultAndLogAndMsgbox("{B1A2E571-2AA4-47D9-9CCD-BFE0E3C3E081}", ex, MyHub.mBase.appTitle)
            Close()
        End Try
    End Sub

    ''' <summary>
    ''' After a normal load this only hides the form, and the export keeps running. After a failed
    ''' load, it also closes the form and exits the application.
    ''' </summary>
    Private Sub xClose_Click(sender As Object, e As EventArgs) Handles xClose.Click
        Hide()
        If _readyFail Then
            Close()
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then sets _userClosed so the Closing handler lets the close through.
    ''' The Closed handler then detaches events and disposes the manager.
    ''' </summary>
    Private Sub xEnd_Click(sender As Object, e As EventArgs) Handles xEnd.Click, xMenuEnd.Click
        If MsgBox(String.Format("{0}{1}", My.Resources.rConfirmExitProgram, My.Resources.rInfoExitOutputModule), MsgBoxStyle.YesNo, My.Application.Info.Title) = MsgBoxResult.No Then
            Return
        End If
        _userClosed = True
        MyHub.mBase.mAppLog.addUserLog(DalnoLix.EMLogType.unknown, DalnoLix.ExtendModuleEnum.tankMonitorFacade, My.Resources.rExitOutputModule)
        Close()
    End Sub

    ''' <summary>
    ''' The menu text is kept in step with visibility by xContextMenuStrip_Opening.
    ''' </summary>
    Private Sub xMenuForm_Click(sender As Object, e As EventArgs) Handles xMenuForm.Click
        If Visible Then
            Hide()
        Else
            Show()
        End If
    End Sub

    ''' <summary>
    ''' The text is recomputed each time the menu opens, so it always matches the current
    ''' visibility.
    ''' </summary>
    Private Sub xContextMenuStrip_Opening(sender As Object, e As CancelEventArgs) Handles xContextMenuStrip.Opening
        If Visible Then
            xMenuForm.Text = My.Resources.rHideInterface
        Else
            xMenuForm.Text = My.Resources.rDisplayInterface
        End If
    End Sub

    ''' <summary>
    ''' The restart flag is read first. breakEvent then runs while mExportManager is still set,
    ''' because its channel break helpers need it to remove the handlers. Only after that is the
    ''' manager disposed and cleared.
    ''' </summary>
    Private Sub FMMain_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        Dim mRestart = MyHub.mBase.mRestartFlag
        breakEvent()
        If mExportManager IsNot Nothing Then
            mExportManager.Dispose()
        End If
        mExportManager = Nothing
        ' Restarts the application only when the flag read before teardown was True.
        If mRestart Then
            Application.Restart()
        End If
    End Sub

#Region "IMDIForm"

    ''' <summary>
    ''' This form does not dock, merge ribbons or show host messages. These IMDIForm members do
    ''' nothing, and the lookup members return do-nothing results. getForm returns this form.
    ''' </summary>
    Public Sub showMessage(pMessage As String, pShowLocation As EMGlobalMessageShowLocation, pMessageStatus As EMMessageStatus, pTimeout As Integer) Implements Contracts.Main.IMDIForm.showMessage

    End Sub

    Public Sub updateControl(pKeyName As String, pControlName As String, pValue As String) Implements IHostMainUI.updateControl

    End Sub

    Public Sub raiseControlClick(pKeyName As String, pControlName As String, pValue As String) Implements IHostMainUI.raiseControlClick

    End Sub

    Public Function getForm() As Form Implements Contracts.Main.IMDIForm.getForm
        Return Me
    End Function

    Public Sub addLeftDockControl(pControl As UserControl, pCaption As String) Implements Contracts.Main.IMDIForm.addLeftDockControl

    End Sub

    Public Sub addRightDockControl(pControl As UserControl, pCaption As String) Implements Contracts.Main.IMDIForm.addRightDockControl

    End Sub

    Public Sub addBottomDockControl(pControl As UserControl, pInit As Boolean, pCaption As String) Implements Contracts.Main.IMDIForm.addBottomDockControl

    End Sub


    Public Event eCommandHandle As IHostMainUI.eCommandHandleEventHandler Implements IHostMainUI.eCommandHandle

    Public Function BindingCommand(pCommand As Command) As ISuccessFailResult Implements Contracts.Main.IMDIForm.BindingCommand
        Return SuccessFailResult.mDoNothingResult
    End Function

    Public Function getCommand(pCommandName As String) As ISuccessFailResult(Of Command) Implements Contracts.Main.IMDIForm.getCommand
        Return SuccessFailResult(Of Command).mDoNothingResult
    End Function

    Public Function BindingDelegate(pName As String, pDelegate As EventHandler) As ISuccessFailResult Implements Contracts.Main.IMDIForm.BindingDelegate
        Return SuccessFailResult.mDoNothing
    End Function

    Public Function getDelegate(pDelegateName As String) As ISuccessFailResult(Of EventHandler) Implements Contracts.Main.IMDIForm.getDelegate
        Return SuccessFailResult(Of EventHandler).mDoNothing
    End Function

    Public Function addExtendUIDefind(pUIDefind As String) As ISuccessFailResult Implements Contracts.Main.IMDIForm.addExtendUIDefind
        Return Nothing
    End Function

    Public Sub addRibbonMergeContainer(pContainer As RibbonBarMergeContainer) Implements Contracts.Main.IMDIForm.addRibbonMergeContainer
    End Sub

    Public Sub removeMergeContainer(pContainer As RibbonBarMergeContainer) Implements Contracts.Main.IMDIForm.removeMergeContainer
    End Sub

    Public Sub addStatusBarContainer(pContainer As Bar) Implements Contracts.Main.IMDIForm.addStatusBarContainer
    End Sub

    Public Sub removeStatusBarContainer(pContainer As Bar) Implements Contracts.Main.IMDIForm.removeStatusBarContainer
    End Sub

    Public Sub removeLeftDockControl(pControl As UserControl) Implements Contracts.Main.IMDIForm.removeLeftDockControl
    End Sub

    Public Sub removeRightDockControl(pControl As UserControl) Implements Contracts.Main.IMDIForm.removeRightDockControl
    End Sub

    Public Sub removeBottomDockControl(pControl As UserControl) Implements Contracts.Main.IMDIForm.removeBottomDockControl
    End Sub

    Public Sub showBottomDockControl(pControl As UserControl) Implements Contracts.Main.IMDIForm.showBottomDockControl
    End Sub

    Public Sub hideBottomDockControl(pControl As UserControl) Implements Contracts.Main.IMDIForm.hideBottomDockControl
    End Sub

    Public Function existBottomDockControl(pControlName As String) As Boolean Implements Contracts.Main.IMDIForm.existBottomDockControl
        Return False
    End Function

    Public Sub showBottomDockControl(pControlName As String) Implements Contracts.Main.IMDIForm.showBottomDockControl
    End Sub

    Public Sub resizeDockControl() Implements Contracts.Main.IMDIForm.resizeDockControl
    End Sub

    Public Sub showMDIChildren(pChildren As Form) Implements Contracts.Main.IMDIForm.showMDIChildren
    End Sub

#End Region

    ''' <summary>
    ''' Sets MyHub.mMainForm and MyHub.mMain before calling the manager's init, so code reached
    ''' through MyHub during that call sees both. Returns the manager's init result unchanged.
    ''' </summary>
    Public Function init() As SuccessFailResult
        MyHub.mMainForm = Me
        mExportManager = New TMEEStankaloneMain
        MyHub.mMain = mExportManager
        Return mExportManager.init()
    End Function

    ''' <summary>
    ''' Handlers are bound before the manager starts. If the manager raises a channel create event
    ''' while starting, the matching switch is already updated. The result of checkUserRight is
    ''' discarded; only the manager's start result decides success.
    ''' </summary>
    Public Function start() As SuccessFailResult
        bindEvent()
        Call checkUserRight()
        Return mExportManager.start()
    End Function

    ''' <summary>
    ''' Passes each right-restricted control (three switches, three config buttons and both exit
    ''' commands) to disableIfNoRight. It runs at start and again on every user-right change, and
    ''' always returns mSuccessResult.
    ''' </summary>
    Private Function checkUserRight() As SuccessFailResult
        MyHub.mBase.mUserManager.disableIfNoRight(xSwitchModbus)
        MyHub.mBase.mUserManager.disableIfNoRight(xConfigModbus)
        MyHub.mBase.mUserManager.disableIfNoRight(xSwitchDatabase)
        MyHub.mBase.mUserManager.disableIfNoRight(xConfigDatabase)
        MyHub.mBase.mUserManager.disableIfNoRight(xSwitchOPC)
        MyHub.mBase.mUserManager.disableIfNoRight(xConfigOPC)

        MyHub.mBase.mUserManager.disableIfNoRight(xEnd)
        MyHub.mBase.mUserManager.disableIfNoRight(xMenuEnd)
        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' Each event source is null-checked before attaching. breakEvent removes the same handlers
    ''' with matching AddressOf targets.
    ''' </summary>
    Private Sub bindEvent()
        If MyHub.mBase.mMessageCenter IsNot Nothing Then
            AddHandler MyHub.mBase.mMessageCenter.eNewMessage, AddressOf newMessage
        End If
        If mExportManager IsNot Nothing Then
            AddHandler mExportManager.eModbusExportCreate, AddressOf modbusExportCreate
            AddHandler mExportManager.eOPCExportCreate, AddressOf opcExportCreate
            AddHandler mExportManager.eDBExportCreate, AddressOf dbExportCreate
        End If
        If (MyHub.mBase.mGlobalEvent IsNot Nothing) Then

            AddHandler MyHub.mBase.mGlobalEvent.eUserRightChanging, AddressOf _GlobalEvent_eUserRightChange
        End If
    End Sub
    ''' <summary>
    ''' Besides the manager and global handlers, it also detaches all per-channel handlers, so no
    ''' channel event can reach the form after it is closed.
    ''' </summary>
    Private Sub breakEvent()
        If MyHub.mBase.mMessageCenter IsNot Nothing Then
            RemoveHandler MyHub.mBase.mMessageCenter.eNewMessage, AddressOf newMessage
        End If
        If mExportManager IsNot Nothing Then
            RemoveHandler mExportManager.eModbusExportCreate, AddressOf modbusExportCreate
            RemoveHandler mExportManager.eOPCExportCreate, AddressOf opcExportCreate
            RemoveHandler mExportManager.eDBExportCreate, AddressOf dbExportCreate
        End If

        If (MyHub.mBase.mGlobalEvent IsNot Nothing) Then

            RemoveHandler MyHub.mBase.mGlobalEvent.eUserRightChanging, AddressOf _GlobalEvent_eUserRightChange
        End If
        breakModbusEvent()
        breakOPCEvent()
        breakDBEvent()
    End Sub

    ''' <summary>
    ''' Messages with an empty class GID, or this module's own TankMonitorExportBase GID, go to the
    ''' status bar. Any other GID goes to the channel tiles. For example, a message tagged
    ''' ModbusExport.sClassGID ends up in xMTItemModbusExport's title.
    ''' </summary>
    Private Sub newMessage(sender As Object, e As DalnoLix.MessageCenter.OneTEventArgsOfMessage)
        If e.mMessage.fClassGID = Guid.Empty OrElse e.mMessage.fClassGID = TankMonitorExportBase.sClassGID Then
            showHelp(e.mMessage.fMessage, e.mMessage.fMessageStatus)
        Else
            showSubHelp(e.mMessage)
        End If
    End Sub

    ''' <summary>
    ''' Marshals to the UI thread with BeginInvoke, so the message center's thread is not blocked. A
    ''' GID that matches none of the three channels is dropped.
    ''' </summary>
    Private Sub showSubHelp(pInfo As MessageCenter.MessageItem)
        If Me.IsDisposed Then
            Return
        End If
        If Me.DesignMode Then
            Return
        End If
        If InvokeRequired Then
            Dim mDelegate As New Action(Of MessageCenter.MessageItem)(AddressOf showSubHelp)
            BeginInvoke(mDelegate, {pInfo})
            Return
        End If
        Dim mShow As DevComponents.DotNetBar.Metro.MetroTileItem = Nothing
        Select Case pInfo.fClassGID
            Case DBExport.sClassGID
                mShow = xMTItemDBExport
            Case ModbusExport.sClassGID
                mShow = xMTItemModbusExport
            Case OPCServer.sClassGID
                mShow = xMTItemOPCExport
            Case Else
                Return
        End Select
        If mShow Is Nothing Then
            Return
        End If
        ' Only the title text and its colour change; the heartbeat symbol colour is left alone.
        mShow.TitleText = pInfo.fMessage
        Select Case pInfo.fMessageStatus
            Case EMMessageStatus.mWarn
                mShow.TitleTextColor = Color.Yellow
            Case EMMessageStatus.mError, EMMessageStatus.mException
                mShow.TitleTextColor = Color.Red
            ' New Color() is Color.Empty, which clears a colour set earlier by a warning or error.
            Case Else
                mShow.TitleTextColor = New Color()
        End Select
    End Sub

    ''' <summary>
    ''' Wraps the pair into ETHelpInfo, so the single-argument overload can be re-posted through
    ''' BeginInvoke as an Action(Of ETHelpInfo).
    ''' </summary>
    Private Sub showHelp(pMessage As String, pStatus As EMMessageStatus)
        showHelp(New ETHelpInfo(pMessage, pStatus))
    End Sub

    ''' <summary>
    ''' Same guard and marshalling pattern as showSubHelp, but it writes to the status bar label.
    ''' mNormal and any other status fall through to white text.
    ''' </summary>
    Private Sub showHelp(pInfo As ETHelpInfo)
        If Me.IsDisposed Then
            Return
        End If
        If Me.DesignMode Then
            Return
        End If
        If InvokeRequired Then
            Dim mDelegate As New Action(Of ETHelpInfo)(AddressOf showHelp)
            BeginInvoke(mDelegate, {pInfo})
            Return
        End If
        xHelp.Text = pInfo.mMessage
        Select Case pInfo.mStatus
            Case EMMessageStatus.mWarn
                xHelp.ForeColor = Color.Yellow
            Case EMMessageStatus.mError, EMMessageStatus.mException
                xHelp.ForeColor = Color.Red
            Case Else
                xHelp.ForeColor = Color.White
        End Select
        ' Forces the status bar to repaint, so the new text and colour show at once.
        xStatusBar.Refresh()
    End Sub

#Region "modbus"

    ''' <summary>
    ''' Returns at once for SetValue calls made with eEventSource.Code, which covers the reverts
    ''' below and the create and closed handlers. It also returns before load finishes. Otherwise it
    ''' confirms the change, opens or closes the export, and saves the enable flag.
    ''' </summary>
    Private Sub xSwitchModbus_ValueChanged(sender As Object, e As EventArgs) Handles xSwitchModbus.ValueChanged
        Dim mEventArgs = CType(e, DevComponents.DotNetBar.Events.EventSourceArgs)
        If mEventArgs.Source = eEventSource.Code Then
            Return
        End If
        If Not _load Then
            Return
        End If
        Dim en = xSwitchModbus.Value
        If en Then
            If MsgBox(My.Resources.rConfirmEnableModbusOutput, MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
                ' Puts the switch back to its previous value. Because the source is Code, the
                ' re-entrant ValueChanged call returns without asking again.
                xSwitchModbus.SetValue(Not en, eEventSource.Code)
                Return
            End If
            ' An export that already exists is left running. Only the enable flag below is
            ' written.
            If mExportManager.mModbusExport Is Nothing Then
                Dim mResult = mExportManager.openModbusExport
                If mResult.mResult = EMSuccessFail.resultSuccess Then
                    MyHub.mBase.mAppLog.addUserLog(DalnoLix.EMLogType.unknown, DalnoLix.ExtendModuleEnum.tankMonitorFacade, My.Resources.rEnableModbusOutput)
                End If
            End If
        Else
            If MsgBox(My.Resources.rConfirmDisableModbusOutput, MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
                xSwitchModbus.SetValue(Not en, eEventSource.Code)
                Return
            End If
            If mExportManager.mModbusExport IsNot Nothing Then
                Dim mResult = mExportManager.closeModbusExport()
                If mResult.mResult = EMSuccessFail.resultSuccess Then
                    MyHub.mBase.mAppLog.addUserLog(DalnoLix.EMLogType.unknown, DalnoLix.ExtendModuleEnum.tankMonitorFacade, My.Resources.rDisableModbusOutput)
                End If
            End If
        End If
        ' Runs only after the user confirmed, whether the switch went on or off.
        mExportManager.mProperty.mModbusExportEnable = en
        mExportManager.mProperty.save()
    End Sub

    ''' <summary>
    ''' Each beat toggles the symbol between White and LightGreen. Any other colour, such as the
    ''' empty colour after a reset, goes to White first. Example: empty, then White, then
    ''' LightGreen, then White. Invoke blocks the raising thread until the UI thread has updated the
    ''' tile.
    ''' </summary>
    Private Sub modbusCommBeats(sender As Object, e As EventArgs)
        If Me.IsDisposed Then
            Return
        End If
        If InvokeRequired Then
            Dim mDelegate As New EventHandler(AddressOf modbusCommBeats)
            Invoke(mDelegate, {sender, e})
            Return
        End If
        If xMTItemModbusExport.SymbolColor = Color.White Then
            xMTItemModbusExport.SymbolColor = Color.LightGreen
        Else
            xMTItemModbusExport.SymbolColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Called on the UI thread and also from the delay agent's timer callback, hence the
    ''' InvokeRequired check. VB relaxed delegate conversion lets this parameterless method serve as
    ''' a TimerCallback; the Nothing state is not used.
    ''' </summary>
    Private Sub modbusViewReset()
        If InvokeRequired Then
            Dim mDelegate As New Action(AddressOf modbusViewReset)
            Invoke(mDelegate, {})
            Return
        End If
        xMTItemModbusExport.SymbolColor = New Color()
        xMTItemModbusExport.TitleText = String.Empty
        xMTItemModbusExport.TitleTextColor = New Color()
    End Sub

    ''' <summary>
    ''' Clears the symbol, so the heartbeat toggle restarts from White. Shows the channel name with
    ''' a yellow no-data note and schedules modbusViewReset after 5000 ms to clear it.
    ''' </summary>
    Private Sub modbusCommTimeout(sender As Object, e As CommEventArgs)
        If InvokeRequired Then
            Dim mDelegate As New EventHandler(Of CommEventArgs)(AddressOf modbusCommTimeout)
            Invoke(mDelegate, {sender, e})
            Return
        End If
        xMTItemModbusExport.SymbolColor = New Color()
        xMTItemModbusExport.TitleText = String.Format("{0}:{1}", e.mCommName, My.Resources.rNoRequestData)
        xMTItemModbusExport.TitleTextColor = Color.Yellow
        MyHub.mBase.mDelayAgent.addOneDelayCaller(New Threading.TimerCallback(AddressOf modbusViewReset), Nothing, 5000)
    End Sub

    ''' <summary>
    ''' Unlike the timeout, it leaves the symbol colour alone. The green recovery text is cleared by
    ''' the same 5000 ms delayed reset.
    ''' </summary>
    Private Sub modbusCommRenew(sender As Object, e As CommEventArgs)
        If InvokeRequired Then
            Dim mDelegate As New EventHandler(Of CommEventArgs)(AddressOf modbusCommRenew)
            Invoke(mDelegate, {sender, e})
            Return
        End If
        xMTItemModbusExport.TitleText = String.Format("{0}:{1}", e.mCommName, My.Resources.rCommRecovery)
        xMTItemModbusExport.TitleTextColor = Color.Green
        MyHub.mBase.mDelayAgent.addOneDelayCaller(New Threading.TimerCallback(AddressOf modbusViewReset), Nothing, 5000)
    End Sub

    ''' <summary>
    ''' Handlers are detached first, so no further beats reach the tile. The switch is turned off
    ''' with a Code source, so xSwitchModbus_ValueChanged neither asks for confirmation nor rewrites
    ''' the saved flag.
    ''' </summary>
    Private Sub modbusClosed(sender As Object, e As System.EventArgs)
        breakModbusEvent()
        modbusViewReset()
        xSwitchModbus.SetValue(False, eEventSource.Code)
    End Sub

    ''' <summary>
    ''' A create event with a Nothing argument is ignored. Otherwise the handlers are attached
    ''' before the switch is turned on from code.
    ''' </summary>
    Private Sub modbusExportCreate(sender As Object, e As TEventArg(Of ModbusExport))
        If e.mArg IsNot Nothing Then
            bindModbusEvent()
            xSwitchModbus.SetValue(True, eEventSource.Code)
        End If
    End Sub

    ''' <summary>
    ''' Attaches four handlers: heartbeat, closed, timeout and renewed. breakModbusEvent removes
    ''' exactly these four.
    ''' </summary>
    Private Sub bindModbusEvent()
        If mExportManager.mModbusExport IsNot Nothing Then
            AddHandler mExportManager.mModbusExport.eCommBeats, AddressOf modbusCommBeats
            AddHandler mExportManager.mModbusExport.eClosed, AddressOf modbusClosed
            AddHandler mExportManager.mModbusExport.eCommTimeout, AddressOf modbusCommTimeout
            AddHandler mExportManager.mModbusExport.eCommRenewed, AddressOf modbusCommRenew
        End If
    End Sub

    Private Sub breakModbusEvent()
        ' mExportManager is checked as well, because this is also reached from breakEvent during
        ' teardown.
        If mExportManager IsNot Nothing AndAlso mExportManager.mModbusExport IsNot Nothing Then
            RemoveHandler mExportManager.mModbusExport.eCommBeats, AddressOf modbusCommBeats
            RemoveHandler mExportManager.mModbusExport.eClosed, AddressOf modbusClosed
            RemoveHandler mExportManager.mModbusExport.eCommTimeout, AddressOf modbusCommTimeout
            RemoveHandler mExportManager.mModbusExport.eCommRenewed, AddressOf modbusCommRenew
        End If
    End Sub
#End Region


#Region "OPC"
    ''' <summary>
    ''' Same White and LightGreen toggle as modbusCommBeats, applied to the OPC tile.
    ''' </summary>
    Private Sub opcCommBeats(sender As Object, e As CommEventArgs)
        If InvokeRequired Then
            Dim mDelegate As New EventHandler(Of CommEventArgs)(AddressOf opcCommBeats)
            Invoke(mDelegate, {sender, e})
            Return
        End If
        If xMTItemOPCExport.SymbolColor = Color.White Then
            xMTItemOPCExport.SymbolColor = Color.LightGreen
        Else
            xMTItemOPCExport.SymbolColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Clears the OPC tile's symbol colour, title text and title colour, marshalling to the UI
    ''' thread when needed.
    ''' </summary>
    Private Sub opcViewReset()
        If InvokeRequired Then
            Dim mDelegate As New Action(AddressOf opcViewReset)
            Invoke(mDelegate, {})
            Return
        End If
        xMTItemOPCExport.SymbolColor = New Color()
        xMTItemOPCExport.TitleText = String.Empty
        xMTItemOPCExport.TitleTextColor = New Color()
    End Sub

    ''' <summary>
    ''' Detaches, resets the tile and turns the switch off from code, as modbusClosed does, so the
    ''' saved flag is left untouched.
    ''' </summary>
    Private Sub opcServerClosed(sender As Object, e As EventArgs)
        breakOPCEvent()
        opcViewReset()
        xSwitchOPC.SetValue(False, eEventSource.Code)
    End Sub


    ''' <summary>
    ''' Ignores a Nothing argument; otherwise it attaches the OPC handlers and turns the switch on
    ''' from code.
    ''' </summary>
    Private Sub opcExportCreate(sender As Object, e As TEventArg(Of OPCServer))
        If e.mArg IsNot Nothing Then
            bindOPCEvent()
            xSwitchOPC.SetValue(True, eEventSource.Code)
        End If
    End Sub

    ''' <summary>
    ''' Only heartbeat and closed are attached for OPC, so its tile never shows timeout or recovery
    ''' text.
    ''' </summary>
    Private Sub bindOPCEvent()
        If mExportManager.mOPCServer IsNot Nothing Then
            AddHandler mExportManager.mOPCServer.eCommBeats, AddressOf opcCommBeats
            AddHandler mExportManager.mOPCServer.eClosed, AddressOf opcServerClosed
        End If
    End Sub

    Private Sub breakOPCEvent()
        If mExportManager IsNot Nothing AndAlso mExportManager.mOPCServer IsNot Nothing Then
            RemoveHandler mExportManager.mOPCServer.eCommBeats, AddressOf opcCommBeats
            RemoveHandler mExportManager.mOPCServer.eClosed, AddressOf opcServerClosed
        End If
    End Sub

#End Region

#Region "database"
    ''' <summary>
    ''' Same teardown as the other channels: detach, clear the tile, and turn the switch off from
    ''' code.
    ''' </summary>
    Private Sub dbExportClosed(sender As Object, e As CommEventArgs)
        breakDBEvent()
        dbViewReset()
        xSwitchDatabase.SetValue(False, eEventSource.Code)
    End Sub

    ''' <summary>
    ''' Toggles the database tile's symbol between White and LightGreen on each beat.
    ''' </summary>
    Private Sub dbCommBeats(sender As Object, e As CommEventArgs)
        If InvokeRequired Then
            Dim mDelegate As New EventHandler(Of CommEventArgs)(AddressOf dbCommBeats)
            Invoke(mDelegate, {sender, e})
            Return
        End If
        If xMTItemDBExport.SymbolColor = Color.White Then
            xMTItemDBExport.SymbolColor = Color.LightGreen
        Else
            xMTItemDBExport.SymbolColor = Color.White
        End If
    End Sub

    Private Sub dbViewReset()
        If InvokeRequired Then
            Dim mDelegate As New Action(AddressOf dbViewReset)
            Invoke(mDelegate, {})
            Return
        End If
        xMTItemDBExport.SymbolColor = New Color()
        xMTItemDBExport.TitleText = String.Empty
        xMTItemDBExport.TitleTextColor = New Color()
    End Sub
    ''' <summary>
    ''' Follows the same confirm, open or close, then persist flow as the Modbus switch.
    ''' Code-sourced changes and changes before load are ignored.
    ''' </summary>
    Private Sub xSwitchDatabase_ValueChanged(sender As Object, e As EventArgs) Handles xSwitchDatabase.ValueChanged
        Dim mEventArgs = CType(e, DevComponents.DotNetBar.Events.EventSourceArgs)
        If mEventArgs.Source = eEventSource.Code Then
            Return
        End If
        If Not _load Then
            Return
        End If
        Dim en = xSwitchDatabase.Value
        If en Then
            If MsgBox(My.Resources.rConfirmEnableDBOutput, MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
                ' False here equals Not en, because this branch runs only when en is True.
                xSwitchDatabase.SetValue(False, eEventSource.Code)
                Return
            End If
            If mExportManager.mDBExport Is Nothing Then
                Dim mResult = mExportManager.openDatabaseExport
                If mResult.mResult = EMSuccessFail.resultSuccess Then
                    MyHub.mBase.mAppLog.addUserLog(DalnoLix.EMLogType.unknown, DalnoLix.ExtendModuleEnum.tankMonitorFacade, My.Resources.rEnableDBOutput)
                End If
            End If
        Else
            If MsgBox(My.Resources.rConfirmDisableDBOutput, MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
                xSwitchDatabase.SetValue(Not en, eEventSource.Code)
                Return
            End If
            ' The close is attempted only when an export instance exists; otherwise just the flag
            ' is saved.
            If mExportManager.mDBExport IsNot Nothing Then
                Dim mResult = mExportManager.closeDBExport()
                If mResult.mResult = EMSuccessFail.resultSuccess Then
                    MyHub.mBase.mAppLog.addUserLog(DalnoLix.EMLogType.unknown, DalnoLix.ExtendModuleEnum.tankMonitorFacade, My.Resources.rDisableDBOutput)
                End If
            End If
        End If
        mExportManager.mProperty.mDBExportEnable = en
        mExportManager.mProperty.save()
    End Sub

    ''' <summary>
    ''' After the config dialog closes, the database export is closed and chained to
    ''' checkAndOpenDatabaseExport, so the new settings take effect. When the fail handler runs, it
    ''' reports resultFail results, closes the export again and turns the switch off from code.
    ''' </summary>
    Private Sub xDatabaseModify_Click(sender As Object, e As EventArgs) Handles xConfigDatabase.Click
        ' Using disposes the dialog. Its settings take effect only through the close and reopen
        ' chain below.
        Using mForm As New FrmDBExportConfig
            mForm.ShowDialog()
            mForm.Close()
        End Using
        ' closeDBExport is called while the arguments are evaluated, so the export is already
        ' closed when the helper gets its result. checkAndOpenDatabaseExport is passed by
        ' AddressOf for the helper to run.
        SuccessFailResult.doFuncListWithFailHandler(mExportManager.closeDBExport, Sub(p As SuccessFailResult)
                                                                   If p.mResult = EMSuccessFail.resultFail Then
                                                                       MsgBox($"{My.Resources.rFailedDBOutputRestart}:{p.mInfo}", MsgBoxStyle.OkOnly, My.Application.Info.Title)
                                                                   End If
                                                                   mExportManager.closeDBExport()
                                                                   xSwitchDatabase.SetValue(False, eEventSource.Code)
                                                               End Sub,
                                                              AddressOf mExportManager.checkAndOpenDatabaseExport)
    End Sub

    ''' <summary>
    ''' Ignores a Nothing argument; otherwise it attaches the database handlers and turns the switch
    ''' on from code.
    ''' </summary>
    Private Sub dbExportCreate(sender As Object, e As TEventArg(Of DBExport))
        If e.mArg IsNot Nothing Then
            bindDBEvent()
            xSwitchDatabase.SetValue(True, eEventSource.Code)
        End If
    End Sub

    ''' <summary>
    ''' Returns early when either the manager or its database export is missing. breakDBEvent
    ''' mirrors this guard.
    ''' </summary>
    Private Sub bindDBEvent()
        If mExportManager Is Nothing OrElse
            mExportManager.mDBExport Is Nothing Then
            Return
        End If
        AddHandler mExportManager.mDBExport.eCommBeats, AddressOf dbCommBeats
        AddHandler mExportManager.mDBExport.eClosed, AddressOf dbExportClosed
    End Sub

    Private Sub breakDBEvent()
        If mExportManager Is Nothing OrElse
            mExportManager.mDBExport Is Nothing Then
            Return
        End If

        RemoveHandler mExportManager.mDBExport.eCommBeats, AddressOf dbCommBeats
        RemoveHandler mExportManager.mDBExport.eClosed, AddressOf dbExportClosed
    End Sub
#End Region

    ''' <summary>
    ''' mNeedRestart starts as mUnknown. The Modbus export is closed and reopened only when the
    ''' dialog reports resultYes. For example, closing the dialog without changes that ask for a
    ''' restart leaves the running export untouched.
    ''' </summary>
    Private Sub xConfigModbus_Click(sender As Object, e As EventArgs) Handles xConfigModbus.Click
        Dim mNeedRestart As YesNoResult = YesNoResult.mUnknown
        Using mForm As New FrmModbusValueIndex
            mForm.ShowDialog()
            mNeedRestart = mForm.mNeedRestart
            mForm.Close()
        End Using
        If mNeedRestart.mResult = EMYesNo.resultYes Then
            ' closeModbusExport runs during argument evaluation. This fail handler only reports
            ' resultFail results and turns the switch off from code; it does not close the export
            ' again.
            SuccessFailResult.doFuncListWithFailHandler(mExportManager.closeModbusExport, Sub(p As SuccessFailResult)
                                                                           If p.mResult = EMSuccessFail.resultFail Then
                                                                               MsgBox($"{My.Resources.rFailedModbusOutputRestart}:{p.mInfo}", MsgBoxStyle.OkOnly, My.Application.Info.Title)
                                                                           End If
                                                                           xSwitchModbus.SetValue(False, eEventSource.Code)
                                                                       End Sub,
                                                                      AddressOf mExportManager.checkAndOpenModbusExport)

        End If
    End Sub

    ''' <summary>
    ''' Toggles between logout and the login dialog, depending on the current login state.
    ''' </summary>
    Private Sub xUser_Click(sender As Object, e As EventArgs) Handles xUser.Click
        If MyHub.mBase.mUserManager.isLogin Then
            MyHub.mBase.mUserManager.logout(False)
        Else
            MyHub.mBase.userLogin(Me)
        End If
    End Sub

    ''' <summary>
    ''' Marshals with BeginInvoke, then shows the user name or the not-logged-in text and reapplies
    ''' control rights through checkUserRight.
    ''' </summary>
    Private Sub _GlobalEvent_eUserRightChange(sender As Object, e As System.EventArgs)
        If Me.IsDisposed Then
            Return
        End If
        If InvokeRequired Then
            Dim mDelegate As New EventHandler(AddressOf _GlobalEvent_eUserRightChange)
            BeginInvoke(mDelegate, {sender, e})
            Return
        End If
        If MyHub.mBase.mUserManager.isLogin Then
            xUser.Text = MyHub.mBase.mUserName
        Else
            xUser.Text = My.Resources.rNotLogin
        End If
        xStatusBar.Refresh()
        checkUserRight()
    End Sub

    ''' <summary>
    ''' Double-clicking the tray icon toggles visibility the same way as the tray menu item.
    ''' </summary>
    Private Sub xNotifyIcon_DoubleClick(sender As Object, e As EventArgs) Handles xNotifyIcon.DoubleClick
        If Visible Then
            Hide()
        Else
            Show()
        End If
    End Sub

    ''' <summary>
    ''' Every hide path leads here, including Closing, xClose, the tray menu and the tray icon.
    ''' Hiding the form therefore logs the user out. The null checks cover a hub that is not yet
    ''' built.
    ''' </summary>
    Private Sub FMEEMain_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then
            If (MyHub.mBase IsNot Nothing) AndAlso (MyHub.mBase.mUserManager IsNot Nothing) Then
                MyHub.mBase.mUserManager.logout(False)
            End If
        End If
    End Sub

    Private Sub FMEEMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ''' <summary>
    ''' Async Sub, so the OPC close can be awaited without blocking the UI thread, while opening
    ''' stays synchronous. A warning box is posted before opening.
    ''' </summary>
    Private Async Sub xSwitchOPC_ValueChanged(sender As Object, e As EventArgs) Handles xSwitchOPC.ValueChanged
        Dim mEventArgs = CType(e, DevComponents.DotNetBar.Events.EventSourceArgs)
        If mEventArgs.Source = eEventSource.Code Then
            Return
        End If
        If Not _load Then
            Return
        End If
        Dim en = xSwitchOPC.Value
        If en Then
            If MsgBox(My.Resources.rConfirmEnableOPCOutput, MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
                xSwitchOPC.SetValue(Not en, eEventSource.Code)
                Return
            End If
            MyHub.mBase.mMessageCenter.addBoxMessage(My.Resources.rInfoOpcStart, EMMessageStatus.mWarn, 30)

            If mExportManager.mOPCServer Is Nothing Then
                Dim mResult = mExportManager.openOPCServer
                If mResult.mResult = EMSuccessFail.resultSuccess Then
                    MyHub.mBase.mAppLog.addUserLog(DalnoLix.EMLogType.unknown, DalnoLix.ExtendModuleEnum.tankMonitorFacade, My.Resources.rEnableOPCOutput)
                End If
            End If
        Else
            If MsgBox(My.Resources.rConfirmDisableOPCOutput, MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
                xSwitchOPC.SetValue(Not en, eEventSource.Code)
                Return
            End If
            If mExportManager.mOPCServer IsNot Nothing Then
                ' The Await resumes on the UI thread through the Windows Forms synchronization
                ' context, so the log and property save below run there.
                Dim mResult = Await mExportManager.closeOPCServerAsync()
                If mResult.mResult = EMSuccessFail.resultSuccess Then
                    MyHub.mBase.mAppLog.addUserLog(DalnoLix.EMLogType.unknown, DalnoLix.ExtendModuleEnum.tankMonitorFacade, My.Resources.rDisableOPCOutput)
                End If
            End If
        End If
        ' Reached after either branch completes, so the saved OPC flag matches the switch the user
        ' confirmed.
        mExportManager.mProperty.mOPCServerEnable = en
        mExportManager.mProperty.save()
    End Sub

    ''' <summary>
    ''' The close is awaited before being chained to checkAndOpenOPCServer. Unlike the database
    ''' handler, this fail handler does not close the channel a second time; it only reports resultFail
    ''' results and turns the switch off from code.
    ''' </summary>
    Private Async Sub xConfigOPC_Click(sender As Object, e As EventArgs) Handles xConfigOPC.Click
        Using mForm As New FrmOPCServerConfig
            mForm.ShowDialog()
            mForm.Close()
        End Using
        ' The close is awaited here, and its result is handed to the helper. Only then can
        ' checkAndOpenOPCServer run.
        Dim mCloseResult = Await mExportManager.closeOPCServerAsync()
        SuccessFailResult.doFuncListWithFailHandler(mCloseResult, Sub(p As SuccessFailResult)
                                                   If p.mResult = EMSuccessFail.resultFail Then
                                                       MsgBox($"{My.Resources.rFailedOPCOutputRestart}:{p.mInfo}", MsgBoxStyle.OkOnly, My.Application.Info.Title)
                                                   End If
                                                   xSwitchOPC.SetValue(False, eEventSource.Code)
                                               End Sub,
                            AddressOf mExportManager.checkAndOpenOPCServer)
    End Sub
End Class
