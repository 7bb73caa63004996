' Lists warehouse-area records from ArcWarehouses in a grid and lets the user add, edit and delete
' them, or, when opened through showSelectDialog, pick one and hand back its WarehouseID. Grid
' selection sets CurrentWarehouse, which the edit, delete and double-click handlers and
' checkcontrol all read, so the toolbar buttons follow the selected row. Each add, edit or delete
' changes the in-memory DataSet row first, sends it through ArcWarehousesTableAdapter.Update, then
' calls AcceptChanges. At run time a hidden navigator is what marks select mode, while selectMode
' only steers loading in the Load handler.
Imports System.ComponentModel
Public Class FrmWarehouse
    ''' <summary>
    ''' 当前选中的罐区
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Property CurrentWarehouse() As Soms_WarehouseDataSet1.ArcWarehousesRow
        Get
            Return m_warehouse
        End Get
        Set(ByVal Value As Soms_WarehouseDataSet1.ArcWarehousesRow)
            m_warehouse = Value
        End Set
    End Property
    Private m_warehouse As Soms_WarehouseDataSet1.ArcWarehousesRow

    ''' <summary>
    ''' 罐区总数
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private ReadOnly Property WarehouseCount() As Integer
        Get
            ' Reads the grid's live row count on every access; w_count only keeps the last value
            ' read.
            w_count = ArcWarehousesDataGridView.RowCount
            Return w_count
        End Get
    End Property
    Private w_count As Integer

    Private Sub FrmWarehouse_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The adapter gets the shared connection before any fill, so this must run ahead of
        ' loading.
        Me.ArcWarehousesTableAdapter.Connection = MyHub.mBase.connection
        ' selectMode is only true when showSelectDialog set it before ShowDialog; in the other
        ' branch the grid is filled only when cmbstate's selection changes and
        ' cmbstate_SelectedIndexChanged calls loadData.
        If selectMode Then
            loadData()
        Else
            loadSelect()
        End If

        checkcontrol()
    End Sub



    Private Sub BindingNavigatorAddNewItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorAddNewItem.Click
        Dim dlg As New FrmWarehouseModify
        ' NewArcWarehousesRow gives a detached row with the table's schema; the dialog fills it,
        ' but it is not in the table until AddArcWarehousesRow runs.
        dlg.rowData = Me.Soms_WarehouseDataSet1.ArcWarehouses.NewArcWarehousesRow()
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try

                Dim count As Integer = Me.ArcWarehousesTableAdapter.ScalarQuery(dlg.rowData.WarehouseID)
                ' Collapses any match count to 0 or 1, e.g. 3 becomes 1 and 0 stays 0, so only
                ' whether the ID exists matters.
                count = IIf(count = 0, 0, 1)
                If count > 0 Then
                    Dim msg As String = "当前数据库中已存在同名的库区名记录，请重新添加新的记录"
                    MsgBox(msg, MsgBoxStyle.Information, "信息提示")
                    ' Disposed here because Exit Sub skips the Dispose at the end of the method.
                    dlg.Dispose()
                    Exit Sub
                End If

                Me.Soms_WarehouseDataSet1.ArcWarehouses.AddArcWarehousesRow(dlg.rowData)
                ' GetChanges passes only added, modified or deleted rows to the adapter;
                ' AcceptChanges then marks them unchanged so they are not sent again.
                Me.ArcWarehousesTableAdapter.Update(Me.Soms_WarehouseDataSet1.ArcWarehouses.GetChanges())
                Me.Soms_WarehouseDataSet1.ArcWarehouses.AcceptChanges()
            Catch ex As Exception
                Dim msg As String = "新增信息有误：" & vbCr & vbCr & ex.Message
                MsgBox(msg, MsgBoxStyle.Information, "信息提示")
            End Try
        End If
        dlg.Dispose()
    End Sub

    Private Sub ArcWarehousesBindingNavigatorSaveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArcWarehousesBindingNavigatorSaveItem.Click
        If Not ((CurrentWarehouse Is Nothing) Or WarehouseCount = 0) Then
            Dim dlg As New FrmWarehouseModify
            ' The dialog gets the bound row itself, so its edits land directly in the DataSet and
            ' are picked up by GetChanges below.
            dlg.rowData = CurrentWarehouse
            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Try
                    Me.ArcWarehousesTableAdapter.Update(Me.Soms_WarehouseDataSet1.ArcWarehouses.GetChanges())
                    Me.Soms_WarehouseDataSet1.ArcWarehouses.AcceptChanges()
                Catch ex As Exception
                    Dim msg As String = "信息修改有误：" & vbCr & vbCr & ex.Message
                    MsgBox(msg, MsgBoxStyle.Information, "信息提示")
                End Try
            End If
            dlg.Dispose()
        Else
            MsgBox("请选择要修改的记录！", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub BindingNavigatorDeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorDeleteItem.Click
        If Not ((CurrentWarehouse Is Nothing) Or WarehouseCount = 0) Then
            Dim rdata As Soms_WarehouseDataSet1.ArcWarehousesRow = CurrentWarehouse
            ' Only rows with State 1 may be deleted, the same rule checkcontrol uses to enable the
            ' delete button.
            If rdata.State = 1 Then
                Dim msg As String = "确定要删除库区号为：" & rdata.WarehouseID & "的记录吗？"
                If MsgBox(msg, MsgBoxStyle.YesNo, "信息提示") = MsgBoxResult.Yes Then
                    Try
                        ' Delete marks the row as deleted, the adapter then sends the delete and
                        ' AcceptChanges removes it from the table; on failure RejectChanges
                        ' restores the row to its unchanged state.
                        rdata.Delete()
                        Me.ArcWarehousesTableAdapter.Update(rdata)
                        Me.Soms_WarehouseDataSet1.ArcWarehouses.AcceptChanges()
                    Catch ex As Exception
                        rdata.RejectChanges()
                        Dim errMsg As String = "删除信息有误：" & vbCr & vbCr & ex.Message
                        MsgBox(errMsg, MsgBoxStyle.Information, "信息提示")
                    End Try
                End If
            Else
                MsgBox("当前状态不允许删除记录！", MsgBoxStyle.Information)
            End If
        Else
            MsgBox("请选择要删除的记录！", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub loadData()
        ' With the navigator hidden (select mode) the combo is ignored and only State 1 rows are
        ' listed; with it visible the combo's value filters the rows, falling back to 1 when
        ' nothing is selected.
        If ArcWarehousesBindingNavigator.Visible Then
            If cmbstate.SelectedIndex >= 0 Then
                Me.ArcWarehousesTableAdapter.FillDataByState(Me.Soms_WarehouseDataSet1.ArcWarehouses, CInt(cmbstate.ComboBox.SelectedValue))
            Else
                Me.ArcWarehousesTableAdapter.FillDataByState(Me.Soms_WarehouseDataSet1.ArcWarehouses, 1)
            End If
        Else
            Me.ArcWarehousesTableAdapter.FillDataByState(Me.Soms_WarehouseDataSet1.ArcWarehouses, 1)
        End If
        Me.ArcWarehousesBindingSource.DataSource = Me.Soms_WarehouseDataSet1.ArcWarehouses
    End Sub
    ''' <summary>
    ''' 是否选择模式
    ''' </summary>
    ''' <remarks></remarks>
    Private selectMode As Boolean = False
    ''' <summary>
    ''' 显示为选择模式 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub showSelectDialog()
        ' These must be set before ShowDialog so that Load sees select mode; the hidden navigator
        ' is what DoubleClick and loadData test.
        ArcWarehousesBindingNavigator.Visible = False
        ArcWarehousesDataGridView.Dock = DockStyle.Fill
        selectMode = True
        Me.ShowDialog()
    End Sub
    ''' <summary>
    ''' 选择的罐区
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property selectedValue() As String
        Get
            ' Holds the WarehouseID of the row last double-clicked; a caller reads it after the
            ' dialog closes with OK.
            Return m_selectedValue
        End Get
        Set(ByVal Value As String)
            m_selectedValue = Value
        End Set
    End Property
    Private m_selectedValue As String

    Private Sub loadSelect()
        Dim loader As New ClsLoadSelect(Of ListControl)
        ' Fills the toolstrip combo's underlying ComboBox with state choices; loadData later reads
        ' its SelectedValue as an integer state.
        loader.LoadArcState(Me.cmbstate.ComboBox)
    End Sub

    Private Sub checkcontrol()
        ' Both buttons start disabled and are re-enabled only under the same conditions the edit
        ' and delete handlers check.
        Me.ArcWarehousesBindingNavigatorSaveItem.Enabled = False
        Me.BindingNavigatorDeleteItem.Enabled = False
        If Not ((CurrentWarehouse Is Nothing) Or WarehouseCount = 0) Then
            Me.ArcWarehousesBindingNavigatorSaveItem.Enabled = True
            Dim rowData As Soms_WarehouseDataSet1.ArcWarehousesRow = CurrentWarehouse
            If rowData.State = 1 Then
                Me.BindingNavigatorDeleteItem.Enabled = True
            End If
        End If
    End Sub

    Private Sub ArcWarehousesDataGridView_DataBindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles ArcWarehousesDataGridView.DataBindingComplete
        ' Only a full reset rewrites the StateString text of every row.
        If e.ListChangedType = System.ComponentModel.ListChangedType.Reset Then
            For i As Integer = 0 To ArcWarehousesDataGridView.Rows.Count - 1
                ' Enum.Parse accepts either a member name or a numeric string such as 1, and the
                ' resulting StatusEnum value picks the display text written to the StateString
                ' column.
                Dim st As String = ArcWarehousesDataGridView.Rows(i).Cells("State").Value.ToString
                Dim stateValue As StatusEnum = CInt(System.Enum.Parse(GetType(StatusEnum), st))
                ArcWarehousesDataGridView.Rows(i).Cells("StateString").Value = EnumProvider.getBaseDataStateText(stateValue)
            Next
        End If
    End Sub

    Private Sub ArcWarehousesDataGridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ArcWarehousesDataGridView.DoubleClick
        If Not ((CurrentWarehouse Is Nothing) Or WarehouseCount = 0) Then
            m_selectedValue = CurrentWarehouse.WarehouseID
            If Not ArcWarehousesBindingNavigator.Visible Then ' 选择模式
                ' Setting DialogResult on a modal form closes it with OK.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                ' Outside select mode a double-click acts like the edit button.
                ArcWarehousesBindingNavigatorSaveItem_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    Private Sub ArcWarehousesDataGridView_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ArcWarehousesDataGridView.SelectionChanged
        If ArcWarehousesDataGridView.CurrentRow IsNot Nothing Then
            ' The value in DataGridViewTextBoxColumn1 is used as the key for FindByWarehouseID; if
            ' no row matches, CurrentWarehouse becomes Nothing and checkcontrol disables both
            ' buttons.
            Dim SelectValue As String = ArcWarehousesDataGridView.CurrentRow.Cells(DataGridViewTextBoxColumn1.Index).Value
            CurrentWarehouse = Me.Soms_WarehouseDataSet1.ArcWarehouses.FindByWarehouseID(SelectValue)
            checkcontrol()
        End If
    End Sub

    Private Sub cmbstate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbstate.SelectedIndexChanged
        ' Each change of the state filter refills the table from the database.
        loadData()
    End Sub
End Class
