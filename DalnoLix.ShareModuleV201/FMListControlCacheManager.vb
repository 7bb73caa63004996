' A Windows Forms editor for one cached option list, made of the ETListCache rows matching
' cacheClass and cacheName and shown in a grid through xBindingSource. On load it fetches that
' list through DAListCache and binds it. Adding, deleting and editing rows change the bound
' DBList, and checkControl enables Save only while that list reports submitRequird. Save commits
' any pending edit and submits the whole list. Successful saves and each confirmed delete are
' recorded in a log that callers read through getLogInfoList. mConnectionString, cacheClass and
' cacheName must be set before the form loads, because loadData reads them.
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.DBProxy.DBArmor

''' <summary>
''' 列表控件类别管理
''' </summary>
''' <remarks></remarks>
Public Class FMListControlCacheManager

    ' 记录要操作的列表名称
    Private m_name As String
    ' 用于保存当前列表缓冲的数据
    Private _CacheList As DBList(Of ETListCache)

    ''' <summary>
    ''' Log entries pair an operation type with a message; they only accumulate here and are never
    ''' cleared.
    ''' </summary>
    Private _LogInfoList As New List(Of TwoParameter(Of EMLogType, String))
    Public Function getLogInfoList() As SuccessFailResult(Of List(Of TwoParameter(Of EMLogType, String)))
        ' An empty log yields mDoNothingResult, so a caller can tell "nothing changed" apart from
        ' a success that carries entries.
        If _LogInfoList Is Nothing OrElse _LogInfoList.Count = 0 Then
            Return SuccessFailResult(Of List(Of TwoParameter(Of EMLogType, String))).mDoNothingResult
        Else
            Return SuccessFailResult(Of List(Of TwoParameter(Of EMLogType, String))).createSuccessResult(_LogInfoList)
        End If
    End Function

    ''' <summary>
    ''' 类别申明
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property cacheName() As String
        Get
            Return m_name
        End Get
        Set(ByVal value As String)
            m_name = value
        End Set
    End Property
    ''' <summary>
    ''' 类别标题
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property mCacheTitle() As String

    Private m_class As String
    ''' <summary>
    ''' 缓冲类型的实体类
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property cacheClass() As String
        Get
            Return m_class
        End Get
        Set(ByVal value As String)
            m_class = value
        End Set
    End Property

    Public Property mConnectionString As String

    ''' <summary>
    ''' The order matters: the status column gets its lookup source before rows are bound, and
    ''' checkControl runs last so Save reflects the freshly loaded list.
    ''' </summary>
    Private Sub ListControlCacheManager_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not Me.DesignMode() Then
            Me.Text = mCacheTitle & Me.Text
            ' With auto-generation off, only the columns defined in the designer appear.
            xDataGridView.AutoGenerateColumns = False
            ' 初始化数据显示模式
            bindSelect()
            loadData()
            checkControl()
        End If
    End Sub

    Private Sub bindSelect()
        xStatusColumn.DisplayMember = "mText"
        xStatusColumn.ValueMember = "mValue"
        xStatusColumn.DataSource = ShareEnumProvider.getBaseState
    End Sub

    Private Sub xSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xSave.Click
        ' 数据检查并保存
        If Not Me.DesignMode() Then
            ' Save stays disabled while it runs so a second click cannot start another submit.
            Me.xSave.Enabled = False
            Try
                Me.xDataGridView.EndEdit()
                ' EndEdit pushes the pending cell edit, and DoEvents lets the grid finish
                ' processing it before the dirty check.
                Application.DoEvents()
                ' A row that is still dirty, for example one the duplicate check refused, blocks
                ' saving.
                If Me.xDataGridView.IsCurrentRowDirty = False Then
                    Dim mResult As SuccessFailResult = Me.saveData()
                    If mResult.mResult = EMSuccessFail.success Then
                        Dim mLogInfo = $"修改{mCacheTitle}选项配置"
                        _LogInfoList.Add(New TwoParameter(Of EMLogType, String)(EMLogType.modify, mLogInfo))
                        xHelp.Text = "成功保存列表配置"
                    Else
                        xHelp.Text = "保存失败：" & mResult.mInfo
                    End If
                    checkControl()
                Else
                    xHelp.Text = "请检查数据正确后，再点击保存"
                End If
            Finally
                ' Whatever the outcome, Save is re-enabled only if the list still has changes to
                ' submit.
                Me.xSave.Enabled = Me._CacheList IsNot Nothing AndAlso Me._CacheList.submitRequird
                Me.xStatusBar.Refresh()
            End Try
        End If
    End Sub

    Private Function saveData() As SuccessFailResult
        Using mQueue As New DAListCache(mConnectionString)
            ' The whole list is submitted, so additions, edits and removals go out together.
            Return mQueue.submit(Me._CacheList, "").toSuccessFailResult
        End Using
    End Function

    Private Sub loadData()
        Try
            Using da As New DAListCache(mConnectionString)
                ' 列表缓存只在创建第一次才装载数据，其余时候不装载数据了
                ' 这个和配置单项很大的不同了。
                Me._CacheList = da.getList(cacheClass, cacheName)
                ' 绑定到控件
                Me.xBindingSource.DataSource = Me._CacheList
            End Using
        Catch ex As Exception
            ' If loading fails, _CacheList stays Nothing, which keeps Save disabled and makes the
            ' validation handlers do nothing.
            MsgBox(ex.Message, vbOKOnly, Me.Text)
        End Try
    End Sub

    Private Sub xDeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xDelete.Click
        If Not Me.DesignMode AndAlso Me.xDataGridView.CurrentRow IsNot Nothing AndAlso TypeOf Me.xDataGridView.CurrentRow.DataBoundItem Is ETListCache Then
            Dim mCache = DirectCast(Me.xDataGridView.CurrentRow.DataBoundItem, ETListCache)
            ' Any answer other than No counts as confirmation.
            If mCache IsNot Nothing AndAlso MsgBox("确认要删除项" & mCache.strValue & "吗？", vbYesNo, "删除确认") <> MsgBoxResult.No Then
                Dim mLogInfo = $"删除{mCacheTitle}选项配置{mCache.strValue}"
                ' Removing through the binding source lets the bound DBList register the deletion;
                ' the log entry is added now, before any save.
                Me.xBindingSource.Remove(mCache)
                _LogInfoList.Add(New TwoParameter(Of EMLogType, String)(EMLogType.delete, mLogInfo))
                checkControl()
            End If
        End If
    End Sub

    Private Sub tbtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xClose.Click
        Me.Close()
    End Sub

    Public Sub New()
        Me.EnableGlass = False
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    Private Sub FMListControlCacheManager_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ''' <summary>
    ''' Each new row is stamped with this form's class and name so that it belongs to the list being
    ''' edited, with an empty value and zeroed type and operator.
    ''' </summary>
    Private Sub xBindingSource_AddingNew(ByVal sender As Object, ByVal e As System.ComponentModel.AddingNewEventArgs) Handles xBindingSource.AddingNew
        Dim mNewData As New ETListCache
        mNewData.strName = Me.cacheName
        mNewData.strValue = String.Empty
        mNewData.strClass = Me.cacheClass
        mNewData.intType = 0
        mNewData.sintState = StatusEnum.g_eNatural
        mNewData.intOperatorID = 0
        mNewData.dteoperateTime = Now()
        e.NewObject = mNewData
        checkControl()
    End Sub

    ''' <summary>
    ''' The help text changes only when saving becomes possible; otherwise the previous message
    ''' stays.
    ''' </summary>
    Private Sub checkControl()
        xSave.Enabled = False
        If Me._CacheList IsNot Nothing AndAlso Me._CacheList.submitRequird Then
            xHelp.Text = "数据已准备完毕，可以保存"
            xSave.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Duplicates are compared case-insensitively against the whole bound list.
    ''' </summary>
    Private Sub xDataGridView_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles xDataGridView.RowValidating
        If Me._CacheList IsNot Nothing AndAlso Me.xDataGridView.IsCurrentRowDirty Then
            ' 以下是验证是否重复
            If e.RowIndex < Me.xDataGridView.Rows.Count Then
                Dim mValue = Me.xDataGridView.Rows(e.RowIndex).Cells(xValueColumn.Index).Value
                If mValue IsNot Nothing Then
                    Dim mStrValue = CStr(mValue)
                    ' 判断是有重复的。
                    ' 查找重复的额外行，不是本行的。
                    If (From p In Me._CacheList Where p.strValue.Equals(mStrValue, StringComparison.CurrentCultureIgnoreCase)).Count > 1 Then
                        Me.xHelp.Text = "值不能重复"
                        xHelp.ForeColor = Color.Red
                        Me.xDataGridView.EndEdit()
                        ' Cancelling keeps the user on the invalid row until the value is changed.
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            End If
            ' A valid row clears any earlier duplicate warning and restores the normal colour.
            Me.xHelp.Text = ""
            xHelp.ForeColor = Color.Black
        End If
    End Sub

    Private Sub xDataGridView_RowValidated(sender As Object, e As DataGridViewCellEventArgs) Handles xDataGridView.RowValidated
        If Me._CacheList IsNot Nothing Then
            ' After a row passes validation, its entity re-evaluates its own change state, and
            ' checkControl then updates Save to match.
            Dim mCache = Me.xDataGridView.Rows(e.RowIndex).DataBoundItem
            If mCache IsNot Nothing Then
                ' 自动检验当前修改的状态
                DirectCast(mCache, ETListCache).autoChangeRowState()
            End If
            checkControl()
        End If
    End Sub
End Class
