' Edits the ArcShips table in a grid bound to an in-memory DataTable. loadData fills the table
' through the adapter that createAdapter builds, then binds it to the grid. Edits, added rows and
' Delete-key deletions in the grid mark the DataRows. saveData then sends those marked rows back
' through a fresh adapter with parameterised insert, update and delete commands. Each load and
' each save opens its own connection from mBase.connection inside Using, and a successful save is
' followed by a reload from the database.
Imports System.Data.SqlClient

''' <summary>
''' Ships (master data, table ArcShips): the list of ships, edited in the grid; Add puts a new row
''' in it, the Delete key deletes the chosen row, Save writes the added, changed and deleted rows with
''' parameterised commands.
''' </summary>
Public Class FrmShipBase
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' _Headers is matched to _Columns by index, so both arrays must keep the same length and
    ''' order; the SELECT lists the columns in this same order.
    ''' </summary>
    Private Shared ReadOnly _Columns As String() = {"ShipID", "Tonnage", "Captain", "BossName", "BossPhone", "Remark", "State"}
    Private Shared ReadOnly _Headers As String() = {"船舶编号", "吨位", "船长", "船东", "船东电话", "备注", "状态"}
    Private ReadOnly _Table As New DataTable("ArcShips")
    Private WithEvents xGrid As New DataGridView With {.Name = "xGrid", .Dock = DockStyle.Fill, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill, .AllowUserToAddRows = False}
    Private ReadOnly xButtons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 34, .FlowDirection = FlowDirection.RightToLeft}
    Private WithEvents xClose As New Button With {.Name = "xClose", .Text = "关闭", .DialogResult = DialogResult.Cancel}
    Private WithEvents xSave As New Button With {.Name = "xSave", .Text = "保存"}
    Private WithEvents xAdd As New Button With {.Name = "xAdd", .Text = "新添"}

    Public Sub New()
        Me.Text = "船舶信息"
        Me.Size = New Size(760, 460)
        Me.StartPosition = FormStartPosition.CenterParent
        xButtons.Controls.AddRange(New Control() {xClose, xSave, xAdd})
        ' The fill control is added before the bottom panel because docking lays out the
        ' later-added panel first, so the grid takes only the space left above the buttons.
        Me.Controls.Add(xGrid)
        Me.Controls.Add(xButtons)
        Me.CancelButton = xClose
    End Sub

    Private Sub FrmShipBase_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            loadData()
        Catch ex As Exception
            mBase.mDebugLog.writerError(Me, ex)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, mBase.appTitle)
        End Try
    End Sub

    Private Function createAdapter(pConnection As SqlConnection) As SqlDataAdapter
        Dim lAdapter As New SqlDataAdapter("SELECT " & String.Join(", ", Array.ConvertAll(_Columns, Function(c) "[" & c & "]")) & " FROM [dbo].[ArcShips]", pConnection)
        lAdapter.InsertCommand = New SqlCommand("INSERT INTO [dbo].[ArcShips] ([ShipID], [Tonnage], [Captain], [BossName], [BossPhone], [Remark], [State], [Operatorid], [Operatetime]) VALUES (@ShipID, @Tonnage, @Captain, @BossName, @BossPhone, @Remark, @State, @Operatorid, @Operatetime)", pConnection)
        lAdapter.UpdateCommand = New SqlCommand("UPDATE [dbo].[ArcShips] SET [ShipID] = @ShipID, [Tonnage] = @Tonnage, [Captain] = @Captain, [BossName] = @BossName, [BossPhone] = @BossPhone, [Remark] = @Remark, [State] = @State, [Operatorid] = @Operatorid, [Operatetime] = @Operatetime WHERE [ShipID] = @Original_ShipID", pConnection)
        lAdapter.DeleteCommand = New SqlCommand("DELETE FROM [dbo].[ArcShips] WHERE [ShipID] = @Original_ShipID", pConnection)
        ' Operatorid and Operatetime are fixed when the adapter is built, so every row written by
        ' one Update gets the same user and time; a missing user name is stored as an empty
        ' string.
        For Each lCommand In New SqlCommand() {lAdapter.InsertCommand, lAdapter.UpdateCommand}
            lCommand.Parameters.Add("@ShipID", SqlDbType.NVarChar, 20, "ShipID")
            lCommand.Parameters.Add("@Tonnage", SqlDbType.Real, 0, "Tonnage")
            lCommand.Parameters.Add("@Captain", SqlDbType.NVarChar, 20, "Captain")
            lCommand.Parameters.Add("@BossName", SqlDbType.NVarChar, 20, "BossName")
            lCommand.Parameters.Add("@BossPhone", SqlDbType.NVarChar, 20, "BossPhone")
            lCommand.Parameters.Add("@Remark", SqlDbType.NVarChar, 100, "Remark")
            lCommand.Parameters.Add("@State", SqlDbType.Int, 0, "State")
            lCommand.Parameters.Add("@Operatorid", SqlDbType.NVarChar, 20).Value = If(mBase.mUserName, String.Empty)
            lCommand.Parameters.Add("@Operatetime", SqlDbType.DateTime).Value = Date.Now
        Next
        ' Update and Delete find the stored row by the ShipID it had when loaded, so a ShipID
        ' changed in the grid renames that row instead of inserting a new one.
        For Each lCommand In New SqlCommand() {lAdapter.UpdateCommand, lAdapter.DeleteCommand}
            lCommand.Parameters.Add("@Original_ShipID", SqlDbType.NVarChar, 20, "ShipID").SourceVersion = DataRowVersion.Original
        Next
        Return lAdapter
    End Function

    Private Sub loadData()
        Using lConnection = mBase.connection
            ' Clear removes only the rows; the columns built by the first Fill stay and are reused
            ' by later fills.
            _Table.Clear()
            createAdapter(lConnection).Fill(_Table)
        End Using
        ' New rows from Add therefore start with State 0 rather than DBNull.
        If _Table.Columns.Contains("State") Then _Table.Columns("State").DefaultValue = 0
        xGrid.DataSource = _Table
        For lIndex As Integer = 0 To _Columns.Length - 1
            If xGrid.Columns.Contains(_Columns(lIndex)) Then xGrid.Columns(_Columns(lIndex)).HeaderText = _Headers(lIndex)
        Next
    End Sub

    ''' <summary>
    ''' Writes the grid's changes, the edit of the current row included.
    ''' </summary>
    Private Sub saveData()
        xGrid.EndEdit()
        ' Without this, the row being edited keeps its values only as proposed, and Update would
        ' not write them.
        Me.BindingContext(_Table).EndCurrentEdit()
        Using lConnection = mBase.connection
            createAdapter(lConnection).Update(_Table)
            mBase.mAppLog.addUserLog(EMLogType.Modify, ExtendModuleEnum.manager, "船舶信息保存")
        End Using
    End Sub

    ''' <summary>
    ''' A new row at the end of the list, its first cell chosen for typing (the grid's own new-row
    ''' line is off: Mono's grid splits what is typed into it over several rows).
    ''' </summary>
    Private Sub xAdd_Click(sender As Object, e As EventArgs) Handles xAdd.Click
        _Table.Rows.Add(_Table.NewRow())
        ' Cells(0) is the ShipID cell, since the grid generates its columns in the table's column
        ' order.
        xGrid.CurrentCell = xGrid.Rows(xGrid.Rows.Count - 1).Cells(0)
    End Sub

    ''' <summary>
    ''' The state shows as the sibling master-data forms show it (正常使用, 停止使用); it is typed as its number.
    ''' </summary>
    Private Sub xGrid_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles xGrid.CellFormatting
        ' DBNull and any other non-Integer value are left to the grid's default formatting.
        If xGrid.Columns(e.ColumnIndex).Name = "State" AndAlso TypeOf e.Value Is Integer Then e.Value = EnumProvider.getBaseDataStateText(CType(e.Value, StatusEnum)) : e.FormattingApplied = True
    End Sub

    Private Sub xSave_Click(sender As Object, e As EventArgs) Handles xSave.Click
        Try
            saveData()
            ' The reload runs only after a successful save; if the save fails, the unsaved edits
            ' stay in the grid for another try.
            loadData()
        Catch ex As Exception
            mBase.mDebugLog.writerError(Me, ex)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, mBase.appTitle)
        End Try
    End Sub

End Class
