' A settings panel that shows four options from MyHub.mModuleMain.mProperty and writes each edit
' straight back to that object. loadData fills the controls while the loaded flag is off, so the
' change handlers fired by those assignments skip saveData. After loading, every change handler
' copies all controls into the property object without saving to storage, updates the enabled
' state and raises changed. Only a call to saveData(True) runs save.
Imports DalnoLix.Entity

Public Class UCNormal


    Public Event changed As EventHandler

    Public Function checkReady(Optional pThrowException As Boolean = False) As Boolean
        Return True
    End Function

    Private Sub checkControl()
        xClearDelayMinute.Enabled = xIfDelayClear.Checked
    End Sub

    Public Sub loadData()
        If DesignMode Then Exit Sub
        ' Kept off until all four controls are filled; otherwise the first assignment's handler
        ' would copy the controls not yet loaded over the stored values.
        _loaded = False
        checkControl()
        With MyHub.mModuleMain.mProperty
            xEnableTask.Checked = .mUseTaskManager
            xIfDelayClear.Checked = .mHandledAlertDelayClear
            xClearDelayMinute.Enabled = xIfDelayClear.Checked
            ' A stored value outside the control's range 1-30 is shown at the nearest limit.
            xClearDelayMinute.Value = Math.Min(Math.Max(.mAlertClearMinute, xClearDelayMinute.Minimum), xClearDelayMinute.Maximum)
            xAutoRemoveCommAlert.Checked = .mCommAlertKeepOnConnected
        End With
        _loaded = True
    End Sub

    Private _loaded As Boolean = False
    Public Property mLoaded As Boolean
        Get
            Return _loaded
        End Get
        Set(value As Boolean)
            _loaded = value
        End Set
    End Property

    Public Sub saveData(pSaveToStorage As Boolean)
        ' Exits until loadData has finished, so handler calls made during loading change nothing
        ' in the property object.
        If (Not mLoaded) OrElse DesignMode Then Exit Sub
        checkReady(True)
        With MyHub.mModuleMain.mProperty
            .mUseTaskManager = xEnableTask.Checked
            .mHandledAlertDelayClear = xIfDelayClear.Checked
            .mAlertClearMinute = xClearDelayMinute.Value
            .mCommAlertKeepOnConnected = xAutoRemoveCommAlert.Checked
            If pSaveToStorage Then
                .save()
            End If
        End With
    End Sub

    Private Sub x_CheckedChanged(sender As Object, e As System.EventArgs) Handles xEnableTask.CheckedChanged
        saveData(False)
        checkControl()
        ' Raised after saveData, so listeners already see the new value in the property object.
        RaiseEvent changed(sender, e)
    End Sub

    Private Sub UCNormal_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        If DesignMode Then Exit Sub
        loadData()
    End Sub

    Private Sub xIfDelayClear_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles xIfDelayClear.CheckedChanged, xAutoRemoveCommAlert.CheckedChanged
        saveData(False)
        checkControl()
        RaiseEvent changed(sender, e)
    End Sub

    Private Sub xClearDelayMinute_ValueChanged(sender As System.Object, e As System.EventArgs) Handles xClearDelayMinute.ValueChanged
        saveData(False)
        checkControl()
        RaiseEvent changed(sender, e)
    End Sub

    ''' <summary>
    ''' A key release is handled like a value change, so it saves to the property object and raises
    ''' changed on each key.
    ''' </summary>
    Private Sub xClearDelayMinute_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles xClearDelayMinute.KeyUp
        saveData(False)
        checkControl()
        RaiseEvent changed(sender, e)
    End Sub
End Class
