' Discovers, activates and runs pipeline add-ins through System.AddIn, and also acts as the host
' object those add-ins call back into. init prepares the pipeline root and the add-in directory
' and rebuilds their store files. findAddIns then activates each add-in enabled in the local
' register into a dictionary keyed by upper-cased assembly name. run initializes and starts each
' add-in with this manager as its host, and after a start the tank alert events are relayed to
' every add-in's alarm manager. Commands, close checks and Dispose all walk that same dictionary,
' and Dispose finishes by shutting each add-in down through its controller.
Imports System.IO
Imports System.AddIn
Imports System.AddIn.Hosting
Imports System.Collections.ObjectModel
Imports DalnoLix.Base
Imports DalnoLix.HostSide
Imports DalnoLix.ShareModule
Imports DalnoLix.TankMonitor
Imports Lorvinix.ShareModule
Imports System.Reflection
Imports System.Data.SqlClient
Imports Lorvinix.Contracts.Share

''' <summary>
''' Implements the host view, so add-ins reach logging, messages, stored configuration, the tank
''' farm, tasks and the main form through this single object.
''' </summary>
Public Class AddInManager
    Implements IDisposable
    Implements IHostObjectHostView
    ''' <summary>
    ''' Tokens from the last findAddIns call; cleared and released in Dispose.
    ''' </summary>
    Private _AddInMainTokens As Collection(Of AddInToken)
    ''' <summary>
    ''' Activated add-ins keyed by upper-cased assembly name; stays Nothing until findAddIns finds
    ''' at least one token.
    ''' </summary>
    Private _AddInMain As Dictionary(Of String, IAddInMainHostView)
    Private _AddInUIDefine As List(Of UICreateDefine)
    Private _Halt As Boolean
    ''' <summary>
    ''' Set once the three alert handlers are attached; runOneToken calls bindEvent for every
    ''' add-in, and this flag keeps the handlers from being attached more than once.
    ''' </summary>
    Private _EventBound As Boolean
    ''' <summary>
    ''' Returns the shared success result when the environment check passes, otherwise the check's
    ''' own failure through getSelf.
    ''' </summary>
    Public Function init() As SuccessFailResult
        Dim lRet As SuccessFailResult = checkAddInEnvironment()
        If (lRet.mResult = EMSuccessFail.resultSuccess) Then
            lRet = Nothing
            Return SuccessFailResult.mSuccessResult
        Else
            Return lRet.getSelf()
        End If

    End Function

    ''' <summary>
    ''' Builds the pipeline root, add-in and default add-in paths under the startup path and stores
    ''' them in the global properties, then makes sure the folders and store files exist. Errors
    ''' while creating or rebuilding the pipeline root return a fail result, while errors on the
    ''' add-in directory are only logged and still return success.
    ''' </summary>
    Private Function checkAddInEnvironment() As SuccessFailResult
        Dim lNeedRebuildAddInStore As Boolean = False
        Dim lCurPath As String = System.Windows.Forms.Application.StartupPath

        mBase.mGlobalProperty.addInPipeRoot = lCurPath & "\" & My.Settings.addInPipeRoot
        mBase.mGlobalProperty.addInDirectory = lCurPath & "\" & My.Settings.addInDirectory
        mBase.mGlobalProperty.addInDefaultDirectory = mBase.mGlobalProperty.addInPipeRoot & "\AddIns"
        ' A newer current version than the stored application version marks a rebuild; the missing
        ' pipeline segment store is checked only when the version is not newer.
        If (GlobalManager.getCurrentVersion() > mBase.mGlobalProperty.mApplicationVersion) Then
            lNeedRebuildAddInStore = True
        ElseIf (Not System.IO.File.Exists(mBase.mGlobalProperty.addInPipeRoot & "\PipelineSegments.store")) Then
            lNeedRebuildAddInStore = True
        End If


        ' A freshly created pipeline root also gets its default AddIns subfolder, and the pipeline
        ' store is not rebuilt in this pass.
        If (Not Directory.Exists(mBase.mGlobalProperty.addInPipeRoot)) Then
            Try
                Directory.CreateDirectory(mBase.mGlobalProperty.addInPipeRoot)
                If (Not Directory.Exists(mBase.mGlobalProperty.addInDefaultDirectory)) Then _
                    Directory.CreateDirectory(mBase.mGlobalProperty.addInDefaultDirectory)
            Catch ex As Exception
                mBase.mDebugLog.writerError(mMainForm, ex)
                Return SuccessFailResult.createFailResult(ex.Message)
            End Try
        Else
            ' With an existing root, a missing add-in store also marks a rebuild.
            If (Not System.IO.File.Exists(mBase.mGlobalProperty.addInDirectory & "\AddIns.store")) Then
                lNeedRebuildAddInStore = True
            End If
            Try
                Dim lBuilds() As String
                If (lNeedRebuildAddInStore) Then
                    lBuilds = AddInStore.Rebuild(mBase.mGlobalProperty.addInPipeRoot)
                Else
                    lBuilds = AddInStore.Rebuild(mBase.mGlobalProperty.addInPipeRoot)
                End If

                ' Rebuild returns its warning messages, and each one is written to the trace log
                ' under AddInsBuildOrUpdate.
                If (lBuilds.Length > 0) Then
                    For Each ltemp In lBuilds
                        mBase.mDebugLog.writerTrace(ltemp, "AddInsBuildOrUpdate")
                    Next
                End If
            Catch ex As Exception
                mBase.mDebugLog.writerError(mMainForm, ex, "MyGlobal.init.1")
                Return SuccessFailResult.createFailResult(ex.Message)
            End Try
        End If


        ' A missing add-in directory is only created here, with no add-in store built for it in
        ' this call.
        If (Not Directory.Exists(mBase.mGlobalProperty.addInDirectory)) Then
            Try
                Directory.CreateDirectory(mBase.mGlobalProperty.addInDirectory)
            Catch ex As Exception
                mBase.mDebugLog.writerError(mMainForm, ex)
                Return SuccessFailResult.mSuccessResult
            End Try
        Else
            Try
                If (lNeedRebuildAddInStore) Then
                    AddInStore.RebuildAddIns(mBase.mGlobalProperty.addInDirectory)
                Else
                    AddInStore.RebuildAddIns(mBase.mGlobalProperty.addInDirectory)
                End If
            Catch ex As Exception
                mBase.mDebugLog.writerError(mMainForm, ex, "MyGlobal.init.2")
                Return SuccessFailResult.mSuccessResult
            End Try
        End If
        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' Looks in the add-in directory for add-ins matching the main host view and returns a fail
    ''' result when none are found. Each token whose register value under its name parses as true,
    ''' with false for names not yet stored, is activated with full trust. Boolean.Parse throws on
    ''' any value other than true or false in any letter case, which ends the call.
    ''' </summary>
    Public Function findAddIns() As SuccessFailResult
        _AddInMainTokens = AddInStore.FindAddIns(GetType(IAddInMainHostView),
                    mBase.mGlobalProperty.addInPipeRoot, _
                    New String() {mBase.mGlobalProperty.addInDirectory})
        If (_AddInMainTokens Is Nothing OrElse _AddInMainTokens.Count <= 0) Then
            Return New SuccessFailResult(EMSuccessFail.resultFail, "未找到有效插件")
        End If

        ' The dictionary is replaced on each call.
        _AddInMain = New Dictionary(Of String, IAddInMainHostView)
        Dim lKeyName As String
        Dim lAddInMain As IAddInMainHostView
        For Each ltemp In _AddInMainTokens
            If (Boolean.Parse(mBase.mLocalRegister.getValue(mBase.mLocalRegister.mAddInsRegKey,
                         ltemp.Name, Boolean.FalseString))) Then
                lAddInMain = ltemp.Activate(Of IAddInMainHostView)(AddInSecurityLevel.FullTrust)
                ' The add-in's saved settings, loaded or created under its own key, go in before
                ' addInInit.
                Dim lKey = lAddInMain.getAddInKey()
                lAddInMain.exportConfig(AppDataProxy.getOneOrNewJSON(Of AppDataStorageDictionaryConfig)(lKey.mValue1, lKey.mValue2, mBase.connectionString))
                lKeyName = ltemp.AssemblyName.Name.ToUpper
                ' Add-ins are keyed by upper-cased assembly name. When two tokens share a name,
                ' the first one found is the one kept, and the other is shut down at once.
                If (Not _AddInMain.ContainsKey(lKeyName)) Then
                    _AddInMain.Add(ltemp.AssemblyName.Name.ToUpper, lAddInMain)
                Else
                    ' The duplicate has already received its exported config before it is shut
                    ' down.
                    AddInController.GetAddInController(lAddInMain).Shutdown()
                End If
            End If
        Next
        Return SuccessFailResult.mSuccessResult
    End Function

    Public Function getAddInMainDict() As Dictionary(Of String, IAddInMainHostView)
        Return _AddInMain
    End Function

    ''' <summary>
    ''' Sends a named command to one add-in, upper-casing the key to match the dictionary, so
    ''' "tankreport" reaches an add-in stored as "TANKREPORT". Unknown keys are ignored, and
    ''' exceptions from the add-in are logged instead of raised.
    ''' </summary>
    Public Sub handleCommand(pKeyName As String, pName As String, pCommandParameter As String)
        If (_AddInMain Is Nothing OrElse _AddInMain.Count <= 0) Then Exit Sub
        pKeyName = pKeyName.ToUpper
        If (_AddInMain.ContainsKey(pKeyName)) Then
            Dim lAddInMain As IAddInMainHostView = _AddInMain(pKeyName)
            Try
                lAddInMain.commandHandle(pName, pCommandParameter)
            Catch ex As Exception
                mBase.mDebugLog.writerError(Me, ex)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Starts every activated add-in and needs findAddIns to have filled the dictionary first. A
    ''' failing add-in only adds a warning message and the loop carries on, so the call itself
    ''' returns success.
    ''' </summary>
    Public Function run() As SuccessFailResult
        For Each ltemp In _AddInMain.Values
            Dim lRet = runOneToken(ltemp)
            If (lRet.mResult <> EMSuccessFail.resultSuccess) Then
                mBase.mMessageCenter.addMessage(lRet.mInfo, DalnoLix.Contracts.Base.EMMessageStatus.warning)
            End If
            lRet = Nothing
        Next
        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' addInInit with this manager as host has to come before addInStart. An exception in either
    ''' step skips bindEvent for this add-in and turns the exception message into a fail result.
    ''' </summary>
    Private Function runOneToken(pAddInMain As IAddInMainHostView) As SuccessFailResult
        Try
            pAddInMain.addInInit(Me)
            pAddInMain.addInStart()
            bindEvent()
            Return SuccessFailResult.mSuccessResult
        Catch ex As Exception
            mBase.mDebugLog.writerError(Me, ex, "TankMonitorAddInManager.runOneToken")
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try
    End Function

    Private Sub bindEvent()
        ' With no alert service yet nothing is bound and the flag stays false, so a later add-in's
        ' start can still bind the handlers.
        If (mTankMonitor.mAlert Is Nothing) Then Exit Sub
        If (_EventBound) Then Exit Sub
        AddHandler mTankMonitor.mAlert.eNewAlert, AddressOf Alert_NewAlert
        AddHandler mTankMonitor.mAlert.eUpdateAlert, AddressOf Alert_UpdateAlert
        AddHandler mTankMonitor.mAlert.eRemoveAlert, AddressOf Alert_RemoveAlert
        _EventBound = True
    End Sub

    ''' <summary>
    ''' Detaches the three handlers and clears the flag; Dispose calls it before shutting add-ins
    ''' down, so no alert is forwarded while they are being torn down.
    ''' </summary>
    Private Sub breakEvent()
        If (mTankMonitor.mAlert Is Nothing) Then Exit Sub
        RemoveHandler mTankMonitor.mAlert.eNewAlert, AddressOf Alert_NewAlert
        RemoveHandler mTankMonitor.mAlert.eUpdateAlert, AddressOf Alert_UpdateAlert
        RemoveHandler mTankMonitor.mAlert.eRemoveAlert, AddressOf Alert_RemoveAlert
        _EventBound = False
    End Sub

    ''' <summary>
    ''' Each of the three alert handlers forwards the alert to every add-in's alarm manager in
    ''' dictionary order, and does nothing when no add-ins are loaded.
    ''' </summary>
    Private Sub Alert_RemoveAlert(sender As Object, e As AlertEventArgs)
        If (_AddInMain Is Nothing OrElse _AddInMain.Count <= 0) Then Exit Sub
        For Each ltemp In _AddInMain.Values
            ' An add-in without an alarm manager gets no alarms.
            If ltemp.getAlarmManager() Is Nothing Then Continue For
            ltemp.getAlarmManager().RemoveAlert(e.mAlert)
        Next
    End Sub

    Private Sub Alert_UpdateAlert(sender As Object, e As AlertEventArgs)
        If (_AddInMain Is Nothing OrElse _AddInMain.Count <= 0) Then Exit Sub
        For Each ltemp In _AddInMain.Values
            ' An add-in without an alarm manager gets no alarms.
            If ltemp.getAlarmManager() Is Nothing Then Continue For
            ltemp.getAlarmManager().UpdateAlert(e.mAlert)
        Next
    End Sub

    Private Sub Alert_NewAlert(sender As Object, e As AlertEventArgs)
        If (_AddInMain Is Nothing OrElse _AddInMain.Count <= 0) Then Exit Sub
        For Each ltemp In _AddInMain.Values
            ' An add-in without an alarm manager gets no alarms.
            If ltemp.getAlarmManager() Is Nothing Then Continue For
            ltemp.getAlarmManager().NewAlert(e.mAlert)
        Next
    End Sub

    ''' <summary>
    ''' Asks each add-in in turn and returns the first answer that is not OK, without asking the
    ''' remaining add-ins. With no add-ins loaded, closing is allowed.
    ''' </summary>
    Public Function canClose() As OKCancelResult
        If (_AddInMain Is Nothing OrElse _AddInMain.Count <= 0) Then Return OKCancelResult.mOKResult
        For Each ltemp In _AddInMain.Values
            Dim lRet = ltemp.canClose()
            If (lRet.mResult <> EMOKCancel.resultOK) Then Return lRet.getSelf()
            lRet = Nothing
        Next
        Return OKCancelResult.mOKResult
    End Function

    ''' <summary>
    ''' Kept separately from mBase.mHalt, which is the flag isHalt and updateControl check.
    ''' </summary>
    Public Property mHalt As Boolean
        Get
            Return _Halt
        End Get
        Set(ByVal value As Boolean)
            _Halt = value
        End Set
    End Property

    Private disposedValue As Boolean ' 检测冗余的调用
    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' The alert handlers are broken first, and then each add-in is cleaned up and shut
                ' down inside its own Try, so one failing add-in does not stop the rest.
                If (_AddInMain IsNot Nothing AndAlso _AddInMain.Count > 0) Then
                    breakEvent()
                    For Each ltemp In _AddInMain.Values
                        Try
                            ' The add-in cleans up first, and then its controller shuts it down,
                            ' also when the cleanup fails.
                            Try
                                ltemp.disposeMe()
                            Catch ex As Exception
                                mBase.mDebugLog.writerError(Me, ex, "TankMonitorAddInManager.Dispose")
                            End Try
                            Dim lController As AddInController = AddInController.GetAddInController(ltemp)
                            lController.Shutdown()
                        Catch ex As Exception
                            mBase.mDebugLog.writerError(Me, ex, "TankMonitorAddInManager.Dispose")
                        End Try
                    Next
                    _AddInMain.Clear()
                End If
            End If
            ' The references are released even on a call that is not disposing.
            _AddInMain = Nothing
            If (_AddInMainTokens IsNot Nothing AndAlso _AddInMainTokens.Count > 0) Then
                _AddInMainTokens.Clear()
            End If
            _AddInMainTokens = Nothing
        End If
        Me.disposedValue = True
    End Sub

    ' Visual Basic 添加此代码是为了正确实现可处置模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 请勿更改此代码。将清理代码放入以上 Dispose(disposing As Boolean) 中。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub


    Public Function getUserManager() As IUserManager Implements IHostObjectHostView.getUserManager
        Return mBase.mUserManager
    End Function

    Public Function getHostTankFarm() As IHostTankFarmHostView Implements IHostObjectHostView.getHostTankFarm
        Return mTankMonitor.mTankFarm
    End Function


    ''' <summary>
    ''' Writes the JSON under the add-in's key GUID and config name into the same storage that
    ''' findAddIns reads through getOneOrNewJSON, so it is what the add-in receives on its next
    ''' activation.
    ''' </summary>
    Public Function saveConfig(pKeyGID As Guid, pConfigName As String, pConfigJSON As String) As SuccessFailResult Implements IHostObjectHostView.saveConfig
        Return AppDataProxy.saveJSONObject(Of AppDataStorageDictionaryConfig)(pKeyGID, pConfigName, pConfigJSON, mBase.connectionString)
    End Function

    ''' <summary>
    ''' Shows a warning when the connection string attaches a database file, since add-ins need a
    ''' database given by logical name; the shared provider is returned either way.
    ''' </summary>
    Public Function getConnectioProvider() As DalnoLix.Contracts.Base.IConnectionProvider Implements IHostObjectHostView.getConnectioProvider
        Dim lConnectionProvider = mBase.mConnectionProvider
        Dim lSqlBuilder As New SqlConnectionStringBuilder(lConnectionProvider.ConnectionString)
        If (Not String.IsNullOrEmpty(lSqlBuilder.AttachDBFilename)) Then
            MsgBox("插件要求数据库链接为附加逻辑名称的方式,不能采用连接数据库文件的方式." & vbCrLf &
                   "请修改当前数据库连接方式后，再使用插件功能?", MsgBoxStyle.OkOnly, mBase.appTitle)
        End If
        Return mBase.mConnectionProvider
    End Function


    Public Sub saveDebugLog(pSender As Object, exp As Exception, pSourceInfo As String) Implements IHostObjectHostView.saveDebugLog
        mBase.mDebugLog.writerError(pSender, exp, pSourceInfo)
    End Sub

    Public Sub saveDebugLog(pSender As Object, pInfo As String, pSourceInfo As String) Implements IHostObjectHostView.saveDebugLog
        mBase.mDebugLog.writerError(pSender, pInfo, pSourceInfo)
    End Sub

    Public Sub updateControl(pKeyName As String, pControlName As String, pValue As String) Implements IHostObjectHostView.updateControl
        ' Updates are dropped once the main form is disposed or the application is halting, so
        ' add-in calls during shutdown never reach the form.
        If (mMainForm.IsDisposed) Then Exit Sub
        If (mBase.mHalt) Then Exit Sub
        mMainForm.updateControl(pKeyName, pControlName, pValue)
    End Sub

    Public Function getGlobalProperty(pPropertyName As String) As String Implements IHostObjectHostView.getGlobalProperty
        Return mBase.mGlobalProperty.getStringPropertyByName(pPropertyName, "")
    End Function

    ''' <summary>
    ''' Reports halting when the base object is already gone, so add-ins can still query this after
    ''' teardown.
    ''' </summary>
    Public Function isHalt() As Boolean Implements IHostObjectHostView.isHalt
        If (mBase Is Nothing) Then Return True
        Return mBase.mHalt
    End Function

    Public Sub addUserLog(pType As Integer, pModule As Integer, pLogTitle As String) Implements IHostObjectHostView.addUserLog
        mBase.mAppLog.addUserLog(pType, pModule, pLogTitle)
    End Sub

    Public Sub addSystemLog(pType As Integer, pModule As Integer, pLogTitle As String) Implements IHostObjectHostView.addSystemLog
        mBase.mAppLog.addSystemLog(pType, pModule, pLogTitle)
    End Sub

    Public Sub addMessage(pMessage As String, pClassGID As System.Guid, pType As Integer, pShowLocation As Integer, Optional pAutoCloseSecond As Integer = 30) Implements IHostObjectHostView.addMessage
        mBase.mMessageCenter.addMessage(pMessage, pClassGID, pType, pShowLocation, pAutoCloseSecond)
    End Sub

    Public Sub addMessage(pMessage As String, pType As Integer, pShowLocation As Integer, Optional pAutoCloseSecond As Integer = 30) Implements IHostObjectHostView.addMessage
        ' The overload without a class id passes Guid.Empty.
        mBase.mMessageCenter.addMessage(pMessage, Guid.Empty, pType, pShowLocation, pAutoCloseSecond)
    End Sub


    Public Sub addBoxMessage(pMessage As String, pType As Integer, Optional pAutoCloseSecond As Integer = 30) Implements IHostObjectHostView.addBoxMessage
        mBase.mMessageCenter.addBoxMessage(pMessage, pType, pAutoCloseSecond)
    End Sub


    Public Function getMDIForm() As DalnoLix.Contracts.Main.IMDIForm Implements IHostObjectHostView.getMDIForm
        Return mMainForm
    End Function

    ''' <summary>
    ''' Loads every product with an empty filter and casts each one to the host-side entity
    ''' interface. The list is built before the data access object is disposed.
    ''' </summary>
    Public Function getProductList() As IList(Of DalnoLix.HostSide.IProductEntity) Implements IHostObjectHostView.getProductList
        Using lAccess As New ProductDBAccess
            Return lAccess.mFunctions.getAllList("").Cast(Of DalnoLix.HostSide.IProductEntity).ToList
        End Using
    End Function

    Public Function getTankTaskManager() As DalnoLix.HostSide.ITankTaskManager Implements IHostObjectHostView.getTankTaskManager
        Return mTankMonitor.mTankTask
    End Function


    ''' <summary>
    ''' Returns the base object's monitor-host flag.
    ''' </summary>
    Public Function isDalnoLixMaster() As Boolean Implements IHostObjectHostView.isDalnoLixMaster
        Return mBase.isMonitHost
    End Function

    Public Function isDBServer() As Boolean Implements IHostObjectHostView.isDBServer
        Return mBase.isDBServer
    End Function

    ''' <summary>
    ''' Typed overload that forwards a full audit entry, including access user and old and new
    ''' values, to addLog.
    ''' </summary>
    Public Sub addUserLog(pType As DalnoLix.Contracts.Base.EMLogType, pModule As DalnoLix.Contracts.Base.ExtendModuleEnum, pLogTitle As String, pAccessUser As String, pOldValue As String, pNewValue As String) Implements IHostObjectHostView.addUserLog
        mBase.mAppLog.addLog(pType, pModule, pLogTitle, pAccessUser, pNewValue, pOldValue)
    End Sub

End Class
