''' <summary>
''' Maintains provider records in a grid bound to m_table, which m_adapter fills over the hub's
''' shared connection and filters by the state combo box. Add, edit and delete change m_table, send
''' only its pending changes through m_adapter, then accept them or roll them back on error. Grid
''' selection finds currentProvider by ProviderID and enables the edit and delete buttons through
''' checkcontrol. Opened through showselectdialog, the navigator is hidden, only rows in the
''' normal-use state load, and a double-click returns the chosen ProviderID through selectedvalue
''' with an OK result.
''' </summary>
Public Class FrmProvider
    Private m_table As DSArcProviders.ArcProvidersDataTable
    Private m_adapter As New DSArcProvidersTableAdapters.ArcProvidersTableAdapter

    Private Sub FrmProvider_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The adapter needs the connection before any Fill; loadData runs only from cmbState's
        ' SelectedIndexChanged handler.
        m_adapter.Connection = MyHub.mBase.connection
        m_table = New DSArcProviders.ArcProvidersDataTable
        loadSelect()
        checkcontrol()
    End Sub


    ''' <summary>
    ''' Set only by the grid's SelectionChanged handler; it is Nothing until the current grid row's
    ''' ProviderID is found in m_table.
    ''' </summary>
    Private Property currentProvider As DSArcProviders.ArcProvidersRow

    Private Sub loadSelect()
        Dim c As New ClsLoadSelect(Of ComboBox)
        c.LoadArcState(cmbState.ComboBox)
    End Sub

    Private Sub BindingNavigatorAddNewItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorAddNewItem.Click
        Dim dlg As New FrmProviderModify
        ' The row comes from the table but is added to it only after OK, so a cancelled dialog
        ' leaves m_table unchanged.
        dlg.rowData = m_table.NewArcProvidersRow
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                m_table.AddArcProvidersRow(dlg.rowData)
                If m_adapter.Update(m_table.GetChanges) > 0 Then
                    m_table.AcceptChanges()
                End If
            Catch ex As Exception
                MsgBox(ex.Message, , "信息提示")
                ' On an Added row, RejectChanges removes it again, so the grid does not keep a
                ' record the database refused.
                m_table.RejectChanges()
            End Try
        End If

        dlg.Dispose()
    End Sub

    Private Sub DSSomsBaseB_ArcProvidersDataTableBindingNavigatorSaveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DSSomsBaseB_ArcProvidersDataTableBindingNavigatorSaveItem.Click
        If DSSomsBaseB_ArcProvidersDataTableDataGridView.CurrentRow IsNot Nothing Then
            Dim dlg As New FrmProviderModify
            ' The dialog edits the bound row in place, so its edits are already pending changes in
            ' m_table for GetChanges to pick up.
            dlg.rowData = currentProvider
            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                Try
                    Me.m_adapter.Update(m_table.GetChanges)
                    m_table.AcceptChanges()
                Catch ex As Exception
                    MsgBox("修改信息时错误：" & ex.Message, , "信息提示")
                    m_table.RejectChanges()
                End Try
            End If
            dlg.Dispose()
        Else
            MsgBox("请选择要修改的记录！", MsgBoxStyle.Information, "信息提示")
        End If
    End Sub

    Private Sub BindingNavigatorDeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorDeleteItem.Click
        If DSSomsBaseB_ArcProvidersDataTableDataGridView.CurrentRow IsNot Nothing Then
            Dim row As DSArcProviders.ArcProvidersRow = currentProvider
            ' Rows in the 项目状态_正常使用 state cannot be deleted from here.
            If row.State <> StatusEnum.项目状态_正常使用 Then
                If MsgBox("确定要删除编号为：" + row.ProviderID + "的记录吗？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Try
                        ' Delete only marks the row; Update sends the delete and AcceptChanges
                        ' then drops it, while on failure RejectChanges restores it.
                        row.Delete()
                        Me.m_adapter.Update(Me.m_table.GetChanges)
                        m_table.AcceptChanges()
                    Catch ex As Exception
                        MsgBox("删除时错误：" + ex.Message, , "信息提示")
                        m_table.RejectChanges()
                    End Try
                End If
            Else
                MsgBox("当前状态不允许删除记录", MsgBoxStyle.Information, "信息提示")
            End If
        Else
            MsgBox("请选择要删除的记录", MsgBoxStyle.Information, "信息提示")
        End If
    End Sub

    Private Sub checkcontrol()
        ' Both buttons start disabled and are re-enabled only when currentProvider was found;
        ' delete additionally needs a State of 0.
        BindingNavigatorDeleteItem.Enabled = False
        DSSomsBaseB_ArcProvidersDataTableBindingNavigatorSaveItem.Enabled = False
        ' The grid's current row may not be in m_table yet (while a new row is bound).
        If currentProvider IsNot Nothing Then
            Me.DSSomsBaseB_ArcProvidersDataTableBindingNavigatorSaveItem.Enabled = True
            Dim row As DSArcProviders.ArcProvidersRow = currentProvider
            If row.State = 0 Then
                BindingNavigatorDeleteItem.Enabled = True
            End If
        End If
    End Sub

    Private Sub loadData()
        ' A visible navigator means maintenance mode with the combo filter; with nothing chosen
        ' (SelectedIndex -1) every row is loaded.
        If xArcProvidersBN.Visible Then
            If cmbState.SelectedIndex >= 0 Then
                m_adapter.FillByState(m_table, CInt(cmbState.ComboBox.SelectedValue))
            Else
                m_adapter.Fill(m_table)
            End If
        Else
            m_adapter.FillByState(m_table, StatusEnum.项目状态_正常使用)
        End If

        ' Rebinding the source refreshes the grid, which is when DataBindingComplete fills the
        ' state text column.
        xArcProvidersBS.DataSource = m_table
    End Sub
    Public Sub showselectdialog()
        ' Hiding the navigator is the flag loadData and the double-click handler test to tell
        ' selection mode from maintenance mode.
        xArcProvidersBN.Visible = False
        DSSomsBaseB_ArcProvidersDataTableDataGridView.Dock = DockStyle.Fill
        Me.ShowDialog()
    End Sub

    Dim m_selectedvalue As String = ""
    Public Property selectedvalue() As String
        Get
            Return m_selectedvalue
        End Get
        Set(ByVal value As String)
            m_selectedvalue = value
        End Set
    End Property


    Private Sub cmbState_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbState.SelectedIndexChanged
        loadData()
    End Sub

    Private Sub DSSomsBaseB_ArcProvidersDataTableDataGridView_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DSSomsBaseB_ArcProvidersDataTableDataGridView.DataBindingComplete
        ' Only a full rebind recomputes the texts: each row's State cell text is parsed as a
        ' StatusEnum name or number, such as "0", and its display text goes into the StateString
        ' column.
        If e.ListChangedType = System.ComponentModel.ListChangedType.Reset Then
            For index As Integer = 0 To DSSomsBaseB_ArcProvidersDataTableDataGridView.Rows.Count - 1
                Dim v As String = DSSomsBaseB_ArcProvidersDataTableDataGridView.Rows(index).Cells("State").Value.ToString
                Dim stateValue As StatusEnum = System.Enum.Parse(GetType(StatusEnum), v)
                Dim s As String = EnumProvider.getBaseDataStateText(stateValue)
                DSSomsBaseB_ArcProvidersDataTableDataGridView.Rows(index).Cells(StateString.Index).Value = s
            Next
        End If
    End Sub


    Private Sub DSSomsBaseB_ArcProvidersDataTableDataGridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DSSomsBaseB_ArcProvidersDataTableDataGridView.DoubleClick
        With DSSomsBaseB_ArcProvidersDataTableDataGridView
            If .CurrentCell IsNot Nothing Then
                ' The ID is stored first; in selection mode setting DialogResult closes the modal
                ' form so the caller can read selectedvalue, otherwise the edit dialog opens.
                m_selectedvalue = currentProvider.ProviderID
                If xArcProvidersBN.Visible = False Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                Else
                    DSSomsBaseB_ArcProvidersDataTableBindingNavigatorSaveItem_Click(Nothing, Nothing)
                End If

            End If
        End With
    End Sub


    Private Sub DSSomsBaseB_ArcProvidersDataTableDataGridView_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DSSomsBaseB_ArcProvidersDataTableDataGridView.SelectionChanged
        If DSSomsBaseB_ArcProvidersDataTableDataGridView.CurrentRow IsNot Nothing Then
            ' If the ID is not in m_table, currentProvider becomes Nothing and checkcontrol leaves
            ' both buttons disabled.
            Dim value As String = DSSomsBaseB_ArcProvidersDataTableDataGridView.CurrentRow.Cells(ProviderIDDataGridViewTextBoxColumn1.Index).Value
            currentProvider = m_table.FindByProviderID(value)
            checkcontrol()
        End If

    End Sub
End Class
