' Keeps an in-memory table of shell temperature points for one tank, keyed by point GID, and fills
' it from Modbus readings. initByTankGID must come before run. run loads the tank's points and
' creates the lock that the read methods use, so calling those methods before run finds no lock or
' table. Each updateExtendCommandValue call stores one reading, recomputes the summary statistics
' and raises eChanged. save and saveHistory write the table out at most once a minute, and the
' filter properties narrow what getFilterRunDataList returns, announcing changes through
' eFilterChanged.
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201

Public Class ShellTemperatureController
    Implements IModbusExtendController

    ''' <summary>
    ''' Holds the same class name that modbusExtendClass returns.
    ''' </summary>
    Public Shared sModbusExtendClass As String = "ShellTemperature"
    Public Event eChanged As EventHandler Implements IModbusExtendController.eChanged

    Public Event eFilterChanged As EventHandler

    ''' <summary>
    ''' Set by initByTankGID; both list queries filter points by this tank.
    ''' </summary>
    Private _TankGID As Guid
    ''' <summary>
    ''' Keyed by fShellTemGID. run replaces it wholesale and updateExtendCommandValue changes its
    ''' entries in place.
    ''' </summary>
    Private _DataDict As Dictionary(Of Guid, ETConfigShellTemperature)
    Private _DataRWLock As Threading.ReaderWriterLockSlim
    ''' <summary>
    ''' Start points of the 60-second throttles in save and saveHistory. run sets both to the load
    ''' time, so the first write happens at least a minute after run.
    ''' </summary>
    Private _lastSaveTime As Date
    Private _lastSaveHistoryTime As Date

    ''' <summary>
    ''' Loads the tank's points through the "byTank" query. A Nothing result becomes a fail result,
    ''' and exceptions are caught and returned as fail results instead of being thrown.
    ''' </summary>
    Public Overloads Function getShellTemperatureList() As SuccessFailResult(Of List(Of ETConfigShellTemperature))
        Try
            Using da As New DAShellTemperature
                da.mCondition.fObjGID = _TankGID
                Dim result = da.mFunctions.getListByCondition("byTank")
                If result IsNot Nothing Then
                    Return SuccessFailResult(Of List(Of ETConfigShellTemperature)).createSuccessResult(result)
                Else
                    Return SuccessFailResult(Of List(Of ETConfigShellTemperature)).createFailResult("无法获取列表值")
                End If
            End Using
        Catch ex As Exception
            Return SuccessFailResult(Of List(Of ETConfigShellTemperature)).createFailResult(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Uses the same query as getShellTemperatureList, but turns each point into a ValueObject of
    ''' its tag and GID. That GID is the key that updateExtendCommandValue later looks up through
    ''' fExtendGID.
    ''' </summary>
    Public Overloads Function getExtendCommandList() As SuccessFailResult(Of List(Of Lorvinix.ShareModule.ValueObject)) Implements IModbusExtendController.getExtendCommandList
        Try
            Using da As New DAShellTemperature
                da.mCondition.fObjGID = _TankGID
                Dim result = da.mFunctions.getListByCondition("byTank")
                If result IsNot Nothing Then
                    Dim finalresult = result.Select(Function(p) New Lorvinix.ShareModule.ValueObject(p.fTag, p.fShellTemGID)).ToList

                    Return SuccessFailResult(Of List(Of Lorvinix.ShareModule.ValueObject)).createSuccessResult(finalresult)
                Else
                    Return SuccessFailResult(Of List(Of Lorvinix.ShareModule.ValueObject)).createFailResult("无法获取列表值")
                End If
            End Using
        Catch ex As Exception
            Return SuccessFailResult(Of List(Of Lorvinix.ShareModule.ValueObject)).createFailResult(ex.Message)
        End Try
    End Function

#Region "ModbusExtendCommandClass"
    Public ReadOnly Property modbusExtendClass As String Implements IModbusExtendController.modbusExtendClass
        Get
            Return "ShellTemperature"
        End Get
    End Property

    ''' <summary>
    ''' Summary values filled by calcSummary; they stay Nothing until the first accepted reading
    ''' triggers it.
    ''' </summary>
    Public Property mAvgTem As Double?
    Public Property mMaxTem As Double?
    Public Property mMinTem As Double?
    Public Property mMaxSubtractMinTem As Double?
    Public Property mMaxSubtractAvgTem As Double?
    Public Property mAvgSubtractMinTem As Double?

    Private Sub calcSummary()
        Dim num As Integer
        Dim sum As Decimal
        For Each tmp In _DataDict.Values
            Dim value = tmp.fTemperature
            If value IsNot Nothing Then
                num += 1
                sum += Convert.ToDecimal(value.Value)
            End If
        Next
        If num > 0 Then
            mAvgTem = Convert.ToDouble(MyHub.mModuleMain.mUnitManager.roundNumberByDefaultUnitClass(DalnoLix.Contracts.Base.EMUnitClass._摄氏温度, sum / num))
        End If

        ' Only enabled points that have a reading count here. For readings 20, 24 and 25 this
        ' gives average 23, max 25 and min 20, with differences 5, 2 and 3. With no such points,
        ' Average, Max and Min over nullable values give Nothing, and the differences are then
        ' Nothing too.
        Dim datalist = _DataDict.Values.ToList.FindAll(Function(p) p.fDisable = False AndAlso p.fTemperature IsNot Nothing)
        mAvgTem = datalist.Average(Function(p) p.fTemperature)
        mMaxTem = datalist.Max(Function(p) p.fTemperature)
        mMinTem = datalist.Min(Function(p) p.fTemperature)

        mMaxSubtractMinTem = mMaxTem - mMinTem
        mMaxSubtractAvgTem = mMaxTem - mAvgTem
        mAvgSubtractMinTem = mAvgTem - mMinTem
    End Sub

    Public Function updateExtendCommandValue(pModbusItem As ModbusItem) As SuccessFailResult Implements IModbusExtendController.updateExtendCommandValue
        ' Rejects items without an extend GID before touching the table.
        If pModbusItem Is Nothing OrElse Not pModbusItem.fExtendGID.HasValue Then Return SuccessFailResult.createFailResult("ExtendCommand不能为空")

        If _DataDict.ContainsKey(pModbusItem.fExtendGID.Value) Then
            Dim tmp = _DataDict(pModbusItem.fExtendGID.Value)
            ' A missing read value clears the stored temperature instead of keeping the previous
            ' one.
            tmp.fTemperature = IIf(pModbusItem.mReadValue Is Nothing, Nothing, Convert.ToDouble(pModbusItem.mReadValue))
            tmp.fUpdateTime = DateTime.Now
            tmp.autoChangeRowState()

            ' Statistics are recomputed on every reading before listeners are told through
            ' eChanged, so handlers see the updated summary.
            calcSummary()

            RaiseEvent eChanged(Me, EventArgs.Empty)

            Return SuccessFailResult.mSuccessResult
        Else
            ' An unknown GID leaves the table and the summary untouched.
            Return SuccessFailResult.createFailResult("无法获取Tag GUID为" & pModbusItem.fExtendGID.ToString & "的数据对像")
        End If

    End Function
#End Region

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Tells the caller to initialise with initByTankGID; initByGaugeGID does nothing in this
    ''' class.
    ''' </summary>
    Public ReadOnly Property bindByTank As Boolean Implements IModbusExtendController.bindByTank
        Get
            Return True
        End Get
    End Property

    Public Sub initByGaugeGID(pGaugeGID As Guid) Implements IModbusExtendController.initByGaugeGID
    End Sub

    Public Sub initByTankGID(pTankGID As Guid) Implements IModbusExtendController.initByTankGID
        _TankGID = pTankGID
    End Sub

    Public Function run() As SuccessFailResult Implements IModbusExtendController.run
        ' A fresh lock is created on each run. The write lock is held for the whole load, and the
        ' call gives up after waiting 3 seconds for it.
        _DataRWLock = New Threading.ReaderWriterLockSlim
        If _DataRWLock.TryEnterWriteLock(3000) Then
            Try
                Dim result = Me.getShellTemperatureList
                If result.mResult = EMSuccessFail.resultSuccess Then
                    ' ToDictionary throws on a duplicate fShellTemGID. That exception passes out
                    ' of run, because only a Finally block follows.
                    _DataDict = result.mValue.ToDictionary(Function(p) p.fShellTemGID)

                    _lastSaveTime = DateTime.Now
                    _lastSaveHistoryTime = DateTime.Now

                    Return SuccessFailResult.mSuccessResult
                Else
                    Return SuccessFailResult.createFailResult(result.mInfo)
                End If

            Finally
                _DataRWLock.ExitWriteLock()
            End Try
        Else
            Return SuccessFailResult.createFailResult("ShellTemperatureController.Run无法获取运行锁")
        End If
    End Function

    ''' <summary>
    ''' Returns a new dictionary built under the read lock, so callers can add or remove keys
    ''' without changing the live table.
    ''' </summary>
    Public Function getRunDataDict() As Dictionary(Of Guid, ETConfigShellTemperature)
        _DataRWLock.EnterReadLock()
        Try
            Return New Dictionary(Of Guid, ETConfigShellTemperature)(_DataDict)
        Finally
            _DataRWLock.ExitReadLock()
        End Try
    End Function

    Public Function getRunDataList() As List(Of ETConfigShellTemperature)
        _DataRWLock.EnterReadLock()
        Try
            Return _DataDict.Values.ToList
        Finally
            _DataRWLock.ExitReadLock()
        End Try
    End Function

    Private _FilterMount As EMTankMount
    ''' <summary>
    ''' Setting the same value again does nothing; only a real change raises eFilterChanged.
    ''' </summary>
    Public Property mFilterMount As EMTankMount
        Get
            Return _FilterMount
        End Get
        Set(value As EMTankMount)
            If value = _FilterMount Then Return

            _FilterMount = value
            raiseventFilterChanged()
        End Set
    End Property

    Private _FilterShellLayer As EMTankShellLayer
    Public Property mFilterShellLayer As EMTankShellLayer
        Get
            Return _FilterShellLayer
        End Get
        Set(value As EMTankShellLayer)
            If _FilterShellLayer = value Then Return

            _FilterShellLayer = value
            raiseventFilterChanged()
        End Set
    End Property

    Public Function getFilterRunDataList() As List(Of ETConfigShellTemperature)
        _DataRWLock.EnterReadLock()
        Try
            ' Disabled points are dropped first. A filter set to _全部 skips its step, so with both
            ' at _全部 the result is every enabled point.
            Dim pResult = _DataDict.Values.ToList.FindAll(Function(p) p.fDisable = False)
            If mFilterMount <> EMTankMount._全部 Then pResult = pResult.FindAll(Function(p) p.fMount = mFilterMount)
            If mFilterShellLayer <> EMTankShellLayer._全部 Then pResult = pResult.FindAll(Function(p) p.fTankShellLayer = mFilterShellLayer)

            Return pResult
        Finally
            _DataRWLock.ExitReadLock()
        End Try
    End Function

    Public Sub raiseventFilterChanged()
        RaiseEvent eFilterChanged(Me, EventArgs.Empty)
    End Sub

    Public Function save() As SuccessFailResult Implements IModbusExtendController.save
        ' Calls made within 60 seconds of the last save return mDoNothingResult, so a caller can
        ' invoke this on every cycle.
        If DateTime.Now.Subtract(_lastSaveTime).TotalSeconds < 60 Then
            Return SuccessFailResult.mDoNothingResult
        End If

        ' The timestamp moves before the write, so a failed write also waits the full minute
        ' before the next try.
        _lastSaveTime = DateTime.Now

        Try
            Using da As New DAShellTemperature
                ' Writes the whole table in the "onlyValue" mode.
                da.submit(_DataDict.Values.ToList(), "onlyValue")

                Return SuccessFailResult.mSuccessResult
            End Using
        Catch ex As Exception
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try
    End Function

    Public Function saveHistory() As SuccessFailResult Implements IModbusExtendController.saveHistory
        If DateTime.Now.Subtract(_lastSaveHistoryTime).TotalSeconds < 60 Then
            Return SuccessFailResult.mDoNothingResult
        End If

        _lastSaveHistoryTime = DateTime.Now

        Try
            Using da As New DAShellTemperatureHistory
                ' Passes the history writer's own result back unchanged; the throttle and
                ' timestamp rule match save.
                Return da.saveHistory(_DataDict.Values.ToList())
            End Using
        Catch ex As Exception
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try
    End Function
End Class
