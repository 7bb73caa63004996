''' <summary>
''' Master data from the main window's items: providers, customers, cars and ships added,
''' modified (and stopped) and deleted through their forms, with what the list shows and what the
''' database holds after each step.
''' </summary>
<Collection("Main")>
Public Class MasterDataTests
    Private ReadOnly _Main As MainFixture

    Public Sub New(pMain As MainFixture)
        _Main = pMain
    End Sub

    ''' <summary>
    ''' The row of the grid whose cell in the named column shows the value, made the current row as
    ''' a click on it does; Nothing when no row shows it.
    ''' </summary>
    Private Shared Function selectRow(pGrid As DataGridView, pColumn As String, pValue As String) As DataGridViewRow
        For Each lRow As DataGridViewRow In pGrid.Rows
            If CStr(lRow.Cells(pColumn).FormattedValue) = pValue Then
                pGrid.CurrentCell = lRow.Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                Return lRow
            End If
        Next
        Return Nothing
    End Function

    Private Shared Function rowText(pRow As DataGridViewRow, ParamArray pColumns As String()) As String
        If pRow Is Nothing Then Return Nothing
        Return String.Join("|", pColumns.Select(Function(c) CStr(pRow.Cells(c).FormattedValue)))
    End Function

    Private Shared Sub chooseState(pCombo As ComboBox, pState As StatusEnum)
        pCombo.SelectedIndex = pCombo.FindStringExact(EnumProvider.getBaseDataStateText(pState))
    End Sub

    ''' <summary>
    ''' A record added, changed and deleted in the form of the main window's item pItem, through its
    ''' navigator bar pBar: the add dialog filled by pAdd; the record clicked in the grid and its dialog,
    ''' opened by the bar's item pModify, filled by pChange; then deleted (confirmed). pSeen gets what
    ''' the grid shows of the record (pColumns, the first its key) and what pSql reads of it (@p0 the
    ''' key) after the add and after the change, then whether the grid still lists it. The questions
    ''' asked are returned.
    ''' </summary>
    Private Function addChangeAndDelete(Of TForm As Form, TDialog As Form)(pItem As DevComponents.DotNetBar.BaseItem, pBar As String, pGrid As String, pModify As String,
                                                                         pColumns As String(), pKey As String, pSql As String,
                                                                         pAdd As Action(Of TDialog), pChange As Action(Of TDialog), pSeen As List(Of String)) As List(Of String)
        Dim lMessages As New List(Of String)
        Using lBoxes = answerMessages(lMessages)
            drive(Of TForm)(Sub() click(pItem),
                Sub(pForm)
                    Dim lBar As ToolStrip = ctl(Of ToolStrip)(pForm, pBar)
                    Dim lGrid As DataGridView = ctl(Of DataGridView)(pForm, pGrid)
                    Dim lSee = Sub()
                                   pSeen.Add(rowText(selectRow(lGrid, pColumns(0), pKey), pColumns))
                                   pSeen.Add(CStr(_Main.scalar(pSql, pKey)))
                               End Sub
                    drive(Of TDialog)(Sub() click(lBar.Items("BindingNavigatorAddNewItem")), pAdd)
                    lSee()
                    drive(Of TDialog)(Sub() click(lBar.Items(pModify)), pChange)
                    lSee()
                    click(lBar.Items("BindingNavigatorDeleteItem"))
                    pSeen.Add(If(selectRow(lGrid, pColumns(0), pKey) Is Nothing, "gone", "listed"))
                    pForm.Close()
                End Sub)
        End Using
        Assert.Null(_Main.scalar(pSql, pKey))
        Return lMessages
    End Function

    <Fact>
    Public Sub ProviderIsAddedModifiedAndDeleted()
        _Main.loginAs("m13user", "pw13", "M13")
        Dim lSeen As New List(Of String)
        Dim lMessages = addChangeAndDelete(Of FrmProvider, FrmProviderModify)(_Main.mMainForm.mnu2Provider, "xArcProvidersBN", "DSSomsBaseB_ArcProvidersDataTableDataGridView",
            "DSSomsBaseB_ArcProvidersDataTableBindingNavigatorSaveItem", {"ProviderIDDataGridViewTextBoxColumn1", "DataGridViewTextBoxColumn2"}, "P13",
            "SELECT ProviderName FROM ArcProviders WHERE ProviderID = @p0",
            Sub(pDialog)
                ctl(Of TextBox)(pDialog, "ProviderIDTextBox").Text = "P13"
                ctl(Of TextBox)(pDialog, "ProviderNameTextBox").Text = "供应商M13"
                click(ctl(Of Button)(pDialog, "BtnOK"))
            End Sub,
            Sub(pDialog)
                ' Renamed and stopped: then it may be deleted.
                ctl(Of TextBox)(pDialog, "ProviderNameTextBox").Text = "供应商M13乙"
                chooseState(ctl(Of ComboBox)(pDialog, "cmbState"), StatusEnum.g_eInvalid)
                click(ctl(Of Button)(pDialog, "BtnOK"))
            End Sub, lSeen)
        Assert.Equal({"P13|供应商M13", "供应商M13", "P13|供应商M13乙", "供应商M13乙", "gone"}, lSeen)
        Assert.Equal({"确定要删除编号为：P13的记录吗？"}, lMessages)
    End Sub

    <Fact>
    Public Sub CustomerIsAddedModifiedAndDeleted()
        _Main.loginAs("m13user", "pw13", "M13")
        Dim lSeen As New List(Of String)
        Dim lMessages = addChangeAndDelete(Of FrmCustomer, FrmCustomerModify)(_Main.mMainForm.mnu2Client, "ArcCustomersBindingNavigator", "ArcCustomersDataGridView",
            "ArcCustomersBindingNavigatorSaveItem", {"DataGridViewTextBoxColumn1", "DataGridViewTextBoxColumn2"}, "C13",
            "SELECT CustomerName FROM ArcCustomers WHERE CustomerID = @p0",
            Sub(pDialog)
                typeInto(ctl(Of TextBox)(pDialog, "txtID"), "C13")
                typeInto(ctl(Of TextBox)(pDialog, "txtName"), "客户M13")
                ctl(Of ComboBox)(pDialog, "cmbCustomerType").SelectedIndex = 0
                click(ctl(Of Button)(pDialog, "BtnOK"))
            End Sub,
            Sub(pDialog)
                lSeen.Add(ctl(Of TextBox)(pDialog, "txtName").Text)
                typeInto(ctl(Of TextBox)(pDialog, "txtName"), "客户M13乙")
                chooseState(ctl(Of ComboBox)(pDialog, "cmbState"), StatusEnum.g_eInvalid)
                click(ctl(Of Button)(pDialog, "BtnOK"))
            End Sub, lSeen)
        Assert.Equal({"C13|客户M13", "客户M13", "客户M13", "C13|客户M13乙", "客户M13乙", "gone"}, lSeen)
        Assert.Equal({"真的要删除客户编号为C13的记录吗？"}, lMessages)
    End Sub

    ''' <summary>
    ''' A car: its ID, plate and driver typed into the entry lists enable OK; the modify dialog
    ''' shows what was stored.
    ''' </summary>
    <Fact>
    Public Sub CarIsAddedModifiedAndDeleted()
        _Main.loginAs("m13user", "pw13", "M13")
        Dim lSeen As New List(Of String)
        Dim lEntry = Function(pDialog As Form, pName As String) ctl(Of ComboBox)(ctl(Of Control)(pDialog, pName), "cmbList")
        Dim lMessages = addChangeAndDelete(Of FrmCarBase, FrmCarBaseModify)(_Main.mMainForm.mnu2Car, "ArcCarsBindingNavigator", "ArcCarsDataGridView",
            "ArcCarsBindingNavigatorSaveItem", {"DataGridViewTextBoxColumn1", "DataGridViewTextBoxColumn2", "DataGridViewTextBoxColumn3"}, "沪A13131",
            "SELECT trademark + '|' + ContactPerson FROM ArcCars WHERE CarID = @p0",
            Sub(pDialog)
                lEntry(pDialog, "lccCarID").Text = "沪A13131"
                lEntry(pDialog, "lccCarNo").Text = "解放"
                lEntry(pDialog, "lccMan").Text = "张三"
                click(ctl(Of Button)(pDialog, "btnOK"))
            End Sub,
            Sub(pDialog)
                lSeen.Add(String.Join("|", {"lccCarID", "lccCarNo", "lccMan"}.Select(Function(n) lEntry(pDialog, n).Text)))
                lEntry(pDialog, "lccMan").Text = "李四"
                chooseState(ctl(Of ComboBox)(pDialog, "cmbState"), StatusEnum.g_eInvalid)
                click(ctl(Of Button)(pDialog, "btnOK"))
            End Sub, lSeen)
        Assert.Equal({"沪A13131|解放|张三", "解放|张三", "沪A13131|解放|张三", "沪A13131|解放|李四", "解放|李四", "gone"}, lSeen)
        Assert.Equal({"确定要删除编号为：沪A13131　的记录吗？"}, lMessages)
    End Sub

    ''' <summary>
    ''' Text typed into a cell of the grid as the user types it: the cell clicked, edited, left.
    ''' </summary>
    Private Shared Sub typeIntoCell(pGrid As DataGridView, pRow As Integer, pColumn As String, pText As String)
        pGrid.CurrentCell = pGrid.Rows(pRow).Cells(pColumn)
        Assert.True(pGrid.BeginEdit(True))
        pGrid.EditingControl.Text = pText
        pGrid.EndEdit()
    End Sub

    ''' <summary>
    ''' Ships are added (a new row typed in), changed and deleted in the grid of the ship form and saved.
    ''' </summary>
    <Fact>
    Public Sub ShipIsAddedModifiedAndDeletedInTheGrid()
        _Main.loginAs("m13user", "pw13", "M13")
        Dim lSeen As New List(Of String)
        Dim lSql As String = "SELECT CAST(Tonnage AS nvarchar(20)) + '|' + Captain + '|' + CAST(State AS nvarchar(5)) FROM ArcShips WHERE ShipID = @p0"
        Dim lMessages As New List(Of String)
        Using lBoxes = answerMessages(lMessages), lDriver As New FormDriver(Of FrmShipBase)(
            Sub(pForm, pCount)
                Dim lGrid As DataGridView = ctl(Of DataGridView)(pForm, "xGrid")
                lSeen.Add(pForm.Text & ": " & String.Join(",", lGrid.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText)))
                click(ctl(Of Button)(pForm, "xAdd"))
                Dim lNew As Integer = lGrid.CurrentCell.RowIndex
                typeIntoCell(lGrid, lNew, "ShipID", "船M13")
                typeIntoCell(lGrid, lNew, "Tonnage", "1200")
                typeIntoCell(lGrid, lNew, "Captain", "王五")
                typeIntoCell(lGrid, lNew, "State", "1")
                click(ctl(Of Button)(pForm, "xSave"))
                lSeen.Add(CStr(_Main.scalar(lSql, "船M13")))
                ' The state shows as the other master-data lists show it.
                lSeen.Add(CStr(selectRow(lGrid, "ShipID", "船M13").Cells("State").FormattedValue))
                typeIntoCell(lGrid, selectRow(lGrid, "ShipID", "船M13").Index, "Captain", "赵六")
                click(ctl(Of Button)(pForm, "xSave"))
                lSeen.Add(CStr(_Main.scalar(lSql, "船M13")))
                ' The row chosen and deleted (the Delete key), then saved.
                selectRow(lGrid, "ShipID", "船M13").Selected = True
                GetType(DataGridView).GetMethod("ProcessDeleteKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lGrid, {Keys.Delete})
                click(ctl(Of Button)(pForm, "xSave"))
                lSeen.Add(If(selectRow(lGrid, "ShipID", "船M13") Is Nothing, "gone", "listed"))
                click(ctl(Of Button)(pForm, "xClose"))
            End Sub)
            click(_Main.mMainForm.mnu2Ship)
            Assert.Equal(1, lDriver.mCount)
        End Using
        Assert.Empty(lMessages)
        Assert.Equal({"船舶信息: 船舶编号,吨位,船长,船东,船东电话,备注,状态", "1200|王五|1", "正常使用", "1200|赵六|1", "gone"}, lSeen)
        Assert.Null(_Main.scalar(lSql, "船M13"))
    End Sub

    ''' <summary>
    ''' A train added from the main window's train item keeps the out-of-factory date chosen in its
    ''' dialog.
    ''' </summary>
    <Fact>
    Public Sub NewTrainKeepsItsChosenFactoryDate()
        _Main.loginAs("m13user", "pw13", "M13")
        drive(Of FrmTrainBase)(Sub() click(_Main.mMainForm.MenuItemTrain),
            Sub(pForm)
                drive(Of FrmTrainBaseModify)(Sub() click(ctl(Of ToolStrip)(pForm, "TrainBindingNavigator").Items("BindingNavigatorAddNewItem")),
                    Sub(pDialog)
                        typeInto(ctl(Of TextBox)(pDialog, "txtTrainCode"), "T30")
                        typeInto(ctl(Of TextBox)(pDialog, "txtContactPerson"), "司机M30")
                        typeInto(ctl(Of TextBox)(pDialog, "txtFactory"), "厂M30")
                        typeInto(ctl(Of TextBox)(pDialog, "txtOwner"), "车主M30")
                        ctl(Of DateTimePicker)(pDialog, "dtpOutFactory").Value = New Date(2001, 2, 3)
                        click(ctl(Of Button)(pDialog, "btnOK"))
                    End Sub)
                pForm.Close()
            End Sub)
        Assert.Equal(New Date(2001, 2, 3), CDate(_Main.scalar("SELECT createTime FROM ArcTrain WHERE trainCode = @p0", "T30")).Date)
    End Sub
End Class
