' A dialog for editing one tank's table of height-to-volume entries, shown both in a virtual-mode
' grid and in a chart. Setting mTankGID loads the entries into mVolumeTable, and every grid event,
' the clear and Excel-import buttons, and the chart read from or write to that one list. The grid
' keeps a single pending row in _editRowData and _rowInEdit until RowValidated commits it. OK
' stays disabled until the form has loaded and the list reports unsaved changes. OK saves the list
' through Base_Tank_HDA, and closing with unsaved changes asks the user to confirm.
Imports DalnoLix.Entity
Imports DalnoLix.TankMonitor
Imports Lorvinix.DBProxy
Imports System.Runtime.InteropServices
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix
Imports DalnoLix.ShareModule
Imports Lorvinix.Contracts.Share

Public Class FrmTankLNGVolumeTable
    Public mTankName As String = "Tank1" '需要修改的台账名
    Private _TankGID As Guid
    ''' <summary>
    ''' Each assignment calls loadData at once, so setting the GID both selects the tank and
    ''' replaces mVolumeTable with that tank's entries.
    ''' </summary>
    Public Property mTankGID() As Guid
        Get
            Return _TankGID
        End Get
        Set(ByVal value As Guid)
            _TankGID = value
            loadData()
        End Set
    End Property
    Private mLoaded As Boolean = False
    Protected mVolumeTable As DBList(Of DalnoLix.Entity.Config_Tank_H)
    Private _FileName As String

    Private Declare Ansi Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Private Declare Ansi Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer

    Private Sub loadData()
        ' The busy-finished call sits in Finally, so the busy indicator is cleared even if the
        ' query throws.
        MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.BusyStart, My.Resources.RSTankConfig.rsImportVolumeTable)
        Try
            Using x = New Base_Tank_HDA
                x.mCondition.fTankGID = _TankGID
                mVolumeTable = x.mFunctions.getDBListByConditionName("fTankGID")
                ' The grid gets one row more than the list has entries. For example, 5 entries
                ' give 6 rows, and row 5 is the blank new-entry row that CellValueNeeded leaves
                ' empty.
                xDataGridViewH.RowCount = mVolumeTable.Count + 1
                xChart1.DataSource = mVolumeTable
                xChart1.DataBind()
                AddHandler mVolumeTable.eChanged, AddressOf volumeTableChanged
            End Using
        Finally
            MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.BusyFinished, My.Resources.RSTankConfig.rsImportVolumeTableComplete)
        End Try
    End Sub
    Private Sub volumeTableChanged(ByVal sender As Object, ByVal e As DBListChangedEventArgs(Of DalnoLix.Entity.Config_Tank_H))
        ' eChanged may be raised off the UI thread, so the handler re-posts itself to the form's
        ' thread before it touches btnOK.
        If InvokeRequired Then
            BeginInvoke(New EventHandler(Of DBListChangedEventArgs(Of DalnoLix.Entity.Config_Tank_H))(AddressOf volumeTableChanged), sender, e)
            Return
        End If

        checkControl(True)
    End Sub

    ''' <summary>
    ''' Reads one value from the INI file at _FileName. The 101-character buffer of nulls sets
    ''' nSize, and the result is cut at the first null: "abc" gives InStr 4 and Left 3, and an empty
    ''' value gives InStr 1 and "".
    ''' </summary>
    Private Function GetIni(ByVal pAppName As String, ByVal pKeyName As String) As String
        Dim mRetVal As String
        mRetVal = New String(Chr(0), 101)
        GetPrivateProfileString(pAppName, pKeyName, "", mRetVal, mRetVal.Length, _FileName)
        GetIni = Strings.Left(mRetVal, InStr(mRetVal, Chr(0)) - 1)
    End Function

    Private Sub checkControl(ByVal pIsChange As Boolean)
        ' OK is enabled only when Load has run (mLoaded), a list exists, and that list reports
        ' pending changes.
        btnOK.Enabled = False
        If mLoaded AndAlso mVolumeTable IsNot Nothing AndAlso mVolumeTable.submitRequird Then
            btnOK.Enabled = True
        End If
    End Sub

    Private Sub btnOK_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        Try
            btnOK.Enabled = False
            MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.BusyStart, My.Resources.Resources.rsSaveVolumetable)
            Using x = New Base_Tank_HDA
                x.save(_TankGID, mVolumeTable)
            End Using
        Catch ex As Exception
            MsgBox(My.Resources.Resources.rsSaveVolumeTableError & ex.Message, , MyHub.mBase.appTitle)
            MyHub.mBase.mDebugLog.writerError("FrmTankVolumeTable.OK.H", ex)
            checkControl(True)
            Exit Sub
        Finally
            MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.BusyFinished, My.Resources.Resources.rsSaveVolumetableComplete)
        End Try
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub xBtnClearH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xBtnClearH.Click
        ' Setting RowCount to 1 leaves only the new-entry row, and rebinding the chart shows the
        ' now-empty list.
        xDataGridViewH.DataSource = Nothing
        mVolumeTable.RemoveAll()
        xDataGridViewH.RowCount = 1
        xChart1.DataBind()
    End Sub

    Private Sub FrmTankLNGVolumeTable_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If mVolumeTable IsNot Nothing Then
            mVolumeTable.Dispose()
            mVolumeTable = Nothing
        End If
    End Sub

    Private Sub FrmTankLNGVolumeTable_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Any close with unsaved changes, including Cancel, is stopped if the user answers No.
        If mVolumeTable.submitRequird Then
            If MsgBox(My.Resources.Resources.rsConfrimWhenHaveChanged, MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub FrmTankVolumeTable_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Before this point checkControl keeps OK disabled, even if the list raises eChanged
        ' during loading.
        mLoaded = True
        checkControl(False)
    End Sub

    Private Sub xDataGridViewH_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles xDataGridViewH.CellBeginEdit

    End Sub

    Private Sub xDataGridViewH_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles xDataGridViewH.DataError
        ' A ConstraintException is reported as a repeated height and the edit is cancelled. Other
        ' errors are only shown, and e.Cancel is left unset.
        If TypeOf e.Exception Is System.Data.ConstraintException Then
            MsgBox(My.Resources.Resources.rsHeightCannotRepeat, , My.Resources.Resources.ProjectName)
            e.Cancel = True
        Else
            MsgBox(e.Exception.Message, , My.Resources.Resources.ProjectName)
        End If
    End Sub

    Private Sub xDataGridViewH_CellValueNeeded(ByVal sender As Object, ByVal e As DataGridViewCellValueEventArgs) Handles xDataGridViewH.CellValueNeeded
        If mVolumeTable Is Nothing OrElse e.RowIndex > mVolumeTable.Count Then
            Return
        End If

        Dim data As DalnoLix.Entity.Config_Tank_H = Nothing
        ' The row being edited is served from _editRowData, so its uncommitted values show. Any
        ' other row at or beyond Count, such as the blank new row, stays empty.
        If e.RowIndex = _rowInEdit Then
            If _editRowData Is Nothing Then
                Return
            Else
                data = _editRowData
            End If
        ElseIf e.RowIndex >= 0 AndAlso e.RowIndex < mVolumeTable.Count Then
            data = mVolumeTable(e.RowIndex)
        Else
            Return
        End If

        Select Case e.ColumnIndex
            Case xColumnVolumnHeight.Index
                e.Value = data.fHeight
            Case xColumnVolumeValue.Index
                e.Value = data.fVolume
        End Select
    End Sub
    Private Sub xDataGridViewH_CellValuePushed(ByVal sender As Object, ByVal e As DataGridViewCellValueEventArgs) Handles xDataGridViewH.CellValuePushed
        If mVolumeTable Is Nothing Then
            Return
        End If

        Dim data As DalnoLix.Entity.Config_Tank_H = Nothing
        ' For an existing row, the list entity itself is edited and becomes the row in edit. For
        ' the new row, the entity made by NewRowNeeded is edited. With Count 3, row 1 edits
        ' mVolumeTable(1) and row 3 edits _editRowData.
        If mVolumeTable.Count > e.RowIndex Then
            _editRowData = mVolumeTable(e.RowIndex)
            data = _editRowData
            _rowInEdit = e.RowIndex
        Else
            data = _editRowData
        End If

        ' endEdit runs in Finally, so the edit is closed even when CDec rejects the typed text.
        data.beginEdit()
        Try
            Select Case e.ColumnIndex
                Case xColumnVolumnHeight.Index
                    data.fHeight = CDec(e.Value)
                Case xColumnVolumeValue.Index
                    data.fVolume = CDec(e.Value)
            End Select
        Finally
            data.endEdit(True)
        End Try

        xChart1.DataBind()
    End Sub

    Private Sub xDataGridViewH_NewRowNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles xDataGridViewH.NewRowNeeded
        ' Each new row starts as a blank entity tied to the current tank. Its index is recorded so
        ' CellValueNeeded and CellValuePushed can find it.
        _editRowData = New DalnoLix.Entity.Config_Tank_H(_TankGID)
        _rowInEdit = xDataGridViewH.Rows.Count - 1
    End Sub

    Private Sub xDataGridViewH_RowValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles xDataGridViewH.RowValidated
        ' A row past the list that is not the final blank row is a finished new entry. For
        ' example, with Count 3 and 5 grid rows, row 3 is added. The list is then sorted and the
        ' grid repainted so that rows are read again in sorted order.
        If e.RowIndex >= mVolumeTable.Count AndAlso e.RowIndex <> xDataGridViewH.Rows.Count - 1 Then
            mVolumeTable.Add(_editRowData)
            mVolumeTable.Sort()
            _editRowData = Nothing
            _rowInEdit = -1
            xDataGridViewH.Refresh()
        ElseIf _editRowData IsNot Nothing AndAlso e.RowIndex < mVolumeTable.Count Then
            mVolumeTable(e.RowIndex) = _editRowData
            _editRowData = Nothing
            _rowInEdit = -1
        ElseIf xDataGridViewH.ContainsFocus Then
            _editRowData = Nothing
            _rowInEdit = -1
        End If
    End Sub

    Private _rowScopeCommit As Boolean = True
    Private Sub xDataGridViewH_RowDirtyStateNeeded(ByVal sender As Object, ByVal e As QuestionEventArgs) Handles xDataGridViewH.RowDirtyStateNeeded
        ' _rowScopeCommit starts True, so the grid's default answer is kept. When it is False, a
        ' row counts as dirty only while its current cell is dirty.
        If Not _rowScopeCommit Then
            e.Response = xDataGridViewH.IsCurrentCellDirty
        End If
    End Sub

    Private _rowInEdit As Integer = -1
    Private _editRowData As DalnoLix.Entity.Config_Tank_H
    Private Sub xDataGridViewH_CancelRowEdit(ByVal sender As Object, ByVal e As QuestionEventArgs) Handles xDataGridViewH.CancelRowEdit
        ' When the cancelled row is the new entry just added (second-to-last grid row, index equal
        ' to Count), it is reset to a fresh blank entity rather than dropped.
        If _rowInEdit = xDataGridViewH.Rows.Count - 2 AndAlso _rowInEdit = mVolumeTable.Count Then
            _editRowData = New DalnoLix.Entity.Config_Tank_H(_TankGID)
        Else
            _editRowData = Nothing
            _rowInEdit = -1
        End If
    End Sub

    Private Sub xDataGridViewH_UserDeletingRow(ByVal sender As Object, ByVal e As DataGridViewRowCancelEventArgs) Handles xDataGridViewH.UserDeletingRow
        ' Only rows backed by list entries are removed from the list. Deleting the row in edit
        ' also drops its pending entity.
        If e.Row.Index < mVolumeTable.Count Then
            mVolumeTable.RemoveAt(e.Row.Index)
            xChart1.DataBind()
        End If
        If e.Row.Index = _rowInEdit Then
            _rowInEdit = -1
            _editRowData = Nothing
        End If
    End Sub

    Private Async Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        ' The button stays disabled while the Excel check and import run, so a second click cannot
        ' start another import. Finally re-enables it on every path, including Exit Sub.
        btnExcel.Enabled = False
        Try
            Dim mCheckResult = Await OfficeHelper.checkExcelInstallAsync
            If mCheckResult.mResult <> EMYesNo.resultYes Then
                ' A missing exception means Excel was not found, while an exception means the
                ' check itself failed, and mInfo then describes that failure.
                If mCheckResult.mException Is Nothing Then
                    MsgBox(My.Resources.RSTankConfig.rsExcelNotInstall, , MyHub.mBase.appTitle)
                Else
                    MsgBox(String.Format(My.Resources.RSTankConfig.rsExcelRunException, mCheckResult.mInfo), , MyHub.mBase.appTitle)
                End If
                Exit Sub
            End If
            Dim mResult = TankVolumeTableHelper.importFromExcel(mTankGID, mVolumeTable, False, Nothing)
            ' The list is replaced only when both the outer and inner results succeed and rows
            ' were returned. If only the outer result succeeds, nothing changes and just the OK
            ' state is refreshed.
            If mResult.mResult = EMSuccessFail.resultSuccess AndAlso mResult.mValue.mValue1.mResult = EMSuccessFail.resultSuccess AndAlso mResult.mValue.mValue1.mValue IsNot Nothing Then
                mVolumeTable.RemoveAll()
                mVolumeTable.AddRange(mResult.mValue.mValue1.mValue)
                xDataGridViewH.RowCount = mVolumeTable.Count + 1
                xChart1.DataBind()
                checkControl(True)
            ElseIf mResult.mResult = EMSuccessFail.resultSuccess Then
                checkControl(False)
            Else
                MsgBox(My.Resources.Resources.rsImportVolumeTableException & mResult.mInfo, , MyHub.mBase.appTitle)
                checkControl(False)
            End If
        Finally
            btnExcel.Enabled = True
        End Try
    End Sub

End Class
