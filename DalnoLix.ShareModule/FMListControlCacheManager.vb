' A Windows form for editing the list-cache entries of one class and name pair. It loads the
' entries through DAListCache into a DBList, shows them in a grid through a binding source, and
' sends add, edit and delete changes back with a single submit. Save is enabled only while the
' list reports pending changes (submitRequird), and checkControl re-checks this after each change.
' Each successful save and each delete adds an entry to an in-memory log, which callers read
' through getLogInfoList. The caller must set cacheClass, cacheName and mConnectionString before
' the form loads, because loadData reads them.
Imports System.ComponentModel
Imports Lorvinix.Contracts.Share
Imports DalnoLix.Contracts.Base
Imports Lorvinix.DBProxy

Imports Lorvinix.ShareModule


Public Class FMListControlCacheManager


    Private m_name As String
    Dim _CacheList As DBArmor.DBList(Of ETListCache)
    Private _LogInfoList As New List(Of TwoParameter(Of EMLogType, String))
    ''' <summary>
    ''' Returns the do-nothing result when no entry has been logged, so a caller can skip writing
    ''' logs. Otherwise it returns a success result that carries the log list.
    ''' </summary>
    Public Function getLogInfoList() As SuccessFailResult(Of List(Of TwoParameter(Of EMLogType, String)))
        If _LogInfoList Is Nothing OrElse _LogInfoList.Count = 0 Then
            Return SuccessFailResult(Of List(Of TwoParameter(Of EMLogType, String))).mDoNothingResult
        End If
        Return SuccessFailResult(Of List(Of TwoParameter(Of EMLogType, String))).createSuccessResult(_LogInfoList)
    End Function
    Public Property cacheName() As String
        Get
            Return (m_name)
        End Get
        Set(ByVal property_value As String)
            m_name = property_value
        End Set
    End Property

    Public Property mCacheTitle As String
    Private m_class As String
    Public Property cacheClass() As String
        Get
            Return (m_class)
        End Get
        Set(ByVal property_value As String)
            m_class = property_value
        End Set
    End Property
    Public Property mConnectionString As String
    ''' <summary>
    ''' The status column gets its data source before loadData binds the rows. With
    ''' AutoGenerateColumns off, only the columns set up in the designer are shown.
    ''' </summary>
    Private Sub ListControlCacheManager_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If DesignMode Then Return
        Me.Text = mCacheTitle & Me.Text
        xDataGridView.AutoGenerateColumns = False
        Call bindSelect()
        Call loadData()
        Call checkControl()
    End Sub
    Private Sub bindSelect()
        xStatusColumn.DisplayMember = "mText"
        xStatusColumn.ValueMember = "mValue"
        xStatusColumn.DataSource = ShareEnumProvider.getBaseState
    End Sub
    Private Sub xSave_Click(sender As Object, e As EventArgs) Handles xSave.Click
        If DesignMode Then Return
        ' Save stays disabled while the save runs. The Finally block turns it back on only if
        ' changes are still pending, even after an early exit or a failed save.
        xSave.Enabled = False
        Dim mResult As SuccessFailResult
        Try
            ' EndEdit commits the cell being edited. If the row is still dirty afterwards, for
            ' example because duplicate validation cancelled it, the save is refused and the user
            ' sees a message.
            xDataGridView.EndEdit()
            Application.DoEvents()
            If xDataGridView.IsCurrentRowDirty Then
                Me.xHelp.Text = My.Resources.FMListControlCacheManager.rsBeforeSave
                Exit Sub
            End If
            mResult = Me.saveData
            If mResult.mResult = EMSuccessFail.resultSuccess Then
                Dim mInfo = String.Format(My.Resources.FMListControlCacheManager.rsModifyLog, mCacheTitle)
                _LogInfoList.Add(New TwoParameter(Of EMLogType, String)(EMLogType.LOG_MODIFY, mInfo))
                Me.xHelp.Text = My.Resources.FMListControlCacheManager.rsSaveSuccess
            Else
                Me.xHelp.Text = My.Resources.FMListControlCacheManager.rsSaveFail & mResult.mInfo
            End If
            mResult = Nothing
            Call checkControl()
        Finally
            xSave.Enabled = _CacheList IsNot Nothing AndAlso _CacheList.submitRequird
            xStatusBar.Refresh()
        End Try


    End Sub

    Private Function saveData() As SuccessFailResult

        Using mDANumberCache As New DAListCache(Me.mConnectionString)
            ' All pending inserts, updates and deletes in the list go out in one submit call, and
            ' its result is converted to a SuccessFailResult.
            Return mDANumberCache.submit(_CacheList, "").toSuccessFailResult
        End Using


    End Function
    Private Sub loadData()
        Try
            Using mDANumberCache As New DAListCache(Me.mConnectionString)
                ' If loading fails, the error is shown in a message box and _CacheList is not
                ' replaced. On the first load it stays Nothing, so checkControl keeps Save
                ' disabled.
                _CacheList = mDANumberCache.getList(Me.cacheClass, Me.cacheName)
                Me.xBindingSource.DataSource = _CacheList
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, Me.Text)
            Return

        End Try

    End Sub
    Private Sub xDeleteItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles xDelete.Click
        If DesignMode Then Return
        If xDataGridView.CurrentRow Is Nothing Then Return
        If (xDataGridView.CurrentRow.DataBoundItem Is Nothing) Then Return
        ' These checks make sure the current row is bound to an ETListCache before it is cast and
        ' removed.
        If Not TypeOf (xDataGridView.CurrentRow.DataBoundItem) Is ETListCache Then Return
        Dim mCache As ETListCache = xDataGridView.CurrentRow.DataBoundItem
        If mCache Is Nothing Then Return
        If MsgBox(My.Resources.FMListControlCacheManager.rsDeleConfirm & mCache.strValue & "？", MsgBoxStyle.YesNo, My.Resources.FMListControlCacheManager.rsDeleConfirmTitle) = MsgBoxResult.No Then Exit Sub
        Dim mInfo = String.Format(My.Resources.FMListControlCacheManager.rsDeleLog, mCacheTitle, mCache.strValue)
        ' The removal happens only in the bound list, so the change is sent to the database on the
        ' next save. The delete log entry is added straight away.
        xBindingSource.SuspendBinding()
        xBindingSource.Remove(mCache)
        xBindingSource.ResumeBinding()
        _LogInfoList.Add(New TwoParameter(Of EMLogType, String)(EMLogType.LOG_DELETE, mInfo))
        Call checkControl()
    End Sub
    Private Sub tbtnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles xClose.Click
        Me.Close()
    End Sub

    Public Sub New()

        ' 此调用是 Windows 窗体设计器所必需的。
        EnableGlass = False
        InitializeComponent()

    End Sub
    Private Sub FMListControlCacheManager_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed

    End Sub

    Private Sub xBindingSource_AddingNew(sender As Object, e As AddingNewEventArgs) Handles xBindingSource.AddingNew

        ' Each new row takes its name and class from the form, so a later submit stores it in the
        ' same list. It starts with an empty value and an enabled status.
        Dim mCache As New ETListCache
        mCache.strName = Me.cacheName
        mCache.strValue = String.Empty
        mCache.strClass = Me.cacheClass
        mCache.intType = 0
        mCache.sintState = StatusEnum.enable
        mCache.intOperatorID = 0
        mCache.dteoperateTime = Date.Now
        e.NewObject = mCache
        checkControl()
    End Sub
    Private Sub checkControl()
        ' Save is disabled first and turned back on only when the list has changes to submit.
        Me.xSave.Enabled = False
        If _CacheList Is Nothing OrElse _CacheList.submitRequird = False Then
            Exit Sub
        End If
        Me.xHelp.Text = My.Resources.FMListControlCacheManager.rsSaveReady
        Me.xSave.Enabled = True

    End Sub

    Private Sub xDataGridView_RowValidating(sender As Object, e As DataGridViewCellCancelEventArgs) Handles xDataGridView.RowValidating
        If _CacheList Is Nothing OrElse xDataGridView.IsCurrentRowDirty = False Then Return
        If e.RowIndex < Me.xDataGridView.Rows.Count Then
            Dim mCellValue = xDataGridView.Rows(e.RowIndex).Cells(Me.xValueColumn.Index).Value
            If mCellValue IsNot Nothing Then
                Dim mNameValue As String = mCellValue
                ' The edited row is already in the list, so a count above one means another entry
                ' has the same text, ignoring case. For example, "Red" beside an existing "red"
                ' gives two matches, and the row is rejected.
                Dim mRowValue = _CacheList.Where(Function(p) p.strValue.Equals(mNameValue, StringComparison.CurrentCultureIgnoreCase))
                If mRowValue.Count > 1 Then
                    Me.xHelp.Text = My.Resources.FMListControlCacheManager.rsCannotRepeat
                    Me.xHelp.ForeColor = Color.Red
                    Me.xDataGridView.EndEdit()
                    e.Cancel = True
                    Return
                End If
            End If
        End If
        ' A valid row clears any earlier duplicate warning and resets its colour.
        Me.xHelp.Text = ""
        Me.xHelp.ForeColor = Color.Black
    End Sub

    Private Sub xDataGridView_RowValidated(sender As Object, e As DataGridViewCellEventArgs) Handles xDataGridView.RowValidated

        If _CacheList Is Nothing Then Return

        If e.RowIndex < Me.xDataGridView.Rows.Count Then
            Dim mRowValue = xDataGridView.Rows(e.RowIndex).DataBoundItem
            ' After validation, the row's item updates its own change state. Then checkControl
            ' reads submitRequird again so the Save button matches.
            If mRowValue IsNot Nothing Then CType(mRowValue, ETListCache).autoChangeRowState()

            Call checkControl()
        End If
    End Sub
End Class
