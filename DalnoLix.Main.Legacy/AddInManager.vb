' Discovers, activates and hosts System.AddIn add-ins, and acts as the host object they call back
' into. A caller runs init first to refresh the pipeline and add-in stores, then findAddIns to
' activate the enabled tokens into a dictionary keyed by assembly name, then run to start each
' add-in and subscribe to tank monitor alerts. After that, alerts are fanned out to every stored
' add-in, commands are routed by key, canClose polls each add-in, and Dispose shuts them all down.
' The IHostObjectHostView members near the end pass add-in requests on to the shared MyHub
' services.
Imports System.IO
Imports DalnoLix.Base.BaseClassModule
Imports System.AddIn
Imports System.AddIn.Hosting
Imports System.Collections.ObjectModel
Imports Lorvinix.ShareModuleV103
Imports DalnoLix.ShareModuleV104
Imports DalnoLix.HostSide
Imports System.Reflection
Imports System.Data.Common
Imports DalnoLix.TankMonitor

Public Class AddInManager
    Implements IDisposable, IHostObjectHostView
    Public mAddInPipeRoot As String
    Public mAddInDirectory As String
    Private _AddInMainTokens As Collection(Of AddInToken)
    Private _AddInMain As Dictionary(Of String, IAddInMainHostView)
    Private _AddInUIDefine As List(Of UICreateDefine)
    ''' <summary>
    ''' 异常关闭，从余辉内恢复，是否调用InitLoad中的事件；
    ''' </summary>
    Private _Halt As Boolean

    Public Function init() As SuccessFailResult
        Dim ret = checkAddInEnvironment()
        ' Any failure from the environment check is handed straight back, so findAddIns should not
        ' run after a failed init.
        If (ret.mResult <> EMSuccessFail.emSuccess) Then
            Return ret.getSelf
        End If
        ret = Nothing
        Return SuccessFailResult.mSuccessResult
    End Function

    Private Function checkAddInEnvironment() As SuccessFailResult
        ' The stores are rebuilt when the running version is newer than the stored application
        ' version, or when the pipeline store file is missing. Otherwise they are only updated.
        ' For example, with a matching version and PipelineSegments.store present, Update and
        ' UpdateAddIns are used.
        Dim vRebuildAddIn As Boolean = False
        Dim vAppPath As String = Application.StartupPath

        MyHub.mBase.mGlobalProperty.addInPipeRoot = vAppPath & "\" & My.Settings.addInPipeRoot
        mAddInPipeRoot = MyHub.mBase.mGlobalProperty.addInPipeRoot
        MyHub.mBase.mGlobalProperty.addInDirectory = vAppPath & "\" & My.Settings.addInDirectory
        mAddInDirectory = MyHub.mBase.mGlobalProperty.addInDirectory
        Dim vVersion = GlobalManager.getCurrentVersion()
        If vVersion > MyHub.mBase.mGlobalProperty.mApplicationVersion Then
            vRebuildAddIn = True
        Else
            Dim vRebuildFile = mAddInPipeRoot & "\PipelineSegments.store"
            If Not IO.File.Exists(vRebuildFile) Then
                vRebuildAddIn = True
            End If
        End If

        ' A missing pipeline root is only created here. Neither Rebuild nor Update runs on it in
        ' this call, so the store is built on a later start.
        If Not Directory.Exists(MyHub.mBase.mGlobalProperty.addInPipeRoot) Then
            Try
                Directory.CreateDirectory(MyHub.mBase.mGlobalProperty.addInPipeRoot)
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError(MyHub.mMainForm, ex)
                Return SuccessFailResult.createFailResult(ex.Message)
            End Try
        Else
            Try
                Dim vBuildError() As String
                If vRebuildAddIn Then
                    ' Rebuild and Update return warning strings instead of throwing for individual
                    ' segment problems. Only a thrown exception turns into a failed result.
                    vBuildError = AddInStore.Rebuild(MyHub.mBase.mGlobalProperty.addInPipeRoot)
                Else
                    vBuildError = AddInStore.Update(MyHub.mBase.mGlobalProperty.addInPipeRoot)
                End If
                ' Each warning is written to the trace log on its own line under a fixed category.
                ' Warnings still count as success.
                If vBuildError.Length > 0 Then
                    For Each vInfo In vBuildError
                        MyHub.mBase.mDebugLog.writerTrace(vInfo, "AddInsBuildOrUpdate")
                    Next
                End If
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError(MyHub.mMainForm, ex, "MyGlobal.init.1")
                Return SuccessFailResult.createFailResult(ex.Message)
            End Try
        End If

        ' Problems with the add-in directory are logged, but the method still returns success, so
        ' startup carries on even if the add-in store could not be refreshed.
        If Not Directory.Exists(MyHub.mBase.mGlobalProperty.addInDirectory) Then
            Try
                Directory.CreateDirectory(MyHub.mBase.mGlobalProperty.addInDirectory)
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError(MyHub.mMainForm, ex)
                Return SuccessFailResult.mSuccessResult
            End Try
        Else
            Try
                Dim vUpdateError() As String
                If vRebuildAddIn Then
                    vUpdateError = AddInStore.RebuildAddIns(MyHub.mBase.mGlobalProperty.addInDirectory)
                Else
                    vUpdateError = AddInStore.UpdateAddIns(MyHub.mBase.mGlobalProperty.addInDirectory)
                End If
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError(MyHub.mMainForm, ex, "MyGlobal.init.2")
                Return SuccessFailResult.mSuccessResult
            End Try
        End If
        Return SuccessFailResult.mSuccessResult
    End Function

    Public Function findAddIns() As SuccessFailResult
        ' Only tokens whose host view is IAddInMainHostView are returned, searched through both
        ' the pipeline root and the add-in directory.
        _AddInMainTokens = AddInStore.FindAddIns(GetType(IAddInMainHostView), MyHub.mBase.mGlobalProperty.addInPipeRoot, MyHub.mBase.mGlobalProperty.addInDirectory)
        If _AddInMainTokens IsNot Nothing AndAlso _AddInMainTokens.Count > 0 Then
            ' Each call builds a new dictionary, which replaces whatever the field held before.
            _AddInMain = New Dictionary(Of String, IAddInMainHostView)
            For Each vToken In _AddInMainTokens
                ' An add-in is activated only when its stored value under the add-ins key, looked
                ' up by token name, parses as True. A missing entry defaults to False. Text that
                ' is not a boolean makes Boolean.Parse throw, and nothing here catches it.
                If Boolean.Parse(MyHub.mBase.mLocalRegister.getValue(MyHub.mBase.mLocalRegister.mAddInsRegKey, vToken.Name, Boolean.FalseString)) Then
                    ' Activating with a security level places the add-in in a new application
                    ' domain at full trust.
                    Dim vAddInMain As IAddInMainHostView = vToken.Activate(Of IAddInMainHostView)(AddInSecurityLevel.FullTrust)
                    Dim vKey = vAddInMain.getAddInKey()

                    ' The add-in's key pair chooses which stored config record to load. A new
                    ' record is created if none exists. The config is exported to the add-in
                    ' before it is stored or started.
                    Dim vConfigJSON = AppDataProxy.getOneOrNewJSON(Of ShareModuleV104.AppDataStorageDictionaryConfig)(vKey.mValue1, vKey.mValue2, MyHub.mBase.connectionString)
                    vAddInMain.exportConfig(vConfigJSON)
                    ' The dictionary is keyed by assembly name. A second token from the same
                    ' assembly is activated and configured but never stored, so it gets no
                    ' commands or alarms and is shut down at once.
                    If Not _AddInMain.ContainsKey(vToken.AssemblyName.Name) Then
                        _AddInMain.Add(vToken.AssemblyName.Name, vAddInMain)
                    Else
                        AddInController.GetAddInController(vAddInMain).Shutdown()
                    End If
                End If
            Next
            Return SuccessFailResult.mSuccessResult
        Else
            ' With no tokens, the dictionary is not set, and a fail result with a message is
            ' returned.
            Return New SuccessFailResult(EMSuccessFail.emFail, "未找到有效插件")
        End If
    End Function

    ''' <summary>
    ''' The live dictionary is returned, not a copy, so changes a caller makes affect command and
    ''' alert routing.
    ''' </summary>
    Public Function getAddInMainDict() As Dictionary(Of String, IAddInMainHostView)
        Return _AddInMain
    End Function

    ''' <summary>
    ''' pKeyName must match the assembly name used as the dictionary key. Unknown keys are ignored
    ''' silently, and errors from the add-in are logged, not rethrown.
    ''' </summary>
    Public Sub handleCommand(ByVal pKeyName As String, ByVal pName As String, ByVal pCommandParameter As String)
        If _AddInMain Is Nothing OrElse _AddInMain.Count = 0 Then Exit Sub
        If Not _AddInMain.ContainsKey(pKeyName) Then Exit Sub
        Dim vAddIn = _AddInMain(pKeyName)
        Try
            vAddIn.commandHandle(pName, pCommandParameter)
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex)
        End Try
    End Sub

    Public Function run() As SuccessFailResult
        ' This loop reads _AddInMain directly, so findAddIns must have filled it first. One add-in
        ' failing to start is posted as a programmer log message, and the loop moves on to the
        ' others. The method itself always reports success.
        For Each vAddIn In _AddInMain.Values
            Dim vRet = runOneToken(vAddIn)
            If vRet.mResult <> EMSuccessFail.emSuccess Then
                MyHub.mBase.mMessageCenter.addMessage(vRet.mInfo, EMMessageStatus.emSystemProgrammerLog)
            End If
            vRet = Nothing
        Next

        Return SuccessFailResult.mSuccessResult
    End Function

    Private Function runOneToken(ByVal pAddInMain As IAddInMainHostView) As SuccessFailResult
        Try
            ' Passing Me gives the add-in this object as its host, so later calls from the add-in
            ' reach the IHostObjectHostView members below. The add-in is initialised before it is
            ' started.
            pAddInMain.addInInit(Me)
            pAddInMain.addInStart()
            ' This runs once for each add-in that starts successfully. If none start, no alert
            ' handlers are attached.
            bindEvent()
            Return SuccessFailResult.mSuccessResult
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "TankMonitorAddInManager.runOneToken")
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Removing the handlers before adding them keeps exactly one subscription per event. For
    ''' example, three started add-ins give three bindEvent calls but still only one handler per
    ''' alert event.
    ''' </summary>
    Private Sub bindEvent()
        If MyHub.mTankMonitor.mAlert IsNot Nothing Then
            breakEvent()
            AddHandler MyHub.mTankMonitor.mAlert.eNewAlert, AddressOf Alert_NewAlert
            AddHandler MyHub.mTankMonitor.mAlert.eUpdateAlert, AddressOf Alert_UpdateAlert
            AddHandler MyHub.mTankMonitor.mAlert.eRemoveAlert, AddressOf Alert_RemoveAlert
        End If
    End Sub

    Private Sub breakEvent()
        If MyHub.mTankMonitor.mAlert IsNot Nothing Then
            RemoveHandler MyHub.mTankMonitor.mAlert.eNewAlert, AddressOf Alert_NewAlert
            RemoveHandler MyHub.mTankMonitor.mAlert.eUpdateAlert, AddressOf Alert_UpdateAlert
            RemoveHandler MyHub.mTankMonitor.mAlert.eRemoveAlert, AddressOf Alert_RemoveAlert
        End If
    End Sub

    ''' <summary>
    ''' Each alert event is forwarded to every stored add-in's alarm manager in dictionary order. An
    ''' exception from one add-in stops the rest from being notified and goes back to whatever
    ''' raised the event.
    ''' </summary>
    Private Sub Alert_RemoveAlert(sender As Object, e As AlertEventArgs)
        If _AddInMain IsNot Nothing AndAlso _AddInMain.Count > 0 Then
            For Each AddInMain In _AddInMain.Values
                AddInMain.getAlarmManager.RemoveAlert(e.mAlert)
            Next
        End If
    End Sub

    Private Sub Alert_UpdateAlert(sender As Object, e As AlertEventArgs)
        If _AddInMain IsNot Nothing AndAlso _AddInMain.Count > 0 Then
            For Each AddInMain In _AddInMain.Values
                AddInMain.getAlarmManager.UpdateAlert(e.mAlert)
            Next
        End If
    End Sub

    Private Sub Alert_NewAlert(sender As Object, e As AlertEventArgs)
        If _AddInMain IsNot Nothing AndAlso _AddInMain.Count > 0 Then
            For Each AddInMain In _AddInMain.Values
                AddInMain.getAlarmManager.NewAlert(e.mAlert)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The first add-in that answers anything other than OK vetoes closing, and its result is
    ''' returned. The add-ins after it are not asked. An empty or unset dictionary allows closing.
    ''' </summary>
    Public Function canClose() As OKCancelResult
        If _AddInMain IsNot Nothing AndAlso _AddInMain.Count > 0 Then
            For Each vAddInMain In _AddInMain.Values
                Dim vRet = vAddInMain.canClose()
                If vRet.mResult <> EMOKCancel.emOK Then
                    Return vRet.getSelf
                End If
                vRet = Nothing
            Next
        End If
        Return OKCancelResult.mOKResult
    End Function

    ''' <summary>
    ''' 异常关闭，从余辉内恢复，是否调用InitLoad中的事件；
    ''' </summary>
    Public Property mHalt() As Boolean
        Get
            Return _Halt
        End Get
        Set(ByVal value As Boolean)
            _Halt = value
        End Set
    End Property

