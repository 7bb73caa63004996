' Searches stored alarm records within a chosen date range and shows them one page at a time in a
' grid. The view button checks the range and creates the data-access object on first use. It then
' replaces the query condition, loads page zero and records the total record and page counts. The
' page control reloads other pages through that same object and condition. After each binding,
' computed columns are filled in row by row.
Imports Lorvinix.DBProxy
Imports DalnoLix.ShareModuleV201

Public Class FrmDataAlertSearch
    ''' <summary>
    ''' Totals and the zero-based current page, set by the last search and read by the page handler.
    ''' </summary>
    Private _allRecord As Integer = 0
    Private _allPage As Integer = 0
    Private _currentPage As Integer = 0
    Private _pageSize As Integer = MyHub.mBase.mGlobalProperty.mCommPageSize
    Private _DataAlarmDA As DataAlarmDA
    Private Sub FrmDataAlert_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The default range starts one month before now; xEnd keeps its designer value.
        xBegin.Value = Date.Now.AddMonths(-1)
    End Sub

    Private Sub xButtonView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xButtonView.Click
        '检查输入的时间
        If xEnd.Value < xBegin.Value Then
            MsgBox("开始时间不能晚于结束时间。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If
        '载入数据
        If (_DataAlarmDA Is Nothing) Then
            ' Page size and ordering are set only on first creation, so they carry over to every
            ' later search.
            _DataAlarmDA = New DataAlarmDA
            _DataAlarmDA.mDBAgent.pageSize = _pageSize
            _DataAlarmDA.mDBAgent.addOrder("fAlertTime", False, 0)
        End If
        Try
            With _DataAlarmDA
                ' Old conditions are cleared first so that successive searches do not stack date
                ' ranges.
                .mDBAgent.clearCondition()
                .mDBAgent.addBetweenCondition2("fAlertTime", xBegin.Value, xEnd.Value, ConditionParameterType.dpDateWholeDay)

                ' A new search always restarts at the first page, and the counts below are read
                ' after this query.
                .mDBAgent.pageNow = 0
                xDataGridView1.DataSource = .mFunctions.getPageListByOuterCondition("")

                _allRecord = .mDBAgent.recordCount
                _allPage = .mDBAgent.pageCount
                ' _currentPage is reset before xPage.Value is set, so any ValueChanged raised
                ' there exits early instead of reloading.
                _currentPage = 0
                ' With 3 pages the pager runs 0..2 and reads "第1页 共3页"; with one page or none it
                ' is hidden.
                If _allPage > 1 Then
                    xPage.Maximum = _allPage - 1
                    xPage.Minimum = 0
                    xPage.Value = _currentPage
                    xPage.Visible = True
                    xPage.Text = "第" & _currentPage + 1 & "页 共" & _allPage & "页"
                Else
                    xPage.Visible = False
                End If
            End With
            MyHub.mBase.mAppLog.writeLog("查看报警历史记录。", MyHub.mModuleMain.getExtendKey)
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("FrmDataAlertSearch.xButtonView_Click", ex)
        End Try
    End Sub

    Private Sub xClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xClose.Click
        Me.Close()
    End Sub

    Private Sub xDataGridView1_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles xDataGridView1.DataBindingComplete
        ' Computed columns are refilled only on reset, add or change notifications.
        If e.ListChangedType = ComponentModel.ListChangedType.Reset OrElse _
            e.ListChangedType = ComponentModel.ListChangedType.ItemAdded OrElse _
            e.ListChangedType = ComponentModel.ListChangedType.ItemChanged Then
            For Each row As DataGridViewRow In xDataGridView1.Rows
                If TypeOf row.DataBoundItem Is DataAlarm Then
                    Dim mDataAlarm As DataAlarm = CType(row.DataBoundItem, DataAlarm)
                    row.Cells(xColumnStatusText.Index).Value = DalnoLix.Entity.EnumProvider.getAlertStateText(mDataAlarm.fStatus)
                    ' Only the rejulie status is drawn blue; every other status is drawn red.
                    If mDataAlarm.fStatus = DalnoLix.Contracts.Base.StatusEnum.rejulie Then
                        row.DefaultCellStyle.ForeColor = Color.Blue
                    Else
                        row.DefaultCellStyle.ForeColor = Color.Red
                    End If
                    ' When no alarm config matches fClassGID, the set-value cell is left blank.
                    Dim mBaseAlarm As Base_Alarm = MyHub.mModuleMain.mAlert.getAlarmConfigByGID(mDataAlarm.fClassGID)
                    If mBaseAlarm Is Nothing Then
                        row.Cells(xColumnSetValue.Index).Value = String.Empty
                    Else
                        row.Cells(xColumnSetValue.Index).Value = mBaseAlarm.fAlertValue
                    End If
                    '类型说明
                    Dim text As String = DalnoLix.Entity.EnumProvider.getTankAlertTypeText(mDataAlarm.fAlertType)
                    row.Cells(xColumnAlertTypeText.Index).Value = text
                End If
            Next
        End If
    End Sub

    Private Sub xPage_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xPage.ValueChanged
        ' Skips reloading when the value matches the page already shown.
        If _currentPage = xPage.Value Then Exit Sub
        _currentPage = xPage.Value
        ' Before the first search there is no data object, so a page change only records the page
        ' number.
        If _DataAlarmDA Is Nothing Then Exit Sub
        Try
            With _DataAlarmDA
                .mDBAgent.pageNow = _currentPage
                ' The page is reloaded using the condition from the last search.
                xDataGridView1.DataSource = .mFunctions.getPageListByOuterCondition("")
                xPage.Text = "第" & _currentPage + 1 & "页 共" & _allPage & "页"
            End With
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("FrmDataAlertSearch.xPage_ValueChanged", ex)
        End Try
    End Sub
End Class
