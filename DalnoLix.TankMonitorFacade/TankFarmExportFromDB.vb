' Builds a tank farm whose tanks and gauges come from database configuration, then refreshes their
' data from the database on the system timer instead of reading live devices. initWR registers the
' farm with the tank monitor module, creates the lookup dictionaries and tank group, loads
' configuration, and creates tanks and client gauges. startWR then hooks the timer, and Dispose
' unhooks it. The lookup methods return a do-nothing result while the manager is missing or
' halted. Otherwise they read under reader-writer locks with a 5000 ms timeout. initWR must run
' before the lookups, or they return failure because the dictionaries are Nothing.
Option Explicit On
Imports DalnoLix.TankMonitor
Imports Lorvinix.ShareModule
Imports DalnoLix.Entity
Imports System.IO.Ports
Imports DalnoLix.Contracts.TankMonitor
Imports System.Threading.ReaderWriterLockSlim
Imports System.Threading
Imports DalnoLix.Contracts.Base
Imports DalnoLix.Contracts.Main

Public Class TankFarmExportFromDB : Inherits TankFarm
    ''' <summary>
    ''' Counts timer events since the last database read and goes back to 0 at each read.
    ''' </summary>
    Private _readWaitCounter As Integer = 0
    ''' <summary>
    ''' Set in the constructor. While it is Nothing or mHalt is true, every lookup returns the
    ''' do-nothing result.
    ''' </summary>
    Public mManager As ITankMonitorExportMain


    Public Overrides Function initWR() As SuccessFailResult
        Try
            ' The tanks reach their farm through the tank monitor's module (its tank groups).
            DalnoLix.TankMonitor.MyHub.mModuleMain.mTankFarm = Me
            ' Each initWR call replaces the dictionaries, so objects built by an earlier call no
            ' longer show up in lookups.
            _GaugeList = New Dictionary(Of Guid, GaugeBase)
            _ActiveTankObjectDict = New Dictionary(Of Guid, TankBase)
            mTankGroup = New TankGroup(Me)
            mTankGroup.init()
            ' throwIfFalse turns a failed result into an exception, which is caught below and
            ' returned as a failure, so no tanks or gauges are created.
            loadFromDB.throwIfFalse()


            'For each record config in _TankConfigList, only record config which fStatus = 1 can create engineer. 
            '(engineer mean gauge ,level, volume conversion sequence, allarm,.....)
            Dim rTankCfgList = (From p In _TankConfigList Where p.fStatus = StatusEnum.Working).ToList()

            ' A failure on any one tank stops initialization, but tanks already created stay in
            ' the dictionaries.
            For Each rTankCfg In rTankCfgList
                createTank(rTankCfg).throwIfFalse()
            Next

            'create all new Client gauge
            For Each rGaugeConfig In _GaugeConfigList
                createClientGauge(rGaugeConfig).throwIfFalse()
            Next

            _TankDataList.Sort()
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createResultByException(ex)
        End Try
    End Function
    Public Overrides Function startWR() As SuccessFailResult
        ' Starting only binds the timer handler, so no database read happens until the counter
        ' first passes the interval.
        Return bindEventWR()
    End Function


    Private Function bindEventWR() As SuccessFailResult
        ' Without the system timer, start reports a failed result instead of throwing.
        If MyHub.mBase.mSystemTimer Is Nothing Then
            Return SuccessFailResult.createFailResult(My.Resources.rSystemTimerNotInit)
        Else
            AddHandler MyHub.mBase.mSystemTimer.eOverTenSecond, AddressOf updateFromDB
            Return SuccessFailResult.mSuccess
        End If
    End Function


    Private Sub breakEvent()
        If MyHub.mBase.mSystemTimer IsNot Nothing Then
            ' Passing the same AddressOf target removes the delegate that bindEventWR added.
            RemoveHandler MyHub.mBase.mSystemTimer.eOverTenSecond, AddressOf updateFromDB
        End If
    End Sub


    Private Sub updateFromDB(sender As Object, e As EventArgs)
        ' Example: with mReadInterval = 3, events 1 to 3 raise the counter to 3, and event 4 makes
        ' it 4 > 3, so a read runs and the counter resets. A read therefore comes every
        ' mReadInterval + 1 events, and an interval of 0 reads on every event.
        _readWaitCounter += 1
        If _readWaitCounter > MyHub.mMain.mProperty.mReadInterval Then
            _readWaitCounter = 0
            updateFromDBSecondWR()
        End If
    End Sub
    ''' <summary>
    ''' Exceptions from the read are logged and returned as a failure. The timer handler ignores the
    ''' result, so one failed read does not stop later ticks.
    ''' </summary>
    Private Function updateFromDBSecondWR() As SuccessFailResult
        Try
            updateDataFromDB()
            Return SuccessFailResult.mSuccessResult
        Catch ex As Exception
            ' The With block logs the failure's info and then returns that same result object
            ' through getSelf.
            With SuccessFailResult.createFailResult(ex)
                MyHub.mBase.mDebugLog.writeOftenError(.mInfo, "TankFarmExport.updateFromDB")
                Return .getSelf
            End With
        End Try
    End Function
    Public Sub New(pManager As ITankMonitorExportMain)
        mManager = pManager
    End Sub
    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
            ' Once unhooked here, the disposed farm gets no more timer-driven reads.
            breakEvent()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Public Overrides Function getTankByGIDWR(pTankGID As Guid) As SuccessFailResult(Of TankBase)
        getTankByObjectGID(pTankGID)


        ' The halt check comes first, so a halted manager gets a neutral result rather than a
        ' failure.
        If mManager Is Nothing OrElse mManager.mHalt Then
            Return SuccessFailResult(Of TankBase).mDoNothingResult
        ElseIf _ActiveTankObjectDict Is Nothing Then
            Return SuccessFailResult(Of TankBase).createFailResult(String.Format(My.Resources.rCannotEmptyObjectFmt2, "_ActiveTankObjectDict", "{010DDFFD-9014-48D6-8287-D014C4F1321A}"))
        Else
            ' The lock is created here if it does not exist yet. Recursion support lets a thread
            ' already holding it take the read lock again.
            If _RWLockActiveTankObjectDict Is Nothing Then
                _RWLockActiveTankObjectDict = New ReaderWriterLockSlim(LockRecursionPolicy.SupportsRecursion)

            End If
            ' Waits at most 5000 ms for the read lock. On timeout, a failure naming the lock is
            ' returned and the dictionary is not touched.
            If _RWLockActiveTankObjectDict.TryEnterReadLock(5000) Then
                Try

                    If _ActiveTankObjectDict.ContainsKey(pTankGID) Then
                        Return SuccessFailResult(Of TankBase).createSuccessResult(_ActiveTankObjectDict(pTankGID))
                    Else
                        Return SuccessFailResult(Of TankBase).createFailResult(String.Format(My.Resources.rNotExistGuidInTankListFmt, pTankGID.ToString()))
                    End If
                Finally
                    ' Finally releases the read lock even when the Return inside Try leaves the
                    ' method.
                    _RWLockActiveTankObjectDict.ExitReadLock()
                End Try
            Else
                Return SuccessFailResult(Of TankBase).createFailResult(String.Format(My.Resources.rThreadLockReadLockTimeoutFmt2, "_RWLockActiveTankObjectDict", "{D9FDF5F3-106F-4A35-A346-BE0D208AB98F}"))
            End If
        End If
    End Function
    ''' <summary>
    ''' Follows the same halt, Nothing, lazy-lock and 5000 ms read-lock pattern as the tank lookup,
    ''' but over the gauge dictionary.
    ''' </summary>
    Public Overrides Function getGaugeByGIDWR(pGaugeGID As Guid) As SuccessFailResult(Of GaugeBase)
        If mManager Is Nothing OrElse mManager.mHalt Then
            Return SuccessFailResult(Of GaugeBase).mDoNothingResult
        ElseIf _GaugeList Is Nothing Then
            Return SuccessFailResult(Of GaugeBase).createFailResult(String.Format(My.Resources.rCannotEmptyObjectFmt2, "_GaugeList", "{693BDD1B-A278-4C3A-83DC-ABCAD99771C9}"))
        Else
            If _RWLockGaugeList Is Nothing Then
                _RWLockGaugeList = New ReaderWriterLockSlim(LockRecursionPolicy.SupportsRecursion)
            End If
            If _RWLockGaugeList.TryEnterReadLock(5000) Then
                Try
                    If _GaugeList.ContainsKey(pGaugeGID) Then
                        Return SuccessFailResult(Of GaugeBase).createSuccessResult(_GaugeList(pGaugeGID))
                    Else
                        Return SuccessFailResult(Of GaugeBase).createFailResult(String.Format(My.Resources.rNotExistGuidInGaugeListFmt, pGaugeGID.ToString()))
                    End If
                Finally
                    _RWLockGaugeList.ExitReadLock()
                End Try
            Else
                Return SuccessFailResult(Of GaugeBase).createFailResult(String.Format(My.Resources.rThreadLockReadLockTimeoutFmt2, "_RWLockGaugeList", "{D4A52C60-71F3-47D2-B7F7-BF65468B5108}"))
            End If
        End If
    End Function

    Public Overrides Function getTankDictionaryWR() As SuccessFailResult(Of Dictionary(Of Guid, TankBase))
        If mManager Is Nothing OrElse mManager.mHalt Then
            Return SuccessFailResult(Of Dictionary(Of Guid, TankBase)).mDoNothingResult
        ElseIf _ActiveTankObjectDict Is Nothing Then
            Return SuccessFailResult(Of Dictionary(Of Guid, TankBase)).createFailResult(String.Format(My.Resources.rCannotEmptyObjectFmt2, "_ActiveTankObjectDict", "{5316A775-DDB0-4386-8FAA-D76E18B2E271}"))
        Else
            If _RWLockActiveTankObjectDict Is Nothing Then
                _RWLockActiveTankObjectDict = New ReaderWriterLockSlim(LockRecursionPolicy.SupportsRecursion)
            End If
            If _RWLockActiveTankObjectDict.TryEnterReadLock(5000) Then
                Try
                    ' The result is a new dictionary built while the read lock is held, so callers
                    ' can iterate it without the lock, and later adds or removes in
                    ' _ActiveTankObjectDict do not show in it.
                    Return SuccessFailResult(Of Dictionary(Of Guid, TankBase)).createSuccessResult(_ActiveTankObjectDict.ToDictionary(Function(pKey) pKey.Key, Function(p2) p2.Value))
                Finally
                    _RWLockActiveTankObjectDict.ExitReadLock()
                End Try
            Else
                Return SuccessFailResult(Of Dictionary(Of Guid, TankBase)).createFailResult(String.Format(My.Resources.rThreadLockReadLockTimeoutFmt2, "_RWLockActiveTankObjectDict", "{1EDB77E0-A9F3-4562-99EC-018E901E6F64}"))
            End If
        End If
    End Function

    Public Overrides Function getGaugeDictionaryWR() As SuccessFailResult(Of Dictionary(Of Guid, GaugeBase))
        If mManager Is Nothing OrElse mManager.mHalt Then
            Return SuccessFailResult(Of Dictionary(Of Guid, GaugeBase)).mDoNothingResult
        ElseIf _GaugeList Is Nothing Then
            Return SuccessFailResult(Of Dictionary(Of Guid, GaugeBase)).createFailResult(String.Format(My.Resources.rCannotEmptyObjectFmt2, "_GaugeList", "{424D7A40-37B4-4CBD-9A16-7CC7840BB080}"))
        Else
            If _RWLockGaugeList Is Nothing Then
                _RWLockGaugeList = New ReaderWriterLockSlim(LockRecursionPolicy.SupportsRecursion)
            End If
            If _RWLockGaugeList.TryEnterReadLock(5000) Then
                Try
                    ' The gauges are copied into a new dictionary under the read lock, as with the
                    ' tanks, so later changes to _GaugeList do not reach the caller's copy.
                    Return SuccessFailResult(Of Dictionary(Of Guid, GaugeBase)).createSuccessResult(_GaugeList.ToDictionary(Function(p1) p1.Key, Function(p2) p2.Value))
                Finally
                    _RWLockGaugeList.ExitReadLock()
                End Try
            Else
                Return SuccessFailResult(Of Dictionary(Of Guid, GaugeBase)).createFailResult(String.Format(My.Resources.rThreadLockReadLockTimeoutFmt2, "_RWLockGaugeList", "{929ACDEA-7E74-4893-85F0-9D97103297D7}"))
            End If
        End If
    End Function
End Class
