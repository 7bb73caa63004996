' Shows each gauge of a tank in a grid, supplying level and temperature cell values on request and
' repainting whenever the tank reports new data. mTank must be set before the form loads. Load
' caches the tank's gauge list, sizes the grid to it and subscribes to eReceiveData, and closing
' unsubscribes. Data events may arrive on another thread, so they are passed to the grid's UI
' thread before the repaint.
Imports DalnoLix.Entity.EnumTankMonitor

Public Class FMGaugeView
    Public mTank As TankBase
    Private _gaugeList As List(Of GaugeBase)

    Private Sub xDataGrid_CellValueNeeded(sender As Object, e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles xDataGrid.CellValueNeeded
        ' Indices outside the cached list leave the cell empty, e.g. row 3 when only gauges 0..2
        ' exist.
        If e.RowIndex < 0 OrElse e.RowIndex >= _gaugeList.Count Then
            Return
        End If
        ' Columns other than level and temperature get no value.
        Select Case e.ColumnIndex
            Case xColumnLevel.Index
                e.Value = _gaugeList(e.RowIndex).mData.fLevel
            Case xColumnTmp.Index
                e.Value = _gaugeList(e.RowIndex).mData.fTemperature
        End Select
    End Sub

    Private Sub FMGaugeView_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If (mTank Is Nothing) = False Then
            ' Unsubscribing stops the tank from calling into a closed form.
            RemoveHandler mTank.eReceiveData, AddressOf tankDataChanged
        End If
    End Sub

    Private Sub FMGaugeView_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        If mTank Is Nothing Then
            ' Without a tank there is nothing to show, so the form closes itself.
            Me.Close()
        Else
            _gaugeList = mTank.getGaugeList()
            ' One row per gauge; the cell contents are pulled later through CellValueNeeded.
            xDataGrid.RowCount = _gaugeList.Count
            AddHandler mTank.eReceiveData, AddressOf tankDataChanged
        End If
    End Sub

    Private Delegate Sub DGtankDataChanged(sender As Object, e As TankChangedEventArgs)
    Private Sub tankDataChanged(sender As Object, e As TankChangedEventArgs)
        If xDataGrid.InvokeRequired Then
            Dim d As New DGtankDataChanged(AddressOf tankDataChanged)
            ' BeginInvoke queues the call without making the tank's thread wait; the re-entered
            ' method then takes the Refresh branch.
            xDataGrid.BeginInvoke(d, New Object() {sender, e})
        Else
            ' Repainting makes the grid request values again, reading each cached gauge's current
            ' mData.
            xDataGrid.Refresh()
        End If
    End Sub
End Class
