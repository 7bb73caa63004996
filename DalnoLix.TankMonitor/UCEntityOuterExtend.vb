' A WinForms user control that shows and edits a list of title/value items in a DataGridView whose
' cells are filled and read back through CellValueNeeded and CellValuePushed. The grid always has
' one more row than the list; that trailing row shows pInitData, which NewRowNeeded creates and
' UserAddedRow appends to the list. Editing, deleting and the colour of the delete link depend on
' login state and on mLocalIsServer, and mHalt blocks edits and cell reads. setObject swaps the
' list, run fills the grid and subscribes to list and user-right events, and disposal unsubscribes
' them.
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Entity
Imports System.ComponentModel
Public Class UCEntityOuterExtend
    Implements IUCRun
    ''' <summary>
    ''' The list currently shown. Nothing means no list is attached, and every grid handler then
    ''' returns early.
    ''' </summary>
    Private _ExtendList As EventList(Of OuterExtendItem)
    Private _mLoaded As Boolean

    Private _mHalt As Boolean

    ''' <summary>
    ''' Pending item for the trailing new row. It exists only between NewRowNeeded and UserAddedRow,
    ''' and CellValueNeeded reads it for row index Count.
    ''' </summary>
    Private pInitData As OuterExtendItem '新增数据

    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
    End Sub

    ''' <summary>
    ''' If the control is not loaded yet, the new list is only stored and Load's run binds it later.
    ''' If it is loaded, run repaints the grid and subscribes to the new list.
    ''' </summary>
    Public Sub setObject(ByVal pObject As EventList(Of OuterExtendItem))
        ' breakEvent detaches from whatever _ExtendList holds at this moment, so this must run
        ' before the field is replaced, or the handler would stay attached to the old list.
        If _ExtendList IsNot Nothing OrElse mLoaded Then
            disposeMe()
        End If
        _ExtendList = pObject
        If mLoaded Then
            run()
        End If
    End Sub

    Public Property mLoaded As Boolean Implements IUCRun.mLoaded
        Get
            Return _mLoaded
        End Get
        Set(ByVal value As Boolean)
            _mLoaded = value
        End Set
    End Property

    Public Sub bindEvent() Implements IUCRun.bindEvent
        If _ExtendList IsNot Nothing Then
            AddHandler _ExtendList.eChanged, AddressOf listChanged
        End If
        AddHandler MyHub.mBase.mGlobalEvent.eUserRightChange, AddressOf UserRightChanged
    End Sub

    ''' <summary>
    ''' eChanged may arrive on another thread, so the call is re-posted to the UI thread. run calls
    ''' this with e = Nothing, and e is not used.
    ''' </summary>
    Private Sub listChanged(ByVal sender As Object, ByVal e As DBListChangedEventArgs(Of OuterExtendItem))
        If InvokeRequired Then
            BeginInvoke(New EventHandler(Of DBListChangedEventArgs(Of OuterExtendItem))(AddressOf listChanged), sender, e)
            Return
        End If
        ' RowCount is the item count plus the trailing new row, e.g. 3 items give 4 rows. Refresh
        ' makes the grid request every visible cell again.
        If _ExtendList IsNot Nothing Then
            '单项绑定对象，改变属性事件里面修改对象属性的值xxxx已经在处理了
            xDataGridView.RowCount = _ExtendList.Count + 1
            xDataGridView.Refresh()
        End If
    End Sub

    Public Sub breakEvent() Implements IUCRun.breakEvent
        If _ExtendList IsNot Nothing Then
            RemoveHandler _ExtendList.eChanged, AddressOf listChanged
        End If

        ' Guards against mGlobalEvent being Nothing when this runs during disposal.
        If MyHub.mBase.mGlobalEvent IsNot Nothing Then
            RemoveHandler MyHub.mBase.mGlobalEvent.eUserRightChange, AddressOf UserRightChanged
        End If
    End Sub

    Public Sub disposeMe() Implements IUCRun.disposeMe
        If Not DesignMode Then
            breakEvent()
            '其它额外的未托管资源放这里
        End If
    End Sub

    Public Property mHalt As Boolean Implements IUCRun.mHalt
        Get
            Return _mHalt
        End Get
        Set(ByVal value As Boolean)
            _mHalt = value
        End Set
    End Property

    ''' <summary>
    ''' The grid is filled and link colours are set before handlers are attached, and mLoaded is set
    ''' last, so setObject only re-runs this after a first load.
    ''' </summary>
    Public Sub run() Implements IUCRun.run
        If Not DesignMode Then
            listChanged(Me, Nothing)
            UserRightChanged(Me, EventArgs.Empty)
            bindEvent()
            mLoaded = True
        End If
    End Sub


    Private Sub UCEntityOuterExtend_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        disposeMe()
    End Sub

    Private Sub UCEntityOuterExtend_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        run()
        mLoaded = True
    End Sub

    ''' <summary>
    ''' Edits are refused while halted, when the local side is not the server, or when no user is
    ''' logged in.
    ''' </summary>
    Private Sub xDataGridView_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles xDataGridView.CellBeginEdit
        If Not DesignMode Then
            If mHalt Then
                e.Cancel = True
                Return
            End If

            If Not MyHub.mBase.mLocalIsServer Then
                e.Cancel = True
                Return
            End If

            If Not MyHub.mBase.mUserManager.isLogin Then
                e.Cancel = True
                Return
            End If
        End If
    End Sub

    Private Sub xDataGridView_CellValueNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles xDataGridView.CellValueNeeded
        If DesignMode Then
            Return
        End If

        If mHalt Then
            Return
        End If

        If _ExtendList Is Nothing Then
            Return
        End If

        ' The bound is > rather than >= so that index Count, the trailing new row, gets through to
        ' the branch below.
        If e.RowIndex < 0 OrElse e.RowIndex > _ExtendList.Count Then
            Return
        End If

        If e.RowIndex = _ExtendList.Count Then
            If pInitData Is Nothing Then Return
            '新增的行
            Select Case e.ColumnIndex
                Case xColumnTitle.Index
                    e.Value = pInitData.mTitle
                Case xColumnValue.Index
                    e.Value = pInitData.mValue
            End Select
            Return
        End If

        With _ExtendList
            Select Case e.ColumnIndex
                Case xColumnTitle.Index
                    e.Value = .Item(e.RowIndex).mTitle
                Case xColumnValue.Index
                    e.Value = .Item(e.RowIndex).mValue
                Case xColumnDele.Index
                    ' The delete column shows its header text as the link label on every existing
                    ' row.
                    e.Value = xColumnDele.HeaderText
            End Select

        End With
    End Sub

    ''' <summary>
    ''' Only existing rows are written, so the bound is &gt;= Count. Text longer than 100 characters
    ''' is cut, e.g. 150 characters keep the first 100. Nothing or empty values are stored
    ''' unchanged.
    ''' </summary>
    Private Sub xDataGridView_CellValuePushed(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles xDataGridView.CellValuePushed
        If DesignMode Then
            Return
        End If

        If mHalt Then
            Return
        End If

        If _ExtendList Is Nothing Then
            Return
        End If

        If e.RowIndex < 0 OrElse e.RowIndex >= _ExtendList.Count Then
            Return
        End If

        Dim pValue As String = e.Value
        If String.IsNullOrEmpty(pValue) = False AndAlso pValue.Length > 100 Then
            pValue = pValue.Substring(0, 100)
        End If

        With _ExtendList.Item(e.RowIndex)
            Try
                Select Case e.ColumnIndex
                    Case xColumnTitle.Index
                        .mTitle = pValue
                    Case xColumnValue.Index
                        .mValue = pValue
                End Select
                '这种情况下需要主动触发自定义属性的值改变
                .raiseValueChangedEvent()
            Catch ex As Exception
                ' Exceptions from the property setters or from the change event are logged and not
                ' rethrown.
                MyHub.mBase.mDebugLog.writerError(Me, ex)
            End Try

        End With
    End Sub

    ''' <summary>
    ''' Gives the trailing row a blank pending item so CellValueNeeded shows empty strings there
    ''' instead of returning nothing.
    ''' </summary>
    Private Sub xDataGridView_NewRowNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles xDataGridView.NewRowNeeded
        '这个曾经表示，最后一条可以建立新的了，但是刚建立的另外一行还没有确定是空行
        If DesignMode Then
            Return
        End If

        If mHalt Then
            Return
        End If

        pInitData = New OuterExtendItem
        pInitData.mTitle = ""
        pInitData.mValue = ""
    End Sub

    ''' <summary>
    ''' The deletion is refused for the new row, when no list is attached, or without login and
    ''' server rights. After the user confirms, the item is removed from the list, not by the grid.
    ''' </summary>
    Private Sub xDataGridView_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles xDataGridView.UserDeletingRow
        If DesignMode Then
            Return
        End If

        If e.Row.IsNewRow OrElse MyHub.mBase.mUserManager.isLogin = False OrElse _ExtendList Is Nothing OrElse Not MyHub.mBase.mLocalIsServer Then
            e.Cancel = True
            Return
        End If

        '删除，这里得反向维护才行
        If MsgBox("确定要删除字段" & e.Row.Cells(xColumnTitle.Index).Value & "吗？", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
            e.Cancel = True
            Return
        End If

        If e.Row.Index >= 0 AndAlso e.Row.Index < _ExtendList.Count Then
            ' Cancelling the grid's own removal keeps row positions tied to list indexes, and the
            ' row is removed only by RemoveAt on the list.
            e.Cancel = True
            '移除
            _ExtendList.RemoveAt(e.Row.Index)
        End If
    End Sub

    ''' <summary>
    ''' A click on the delete link gives the same confirmation and removal as a row deletion,
    ''' limited to rows that map to existing list items.
    ''' </summary>
    Private Sub xDataGridView_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles xDataGridView.CellClick
        If DesignMode Then
            Return
        End If

        If e.RowIndex < 0 OrElse e.RowIndex >= xDataGridView.RowCount Then
            Return
        End If

        If Not MyHub.mBase.mLocalIsServer OrElse Not MyHub.mBase.mUserManager.isLogin OrElse xDataGridView.Rows(e.RowIndex).IsNewRow OrElse _ExtendList Is Nothing Then
            Return
        End If

        If e.ColumnIndex = xColumnDele.Index Then
            If MyHub.mBase.mUserManager.isLogin Then
                If e.RowIndex >= 0 AndAlso e.RowIndex < _ExtendList.Count Then
                    If MsgBox("确定要删除字段" & xDataGridView.Rows(e.RowIndex).Cells(xColumnTitle.Index).Value & "吗？", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.Yes Then
                        _ExtendList.RemoveAt(e.RowIndex)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Commits the pending item from NewRowNeeded to the list through addNotEvent and then clears
    ''' it, so it is not added twice.
    ''' </summary>
    Private Sub xDataGridView_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles xDataGridView.UserAddedRow
        If DesignMode Then
            Return
        End If

        If mHalt Then
            Return
        End If

        If _ExtendList Is Nothing Then
            '已经不属于这个对象了
            Return
        End If

        ' The item is added only while the list holds at most 40 items: with 40 items a 41st is
        ' added, and with 41 the pending item is kept and not added.
        If _ExtendList.Count <= 40 Then
            If pInitData IsNot Nothing Then
                _ExtendList.addNotEvent(pInitData)
                pInitData = Nothing
            End If

            showDeleteButton(e.Row)
        End If
    End Sub

    ''' <summary>
    ''' Repaints the delete link on every grid row after login or rights change. The call is
    ''' marshalled to the UI thread first.
    ''' </summary>
    Private Sub UserRightChanged(ByVal sender As Object, ByVal e As EventArgs)
        If InvokeRequired Then
            BeginInvoke(New EventHandler(AddressOf UserRightChanged), sender, e)
            Return
        End If
        For Each pRow As DataGridViewRow In xDataGridView.Rows
            showDeleteButton(pRow)
        Next
    End Sub

    ''' <summary>
    ''' Only the look changes: sky blue on white when deleting is allowed, silver on the control
    ''' colour when it is not. CellClick and UserDeletingRow do the actual checks.
    ''' </summary>
    Private Sub showDeleteButton(ByVal pRow As DataGridViewRow)
        Dim pDeleCell As DataGridViewLinkCell
        pDeleCell = pRow.Cells(xColumnDele.Index)
        If MyHub.mBase.mUserManager.isLogin AndAlso MyHub.mBase.mLocalIsServer Then
            pDeleCell.Style.ForeColor = Color.SkyBlue
            pDeleCell.Style.BackColor = Color.White
            pDeleCell.LinkColor = Color.SkyBlue
        Else
            pDeleCell.Style.ForeColor = Color.Silver
            pDeleCell.Style.BackColor = Color.FromKnownColor(KnownColor.Control)
            pDeleCell.LinkColor = Color.Silver
        End If
    End Sub

    ''' <summary>
    ''' Grid data errors are logged, and ThrowException and Cancel are set on the event arguments.
    ''' </summary>
    Private Sub xDataGridView_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles xDataGridView.DataError
        If DesignMode Then
            Return
        End If

        If e.Exception IsNot Nothing Then
            MyHub.mBase.mDebugLog.writerError(Me, e.Exception)
            e.ThrowException = True
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Always returns False, so every DesignMode guard in this class goes on to run its code.
    ''' </summary>
    Protected ReadOnly Property DesignMode() As Boolean
        Get
            Return False
        End Get
    End Property
End Class