#Region "IDisposable Support"
    Private disposedValue As Boolean ' 检测冗余的调用

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If _AddInMain IsNot Nothing AndAlso _AddInMain.Count > 0 Then
                    ' Alert handlers are unhooked before the add-ins shut down, so no alert
                    ' reaches an add-in while it is being torn down.
                    breakEvent()
                    For Each vAddIn In _AddInMain.Values
                        Try
                            ' The add-in cleans up before its controller shuts it down. Errors are
                            ' logged so one failing add-in does not stop shutdown of itself or the
                            ' others.
                            Try
                                vAddIn.disposeMe()
                            Catch ex As Exception
                                MyHub.mBase.mDebugLog.writerError(Me, ex, "TankMonitorAddInManager.Dispose")
                            End Try
                            ' The controller is looked up from the add-in's host view and shuts
                            ' down the activated add-in.
                            Dim vController = AddInController.GetAddInController(vAddIn)
                            vController.Shutdown()
                        Catch ex As Exception
                            MyHub.mBase.mDebugLog.writerError(Me, ex, "TankMonitorAddInManager.Dispose")
                        End Try
                    Next
                    _AddInMain.Clear()
                End If
            End If
            ' The fields are cleared even when disposing is False. Any later call to
            ' handleCommand, run or the alert handlers then finds no add-ins.
            _AddInMain = Nothing
            If _AddInMainTokens IsNot Nothing AndAlso _AddInMainTokens.Count > 0 Then _AddInMainTokens.Clear()
            _AddInMainTokens = Nothing
        End If
        ' Setting the flag makes repeated Dispose calls do nothing.
        Me.disposedValue = True
    End Sub

    ' 添加此代码以正确实现可处置模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 请勿更改此代码。将清理代码放入上面的 Dispose(disposing As Boolean)中。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    Public Function getUserManager() As IUserManager Implements IHostObjectHostView.getUserManager
        Return MyHub.mBase.mUserManager
    End Function

    Public Function getHostTankFarm() As IHostTankFarmHostView Implements IHostObjectHostView.getHostTankFarm
        Return MyHub.mTankMonitor.mTankFarm
    End Function

    ''' <summary>
    ''' Config is saved with the same storage type that findAddIns reads, keyed by the add-in's GUID
    ''' and a config name. The add-in's next activation receives what it saved here.
    ''' </summary>
    Public Function saveConfig(pKeyGID As Guid, ByVal pConfigName As String, ByVal pConfigJSON As String) As SuccessFailResult Implements IHostObjectHostView.saveConfig
        Return AppDataProxy.saveJSONObject(Of ShareModuleV104.AppDataStorageDictionaryConfig)(pKeyGID, pConfigName, pConfigJSON, MyHub.mBase.connectionString)
    End Function

    Public Function getConnection() As DbConnection Implements IHostObjectHostView.getConnection
        Return MyHub.mBase.connection
    End Function

    Public Sub saveDebugLog(ByVal pSender As Object, ByVal exp As Exception, ByVal pSourceInfo As String) Implements IHostObjectHostView.saveDebugLog
        MyHub.mBase.mDebugLog.writerError(pSender, exp, pSourceInfo)
    End Sub

    Public Sub saveDebugLog(ByVal pSender As Object, ByVal pInfo As String, ByVal pSourceInfo As String) Implements IHostObjectHostView.saveDebugLog
        ' Plain-text reports from add-ins go to the same error log as exceptions.
        MyHub.mBase.mDebugLog.writerError(pSender, pInfo, pSourceInfo)
    End Sub

    Public Sub updateControl(ByVal pKeyName As String, ByVal pControlName As String, ByVal pValue As String) Implements IHostObjectHostView.updateControl
        ' Updates are dropped once the main form is disposed or the base is halted. Add-ins that
        ' call in during shutdown therefore never touch a dead form.
        If Not MyHub.mMainForm.IsDisposed AndAlso Not MyHub.mBase.mHalt Then
            MyHub.mMainForm.updateControl(pKeyName, pControlName, pValue)
        End If
    End Sub

    Public Function getGlobalProperty(ByVal pPropertyName As String) As String Implements IHostObjectHostView.getGlobalProperty
        Return MyHub.mBase.mGlobalProperty.getStringPropertyByName(pPropertyName)
    End Function

    Public Function isHalt() As Boolean Implements IHostObjectHostView.isHalt
        ' This reads the shared halt flag on MyHub.mBase, not the _Halt field behind mHalt.
        Return MyHub.mBase.mHalt
    End Function

