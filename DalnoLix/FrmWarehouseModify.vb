''' <summary>
''' 罐区基础数据修改
''' </summary>
Public Class FrmWarehouseModify
    ''' <summary>
    ''' 罐区行
    ''' </summary>
    Private m_rowData As Soms_WarehouseDataSet1.ArcWarehousesRow
    ''' <summary>
    ''' Starts False and is set True by the first valueChange from myDeck; nothing in this form
    ''' resets it, so OK stays disabled until the user edits a registered control.
    ''' </summary>
    Private m_change As Boolean
    Private WithEvents myDeck As FormDeck
    ''' <summary>
    ''' 罐区行
    ''' </summary>
    ''' <returns>Soms_WarehouseDataSet1.ArcWarehousesRow</returns>
    Public Property rowData() As Soms_WarehouseDataSet1.ArcWarehousesRow
        Get
            Return m_rowData
        End Get
        Set(ByVal value As Soms_WarehouseDataSet1.ArcWarehousesRow)
            m_rowData = value
        End Set
    End Property
    ''' <summary>
    ''' myDeck raises this for the controls registered in boxcontro; it marks the form as edited and
    ''' then re-checks whether OK may be enabled.
    ''' </summary>
    Private Sub mydeck_valueChange(ByVal changeObject As System.Windows.Forms.Control) Handles myDeck.valueChange
        m_change = True
        checkcontrol()
    End Sub
    Private Sub checkcontrol()
        ' OK is disabled first and re-enabled only when the ID and state text are both non-empty
        ' and an edit has happened; editing only the remark while the ID is empty leaves it
        ' disabled.
        BtnOK.Enabled = False
        If Len(WarehouseIDTextBox.Text) > 0 And Len(cmbstate.Text) > 0 And m_change Then
            BtnOK.Enabled = True
        End If
    End Sub
    Private Function boxcontro() As Boolean
        myDeck = New FormDeck(MyHub.mBase)
        With myDeck
            .BoxForm(Me)
            .AddControl(WarehouseIDTextBox, VariantType.String, Nothing)
            .AddControl(WarehouseNameTextBox, VariantType.String, Nothing)
            .AddControl(AddressTextBox, VariantType.String, Nothing)
            .AddControl(TelnoTextBox, VariantType.String, Nothing)
            .AddControl(FaxnumberTextBox, VariantType.String, Nothing)
            .AddControl(ManageridTextBox, VariantType.String, Nothing)
            .AddControl(RemarkTextBox, VariantType.String, Nothing)
            .AddControl(cmbstate, VariantType.String, Nothing)
        End With
        Return True
    End Function

    Private Sub FrmWarehouseModify_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The order matters: register the controls with the deck, then fill them from rowData,
        ' then set the initial OK state.
        boxcontro()
        LoadSelect()
        checkcontrol()
    End Sub

    ''' <summary>
    ''' 确定并退出
    ''' </summary>
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        With rowData
            ' A Detached row is a new row that is not yet in a table, so only then is the key
            ' written; for existing rows the ID box is locked.
            If rowData.RowState = DataRowState.Detached Then
                .WarehouseID = WarehouseIDTextBox.Text
            End If
            .Address = AddressTextBox.Text
            .WarehouseName = WarehouseNameTextBox.Text
            .Telno = TelnoTextBox.Text
            ' The stored state is the combobox's selected value converted to Byte.
            .State = CByte(cmbstate.SelectedValue)
            .Remark = RemarkTextBox.Text
            .Managerid = ManageridTextBox.Text
            ' Audit fields are stamped with the current time and the logged-in user's code on
            ' every confirm.
            .Operatetime = Date.Now
            .Operatorid = MyHub.mBase.user.code
            .Faxnumber = FaxnumberTextBox.Text
            DialogResult = Windows.Forms.DialogResult.OK
        End With
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    ''' <summary>
    ''' 读下拉数据集
    ''' </summary>
    Private Function LoadSelect() As Boolean
        Dim loadMethod As New ClsLoadSelect(Of ComboBox)
        Dim mycms1 As New ComboBoxAdapter(Me.cmbstate)
        loadMethod.LoadArcState(Me.cmbstate)
        ' For a new row the ID is editable and the state defaults to g_eNatural; otherwise each
        ' field is copied from the row and the ID is locked.
        If rowData.RowState = DataRowState.Detached Then
            WarehouseIDTextBox.Enabled = True
            mycms1.SearchByItemData3(StatusEnum.g_eNatural)
        Else
            WarehouseIDTextBox.Enabled = False
            WarehouseIDTextBox.Text = rowData.WarehouseID
            FaxnumberTextBox.Text = rowData.Faxnumber
            ManageridTextBox.Text = rowData.Managerid
            RemarkTextBox.Text = rowData.Remark
            AddressTextBox.Text = rowData.Address
            WarehouseNameTextBox.Text = rowData.WarehouseName
            TelnoTextBox.Text = rowData.Telno
            ' Selects the combobox item that matches the stored state.
            mycms1.SearchByItemData3(rowData.State)
        End If
        Return True
    End Function

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Cancel leaves rowData untouched.
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
