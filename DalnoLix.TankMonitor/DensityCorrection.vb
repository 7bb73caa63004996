''' <summary>
''' Returns a density correction value for a given liquid level, either read directly from or
''' linearly interpolated across a cached window of correction rows for one tank and one correction
''' type. run loads that window through DADensityCorrection, keyed by the tank's GID, the correction
''' type and the tank's current level. init subscribes to the data-access class's class-level change
''' event, so every data change starts an asynchronous reload. Lookups, reloads and disposal all
''' hold the same _lock. Dispose sets the halt flag before taking the lock, so a reload that gets
''' the lock afterwards exits without touching the released fields.
''' </summary>
Public Class DensityCorrection
    Implements Lorvinix.ShareModule.ILifecycle.ISoldier, IDisposable

    ''' <summary>
    ''' Supplies the GID and current level used on each reload; Dispose sets it to Nothing.
    ''' </summary>
    Protected _tank As TankBase
    Sub New(ByVal pTank As TankBase)
        _tank = pTank
    End Sub
    ''' <summary>
    ''' Shared by lookup, reload and Dispose, so a reload never replaces the list while a lookup is
    ''' in the middle of reading it.
    ''' </summary>
    Private _lock As New Object

    ''' <summary>
    ''' Overrides the default correction type "fHIMSDensity" with the one given, which is then used
    ''' as the query key on every reload.
    ''' </summary>
    Sub New(ByVal pTank As TankBase, ByVal pCorrectionType As String)
        _tank = pTank
        _correctionType = pCorrectionType
    End Sub

    ''' <summary>
    ''' Replaced as a whole on each reload. The lookup treats the first row as the lowest height and
    ''' the last row as the highest, so rows are expected in ascending fHeight order.
    ''' </summary>
    Public mTankCorrectionList As New List(Of ETDensityCorrection)
    ''' <summary>
    ''' Total number of rows for this tank and type; a reload is attempted only while the window
    ''' holds fewer rows than this.
    ''' </summary>
    Public mTankCorrectionAllCount As Integer

    '修正类型
    Public _correctionType As String = "fHIMSDensity"

    ''' <summary>
    ''' Loads the count and the window in one locked step. The window is chosen around the tank's
    ''' current level, not around the level being looked up.
    ''' </summary>
    Private Sub loadCorrectionList()
        SyncLock _lock
            If _halt Then Exit Sub
            Using mDa As New DADensityCorrection
                mTankCorrectionAllCount = mDa.getCount(_tank.mGID, _correctionType)
                mTankCorrectionList = mDa.getNear20(_tank.mGID, _correctionType, _tank.mData.fLevel)
            End Using
        End SyncLock
    End Sub

    Public Function getCorrectionValueByTable(ByVal pLevel As Double) As Double
        SyncLock (_lock)
            ' A level of zero or below, or an empty window, gives 0.
            If pLevel <= 0D Then
                Return 0D
            Else
                If (Me.mTankCorrectionList.Count = 0) Then Return 0D
                ' When the level lies outside the window and the table has more rows than the
                ' window holds, the window is refreshed first.
                If (Me.mTankCorrectionList(0).fHeight > pLevel OrElse Me.mTankCorrectionList(Me.mTankCorrectionList.Count - 1).fHeight < pLevel) Then
                    If (Me.mTankCorrectionList.Count < Me.mTankCorrectionAllCount) Then
                        ' SyncLock can be re-entered by the same thread, so calling the locked
                        ' reload here does not deadlock. The new window is still centred on the
                        ' tank's level, so pLevel may stay outside it; the branches below cover
                        ' that case.
                        loadCorrectionList()
                    End If
                End If
                If (Me.mTankCorrectionList(0).fHeight = pLevel) Then
                    Return Me.mTankCorrectionList(0).fCorrectionValue
                ElseIf (Me.mTankCorrectionList(0).fHeight > pLevel) Then
                    ' Below the first row, the first value is scaled down towards zero, e.g. a row
                    ' at height 100 with value 0.8 and pLevel 50 gives 0.8 × 50 / 100 = 0.4.
                    Return Me.mTankCorrectionList(0).fCorrectionValue * (pLevel / Me.mTankCorrectionList(0).fHeight)
                ElseIf (Me.mTankCorrectionList(Me.mTankCorrectionList.Count - 1).fHeight < pLevel) Then
                    ' Above the last row the result is 0, not the last row's value.
                    Return 0D
                Else
                    Dim correctionValue As Double = 0D
                    ' Scans adjacent pairs of rows; exact height matches return the stored value
                    ' unrounded.
                    For i As Integer = 0 To Me.mTankCorrectionList.Count - 2
                        If (Me.mTankCorrectionList(i).fHeight = pLevel) Then
                            Return Me.mTankCorrectionList(i).fCorrectionValue
                        ElseIf (Me.mTankCorrectionList(i + 1).fHeight = pLevel) Then
                            Return Me.mTankCorrectionList(i + 1).fCorrectionValue
                        ElseIf ((Me.mTankCorrectionList(i).fHeight < pLevel) AndAlso (pLevel < Me.mTankCorrectionList(i + 1).fHeight)) Then
                            Dim lowerHeight As Double = Me.mTankCorrectionList(i).fHeight
                            Dim upperHeight As Double = Me.mTankCorrectionList(i + 1).fHeight
                            Dim fCorrectionValue1 As Double = Me.mTankCorrectionList(i).fCorrectionValue
                            Dim fCorrectionValue2 As Double = Me.mTankCorrectionList(i + 1).fCorrectionValue
                            Dim upperDistance As Double = upperHeight - pLevel
                            Dim lowerDistance As Double = pLevel - lowerHeight
                            ' Distance-weighted mean, e.g. rows (100, 0.5) and (200, 1.0) with
                            ' pLevel 130 give upper 70 and lower 30, so (0.5×70 + 1.0×30) / 100 =
                            ' 0.65.
                            correctionValue = ((fCorrectionValue1 * upperDistance) + (fCorrectionValue2 * lowerDistance)) / (upperDistance + lowerDistance)
                            Exit For
                        End If
                    Next
                    ' Only interpolated results are rounded to two decimals. If no pair brackets
                    ' the level, the value stays 0.
                    Return Math.Round(correctionValue, 2)
                End If
            End If
        End SyncLock

    End Function

    ''' <summary>
    ''' The event belongs to DADensityCorrection itself, not to an instance, so this subscription
    ''' lasts until Dispose removes it. Each call to init adds another handler.
    ''' </summary>
    Public Function init() As Lorvinix.ShareModule.HandleResult Implements Lorvinix.ShareModule.ILifecycle.ISoldier.init
        AddHandler DADensityCorrection.eAutoDataChanged, AddressOf dataChanged
        Return Lorvinix.ShareModule.HandleResult.mOKResult
    End Function

    Private Sub dataChanged(sender As Object, e As Lorvinix.DBProxy.DBArmor.DADataAutoChangedEventArgs)
        ' Runs the reload asynchronously so the code raising the event is not blocked; the reload
        ' then waits on _lock.
        Call New Action(AddressOf loadCorrectionList).BeginInvoke(Nothing, Nothing)
    End Sub

    Private _halt As Boolean
    Public ReadOnly Property mHalt As Boolean Implements Lorvinix.ShareModule.ILifecycle.ISoldier.mHalt
        Get
            Return _halt
        End Get
    End Property

    ''' <summary>
    ''' Performs the first load synchronously, so lookups made after run returns see a filled
    ''' window.
    ''' </summary>
    Public Function run() As Lorvinix.ShareModule.HandleResult Implements Lorvinix.ShareModule.ILifecycle.ISoldier.run
        loadCorrectionList()
        Return Lorvinix.ShareModule.HandleResult.mOKResult
    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean ' 检测冗余的调用

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Set before the disposed check and outside the lock, so queued reloads stop even on a
        ' repeated Dispose call.
        _halt = True
        If Not Me.disposedValue Then
            If disposing Then
                ' Detached before the fields are cleared, so no new reloads are queued against
                ' released state.
                RemoveHandler DADensityCorrection.eAutoDataChanged, AddressOf dataChanged
                ' Released under the lock, so a lookup that is already running finishes on the old
                ' list first.
                SyncLock (_lock)
                    If Me.mTankCorrectionList IsNot Nothing AndAlso Me.mTankCorrectionList.Count > 0 Then
                        Me.mTankCorrectionList.Clear()
                    End If
                    Me.mTankCorrectionList = Nothing
                    _tank = Nothing
                    _correctionType = Nothing
                End SyncLock

            End If
        End If
        Me.disposedValue = True
    End Sub

    ' Visual Basic 添加此代码是为了正确实现可处置模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 请勿更改此代码。请将清理代码放入上文的 Dispose (disposing As Boolean)中。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
