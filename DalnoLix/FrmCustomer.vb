''' <summary>
''' Lists customer records from the ArcCustomers table in a grid and edits them through
''' FrmCustomerModify. When opened with showselectdialog, it instead lets the caller pick one
''' customer ID. A change of grid selection sets CurrentCustomer and then runs controlcheck, which
''' decides whether the modify and delete buttons are enabled. The add, modify and delete handlers
''' change the dataset table, send only the changed rows to the database with
''' ArcCustomersTableAdapter.Update, and accept the changes locally. selectMode must be set before
''' the form is shown, because Load reads it to choose between loading data directly and filling the
''' state filter combo.
''' </summary>
Public Class FrmCustomer
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Row matching the grid's current selection, set by the SelectionChanged handler; Nothing when
    ''' the ID lookup finds no row.
    ''' </summary>
    Private m_currentCustomer As Soms_CustomerDataSet1.ArcCustomersRow
    Private c_count As Integer
    Public Property CurrentCustomer() As Soms_CustomerDataSet1.ArcCustomersRow
        Get
            Return m_currentCustomer
        End Get
        Set(ByVal value As Soms_CustomerDataSet1.ArcCustomersRow)
            m_currentCustomer = value
        End Set
    End Property
    ''' <summary>
    ''' Reads the grid's row count on each access and caches it in c_count; the handlers treat a
    ''' count above zero as a sign there is something to act on.
    ''' </summary>
    Private ReadOnly Property CustomerCount() As Integer
        Get
            c_count = ArcCustomersDataGridView.RowCount
            Return c_count
        End Get
    End Property
    ''' <summary>
    ''' Edits the selected row in FrmCustomerModify, which receives the row object itself rather
    ''' than a copy. On OK only the changed rows are sent to the database, and AcceptChanges runs
    ''' only when Update reports at least one affected row. Database errors are shown in a message
    ''' rather than rethrown.
    ''' </summary>
    Private Sub ArcCustomersBindingNavigatorSaveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArcCustomersBindingNavigatorSaveItem.Click
        Dim aForm As FrmCustomerModify
        aForm = New FrmCustomerModify
        If (Not CurrentCustomer Is Nothing) And CustomerCount > 0 Then
            aForm.rowData = CurrentCustomer
            If aForm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Try
                    'Update It
                    If ArcCustomersTableAdapter.Update(Me.Soms_CustomerDataSet1.ArcCustomers.GetChanges()) > 0 Then
                        Me.Soms_CustomerDataSet1.ArcCustomers.AcceptChanges()
                    End If
                Catch aException As Exception
                    Dim aError As String
                    aError = "更新客户信息时产生错误：" & Chr(13) & Chr(13) & aException.Message.ToString
                    MsgBox(aError, MsgBoxStyle.Information, "信息提示")
                End Try
            End If
            aForm.Dispose()
        Else
            MsgBox("请选择要修改的记录", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub FrmCustomer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The adapter must use the shared connection before any fill or update runs.
        Me.ArcCustomersTableAdapter.Connection = MyHub.mBase.connection
        ' In select mode the combo is never loaded, so loaddata sees no selection and filters by
        ' state 1. Otherwise the grid is filled only through cmbState_SelectedIndexChanged.
        If selectMode Then
            Call loaddata()
        Else
            Call loadselect()
        End If
        Call controlcheck()
    End Sub
    ''' <summary>
    ''' Builds a new row for FrmCustomerModify to fill. On OK the customer ID is checked against the
    ''' database first: a match shows a message and leaves without adding, otherwise the row joins
    ''' the table and only the changes are saved.
    ''' </summary>
    Private Sub BindingNavigatorAddNewItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorAddNewItem.Click
        Dim aForm As FrmCustomerModify
        aForm = New FrmCustomerModify
        aForm.rowData = Me.Soms_CustomerDataSet1.ArcCustomers.NewArcCustomersRow
        If aForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                Dim aCount As Integer
                'Check duplicate data
                aCount = ArcCustomersTableAdapter.CheckIsExistCustomerId(aForm.rowData.CustomerID)
                ' Collapses any nonzero count to 1, for example 3 becomes 1, so only the presence
                ' of a match matters.
                aCount = CInt(IIf(aCount = 0, 0, 1))
                If aCount > 0 Then
                    MsgBox("当前数据库中已存在同名的客户记录，请重新添加新的记录.", MsgBoxStyle.Information)
                    ' Disposed here because Exit Sub skips the Dispose at the end of the method.
                    aForm.Dispose()
                    Exit Sub
                End If

                Me.Soms_CustomerDataSet1.ArcCustomers.AddArcCustomersRow(aForm.rowData)
                If ArcCustomersTableAdapter.Update(Me.Soms_CustomerDataSet1.ArcCustomers.GetChanges()) > 0 Then
                    Me.Soms_CustomerDataSet1.ArcCustomers.AcceptChanges()
                End If
            Catch aException As Exception
                MsgBox(aException.Message)
            End Try
        End If
        aForm.Dispose()
    End Sub
    Private Sub BindingNavigatorDeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorDeleteItem.Click
        If (Not CurrentCustomer Is Nothing) And CustomerCount > 0 Then
            With CurrentCustomer
                ' Only a stopped customer (State = 0) can be deleted. Any other state only shows a message.
                If .State = 0 Then
                    If MsgBox("真的要删除客户编号为" & .CustomerID & "的记录吗？", MsgBoxStyle.YesNo, "信息提示") = MsgBoxResult.Yes Then
                        ' Delete only marks the row; the Update on GetChanges sends the delete to
                        ' the database. Unlike add and modify, AcceptChanges here does not depend
                        ' on the count Update returns.
                        .Delete()
                        Try
                            ArcCustomersTableAdapter.Update(Me.Soms_CustomerDataSet1.ArcCustomers.GetChanges())
                            Me.Soms_CustomerDataSet1.ArcCustomers.AcceptChanges()
                        Catch ex As Exception
                            Dim aError As String
                            aError = "删除客户信息错误：" & Chr(13) & Chr(13) & ex.Message.ToString
                            MsgBox(aError, MsgBoxStyle.OkOnly, "信息提示")
                        End Try
                    End If
                Else
                    MsgBox("当前状态不允许删除记录！", MsgBoxStyle.OkOnly, "信息提示")
                End If
            End With
        Else
            MsgBox("请选择要删除的记录!", MsgBoxStyle.OkOnly, "信息提示")
        End If
    End Sub

    ''' <summary>
    ''' Starts with both buttons disabled, then enables modify for any selected row and delete only
    ''' for State 0, matching the rule in the delete handler.
    ''' </summary>
    Private Sub controlcheck()
        ArcCustomersBindingNavigatorSaveItem.Enabled = False
        BindingNavigatorDeleteItem.Enabled = False

        If Not CurrentCustomer Is Nothing And CustomerCount > 0 Then
            ArcCustomersBindingNavigatorSaveItem.Enabled = True
            With CurrentCustomer
                If .State = 0 Then
                    BindingNavigatorDeleteItem.Enabled = True
                End If
            End With
        End If
    End Sub
    Private Sub ArcCustomersDataGridView_DataBindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles ArcCustomersDataGridView.DataBindingComplete
        ' Only a full rebind (Reset) refills the two display columns; other list changes leave
        ' them as they are.
        If e.ListChangedType = System.ComponentModel.ListChangedType.Reset Then
            For i As Integer = 0 To ArcCustomersDataGridView.Rows.Count - 1 Step 1
                Dim aCustomerTypeArray As New ClsLoadSelect(Of ListControl)

                Dim aType As String = ArcCustomersDataGridView.Rows(i).Cells("cmbCustomerType").Value.ToString
                ' Enum.Parse accepts either a member name or its number as text, such as "1", so
                ' the cell may hold either form; the result is then converted back into the enum
                ' type.
                Dim aCustomerType As weCustomerTypeEnum = CInt([Enum].Parse(GetType(weCustomerTypeEnum), aType))
                ArcCustomersDataGridView.Rows(i).Cells("CustomerTypeString").Value = aCustomerTypeArray.getCustomerTypeString(aCustomerType)

                Dim aState As String = ArcCustomersDataGridView.Rows(i).Cells("State").Value.ToString
                Dim aStatenum As StatusEnum = CInt([Enum].Parse(GetType(StatusEnum), aState))
                ArcCustomersDataGridView.Rows(i).Cells("StateString").Value = EnumProvider.getBaseDataStateText(aStatenum)
            Next
        End If
    End Sub

    Private selectMode As Boolean = False
    ''' <summary>
    ''' selectMode is set before ShowDialog so that Load sees it; the navigator is hidden and the
    ''' grid fills the form.
    ''' </summary>
    Public Sub showselectdialog()
        Me.ArcCustomersBindingNavigator.Visible = False
        Me.ArcCustomersDataGridView.Dock = DockStyle.Fill
        Me.selectMode = True
        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' Customer ID picked by double-click; stays empty until then.
    ''' </summary>
    Private m_selectedvalue As String = ""
    Public Property selectedvalue() As String
        Get
            Return m_selectedvalue
        End Get
        Set(ByVal value As String)
            m_selectedvalue = value
        End Set
    End Property
    Private Sub ArcCustomersDataGridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ArcCustomersDataGridView.DoubleClick
        With Me.ArcCustomersDataGridView
            If Not .CurrentCell Is Nothing Then
                ' This column holds the customer ID, the same column SelectionChanged uses for its
                ' row lookup.
                m_selectedvalue = .CurrentRow.Cells(DataGridViewTextBoxColumn1.Index).Value
                ' A hidden navigator means select mode, where setting DialogResult closes the
                ' modal dialog; otherwise a double-click opens the modify dialog.
                If ArcCustomersBindingNavigator.Visible = False Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                Else
                    Call ArcCustomersBindingNavigatorSaveItem_Click(Nothing, Nothing)
                End If
            End If
        End With
    End Sub

    Private Sub ArcCustomersDataGridView_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ArcCustomersDataGridView.SelectionChanged
        With Me.ArcCustomersDataGridView
            If Not .CurrentRow Is Nothing Then
                Dim aCustomerID As String
                aCustomerID = Me.ArcCustomersDataGridView.CurrentRow.Cells(DataGridViewTextBoxColumn1.Index).Value
                ' FindByCustomerID searches the loaded table by primary key and returns Nothing
                ' when the ID is absent, which controlcheck turns into disabled buttons.
                CurrentCustomer = Me.Soms_CustomerDataSet1.ArcCustomers.FindByCustomerID(aCustomerID)
                Call controlcheck()
            End If
        End With

    End Sub
    Private Sub loaddata()
        ' Filters by the selected state's value, or by 1 when nothing is selected.
        If cmbState.SelectedIndex >= 0 Then
            Me.ArcCustomersTableAdapter.FillByCustomer(Me.Soms_CustomerDataSet1.ArcCustomers, CInt(cmbState.ComboBox.SelectedValue))
        Else
            Me.ArcCustomersTableAdapter.FillByCustomer(Me.Soms_CustomerDataSet1.ArcCustomers, 1)
        End If
        Me.ArcCustomersBindingSource.DataSource = Me.Soms_CustomerDataSet1.ArcCustomers
    End Sub
    Private Sub loadselect()
        Dim aSelect As New ClsLoadSelect(Of ListControl)
        aSelect.LoadArcState(cmbState.ComboBox)
    End Sub
    Private Sub cmbState_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbState.SelectedIndexChanged
        ' In select mode the filter combo plays no part, so its changes do not reload the data.
        If selectMode = False Then
            Call loaddata()
        End If
    End Sub
End Class
