' Handles the tank table view's grid and its event traffic: rows are bound to TankData items, and
' each row's text colour and alert icon come from the TankBase entry that mTankList holds under
' the row's tank GUID. Module, global and alert events can arrive on other threads, so each
' handler first hands itself to the UI thread with BeginInvoke before it touches the grid or form.
' Tank selection leaves through raiseEventSelectTank with this form as sender and comes back
' through eSelectTank, where events this form raised are ignored. Column widths are loaded after
' each binding, saved when the form closes, and saved again when the user drags a column edge.
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.DBProxy.DBArmor
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports DalnoLix.Entity


Partial Public Class FrmTableView : Inherits MaxFormBase


    ''' <summary>
    ''' Lets alert_eNewAlert queue itself onto the grid's UI thread.
    ''' </summary>
    Private Delegate Sub Delegate_GlobalEvent_eNewAlert(sender As Object, e As AlertEventArgs)

    ''' <summary>
    ''' Selects the first row whose tank name matches exactly; rows with no bound TankData are
    ''' skipped, and later rows with the same name are never reached.
    ''' </summary>
    Private Sub setSelected(pTankName As String)
        For Each lRow As DataGridViewRow In xDataGridView1.Rows
            Dim lTank As TankData = lRow.DataBoundItem
            If lTank IsNot Nothing AndAlso lTank.fTankName = pTankName Then
                ' The grid only accepts a visible cell as CurrentCell, so the first visible cell
                ' is used; if the row has none, the selection stays as it is.
                Dim lHResult = getVisiableCell(lRow.Cells)
                If lHResult.mResult = EMHandleResult.handleOK Then
                    xDataGridView1.CurrentCell = lHResult.mValue
                End If
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the first visible cell in order, or mFailResult when none is visible or the
    ''' collection is empty.
    ''' </summary>
    Private Function getVisiableCell(pCells As IEnumerable) As HandleResult(Of DataGridViewCell)
        For Each lCell As DataGridViewCell In pCells
            If lCell.Visible Then
                Return New HandleResult(Of DataGridViewCell)(EMHandleResult.handleOK, lCell)
            End If
        Next

        Return HandleResult(Of DataGridViewCell).mFailResult
    End Function


    Private Sub disposeMe()
        ' Setting the WithEvents fields to Nothing detaches their Handles methods, so no more
        ' events reach a form that is going away.
        _GlobalEvent = Nothing
        _MyEvent = Nothing

        If mTankList IsNot Nothing Then mTankList.Clear()
        _LocalVarSaveProxy = Nothing
        mTankList = Nothing

        ' The grid is hidden before its data source is removed, so it does not repaint while it is
        ' being unbound.
        xDataGridView1.Visible = False

        xBindingSource1.DataSource = Nothing
        xDataGridView1.DataSource = Nothing
    End Sub

    Private Sub xClose_Click(sender As System.Object, e As System.EventArgs) Handles xClose.Click
        Me.Close()
    End Sub

#Region "UserDataGridView"

    Private Delegate Sub eTankData_ChangedCaller(ByVal sender As Object, ByVal e As TankChangedEventArgs)

    ''' <summary>
    ''' Nothing happens when the form is hidden or disposed. Off the UI thread, the call is queued
    ''' with BeginInvoke and returns at once.
    ''' </summary>
    Private Sub updateTank(pTankGID As Guid)
        If Not Me.Visible OrElse Me.IsDisposed Then Exit Sub
        If xDataGridView1.InvokeRequired Then
            Dim d As New updateTankCaller(AddressOf updateTank)
            xDataGridView1.BeginInvoke(d, New Object() {pTankGID})
        Else
            ' Only the first row bound to the GUID is restyled and invalidated so that it
            ' repaints.
            For Each lRow As DataGridViewRow In xDataGridView1.Rows
                Dim lTank = CType(lRow.DataBoundItem, TankData)
                If lTank IsNot Nothing AndAlso lTank.fTankGID = pTankGID Then
                    updateDataGridRow(lRow)
                    xDataGridView1.InvalidateRow(lRow.Index)
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Delegate Sub updateTankCaller(ByVal pTankGID As Guid)

    ''' <summary>
    ''' The new-row placeholder, rows with no TankData, and tanks missing from mTankList are left
    ''' unchanged.
    ''' </summary>
    Private Sub updateDataGridRow(pRow As DataGridViewRow)
        If Not pRow.IsNewRow Then
            Dim lTank = CType(pRow.DataBoundItem, TankData)
            If lTank IsNot Nothing Then
                Dim lGID As Guid = lTank.fTankGID

                If mTankList IsNot Nothing AndAlso mTankList.Count > 0 AndAlso mTankList.ContainsKey(lGID) Then
                    Dim lTankBase As TankBase = mTankList(lGID)
                    If lTankBase IsNot Nothing Then
                        ' A tank with the default status colour gets the system WindowText colour,
                        ' which also resets a colour left by an earlier status.
                        If lTankBase.mStatusColor <> TankBase.sDefaultStatusColor Then
                            pRow.DefaultCellStyle.ForeColor = lTankBase.mStatusColor
                        Else
                            pRow.DefaultCellStyle.ForeColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)
                        End If

                        If lTankBase.mHasAlert Then
                            Dim lBox As DataGridViewImageCell = pRow.Cells(xColumnAlert.Index)
                            lBox.Value = My.Resources.rAlert_16
                            lBox.ToolTipText = "有报警，尽快处理"

                        Else
                            Dim lBox As DataGridViewImageCell = pRow.Cells(xColumnAlert.Index)
                            lBox.Value = My.Resources.rNothing
                            lBox.ToolTipText = "无报警"
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' This applies only when the cell style has both a Format string and a FormatProvider that
    ''' implements ICustomFormatter. Setting FormattingApplied stops the grid from formatting the
    ''' value again.
    ''' </summary>
    Private Sub xDataGridView1_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles xDataGridView1.CellFormatting
        Dim lFormatting = TryCast(e.CellStyle.FormatProvider, ICustomFormatter)
        If lFormatting IsNot Nothing AndAlso Not String.IsNullOrEmpty(e.CellStyle.Format) Then
            Dim f = DirectCast(e.CellStyle.FormatProvider.GetFormat(GetType(ICustomFormatter)), ICustomFormatter)
            e.Value = f.Format(e.CellStyle.Format, e.Value, e.CellStyle.FormatProvider)
            e.FormattingApplied = True
        End If
    End Sub

    Private Sub xDataGridView1_DataBindingComplete(sender As Object, e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles xDataGridView1.DataBindingComplete
        ' Adding, changing or resetting items rebuilds row styles, so every row is restyled and
        ' then repainted. Other change types skip that work, but column sizes are still reloaded.
        If e.ListChangedType = ListChangedType.ItemAdded OrElse e.ListChangedType = ListChangedType.ItemChanged OrElse e.ListChangedType = ListChangedType.Reset Then
            For Each lRow As DataGridViewRow In xDataGridView1.Rows
                updateDataGridRow(lRow)
            Next

            xDataGridView1.Refresh()
        End If

        loadColumnSize()
    End Sub

    ''' <summary>
    ''' Because this handler exists, grid data errors are only logged and the default error dialog
    ''' is not shown.
    ''' </summary>
    Private Sub xDataGridView1_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles xDataGridView1.DataError
        mBase.mDebugLog.writerError("FrmTableView.DataError", e.Exception)
    End Sub


    Private Sub xFieldConfig_Click(sender As System.Object, e As System.EventArgs) Handles xFieldConfig.Click

        Dim lConfig As New DlgViewFieldConfig

        ' The dialog gets the grid and the default visible columns so it can show the current
        ' field choice.
        lConfig.setDataGridView(xDataGridView1, _defaultVisibleColumn)

        Try
            If lConfig.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim lShowingField As String

                lShowingField = lConfig.mShowFieldString
                ' The chosen field string is saved to the module properties and logged as a user
                ' configuration change before the grid columns are updated.
                mModuleMain.mProperty.mTableViewField = lShowingField
                mModuleMain.mProperty.save()

                mBase.mAppLog.addUserLog(EMLogType.UserConfig, mModuleMain.getExtendKey, "修改了罐明细表的查看字段")

                showFieldList(lConfig.mShowField.ToArray)
            End If
        Catch ex As Exception
            mBase.mDebugLog.writerError("FrmTableView.xFieldConfig_Click", ex)
        Finally
            ' The dialog is closed and disposed whether it returned OK, was cancelled, or threw.
            lConfig.Close()
            lConfig.Dispose()
            lConfig = Nothing
        End Try

    End Sub

    Private Sub xExport_Click(sender As System.Object, e As System.EventArgs) Handles xExport.Click
        Dim lDlg As New DlgDataGridExport With {.mDataGridView = xDataGridView1}
        lDlg.ShowDialog()
        lDlg.Dispose()
    End Sub

#End Region

    Private Delegate Sub _MyEvent_eTMEventCaller(sender As Object, e As TMEventArgs)


    ''' <summary>
    ''' Events whose sender is this form, or is Nothing, are ignored. A cross-thread call is queued
    ''' only while the form is visible and not disposed; otherwise it is dropped.
    ''' </summary>
    Private Sub _MyEvent_eTMEvent(sender As Object, e As TMEventArgs) Handles _MyEvent.eTMEvent
        If sender IsNot Nothing AndAlso Not Me.Equals(sender) Then
            If Me.InvokeRequired Then
                If Me.Visible AndAlso Not Me.IsDisposed Then
                    Dim d As New _MyEvent_eTMEventCaller(AddressOf _MyEvent_eTMEvent)
                    Me.BeginInvoke(d, New Object() {sender, e})
                End If
                Exit Sub
            End If


            ' The data is reloaded only when the tank farm has changed. Every other event just
            ' makes the grid repaint any invalid areas.
            If e.mEvent = DalnoLix.Entity.EnumTankMonitor.EnumTMEvents.eTankFarmChanged Then
                loadData()
            End If
            xDataGridView1.Update()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the eTMEvent guards. The incoming tank is matched by name (m2), not by GUID.
    ''' </summary>
    Private Sub _myEvent_eSelectTank(sender As Object, e As TwoEventArgs(Of Guid, String)) Handles _MyEvent.eSelectTank
        If sender IsNot Nothing AndAlso Not Me.Equals(sender) AndAlso Not Me.IsDisposed AndAlso Me.Visible Then
            If Me.InvokeRequired Then
                If Me.Visible AndAlso Not Me.IsDisposed Then
                    Dim d As New EventHandler(Of TwoEventArgs(Of Guid, String))(AddressOf _myEvent_eSelectTank)
                    Me.BeginInvoke(d, New Object() {sender, e})
                End If
            ElseIf e IsNot Nothing Then
                setSelected(e.m2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' This method has no Handles clause, so it runs only when subscribed elsewhere. It refreshes
    ''' the row of the tank that the new alert belongs to.
    ''' </summary>
    Private Sub alert_eNewAlert(sender As Object, e As AlertEventArgs)
        If xDataGridView1.InvokeRequired Then
            Dim d As New Delegate_GlobalEvent_eNewAlert(AddressOf alert_eNewAlert)
            xDataGridView1.BeginInvoke(d, New Object() {sender, e})
        Else
            updateTank(e.mAlert.fObjGID)
        End If
    End Sub

    Private Delegate Sub Delegate_GlobalEvent_eRemoveAlert(sender As Object, e As AlertEventArgs)
    ''' <summary>
    ''' Same as alert_eNewAlert, except that an alert of Nothing is skipped.
    ''' </summary>
    Private Sub alert_eRemoveAlert(sender As Object, e As AlertEventArgs)
        If xDataGridView1.InvokeRequired Then
            Dim d As New Delegate_GlobalEvent_eRemoveAlert(AddressOf alert_eRemoveAlert)
            xDataGridView1.BeginInvoke(d, New Object() {sender, e})
        Else
            If e.mAlert IsNot Nothing Then
                updateTank(e.mAlert.fObjGID)
            End If
        End If
    End Sub

    ''' <summary>
    ''' When user rights change, control states are checked again on the UI thread.
    ''' </summary>
    Private Sub _GlobalEvent_eUserRightChange(sender As Object, e As EventArgs) Handles _GlobalEvent.eUserRightChange
        If Me.InvokeRequired Then
            Dim d As New EventHandler(AddressOf _GlobalEvent_eUserRightChange)
            Me.BeginInvoke(d, New Object() {sender, e})
        Else
            checkControl(Me, EventArgs.Empty)
        End If
    End Sub

    Private Delegate Sub _GlobalEvent_globalStatusChangeCaller(sender As Object, e As GlobalStatusChangedEventArgs)
    ''' <summary>
    ''' The form closes once the module no longer has a tank farm to show.
    ''' </summary>
    Private Sub _GlobalEvent_globalStatusChange(sender As Object, e As GlobalStatusChangedEventArgs) Handles _GlobalEvent.globalStatusChange
        If xDataGridView1.InvokeRequired Then
            Dim d As New _GlobalEvent_globalStatusChangeCaller(AddressOf _GlobalEvent_globalStatusChange)
            xDataGridView1.BeginInvoke(d, New Object() {sender, e})
        Else
            If mModuleMain.mTankFarm Is Nothing Then
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only a click that moves to a different row switches the module's current tank, and only if
    ''' the farm reports that tank as active.
    ''' </summary>
    Private Sub xDataGridView1_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles xDataGridView1.CellClick
        If Not Me.InvokeRequired Then
            Dim lRow As DataGridViewRow = xDataGridView1.CurrentRow

            If lRow IsNot Nothing AndAlso Not lRow.Equals(_CurrentRow) Then
                Dim lTankView = CType(lRow.DataBoundItem, TankData)

                If mModuleMain.mTankFarm.haveActiveTank(lTankView.fTankGID) Then
                    mModuleMain.mTankView.changCurrentTank(lTankView, False)
                End If
            End If
            ' The row is remembered even when no switch happened, so clicking the same row again
            ' does nothing.
            _CurrentRow = lRow
        End If


    End Sub

    Private Sub xDataGridView1_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles xDataGridView1.CellDoubleClick
        ' Negative indexes mean a header cell was double-clicked, which is ignored.
        If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Exit Sub

        Dim lTank = CType(xDataGridView1.Rows(e.RowIndex).DataBoundItem, TankData)
        If lTank Is Nothing Then Exit Sub
        ' The selection is broadcast before the single-tank view opens. Because this form is the
        ' sender, its own eSelectTank handler ignores the event.
        setSelected(lTank)

        mModuleMain.mTankView.showSingleView()
    End Sub

    Private Sub setSelected(pTank As TankData)
        mModuleMain.mEvent.raiseEventSelectTank(Me, pTank.mGID, pTank.fTankName)
    End Sub

    Private Sub xDataGridView1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles xDataGridView1.KeyPress
        ' Character code 3 is the one Ctrl+C produces. The grid's selected content is copied as
        ' Unicode text.
        If AscW(e.KeyChar.ToString) = 3 Then
            If xDataGridView1.RowCount <= 0 Then Exit Sub
            Dim d As Windows.Forms.DataObject
            d = xDataGridView1.GetClipboardContent()
            If Not d Is Nothing Then
                Dim s As String = d.GetData(Windows.Forms.DataFormats.UnicodeText).ToString
                Try
                    ' If the clipboard cannot be cleared or set, the exception message is shown
                    ' instead of failing.
                    Clipboard.Clear()
                    Clipboard.SetText(s, TextDataFormat.UnicodeText)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.OkOnly, My.Application.Info.Title)
                End Try
            End If
        End If
    End Sub

    Private Sub FrmTableView_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        saveColumnSize()
    End Sub

    Private Sub xDataGridView1_ColumnWidthChanged(sender As Object, e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles xDataGridView1.ColumnWidthChanged
        ' Width changes are ignored until the form is visible and loaded, so sizing done during
        ' setup is not saved.
        If Not Me.Visible OrElse Not mLoaded Then Exit Sub

        ' Only a change made while the cursor is over the grid inside PanelEx1, as during a column
        ' drag, is treated as a user resize.
        Dim ctrl As Control = Me.PanelEx1.GetChildAtPoint(Me.PanelEx1.PointToClient(Cursor.Position), GetChildAtPointSkip.None)

        If ctrl Is Nothing Then Exit Sub
        If TypeOf ctrl Is DevComponents.DotNetBar.Controls.DataGridViewX Then
            createSizeSaveProxy()
        End If
    End Sub

End Class
