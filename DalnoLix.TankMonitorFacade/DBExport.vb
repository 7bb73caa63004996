' Periodically copies every tank's data into a configured database table, replacing the table's
' contents on each pass. init loads the column-mapping rows for the tank monitor module and
' resolves the database type. run then starts a timer whose interval is taken in seconds from the
' export settings. Each tick calls exportInternal, which queues an empty-table statement plus one
' parameterised insert per tank and executes the list through the shared agent. A success result
' feeds the base class heartbeat; a fail result is reported and passed to the timeout handler, so
' init must succeed before run.
Imports Lorvinix.Contracts.DBProxy.V1
Imports DalnoLix.Contracts.TankMonitor
Imports DalnoLix.TankMonitor
Imports DalnoLix.Entity
Imports DalnoLix.Contracts.Base
Imports Lorvinix.DBProxy
Imports Lorvinix.Contracts.Share
Imports Lorvinix.ShareModule
Imports DalnoLix.Base
Imports System.Collections.Concurrent
Imports System.Threading

Public Class DBExport
    Inherits ExportManagerBase

    Public mManager As ITankMonitorExportMain
    Public Shared sClassGID As Guid = New Guid("{533A0DFF-0E29-4D74-802F-24355463A52F}")
    Public Shared sStatusGID As Guid = New Guid("{CD9D920E-A53B-482F-B43A-AC3A10E69DF7}")

    Private WithEvents _timer As Timers.Timer
    Public Sub New(pManager As ITankMonitorExportMain)
        MyBase.New(sClassGID, "Database Export")
        mManager = pManager
        ' The summed flags choose which base-class event kinds this exporter takes part in:
        ' startup beats, shutdown beats and timeout events.
        _enableEvents = EMEnableEvents.ShutDownBeats + EMEnableEvents.StartupBeats+ EMEnableEvents.TimeoutEvents
    End Sub

    ''' <summary>
    ''' The tick is skipped while either this exporter or its owning manager is paused or halted.
    ''' </summary>
    Private Sub _timer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles _timer.Elapsed
        If isPause Then Exit Sub
        If mHalt Then Exit Sub
        If mManager.isPause Then Exit Sub
        If mManager.mHalt Then Exit Sub

        Dim leResult As SuccessFailResult = exportInternal()
        ' Only success and fail are handled, so a DoNothing result (lock busy, or nothing to
        ' execute) produces neither a message nor a heartbeat nor a timeout.
        Select Case leResult.mResult
            Case EMSuccessFail.resultSuccess
                mBase.mMessageCenter.addMessage(String.Format(My.Resources.rOutputExecFmt, DateTime.Now.ToLocalTime) _
                                              , sClassGID, EMMessageStatus.Information, Nothing, EMImportanceDegree.General)
                commBeatsHandlerBase(Nothing)
            Case EMSuccessFail.resultFail
                mBase.mMessageCenter.addMessage($"{My.Resources.rErrDBOutput}:" + leResult.mInfo, sClassGID, EMMessageStatus.Fail, Nothing, EMImportanceDegree.Serious)
                timeoutHandlerBase(leResult.mInfo)
        End Select
    End Sub

    ''' <summary>
    ''' Serialises exports, because System.Timers.Timer raises Elapsed on pool threads and a slow
    ''' pass could otherwise overlap the next tick on the same _DBAgent.
    ''' </summary>
    Private _TimerLock As Object = New Object
    Protected Function exportInternal() As SuccessFailResult

        ' If an earlier pass still holds the lock after one second, this tick gives up and returns
        ' a DoNothing result.
        If Monitor.TryEnter(_TimerLock, 1000) Then
            Try
                ' The agent is created on the first pass and reused on later ticks, using the type
                ' resolved in init and the connection string from the settings.
                If _DBAgent Is Nothing Then
                    _DBAgent = DBAgentFactory.getDBAgent(_DBType)
                    _DBAgent.createConnectionManager(_DBType, mManager.mProperty.mDBExportConnnectionString)
                End If
                ' Drops the statements and parameters left from the previous pass before queuing
                ' new ones.
                _DBAgent.clearAll
                ' The settings flag picks DELETE over TRUNCATE. Either way the table is emptied
                ' ahead of the inserts in the same list, so each pass rewrites the whole table.
                If mManager.mProperty.mDBExportTableHaveRef Then
                    _DBAgent.addSqlString(_DBAgent.createDelete(mManager.mProperty.mDBExportTableName), True)
                Else
                    _DBAgent.addSqlString(_DBAgent.createTruncateTable(mManager.mProperty.mDBExportTableName), True)
                End If
                Dim lrDic As SuccessFailResult(Of Dictionary(Of Guid, TankBase)) = mManager.mTankFarm.getTankDictionaryWR
                ' If the tank list can't be read, the pass ends before anything executes; Finally
                ' still releases the lock.
                If lrDic.mResult <> EMSuccessFail.resultSuccess Then Return lrDic.toSuccessFailResult

                For Each lTank As TankBase In lrDic.mValue.Values
                    ' Parameters are reset per tank so each insert carries only this tank's
                    ' columns. A tank with no data object is skipped and adds no insert.
                    _DBAgent.clearParameter
                    If lTank.mData Is Nothing Then Continue For
                    For Each lConfig As ETConfigDBExport In _ConfigTable
                        ' The mapping row names a property of the tank's data object; a row naming
                        ' no such property is skipped without notice.
                        Dim lp As System.Reflection.PropertyInfo = lTank.mData.GetType().GetProperty(lConfig.fMyFieldName)
                        If lp Is Nothing Then Continue For
                        Dim lValue As Object = lp.GetValue(lTank.mData, Nothing)
                        ' The property's ExportDataAttribute decides the parameter type, maximum
                        ' text length and extra text. A data type outside the five handled below
                        ' adds no parameter.
                        Dim lAttribute As Entity.ExportDataAttribute = CType(Attribute.GetCustomAttribute(lp, GetType(Entity.ExportDataAttribute)), Entity.ExportDataAttribute)
                        If lAttribute.mEMDataType = EMExportDataAttribute.TEXT Then
                            _DBAgent.addParameterString(lConfig.fObjectFieldName, lValue.ToString(), lAttribute.mMaxLength , False, lAttribute.mText)
                        ElseIf lAttribute.mEMDataType = EMExportDataAttribute.REAL Then
                            ' Example: a value of 2.5 with fUnitAdjust 1000 is sent as 2500. A
                            ' factor of exactly 1, or a non-numeric value, leaves the value
                            ' unchanged.
                            Dim lunit As Double = lConfig.fUnitAdjust
                            If lunit <> 1 Then
                                If IsNumeric(lValue) = True Then
                                    lValue = Convert.ToDouble(lValue) * lunit
                                End If
                            End If
                            _DBAgent.addParameterNumber(lConfig.fObjectFieldName, lValue, lAttribute.mText)
                        ElseIf lAttribute.mEMDataType = EMExportDataAttribute.DECIMAL Then
                            ' A value that can't be converted throws here, and the outer Catch
                            ' turns the whole pass into a fail result.
                            _DBAgent.addParameterNumber(lConfig.fObjectFieldName, Convert.ToDecimal(lValue), lAttribute.mText)
                        ElseIf lAttribute.mEMDataType = EMExportDataAttribute.BOOL Then
                            _DBAgent.addParameterBool(lConfig.fObjectFieldName, Convert.ToBoolean(lValue), lAttribute.mText)
                        ElseIf lAttribute.mEMDataType = EMExportDataAttribute.TIME Then
                            _DBAgent.addParameterDateTime(lConfig.fObjectFieldName, Convert.ToDateTime(lValue), lAttribute.mText)
                        End If
                    Next
                    ' An insert is queued only if at least one column was mapped for this tank.
                    If _DBAgent.mParameters.Count > 0 Then
                        _DBAgent.addSqlString(_DBAgent.createInsert(mManager.mProperty.mDBExportTableName), True)
                    End If
                Next
                If _DBAgent.sqlList.Count > 0 Then
                    Try
                        ' Runs the agent's async execution on a pool task and blocks the timer
                        ' thread until it finishes.
                        Dim lwait As Task(Of SuccessFailResult) = Task(Of SuccessFailResult).Run(Function()
                                                                                                     Return _DBAgent.executeMySqlListAsync(True, False, 30)
                                                                                                 End Function)
                        lwait.Wait()
                        ' The callback given to falseNext writes the result's exception and info
                        ' to the debug log, and whatever falseNext returns goes back to the tick
                        ' handler.
                        Return lwait.Result.falseNext(
                            Sub(x As SuccessFailResult)
                                mBase.mDebugLog.writeOftenError(Me, x.mException, x.mInfo, "DBExport.executeSqlString")
                            End Sub)
                    Catch ex As Exception
                        ' Stores the full SQL text in the exception's Data under "_DBAgent",
                        ' overwriting any earlier entry, so the logged error shows what was
                        ' executed.
                        If ex.Data.Contains("_DBAgent") Then
                            ex.Data("_DBAgent") = _DBAgent.getSqlString
                        Else
                            ex.Data.Add("_DBAgent", _DBAgent.getSqlString)
                        End If
                        mBase.mDebugLog.writeOftenError(Me, ex, Nothing, "_DBAgent.executeSqlString")
                        Return SuccessFailResult.createFailResultAutoConcat(String.Format(My.Resources.rErrDBOutputFmt, "{9B8E99E3-78E5-49AE-859B-76A17D8E6FD5}"), ex)
                    End Try
                End If

                Return SuccessFailResult.mDoNothing
            Catch ex As Exception
                ' Any other exception while building the pass is logged and returned as a fail
                ' result. Finally releases the lock on every path, including the early returns.
                mBase.mDebugLog.writeOftenErrorWithErrCode("{A4831740-551C-48F4-954B-53E65A172CC8}", ex, Nothing, "DBExport._timer_Elapsed")
                Return SuccessFailResult.createFailResultAutoConcat(String.Format(My.Resources.rErrDBOutputFmt, "{BB3CEB2A-4C97-4333-8C67-0F2BB8555647}"), ex)
            Finally
                Monitor.Exit(_TimerLock)
            End Try
        Else
            Return SuccessFailResult.mDoNothingResult
        End If
    End Function

#Region "Dispose"
    ''' <summary>
    ''' mHalt is set first so a tick already running, or firing late, stops at its halt check. The
    ''' timer, mapping and agent are released, and the fields are cleared whether or not disposing
    ''' is true.
    ''' </summary>
    Protected Overrides Sub Dispose(disposing As Boolean)
        If Not disposedValue Then
            mHalt = True
            If disposing Then
                mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.DB_START_OK, $"{My.Resources.rDBOutputShutdown}...")
                If _timer IsNot Nothing Then
                    _timer.Stop
                    _timer.Dispose
                End If
                If _ConfigTable IsNot Nothing Then _ConfigTable.Clear
                If _DBAgent IsNot Nothing Then _DBAgent.Dispose
                mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.DB_START_OK, $"{My.Resources.rDBOutputShutdownEnd}...")
            End If
            _DBAgent = Nothing
            _timer = Nothing
            _ConfigTable = Nothing
        End If
        MyBase.Dispose(disposing)
        disposedValue = True
    End Sub