#Region "日志"
    Public Sub addUserLog(pType As Integer, pModule As Integer, pLogTitle As String) Implements IHostObjectHostView.addUserLog
        MyHub.mBase.mAppLog.addUserLog(pType, pModule, pLogTitle)
    End Sub

    Public Sub addSystemLog(pType As Integer, pModule As Integer, pLogTitle As String) Implements IHostObjectHostView.addSystemLog
        MyHub.mBase.mAppLog.addSystemLog(pType, pModule, pLogTitle)
    End Sub
#End Region

#Region "通用消息"
    ''' <summary>
    ''' If the caller gives no value, a message closes itself after 30 seconds.
    ''' </summary>
    Public Sub addMessage(pMessage As String, pClassGID As Guid, pType As Integer, pShowLocation As Integer, Optional pAutoCloseSecond As Integer = 30) Implements IHostObjectHostView.addMessage
        MyHub.mBase.mMessageCenter.addMessage(pMessage, pClassGID, pType, pShowLocation, pAutoCloseSecond)
    End Sub

    Public Sub addMessage(pMessage As String, pType As Integer, pShowLocation As Integer, Optional pAutoCloseSecond As Integer = 30) Implements IHostObjectHostView.addMessage
        ' Without a class GUID, the message is sent with Guid.Empty.
        MyHub.mBase.mMessageCenter.addMessage(pMessage, Guid.Empty, pType, pShowLocation, pAutoCloseSecond)
    End Sub

    Public Sub addBoxMessage(pMessage As String, pType As Integer, Optional pAutoCloseSecond As Integer = 30) Implements IHostObjectHostView.addBoxMessage
        MyHub.mBase.mMessageCenter.addMessageBoxMessage(pMessage, pType, pAutoCloseSecond)
    End Sub
#End Region

    Public Function getMDIForm() As IMDIForm Implements IHostObjectHostView.getMDIForm
        ' The main form is handed to add-ins as their MDI host.
        Return MyHub.mMainForm
    End Function
End Class
