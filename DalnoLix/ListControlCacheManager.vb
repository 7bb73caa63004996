''' <summary>
''' Lets a user add, rename and delete the stored choices for one list: the tabList rows matching
''' cacheClass and cacheName. The caller must set cacheClass, cacheName and globalObject before the
''' form loads. Outside the designer, Load and each handler point the table adapter at
''' globalObject's connection. Add and rename refuse a value the database already holds for that
''' class and name. Each change that affects at least one row reloads the table so the grid mirrors
''' the database, and failures are only logged.
''' </summary>
Public Class ListControlCacheManager


    Public Property cacheName() As String
        Get
            Return m_name
        End Get
        Set(ByVal value As String)
            m_name = value
        End Set
    End Property

    Public Property cacheValue() As String
        Get
            Return m_value
        End Get
        Set(ByVal value As String)
            m_value = value
        End Set
    End Property

    Public Property cacheClass() As String
        Get
            Return m_class
        End Get
        Set(ByVal value As String)
            m_class = value
        End Set
    End Property

    Public Property globalObject() As GlobalBase
        Get
            Return m_global
        End Get
        Set(ByVal value As GlobalBase)
            m_global = value
        End Set
    End Property

    Private Sub TabListBindingNavigatorSaveItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabListBindingNavigatorSaveItem.Click

        '修改
        Dim myline As WinHelper.tabListRow
        ' The row acted on is whatever the binding source currently points at; with no current row
        ' the handler does nothing.
        Dim myView As DataRowView = TryCast(TabListBindingSource.Current, DataRowView)
        If myView Is Nothing Then
            Exit Sub
        End If
        myline = CType(myView.Row, WinHelper.tabListRow)
        If myline Is Nothing Then
            Exit Sub
        End If
        ' The prompt starts with the current value. An empty reply, which InputBox also returns on
        ' cancel, or an unchanged one, such as "A" kept as "A", ends the handler without touching
        ' the database.
        Dim NewListValue As String = InputBox("请输入新的值!", "选择项修改", myline.strValue)
        If NewListValue.Length > 0 AndAlso NewListValue <> myline.strValue Then

            If Me.DesignMode = False Then

                TabListTableAdapter.Connection = globalObject.connection
            End If


            If TabListTableAdapter.getCountByKey(cacheClass, cacheName, NewListValue) > 0 Then

                MsgBox("当前类别已存在输入的值,不能添加重复值.", MsgBoxStyle.OkOnly, Me.Text)
                Exit Sub
            End If
            ' The new value goes into the cached row before the update. If the update throws,
            ' RejectChanges rolls the row back so the grid shows no unsaved edit.
            myline.strValue = NewListValue
            Try


                If TabListTableAdapter.Update(myline) > 0 Then
                    TabListTableAdapter.FillByControl(WinHelper.tabList, cacheClass, cacheName)
                End If


            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError("ListControlCacheManager.Modify", ex)
                myline.RejectChanges()
            End Try

        End If

    End Sub

    Private Sub ListControlCacheManager_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If Me.DesignMode = False Then

            TabListTableAdapter.Connection = globalObject.connection
        End If

        ' Loads only rows for this class and name; the same call refreshes the list after every
        ' successful add, rename or delete.
        TabListTableAdapter.FillByControl(WinHelper.tabList, cacheClass, cacheName)
    End Sub

    Private Sub BindingNavigatorAddNewItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BindingNavigatorAddNewItem.Click
        Try

            Dim newListValue As String = InputBox("请输入新加的选择项!", "选择项添加", "")
            If newListValue.Length > 0 Then
                If Me.DesignMode = False Then

                    TabListTableAdapter.Connection = globalObject.connection
                End If


                If TabListTableAdapter.getCountByKey(m_class, m_name, newListValue) > 0 Then

                    MsgBox("当前类别已存在输入的值,不能添加重复值.", MsgBoxStyle.OkOnly, Me.Text)
                    Exit Sub
                End If

                ' A new row carries the list name, the value, the class, three zero fields and the
                ' current time.
                If TabListTableAdapter.Insert(m_name, newListValue, m_class, 0, 0, 0, Date.Now) > 0 Then
                    TabListTableAdapter.FillByControl(WinHelper.tabList, cacheClass, cacheName)
                End If
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("ListControlCacheManager.Add", ex)
        End Try
    End Sub

    Private Sub BindingNavigatorDeleteItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BindingNavigatorDeleteItem.Click

        Dim myline As WinHelper.tabListRow
        Dim myView As DataRowView = TryCast(TabListBindingSource.Current, DataRowView)
        If myView Is Nothing Then
            Exit Sub
        End If
        myline = CType(myView.Row, WinHelper.tabListRow)
        If myline Is Nothing Then
            Exit Sub
        End If

        ' Answering No aborts; the prompt names the value so the user sees which entry will go.
        If MsgBox("确认要删除选择项" & myline.strValue & "吗？", MsgBoxStyle.YesNo, "删除确认") = MsgBoxResult.No Then

            Exit Sub
        End If

        If Me.DesignMode = False Then

            TabListTableAdapter.Connection = globalObject.connection
        End If
        Try
            ' Deletion is keyed on the row's intID rather than its text; on failure the grid is
            ' left as it was.
            If TabListTableAdapter.Delete(myline.intID) > 0 Then
                TabListTableAdapter.FillByControl(WinHelper.tabList, cacheClass, cacheName)
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("ListControlCacheManager.Delete", ex)
        End Try

    End Sub
    ''' <summary>
    ''' These back the properties; the add handler reads m_class and m_name directly.
    ''' </summary>
    Private m_name As String
    Private m_value As String
    Private m_class As String
    Private m_global As GlobalBase
    Private Sub tbtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbtnExit.Click
        Me.Close()
    End Sub
End Class
