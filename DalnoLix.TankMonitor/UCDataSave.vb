' Settings panel that edits how often real-time data and active-tank and all-tank history are
' saved, and when the daily balance runs, copying values between its controls and
' MyHub.mModuleMain.mProperty. The Load event calls loadData, which fills the controls and then
' sets mLoaded. Only after that do control events raise changed, so filling the controls never
' reports an edit. saveData writes the controls back and, when asked, persists the property
' object. Two interval editors also switch a label between a range hint and a red warning.
Imports DalnoLix.Entity

Public Class UCDataSave
    Implements DalnoLix.Entity.IFormPart

    ''' <summary>
    ''' Stays False until loadData finishes; every handler that raises changed checks it first.
    ''' </summary>
    Private _Loaded As Boolean

    Public Event changed As System.EventHandler Implements DalnoLix.Entity.IFormPart.changed
    ''' <summary>
    ''' Always returns True, whatever pThrowException is.
    ''' </summary>
    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean Implements DalnoLix.Entity.IFormPart.checkReady
        Return True
    End Function
    Public Sub loadData() Implements DalnoLix.Entity.IFormPart.loadData
        ' Minimums come from the stored property and must be set before the values below are
        ' clamped against them.
        Me.xAllTankSaveTimer.Minimum = MyHub.mModuleMain.mProperty.mLongHistoryStaticTankSaveMinuteIntervalMin
        Me.xActiveTankSaveTimer.Minimum = MyHub.mModuleMain.mProperty.mLongHistoryDynamicTankSaveMinuteIntervalMin
        Me.xAlert2.Text = String.Format("范围:{0}-30", MyHub.mModuleMain.mProperty.mLongHistoryDynamicTankSaveMinuteIntervalMin)
        Me.xAlert3.Text = String.Format("范围:{0}-300", MyHub.mModuleMain.mProperty.mLongHistoryStaticTankSaveMinuteIntervalMin)
        ' Each stored value is clamped into its control's Minimum..Maximum first, since assigning
        ' an out-of-range Value to a NumericUpDown throws. For example, a stored value below the
        ' minimum loads as the minimum.
        Me.xRealSaveTimer.Value = Math.Max(Me.xRealSaveTimer.Minimum, Math.Min(Me.xRealSaveTimer.Maximum, MyHub.mModuleMain.mProperty.mSaveTimer))
        Me.xActiveTankSaveTimer.Value = Math.Max(Me.xActiveTankSaveTimer.Minimum, Math.Min(Me.xActiveTankSaveTimer.Maximum, MyHub.mModuleMain.mProperty.mSaveActiveDataHistoryMinute))
        Me.xAllTankSaveTimer.Value = Math.Max(Me.xAllTankSaveTimer.Minimum, Math.Min(Me.xAllTankSaveTimer.Maximum, MyHub.mModuleMain.mProperty.mSaveAllDataHistoryMinute))
        Me.xDailyBalanceByTimer.Checked = (MyHub.mModuleMain.mProperty.mDailyBalanceType = EMDailyBalanceType.dbTimer)
        Me.xDailyBalanceWhenWorkOff.Checked = (MyHub.mModuleMain.mProperty.mDailyBalanceType = EMDailyBalanceType.dbWorkOff)
        Me.xDailyBalanceWhenWorkOn.Checked = (MyHub.mModuleMain.mProperty.mDailyBalanceType = EMDailyBalanceType.dbWorkOn)
        ' The balance time is stored as minutes since midnight, so 510 becomes 8 h 30 min. Hours
        ' is only the hour component, so for 1440 or more the whole days are dropped.
        Dim lTimer As New TimeSpan(0, MyHub.mModuleMain.mProperty.mDailyBalanceTimer, 0)
        Me.xHour.Value = lTimer.Hours
        Me.xMinute.Value = lTimer.Minutes
        ' Set last so that ValueChanged events fired by the assignments above do not raise
        ' changed.
        Me.mLoaded = True
    End Sub
    Public Property mLoaded() As Boolean Implements DalnoLix.Entity.IFormPart.mLoaded
        Get
            Return _Loaded
        End Get
        Set(ByVal value As Boolean)
            _Loaded = value
        End Set
    End Property
    Public Sub saveData(ByVal pSaveToStorage As Boolean) Implements DalnoLix.Entity.IFormPart.saveData
        MyHub.mModuleMain.mProperty.mSaveTimer = xRealSaveTimer.Value
        MyHub.mModuleMain.mProperty.mSaveActiveDataHistoryMinute = xActiveTankSaveTimer.Value
        MyHub.mModuleMain.mProperty.mSaveAllDataHistoryMinute = xAllTankSaveTimer.Value
        ' The first checked option wins; if none is checked, the stored type keeps its previous
        ' value.
        If xDailyBalanceByTimer.Checked = True Then
            MyHub.mModuleMain.mProperty.mDailyBalanceType = EMDailyBalanceType.dbTimer
        Else
            If xDailyBalanceWhenWorkOff.Checked = True Then
                MyHub.mModuleMain.mProperty.mDailyBalanceType = EMDailyBalanceType.dbWorkOff
            Else
                If xDailyBalanceWhenWorkOn.Checked = True Then
                    MyHub.mModuleMain.mProperty.mDailyBalanceType = EMDailyBalanceType.dbWorkOn
                End If
            End If
        End If
        ' Inverse of loadData: 8 h 30 min is stored as 510 minutes.
        Dim lTS As New TimeSpan(xHour.Value, xMinute.Value, 0)
        MyHub.mModuleMain.mProperty.mDailyBalanceTimer = lTS.TotalMinutes
        ' With False only the in-memory property object is updated; save(Nothing) is what persists
        ' it.
        If pSaveToStorage = True Then
            MyHub.mModuleMain.mProperty.save(Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Forwards edits as changed, but only at run time and after loading has finished.
    ''' </summary>
    Private Sub x_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xRealSaveTimer.ValueChanged, xHour.ValueChanged, xMinute.ValueChanged
        If Me.DesignMode = False Then
            If mLoaded = True Then
                RaiseEvent changed(sender, e)
            End If
        End If
    End Sub

    Private Sub x_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xRealSaveTimer.KeyUp, xActiveTankSaveTimer.KeyUp
        If Me.DesignMode = False Then
            If mLoaded = True Then
                RaiseEvent changed(sender, e)
            End If
        End If
    End Sub

    Private Sub UCDataSave_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If Me.DesignMode = False Then
            loadData()
        End If
    End Sub

    Private Sub xActiveTankSaveTimer_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xActiveTankSaveTimer.ValueChanged
        If Me.DesignMode = False Then
            If mLoaded = True Then
                ' Intervals under 3 minutes replace the range hint with a red warning about large
                ' data volumes; values of 3 or more restore the hint.
                If xActiveTankSaveTimer.Value < 3 Then
                    alert2Show(True)
                Else
                    alert2Show(False)
                End If
                RaiseEvent changed(sender, e)
            End If
        End If
    End Sub

    Private Sub xAllTankSaveTimer_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xAllTankSaveTimer.ValueChanged
        If Me.DesignMode = False Then
            If mLoaded = True Then
                ' Same pattern with a 20-minute threshold for the all-tank interval; the KeyUp
                ' handler below repeats it so typed values update the label too.
                If xAllTankSaveTimer.Value < 20 Then
                    alertShow(True)
                Else
                    alertShow(False)
                End If
                RaiseEvent changed(sender, e)
            End If
        End If
    End Sub

    Private Sub xAllTankSaveTimer_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xAllTankSaveTimer.KeyUp
        If Me.DesignMode = False Then
            If mLoaded = True Then
                If xAllTankSaveTimer.Value < 20 Then
                    alertShow(True)
                Else
                    alertShow(False)
                End If
                RaiseEvent changed(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Restoring rebuilds the same range text that loadData wrote, so the hint comes back after a
    ''' warning.
    ''' </summary>
    Private Sub alert2Show(ByVal pShow As Boolean)
        If pShow = True Then
            xAlert2.ForeColor = Color.Red
            xAlert2.Text = "罐数较多时，会产生很大数据量,不要长期使用"
        Else
            xAlert2.Text = String.Format("范围:{0}-30", MyHub.mModuleMain.mProperty.mLongHistoryDynamicTankSaveMinuteIntervalMin)
            xAlert2.ForeColor = Color.Black
        End If

    End Sub
    Private Sub alertShow(ByVal pShow As Boolean)
        If pShow = True Then
            xAlert3.ForeColor = Color.Red
            xAlert3.Text = "罐数较多时，会产生很大数据量,不要长期使用"
        Else
            xAlert3.Text = String.Format("范围:{0}-300", MyHub.mModuleMain.mProperty.mLongHistoryStaticTankSaveMinuteIntervalMin)
            xAlert3.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Hour and minute are enabled only for the timer option. This runs before the DesignMode and
    ''' mLoaded checks, so the enabled state also follows the selection set during loading.
    ''' </summary>
    Private Sub xDailyBalance_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xDailyBalanceByTimer.CheckedChanged, xDailyBalanceWhenWorkOn.CheckedChanged
        Me.xHour.Enabled = Me.xDailyBalanceByTimer.Checked
        Me.xMinute.Enabled = Me.xDailyBalanceByTimer.Checked
        If Me.DesignMode = False Then
            If mLoaded = True Then
                RaiseEvent changed(sender, e)
            End If
        End If
    End Sub

End Class