#End Region

#Region "Property"
    Private _ConfigTable As List(Of ETConfigDBExport)
    Private _DBType As SupportDb
    Private _DBAgent As DBAgent
    Private disposedValue As Boolean = False


    Public Property mHalt As Boolean
    Public Property mInitOK As Boolean
#End Region

#Region "Interface"
    ''' <summary>
    ''' The mapping is loaded only once; later calls reuse it even if the stored rows have changed.
    ''' </summary>
    Public Function init() As SuccessFailResult
        If _ConfigTable Is Nothing Then
            Using ldaConfig As New DAConfigDBExport
                ldaConfig.mCondition.fModuleType = ExtendModuleEnum.TankMonitor
                _ConfigTable = ldaConfig.mFunctions.getDBListByConditionName("fModuleType")
            End Using

        End If
        ' With no mapping rows, init shows a popup message and returns a DoNothing result without
        ' enabling communication checks.
        If _ConfigTable.Count = 0 Then
            Dim lr As SuccessFailResult = SuccessFailResult.createDoNothingResult(String.Format("{0},{1}.", My.Resources.rNotConfigDBOutput, My.Resources.rCannotStart))
            mBase.mMessageCenter.addMessage(lr.mInfo, DBExport.sClassGID, EMMessageStatus.Fail, EMGlobalMessageShowLocation.PopupWindow)
            Return lr.getSelf
        End If
        ' Enables the base class's communication check with a no-answer limit of 120.
        MyBase.enableAutoCheckCommunication(Me)
        mNoAnswerCountLimitedSecond = 120

        ' Enum.Parse throws if the setting doesn't name a SupportDb member, and that exception
        ' reaches init's caller.
        _DBType = System.Enum.Parse(GetType(SupportDb), mManager.mProperty.mDBExportDBType)
        Return SuccessFailResult.mSuccessResult
    End Function

    Public Function run() As SuccessFailResult
        isPause = False
        _timer = New System.Timers.Timer()
        ' The setting is in seconds; for example, 60 gives 60000 ms. A value of zero or less makes
        ' the Interval assignment throw.
        _timer.Interval = 1000 * mManager.mProperty.mDBExportInterval
        _timer.Enabled = True
        _timer.Start()
        mBase.mMessageCenter.addMessage(My.Resources.rDBOutputEnable, DBExport.sClassGID, EMMessageStatus.Information, Nothing, EMImportanceDegree.General)
        Return SuccessFailResult.mSuccessResult
    End Function
#End Region

End Class
