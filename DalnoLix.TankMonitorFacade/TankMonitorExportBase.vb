' Owns the Modbus, OPC and database export channels of the tank monitor and starts, stops, pauses
' and resumes them together. init must run before start: it readies mProperty and reads the
' licensed function flags that start, and each checkAndOpen method, test alongside the per-channel
' enable switches in mProperty. Each open method builds its channel with Me as owner, reports
' failures through mBase.mMessageCenter rather than throwing, and raises a create event on
' success. Dispose detaches the minute timer handler, disposes every channel, the tank farm and
' mProperty, and clears all event subscribers.
Imports System.IO
Imports Lorvinix.ProtocolParse
Imports Lorvinix.ShareModule
Imports Lorvinix.Contracts.Share
Imports DalnoLix.Entity
Imports DalnoLix.Contracts.Base
Imports DalnoLix.Contracts.TankMonitor
Imports DalnoLix.Contracts.Main
Imports DalnoLix.ShareModule
Imports DalnoLix.TankMonitor


''' <summary>
''' Derived classes must supply intervalSetLock, which init wires to the system timer's minute
''' event, and may override init, start, startExportServer and initTankFarm.
''' </summary>
Public MustInherit Class TankMonitorExportBase
    '--------------------------------------------------------------

    Implements ITankMonitorExportMain
    Implements IDisposable

    '--------------------------------------------------------------
    '--------------------------------------------------------------

    Public Shared sClassGID As New Guid("{8FE10141-773F-4088-8647-71254E8E33EF}")

    ''' <summary>
    ''' Bit flags read in init; each channel is opened only when its bit is set here and its enable
    ''' switch in mProperty is on.
    ''' </summary>
    Public mFunctionConfig As FunctionEnum
    ''' <summary>
    ''' Holds the executable path last built by checkMaxConfigFile, set even when that check fails.
    ''' </summary>
    Public mMaxFileName As String

    '--------------------------------------------------------------
    '----------------------------------------------------

    Public Property mDBExport As DBExport

    Public Property mHalt As Boolean Implements ITankMonitorExportMain.mHalt

    Public Property mModbusExport As ModbusExport

    Public Property mOPCServer As OPCServer

    Public Property mProperty As MyProperty Implements ITankMonitorExportMain.mProperty


    '----------------------------------------------------
    Public Property mTankFarm As TankFarm Implements ITankMonitorExportMain.mTankFarm

    ''' <summary>
    ''' Routes messages into the shared message center, choosing the importance from the status.
    ''' </summary>
    Public Sub raiseEventGlobalMessage(pMessage As String, pMessageStatus As EMMessageStatus) Implements ITankMonitorExportMain.raiseEventGlobalMessage
        ' Only error and sysError are raised to robotStop importance; every other status, warnings
        ' included, goes in as general.
        If pMessageStatus = EMMessageStatus.error OrElse pMessageStatus = EMMessageStatus.sysError Then
            mBase.mMessageCenter.addMessage(pMessage, pMessageStatus, EMImportanceDegree.robotStop)
        Else
            mBase.mMessageCenter.addMessage(pMessage, pMessageStatus, EMImportanceDegree.general)
        End If
    End Sub

    '----------------------------------------------------------------
    '----------------------------------------------------
    Public Event eModbusExportCreate As EventHandler(Of TEventArg(Of ModbusExport))
    ''' <summary>
    ''' Each create event carries the channel instance held at the moment it is raised.
    ''' </summary>
    Protected Overridable Sub raiseEventModbusExportCreate()
        RaiseEvent eModbusExportCreate(Me, New TEventArg(Of ModbusExport)(mModbusExport))
    End Sub

    Public Event eOPCExportCreate As EventHandler(Of TEventArg(Of OPCServer))
    Protected Overridable Sub raiseEventOPCExportCreate()
        RaiseEvent eOPCExportCreate(Me, New TEventArg(Of OPCServer)(mOPCServer))
    End Sub

    Public Event eDBExportCreate As EventHandler(Of TEventArg(Of DBExport))
    Protected Overridable Sub raiseEventDBExportCreate()
        RaiseEvent eDBExportCreate(Me, New TEventArg(Of DBExport)(mDBExport))
    End Sub

    Public Event eRebindTankFarmCompleted As EventHandler
    Protected Overridable Sub raiseEventRebindTankMonitorCompleted()
        RaiseEvent eRebindTankFarmCompleted(Me, EventArgs.Empty)
    End Sub

    '----------------------------------------------------------------------
    '----------------------------------------------------

    Public Overridable Function init() As SuccessFailResult
        Try
            ' A property object set before init is kept and only readied, so callers can preload
            ' settings.
            If mProperty Is Nothing Then
                mProperty = New MyProperty
            End If

            ' Must precede the flag read and any open call, because the enable switches tested
            ' later live in mProperty.
            mProperty.ready()

            ' The licensed module value becomes the function mask; for example, a mask with only
            ' the Modbus and database bits set starts those two channels and skips OPC even when
            ' mOPCServerEnable is true.
            mFunctionConfig = mBase.mSNControler.getModuleValue(Convert.ToInt32(FunctionEnum.Function), True)
            ' Subscription comes last so intervalSetLock cannot fire before the configuration
            ' above is loaded.
            bindEvent()

            init = SuccessFailResult.mSuccessResult
        Catch ex As Exception
            ' Any exception from readying or reading the module value becomes a fail result
            ' instead of escaping init.
            init = SuccessFailResult.createFailResultAutoConcat(My.Resources.rFailedInit, ex)
        End Try

    End Function

    Protected Overridable Function initTankFarm() As SuccessFailResult

        ' Default does nothing; derived classes override it when they need to build a tank farm.
        initTankFarm = SuccessFailResult.mDoNothingResult

    End Function

    ''' <summary>
    ''' Without a system timer no handler is attached and intervalSetLock is never called.
    ''' </summary>
    Private Sub bindEvent()
        If mBase.mSystemTimer IsNot Nothing Then
            AddHandler mBase.mSystemTimer.eOverMinute, AddressOf intervalSetLock
        End If

    End Sub

    Private Sub breakEvent()
        If mBase.mSystemTimer IsNot Nothing Then
            RemoveHandler mBase.mSystemTimer.eOverMinute, AddressOf intervalSetLock
        End If

    End Sub

    Public Overridable Function start() As SuccessFailResult
        ' Until the system configuration is confirmed, no channel is opened and eRunStatusChanged
        ' is not raised.
        If Not mBase.mGlobalProperty.mSystemConfigOK Then
            start = SuccessFailResult.createDoNothingResult(
                    String.Format("{0},{1}", My.Resources.rOutputModuleCannotStart, My.Resources.rConfirmSystemConfigComplete))
            Exit Function
        End If

        start = startExportServer()
    End Function

    Protected Overridable Function startExportServer() As SuccessFailResult
        ' Each enabled channel opens on a thread-pool task that is not awaited, so their results
        ' never reach this method; failures surface only through the logging and messages inside
        ' each open method.
        If (mFunctionConfig And FunctionEnum.modbusFunction) > 0 AndAlso mProperty.mModbusExportEnable Then
            Task.Run(AddressOf openModbusExport)
        End If

        If (mFunctionConfig And FunctionEnum.opcFunction) > 0 AndAlso mProperty.mOPCServerEnable Then
            Task.Run(AddressOf openOPCServer)
        End If

        If (mFunctionConfig And FunctionEnum.databaseFunction) > 0 AndAlso mProperty.mDBExportEnable Then
            Task.Run(AddressOf openDatabaseExport)
        End If

        ' Raised and success returned right away, typically before any channel has finished
        ' opening.
        raiseEventRunStatusChanged()
        startExportServer = SuccessFailResult.mSuccessResult
    End Function

    '----------------------------------------------------------
    '----------------------------------------------------
    Public Function checkAndOpenModbusExport() As SuccessFailResult
        ' Same gate as startExportServer, but the channel opens synchronously and its result is
        ' returned to the caller.
        If (mFunctionConfig And FunctionEnum.modbusFunction) = 0 OrElse
                    Not mProperty.mModbusExportEnable Then
            Return SuccessFailResult.mDoNothingResult
        Else
            Return openModbusExport()
        End If
    End Function

    Public Function openModbusExport() As SuccessFailResult

        Try
            mModbusExport = New ModbusExport(Me)
            ' throwIfFalse turns a failed init or start result into an exception, so start is
            ' skipped when init fails and both land in the catch below.
            Call mModbusExport.init.throwIfFalse
            Call mModbusExport.start.throwIfFalse
            Call raiseEventModbusExportCreate()

            Return SuccessFailResult.mSuccess

        Catch ex As Exception
            ' The failure is written to the debug log and shown as a box message tagged with
            ' ModbusExport.sClassGID.
            Dim lResult As SuccessFailResult = SuccessFailResult.createFailResultAutoConcat(My.Resources.rFailedModbusOutputModuleStart, ex)
            mBase.mDebugLog.writerError(Me, ex, lResult.mInfo)
            mBase.mMessageCenter.addBoxMessage(lResult.mInfo, ModbusExport.sClassGID, EMMessageStatus.error, 30)
            Return lResult.getSelf()
        End Try

    End Function

    Public Function closeModbusExport() As SuccessFailResult

        ' Returns success whether or not a channel existed, so calling it twice is harmless.
        If mModbusExport IsNot Nothing Then
            Call mModbusExport.Dispose()
            mModbusExport = Nothing

            Return SuccessFailResult.mSuccess
        Else
            Return SuccessFailResult.mSuccess
        End If

    End Function


    '----------------------------------------------------------

    Protected Function checkMaxConfigFile() As SuccessFailResult(Of AppConfigProxy)
        ' The OPC server reads its settings from DalnoLixMain.exe in the startup folder. Both the
        ' executable and its .config file must exist there, otherwise a fail result naming the
        ' missing file is returned.
        mMaxFileName = Windows.Forms.Application.StartupPath & "\" & "DalnoLixMain.exe"
        If Not File.Exists(mMaxFileName) Then
            Return SuccessFailResult(Of AppConfigProxy).createFailResult(
                   String.Format("{0},{1}", String.Format(My.Resources.rFileNotExistFmt, mMaxFileName), My.Resources.rNeedFileInCrrentDirectory))
        End If

        ' The settings file is the executable path with ".config" appended, so both checks share
        ' one base name.
        Dim lMainPathConfig = mMaxFileName & ".config"
        If Not File.Exists(lMainPathConfig) Then
            Return SuccessFailResult(Of AppConfigProxy).createFailResult(
                   String.Format("{0},{1}", String.Format(My.Resources.rFileNotExistFmt, lMainPathConfig), My.Resources.rNeedFileInCrrentDirectory)
            )
        End If

        ' The proxy built from the executable path travels inside the generic result to
        ' openOPCServer.
        Return SuccessFailResult(Of AppConfigProxy).createSuccessResult(New AppConfigProxy(mMaxFileName))
    End Function

    '-------------------------------------------------

    Public Function checkAndOpenOPCServer() As SuccessFailResult
        If (mFunctionConfig And FunctionEnum.opcFunction) = 0 OrElse Not mProperty.mOPCServerEnable Then
            Return SuccessFailResult.mDoNothingResult
        Else
            Return openOPCServer()
        End If
    End Function

    Public Function openOPCServer() As SuccessFailResult

        Try

            Dim lCheckMaxConfigFileFuncResult = checkMaxConfigFile()
            ' A missing executable or config file ends the call here with that fail result, before
            ' any OPCServer is created.
            If lCheckMaxConfigFileFuncResult.mResult <> EMSuccessFail.resultSuccess Then
                Return lCheckMaxConfigFileFuncResult.toSuccessFailResult()
            End If

            ' The server is created from the config proxy returned by the file check.
            mOPCServer = New OPCServer(Me, lCheckMaxConfigFileFuncResult.mValue)
            ' init is invoked right here and its result handed over, while start goes in as a
            ' delegate; one lambda raises the OPC create event, the other shows a box message for
            ' a fail result and then disposes and clears the server.
            Return SuccessFailResult.doFuncListWithSuccessFailHandler(
                     mOPCServer.init,
                     Sub(p As SuccessFailResult)
                         raiseEventOPCExportCreate()
                     End Sub,
                     Sub(pResult As SuccessFailResult)
                         If pResult.mResult = EMSuccessFail.resultFail Then
                             mBase.mMessageCenter.addBoxMessage(pResult.mInfo, OPCServer.sClassGID, EMMessageStatus.error, 30)
                         End If

                         ' Guarded because the field may already have been cleared by a close
                         ' call.
                         If mOPCServer IsNot Nothing Then
                             Call mOPCServer.Dispose()
                             mOPCServer = Nothing
                         End If
                     End Sub,
                     AddressOf mOPCServer.start
                 )

        Catch ex As Exception

            Dim lResult As SuccessFailResult = SuccessFailResult.createFailResultAutoConcat(My.Resources.rFailedOPCOutputStart, ex)
            mBase.mDebugLog.writerError(Me, ex, lResult.mInfo)
            ' Exceptions get system-level robotStop messaging, stronger than the box message used
            ' for a fail result.
            mBase.mMessageCenter.addMessageBase(lResult.mInfo, OPCServer.sClassGID, EMMessageStatus.error, EMGlobalMessageShowLocation.system, EMImportanceDegree.robotStop, 30)

            Return lResult.getSelf
        End Try

    End Function

    '---------------------------------
    Public Function checkAndOpenDatabaseExport() As SuccessFailResult
        If (mFunctionConfig And FunctionEnum.databaseFunction) = 0 OrElse
                    Not mProperty.mDBExportEnable Then
            Return SuccessFailResult.mDoNothingResult
        Else
            Return openDatabaseExport()
        End If
    End Function
    Public Function openDatabaseExport() As SuccessFailResult

        Try

            ' Same pattern as OPC but with no file check; run plays the part that start plays for
            ' OPC.
            mDBExport = New DBExport(Me)

            Return SuccessFailResult.doFuncListWithSuccessFailHandler(
                     mDBExport.init,
                     Sub(p As SuccessFailResult)
                         raiseEventDBExportCreate()
                     End Sub,
                     Sub(pResult As SuccessFailResult)
                         If pResult.mResult = EMSuccessFail.resultFail Then
                             mBase.mMessageCenter.addBoxMessage(pResult.mInfo, DBExport.sClassGID, EMMessageStatus.error, 30)
                         End If

                         ' Disposal goes through closeDBExport, which also clears the field.
                         closeDBExport()
                     End Sub,
                     AddressOf mDBExport.run
                 )

        Catch ex As Exception

            Dim lResult As SuccessFailResult = SuccessFailResult.createFailResultAutoConcat(My.Resources.rFailedDBOutputStart, ex)
            mBase.mDebugLog.writerError(Me, ex, lResult.mInfo)
            mBase.mMessageCenter.addMessageBase(lResult.mInfo, DBExport.sClassGID, EMMessageStatus.error, EMGlobalMessageShowLocation.system, EMImportanceDegree.robotStop, 30)

            Return lResult.getSelf
        End Try

    End Function


    ''' <summary>
    ''' Like closeModbusExport, it returns success with or without an open channel.
    ''' </summary>
    Public Function closeDBExport() As SuccessFailResult
        If mDBExport IsNot Nothing Then
            Call mDBExport.Dispose()
            mDBExport = Nothing

            closeDBExport = SuccessFailResult.mSuccessResult
        Else
            closeDBExport = SuccessFailResult.mSuccessResult
        End If
    End Function

    Public Async Function closeOPCServerAsync() As Task(Of SuccessFailResult)

        ' The server is shut down asynchronously first and disposed only afterwards; with no server
        ' there is nothing to close.
        If mOPCServer IsNot Nothing Then
            Await mOPCServer.closeMeAsync()
            Call mOPCServer.Dispose()
            mOPCServer = Nothing
        End If
        Return SuccessFailResult.mSuccess
    End Function


    '----------------------------------------------------------------------


    Private disposedValue As Boolean
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not disposedValue Then
            ' mHalt is set before any channel is released, whether or not disposing is true.
            mHalt = True

            If disposing Then

                ' Detaching first stops the minute timer from calling intervalSetLock while the
                ' channels are being disposed.
                breakEvent()

                If mTankFarm IsNot Nothing Then
                    Call mTankFarm.Dispose()
                End If
                If mProperty IsNot Nothing Then
                    Call mProperty.Dispose()
                End If
                If mModbusExport IsNot Nothing Then
                    Call mModbusExport.Dispose()
                End If
                If mDBExport IsNot Nothing Then
                    Call mDBExport.Dispose()
                End If
                If mOPCServer IsNot Nothing Then
                    Call mOPCServer.Dispose()
                End If

            End If

            ' Clearing the event backing fields drops every subscriber, so no create or status
            ' events reach old listeners.
            eModbusExportCreateEvent = Nothing
            eOPCExportCreateEvent = Nothing
            eDBExportCreateEvent = Nothing
            eRebindTankFarmCompletedEvent = Nothing
            mTankFarm = Nothing
            mProperty = Nothing
            mModbusExport = Nothing
            mDBExport = Nothing
            mOPCServer = Nothing

        End If

        ' Once set, later Dispose calls skip all the work above.
        disposedValue = True

    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(disposing:=True)
    End Sub

    ''' <summary>
    ''' Called on each eOverMinute of mBase.mSystemTimer from the end of init until Dispose detaches
    ''' it.
    ''' </summary>
    Protected MustOverride Sub intervalSetLock(sender As Object, e As EventArgs)


    Public Property isPause As Boolean Implements IPauseable.isPause

    Public Event eRunStatusChanged As EventHandler

    Public Sub raiseEventRunStatusChanged()
        RaiseEvent eRunStatusChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Each channel that exists is paused; missing ones are skipped, and the result is always
    ''' success.
    ''' </summary>
    Public Function pauseMe() As SuccessFailResult Implements IPauseable.pauseMe
        If mModbusExport IsNot Nothing Then
            mModbusExport.pauseMe()
        End If
        If mOPCServer IsNot Nothing Then
            mOPCServer.pauseMe()
        End If
        If mDBExport IsNot Nothing Then
            mDBExport.pauseMe()
        End If

        ' The flag is set only after the channels are paused, so eRunStatusChanged listeners read
        ' the new state.
        isPause = True

        raiseEventRunStatusChanged()
        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' Mirrors pauseMe: resumes whichever channels exist, clears the flag, then raises the status
    ''' event.
    ''' </summary>
    Public Function resumeMe() As SuccessFailResult Implements IPauseable.resumeMe

        If mModbusExport IsNot Nothing Then
            mModbusExport.resumeMe()
        End If
        If mOPCServer IsNot Nothing Then
            mOPCServer.resumeMe()
        End If
        If mDBExport IsNot Nothing Then
            mDBExport.resumeMe()
        End If

        isPause = False

        raiseEventRunStatusChanged()
        Return SuccessFailResult.mSuccessResult
    End Function

End Class
