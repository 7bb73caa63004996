' A form that lists system log entries one page at a time, filtered by the log type picked in a
' tree, and shows the chosen entry's details in one of two grids. fgLoad does the central work: it
' sets the data agent's type condition, binds the fetched page, shows the first row's details, and
' refreshes the page label and navigation buttons through CheckControl. Load must set the page
' size, first page and ordering on the agent before the first fgLoad. Tree clicks, navigation
' buttons and global addLog notifications all lead back to fgLoad.
Option Strict Off
Option Explicit On


Partial Public Class frmLog
    ''' <summary>
    ''' Holds the paging state and query conditions; the form owns it and disposes it on close.
    ''' </summary>
    Dim mDA As New DASysLogs
    ''' <summary>
    ''' The node whose filter was most recently loaded.
    ''' </summary>
    Dim m_xNode As TreeNode
    Dim m_eLogType As EMLogType
    ''' <summary>
    ''' Assigning an object here attaches the globalStatusChange handler, and setting it to Nothing
    ''' detaches it.
    ''' </summary>
    WithEvents _GlobalEvent As GlobalEvent
    ''' <summary>
    ''' Counts addLog notifications; nothing shown resets it, so once it reaches 20, each later
    ''' notification reloads the page.
    ''' </summary>
    Private m_logNumber As Integer


    ''' <summary>
    ''' Disables all four navigation buttons and then re-enables them only while the form is visible
    ''' and there is more than one page. First and Previous come back when the agent is not at the
    ''' first page, and Next and Last when it is not at the last.
    ''' </summary>
    Private Sub CheckControl()
        BindingNavigatorMoveFirstItem.Enabled = False
        BindingNavigatorMovePreviousItem.Enabled = False
        BindingNavigatorMoveNextItem.Enabled = False
        BindingNavigatorMoveLastItem.Enabled = False
        If Me.Visible Then
            Dim mDAAgent = mDA.mDBAgent
            If mDAAgent.pageCount > 1 Then
                If Not mDAAgent.pageBOF Then
                    BindingNavigatorMoveFirstItem.Enabled = True
                    BindingNavigatorMovePreviousItem.Enabled = True
                End If
                If Not mDAAgent.pageEOF Then
                    BindingNavigatorMoveLastItem.Enabled = True
                    BindingNavigatorMoveNextItem.Enabled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The root is keyed "ALL", and each child is keyed by its enum member name, so fgLoad can turn
    ''' a node's Name back into an EMLogType with Enum.Parse. Selecting the root makes the default
    ''' fgLoad call load every type.
    ''' </summary>
    Private Sub InitTreeview()
        Dim xNode As TreeNode
        With TreeView1
            .Nodes.Clear()
            .LabelEdit = False
            xNode = .Nodes.Add("ALL", My.Resources.rsAllLog)
            With xNode
                .Nodes.Add(EMLogType.security.ToString(), EnumProvider.getValueDescription(EMLogType.security))
                .Nodes.Add(EMLogType.confirm.ToString(), EnumProvider.getValueDescription(EMLogType.confirm))
                .Nodes.Add(EMLogType.add.ToString(), EnumProvider.getValueDescription(EMLogType.add))
                .Nodes.Add(EMLogType.modify.ToString(), EnumProvider.getValueDescription(EMLogType.modify))
                .Nodes.Add(EMLogType.delete.ToString(), EnumProvider.getValueDescription(EMLogType.delete))
                .Nodes.Add(EMLogType.update.ToString(), EnumProvider.getValueDescription(EMLogType.update))
                .Nodes.Add(EMLogType.backup.ToString(), EnumProvider.getValueDescription(EMLogType.backup))
                .Nodes.Add(EMLogType.view.ToString(), EnumProvider.getValueDescription(EMLogType.view))
                .Nodes.Add(EMLogType.unknown.ToString(), EnumProvider.getValueDescription(EMLogType.unknown))
                .ExpandAll()
            End With
            .SelectedNode = xNode
        End With
    End Sub


    ''' <summary>
    ''' With no node, reloads the current tree selection on the agent's current page; paging and the
    ''' global refresh use this path. With a node, loads that node's filter.
    ''' </summary>
    Private Sub fgLoad(Optional ByVal newNode As TreeNode = Nothing)
        If newNode Is Nothing Then
            m_xNode = TreeView1.SelectedNode
            If m_xNode Is Nothing Then Exit Sub
        Else
            m_xNode = newNode
            ' When the node differs by Text from the current selection, paging restarts at the
            ' first page so the new filter does not open on a stale page number.
            If m_xNode.Text <> TreeView1.SelectedNode.Text Then
                mDA.mDBAgent.flipFirstPage()
            End If

        End If

        Dim nodeText = m_xNode.Name
        Dim logType As EMLogType

        Try
            If nodeText = "ALL" Then
                ' A value Xor itself is zero, so the zero EMLogType value serves as the "no type
                ' filter" marker.
                logType = EMLogType.confirm Xor EMLogType.confirm
            Else
                ' For example, the node keyed "delete" parses to EMLogType.delete; a key that
                ' matches no member raises ArgumentException.
                logType = [Enum].Parse(GetType(EMLogType), m_xNode.Name)
            End If

        Catch argEx As ArgumentException
            ' An unparseable key leaves the grid and the page label unchanged.
            Exit Sub
        End Try

        labHelp.Text = My.Resources.rsBeginLoad

        Try
            With mDA.mDBAgent
                ' Conditions build up on the agent, so they are cleared before each load so that
                ' an earlier type filter cannot remain.
                .clearCondition()
                ' Adds the equality condition on fLogType only when a real type was chosen; for
                ' the root, every type is listed.
                If logType <> (EMLogType.confirm Xor EMLogType.confirm) Then
                    .addConditionB2("fLogType", CompareType.equal, logType, LogicType.and, "日志类型")
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' Fetches the current page under the agent's conditions and ordering. The details area
        ' follows the first row, or is emptied when the page has no rows.
        DataGridView1.DataSource = mDA.mFunctions.getPageListByOuterCondition("")
        If DataGridView1.Rows.Count > 0 Then
            showDetailValue(DataGridView1.Rows(0))
        Else
            showDetailValue(Nothing)
        End If

        ' pageNow is zero-based, so on the first of three pages the label is formatted with 1 and
        ' 3.
        labHelp.Text = String.Format(My.Resources.rsPageFormat, mDA.mDBAgent.pageNow + 1, mDA.mDBAgent.pageCount)
        CheckControl()
    End Sub

    ''' <summary>
    ''' Modify entries show their old and new values in one grid; every other type shows name and
    ''' value pairs in the other. Either grid fills the area and hides the other. A missing row or
    ''' bound item shows the non-modify grid with no data.
    ''' </summary>
    Private Sub showDetailValue(ByVal pRow As DataGridViewRow)
        If pRow Is Nothing OrElse pRow.DataBoundItem Is Nothing Then
            xDataGridViewModify.Visible = False

            xDataGridViewNotModify.DataSource = Nothing
            xDataGridViewNotModify.Dock = DockStyle.Fill
            xDataGridViewNotModify.Visible = True
            Exit Sub
        End If

        Dim vLog = DirectCast(pRow.DataBoundItem, ETSysLogs)
        If vLog Is Nothing Then Return

        If (vLog.fLogType = EMLogType.modify) Then

            ' parseLogDetail fills fLogDetailX, which the next line reads.
            vLog.parseLogDetail()

            xDataGridViewModify.DataSource = adapterModifyList(vLog.fLogDetailX.mModifyList)
            xDataGridViewModify.Dock = DockStyle.Fill
            xDataGridViewModify.Visible = True
            xDataGridViewNotModify.Visible = False
        Else
            vLog.parseLogDetail()
            xDataGridViewNotModify.DataSource = adapterNotModifyList(vLog.fLogDetailX.mValueList)
            xDataGridViewNotModify.Dock = DockStyle.Fill
            xDataGridViewNotModify.Visible = True
            xDataGridViewModify.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Turns the dictionary into a list for the grid to bind to, copying each key into mName beside
    ''' its value. An empty dictionary gives an empty list.
    ''' </summary>
    Private Function adapterNotModifyList(ByVal pDict As Dictionary(Of String, ETSysLogDetailNotModifyValue)) As List(Of ETSysLogDetailNotModifyValue)
        Dim vList As New List(Of ETSysLogDetailNotModifyValue)

        For Each kvp As KeyValuePair(Of String, ETSysLogDetailNotModifyValue) In pDict

            vList.Add(New ETSysLogDetailNotModifyValue() With {.mName = kvp.Key, .V = kvp.Value.V})
        Next
        Return vList
    End Function

    ''' <summary>
    ''' Does the same for modify details, carrying the old (O) and new (N) values for each key.
    ''' </summary>
    Private Function adapterModifyList(ByVal pDict As Dictionary(Of String, ETSysLogDetailModifyValue)) As List(Of ETSysLogDetailModifyValue)
        Dim vList As New List(Of ETSysLogDetailModifyValue)

        For Each kvp As KeyValuePair(Of String, ETSysLogDetailModifyValue) In pDict

            vList.Add(New ETSysLogDetailModifyValue() With {.mName = kvp.Key, .O = kvp.Value.O, .N = kvp.Value.N})
        Next
        Return vList
    End Function


    Private Sub frmLog_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Detaches the global handler before disposing, so later notifications no longer reach
        ' this closed form.
        _GlobalEvent = Nothing
        If mDA IsNot Nothing Then
            mDA.Dispose()
            mDA = Nothing
        End If

    End Sub

    Private Sub frmLog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        m_eLogType = EMLogType.modify

        mDA = New DASysLogs()
        ' Page size comes from the current user's settings.
        mDA.mDBAgent.pageSize = MyHub.mBase.user.mUserProperty.mPageSize
        mDA.mDBAgent.flipFirstPage()
        mDA.mDBAgent.addOrder("fLogID", False)
        ' Builds the tree and selects its root, so the fgLoad call after it loads all log types.
        InitTreeview()


        fgLoad()
        ' Subscribes only after the first load.
        _GlobalEvent = MyHub.mBase.mGlobalEvent
        CheckControl()
    End Sub

    Private Sub TreeView1_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        fgLoad(eventArgs.Node)
    End Sub
    Private Sub BindingNavigatorMoveFirstItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMoveFirstItem.Click
        If mDA.mDBAgent.flipFirstPage() Then
            fgLoad()
        End If

        ' Disabled even when the flip fails, since the agent is then taken to be on the first page
        ' already.
        BindingNavigatorMoveFirstItem.Enabled = False
    End Sub

    Private Sub BindingNavigatorMovePreviousItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMovePreviousItem.Click
        If mDA.mDBAgent.flipPreviousPage() Then
            fgLoad()
        Else
            ' A failed flip means there is no earlier page.
            BindingNavigatorMovePreviousItem.Enabled = False
        End If
    End Sub

    Private Sub BindingNavigatorMoveNextItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMoveNextItem.Click
        If mDA.mDBAgent.flipNextPage() Then
            fgLoad()
        Else
            BindingNavigatorMoveNextItem.Enabled = False
        End If
    End Sub

    Private Sub BindingNavigatorMoveLastItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMoveLastItem.Click
        If mDA.mDBAgent.flipLastPage() Then
            fgLoad()
        End If
        BindingNavigatorMoveLastItem.Enabled = False
    End Sub

    Private Sub tbtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbtnPrint.Click

    End Sub

    Private Sub tbtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbtnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only addLog notifications count toward the reload threshold.
    ''' </summary>
    Private Sub m_global_GlobalStatusChange(ByVal sender As Object, ByVal e As GlobalStatusChangedEventArgs) Handles _GlobalEvent.globalStatusChange
        If e.mGlobalStatus = GlobalStatuChangedEmum.addLog Then
            m_logNumber += 1
            If m_logNumber >= 20 Then
                fgLoad()
            End If
        End If

    End Sub

    Private Sub DataGridView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.Click
        ' CurrentRow can be Nothing, and showDetailValue then shows the empty grid.
        showDetailValue(DataGridView1.CurrentRow)

    End Sub
End Class
