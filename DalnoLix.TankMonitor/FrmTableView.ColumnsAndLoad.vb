' Drives a tank grid form: it binds the grid to a filtered tank list, picks visible columns from a
' comma-separated index setting, and keeps column widths in a per-form "TableColumnSize" store. If
' the setting is empty, the columns visible at design time are shown instead. On load it captures
' those defaults first, then applies the setting, loads data, subscribes to every tank's receive
' event and to alert events, and sets controls by login state. Tank events reach the grid through
' BeginInvoke on the UI thread.
Imports DalnoLix.TankMonitor.FreeLegend
Imports DalnoLix.Base.COMMain
Imports System.Data.SqlClient
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.DBProxyV402
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.Base.COMMain.eTank
Imports DalnoLix.Entity

Partial Public Class FrmTableView
    Inherits MaxFormBase

    Private WithEvents _GlobalEvent As GlobalEvent
    Private WithEvents _MyEvent As MyEvent

    ''' <summary>
    ''' Fetches the stored widths once and caches the store; if nothing is stored, widths stay
    ''' unchanged. AutoSizeMode is cleared so autosizing does not override the width, and a column
    ''' with no saved value keeps its current width.
    ''' </summary>
    Private Sub loadColumnSize()
        If _LocalVarSaveProxy Is Nothing Then
            _LocalVarSaveProxy = AppDataStorageDictionaryConfig.getOneOrNothing(_myGID, "TableColumnSize", MyHub.mBase.connection)
        End If
        If _LocalVarSaveProxy IsNot Nothing Then
            For Each column As DataGridViewColumn In xDataGridView1.Columns
                column.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                column.Width = _LocalVarSaveProxy.getValueOrDefault(column.Name, column.Width)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Creates an empty store only if none was loaded, so saveColumnSize has a target on first use.
    ''' </summary>
    Private Sub createSizeSaveProxy()
        If _LocalVarSaveProxy Is Nothing Then
            _LocalVarSaveProxy = New AppDataStorageDictionaryConfig(Me._myGID, "TableColumnSize")
        End If
    End Sub

    ''' <summary>
    ''' Saves nothing without a store or an active connection; otherwise records each column's width
    ''' by name and saves once.
    ''' </summary>
    Private Sub saveColumnSize()

        If _LocalVarSaveProxy IsNot Nothing Then
            Dim result = MyHub.mBase.getSafeAndActiveConnection
            If result.mResult = EMSuccessFail.resultSuccess Then
                For Each column As DataGridViewColumn In xDataGridView1.Columns
                    _LocalVarSaveProxy.setValueOrNew(column.Name, column.Width)
                Next
                _LocalVarSaveProxy.save(result.mValue)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Entries are column indexes as text, e.g. "0,,3" yields {"0","3"}; an empty setting returns
    ''' Nothing so showFieldList falls back.
    ''' </summary>
    Private Function getShowFieldList() As String()
        Dim lFieldString = MyHub.mModuleMain.mProperty.mTableViewField
        If String.IsNullOrEmpty(lFieldString) Then Return Nothing
        Return lFieldString.Split(",".ToCharArray, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ''' <summary>
    ''' Turns the indexes captured by saveDefault into strings so they follow the same path as the
    ''' setting.
    ''' </summary>
    Private Function getDefaultShowFieldList() As String()
        Dim result As New List(Of String)
        For Each pInt As Integer In _defaultVisibleColumn
            result.Add(CStr(pInt))
        Next
        Return result.ToArray
    End Function

    Private Sub showFieldList(ByVal pFieldList() As String)

        If pFieldList Is Nothing OrElse pFieldList.Length = 0 Then
            pFieldList = getDefaultShowFieldList()
            If pFieldList Is Nothing OrElse pFieldList.Length = 0 Then Return
        End If


        ' Hides every column first, so only listed columns end up visible.
        For Each mColumn As DataGridViewColumn In xDataGridView1.Columns
            mColumn.Visible = False
        Next

        Try

            Dim mColumn As DataGridViewColumn
            For i = 0 To pFieldList.Length - 1
                ' Entries that are not numbers, or are at least the column count, are skipped;
                ' with 10 columns "12" is ignored.
                If IsNumeric(pFieldList(i)) AndAlso CInt(pFieldList(i)) < xDataGridView1.Columns.Count() Then
                    mColumn = xDataGridView1.Columns.Item(CInt(pFieldList(i)))
                    ' A column is shown only if its bound property name is empty or differs from
                    ' its header text.
                    If mColumn.DataPropertyName <> mColumn.HeaderText OrElse String.IsNullOrEmpty(mColumn.DataPropertyName) Then
                        If Not String.IsNullOrEmpty(mColumn.DefaultCellStyle.Format) Then
                            mColumn.DefaultCellStyle.FormatProvider = MyHub.mModuleMain.mUnitManager
                            Dim pUnit = MyHub.mModuleMain.mUnitManager.getUIUnitText(mColumn.DefaultCellStyle.Format, "")
                            ' The EndsWith check stops repeated calls from appending the unit
                            ' twice.
                            If Not mColumn.HeaderText.EndsWith(pUnit) Then
                                mColumn.HeaderText &= pUnit
                            End If
                        End If
                        mColumn.Visible = True
                    End If
                End If
            Next
        Catch ex As Exception
            ' Errors are logged, not raised, so columns handled before the failure keep their
            ' state.
            MyHub.mBase.mDebugLog.writerDebugError(Me, ex, "FrmTableView显示设定的列")
        End Try

    End Sub

    Private Sub loadData()
        mTankList = MyHub.mModuleMain.mTankFarm.getTankObjectDict(False)
        Me.xDataGridView1.DataSource = MyHub.mModuleMain.mTankView.mTankFileter.getFilterDataList
    End Sub

    Private Sub eTankData_Changed(ByVal sender As Object, ByVal e As TankChangedEventArgs)
        ' The event may arrive on another thread; the handler re-posts itself to the grid's
        ' thread, where updateTank runs.
        If xDataGridView1.InvokeRequired Then
            Dim lCaller As New eTankData_ChangedCaller(AddressOf eTankData_Changed)
            xDataGridView1.BeginInvoke(lCaller, sender, e)
        Else
            updateTank(e.mTankData.fTankGID)
        End If
    End Sub

    Private Sub checkControl(sender As Object, e As EventArgs)
        Me.xFieldConfig.Enabled = MyHub.mBase.mUserManager.isLogin
        Me.xExport.Enabled = MyHub.mBase.mUserManager.isLogin
        If MyHub.mBase.mUserManager.isLogin Then
            Me.xFieldConfig.Enabled = True
        End If
    End Sub

    Private Sub FrmTableView_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated

        If Not MyHub.mBase.mGlobalProperty.mMultiView Then Me.WindowState = FormWindowState.Maximized

        ' Selects the row bound to the current tank and stops; if no row matches, selection falls
        ' back to setSelected by tank name.
        If MyHub.mModuleMain.mTankView.mCurrentTank IsNot Nothing Then
            For Each row As DataGridViewRow In Me.xDataGridView1.Rows
                If MyHub.mModuleMain.mTankView.mCurrentTank.Equals(row.DataBoundItem) Then
                    row.Selected = True
                    Return
                End If
            Next
            setSelected(MyHub.mModuleMain.mTankView.mCurrentTank.mTankName)
        End If
    End Sub

    Private Sub FrmTableView_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        disposeMe()
    End Sub

    ''' <summary>
    ''' Records which columns are visible; this must run before showFieldList hides them, or the
    ''' fallback list would be wrong.
    ''' </summary>
    Private Sub saveDefault()
        _defaultVisibleColumn = New List(Of Integer)
        For Each column As DataGridViewColumn In xDataGridView1.Columns
            If column.Visible Then _defaultVisibleColumn.Add(column.Index)
        Next

    End Sub

    Private Sub FrmTableView_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        saveDefault()
        Me.showFieldList(getShowFieldList())

        _GlobalEvent = MyHub.mBase.mGlobalEvent
        _MyEvent = MyHub.mModuleMain.mEvent
        loadData()
        Dim tanks = MyHub.mModuleMain.mTankFarm.getTankObjectDict(False)
        ' Every tank in the farm gets the same handler, so any tank's data refreshes its row.
        For Each tank As TankBase In tanks.Values
            AddHandler tank.eReceiveData, AddressOf eTankData_Changed
        Next


        AddHandler MyHub.mModuleMain.mAlert.eNewAlert, AddressOf alert_eNewAlert
        AddHandler MyHub.mModuleMain.mAlert.eRemoveAlert, AddressOf alert_eRemoveAlert
        checkControl(Me, e)
        ' The loaded flag is set last, after binding and all subscriptions.
        mLoaded = True
    End Sub


End Class
