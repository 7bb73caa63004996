''' <summary>
''' Lets the user pick a tank and a date range, shows that tank's gauge access records one page at a
''' time in a grid, and shows the clicked record's tank snapshot in a property grid. On load, the
''' tank list is filled and the start date is set. A search creates the database access object once,
''' binds the first page and sets up the page spinner. Later spinner changes fetch other pages
''' through the same object's paging functions. Changing the tank or a date hides the spinner until
''' the next search, and closing the form disposes the access object.
''' </summary>
Public Class FMGaugeAccessRecordset

    Private _Context As TM_GaugeAccessRecordsetDBAccess

    Private _historyList As List(Of TankHistoryData)

    Private _allRecord As Integer = 0
    Private _allPage As Integer = 0
    ''' <summary>
    ''' Holds the page index last shown. The page-change handler compares against it, so setting the
    ''' spinner from code does not trigger a second fetch.
    ''' </summary>
    Private _currentPage As Integer = 0
    Private _pageSize As Integer = MyHub.mBase.mGlobalProperty.mCommPageSize

    Private Sub xSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xSearch.Click
        ' Only an end date earlier than the start date is rejected; equal dates pass.
        If (xEnd.Value < xBegin.Value) Then
            MsgBox("开始时间不能晚于结束时间。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If

        Try

            Dim lCmbTank = TryCast(xCmbTank.SelectedItem, TankData)
            If lCmbTank Is Nothing Then
                MsgBox("请选择要查询的罐", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                Exit Sub
            End If

            ' The access object is created on the first search and reused afterwards, so the
            ' command timeout is applied only once.
            If _Context Is Nothing Then
                _Context = New TM_GaugeAccessRecordsetDBAccess
                _Context.mDBAgent.mCommandTimeout = MyHub.mBase.mGlobalProperty.mHistoryNormalCommandTimeout
            End If

            Me.xDataGridView1.DataSource = _Context.getPageList(lCmbTank.fTankGID, xBegin.Value, xEnd.Value)
            ' This is set before xPage.Value is assigned below, so xPage_ValueChanged sees no
            ' change and does not reload the page just fetched.
            _currentPage = _Context.mFunctions.pageIndex
            _allPage = _Context.mFunctions.pageCount
            ' The spinner appears only when there are two or more pages. Its range is zero-based,
            ' so with 3 pages it runs 0..2 and the label shows index+1, e.g. page 1 of 3.
            If _allPage > 1 Then
                Me.xPage.Maximum = _Context.mFunctions.pageCount - 1
                Me.xPage.Minimum = 0
                Me.xPage.Value = _Context.mFunctions.pageIndex
                Me.xPage.Visible = True
                Me.xPage.Text = "第" & CStr(_Context.mFunctions.pageIndex + 1) & "页 共" & CStr(_Context.mFunctions.pageCount) & "页"
            Else
                Me.xPage.Visible = False
            End If
            MyHub.mBase.mAppLog.writeLog("查看仪表操作历史记录。", MyHub.mModuleMain.getExtendKey())
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("FMGaugeAccesssRecordset.xSearch_Click", ex)
        End Try
    End Sub

    Private Sub loadTankList()
        Dim lTankList As List(Of TankData) = MyHub.mModuleMain.mTankFarm.getTankDataList()
        xCmbTank.Items.Clear()
        xCmbTank.DisplayMember = TankData.sDisplayMember
        For Each lTL In lTankList
            xCmbTank.Items.Add(lTL)
        Next
        ' The first tank is selected by default only when nothing is selected and the list is not
        ' empty.
        If xCmbTank.SelectedIndex < 0 AndAlso xCmbTank.Items.Count > 0 Then
            xCmbTank.SelectedIndex = 0
        End If
    End Sub

    Private Sub FMGaugeAccessRecordset_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If _Context IsNot Nothing Then
            _Context.Dispose()
            _Context = Nothing
        End If
    End Sub

    Private Sub FMGaugeAccessRecordset_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call loadTankList()
        ' The range starts one month before now; the end picker keeps its designer value.
        xBegin.Value = Date.Now.AddMonths(-1)
    End Sub

    Private Sub xPage_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xPage.ValueChanged
        If _currentPage <> xPage.Value Then
            _currentPage = xPage.Value
            ' Paging needs an earlier search, because only a search creates _Context.
            If TypeOf (xCmbTank.SelectedItem) Is TankData AndAlso _Context IsNot Nothing Then
                Try
                    Me.xDataGridView1.DataSource = _Context.mFunctions.getNumberPage(xPage.Value, "")
                    Me.xPage.Text = "第" & CStr(_Context.mFunctions.pageIndex + 1) & "页 共" & CStr(_Context.mFunctions.pageCount) & "页"
                Catch ex As Exception
                    MyHub.mBase.mDebugLog.writerError("FMGaugeAccesssRecordset.xPage_ValueChanged", ex)
                End Try
            End If
        End If
    End Sub

    Private Sub xCmbTank_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCmbTank.SelectedIndexChanged
        ' The results shown were fetched for the old criteria, so paging through them is blocked
        ' until a new search.
        xPage.Visible = False
    End Sub

    Private Sub xBegin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xBegin.ValueChanged
        xPage.Visible = False
    End Sub

    Private Sub xEnd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xEnd.ValueChanged
        xPage.Visible = False
    End Sub

    Private Sub xDataGridView1_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles xDataGridView1.DataBindingComplete
        ' The display columns are filled in only after a full rebind or an added row. The numeric
        ' type code is turned into text, and the tank GID is resolved to a tank name.
        If e.ListChangedType = System.ComponentModel.ListChangedType.Reset OrElse e.ListChangedType = System.ComponentModel.ListChangedType.ItemAdded Then
            For Each lRow As DataGridViewRow In Me.xDataGridView1.Rows
                Dim lText = GaugeAccessRecord.getGaugeAccessTypeText(lRow.Cells(xColumnType.Index).Value)
                lRow.Cells(xColumnTypeText.Index).Value = lText
                Dim lTankGID As Guid = lRow.Cells(xColumnTankGID.Index).Value
                lText = MyHub.mModuleMain.mTankFarm.getTankNameByGID(lTankGID)
                lRow.Cells(xColumnTank.Index).Value = lText
            Next
        End If
    End Sub

    ''' <summary>
    ''' Holds the record last shown, so clicking the same row again skips reloading the snapshot.
    ''' </summary>
    Private _Recordset As TM_GaugeAccessRecordset

    Private Sub xDataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles xDataGridView1.CellClick
        If (e.RowIndex >= 0 AndAlso e.RowIndex < Me.xDataGridView1.Rows.Count) Then
            Dim lDataGridViewRow As DataGridViewRow = Me.xDataGridView1.Rows(e.RowIndex)
            If lDataGridViewRow IsNot Nothing AndAlso lDataGridViewRow.DataBoundItem IsNot Nothing Then
                If TypeOf (lDataGridViewRow.DataBoundItem) Is TM_GaugeAccessRecordset Then
                    Dim lNewObj As TM_GaugeAccessRecordset = lDataGridViewRow.DataBoundItem
                    If lNewObj IsNot Nothing Then
                        If lNewObj.Equals(_Recordset) Then
                            Exit Sub
                        End If
                        _Recordset = lNewObj
                        ' A snapshot is loaded only when the record has a history GID. The tank's
                        ' config is attached before the snapshot is shown.
                        If Not _Recordset.fHistoryGID Is Nothing Then
                            Dim lPropertyObject As TankSnapeData = MyHub.mModuleMain.mTankFarm.loadSnapeData(_Recordset.fTankGID, _Recordset.fHistoryGID)
                            If lPropertyObject IsNot Nothing Then
                                lPropertyObject._Config = MyHub.mModuleMain.mTankFarm.getTankConfig(_Recordset.fTankGID)
                                Me.xPropertyGrid1.SelectedObject = lPropertyObject
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
            ' Reached when the row is not a record, has no history GID, or has no snapshot; the
            ' property grid is then cleared. Header clicks (row -1) leave it unchanged.
            Me.xPropertyGrid1.SelectedObject = Nothing
        End If
    End Sub
End Class
