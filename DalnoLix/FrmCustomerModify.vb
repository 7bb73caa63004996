Imports Lorvinix.Remoting

Public Class FrmCustomerModify

    ''' <summary>
    ''' Row being edited, which the caller must assign before the form loads. A Detached row is
    ''' treated as a new customer; any other state as an existing one.
    ''' </summary>
    Private m_rowdata As Soms_CustomerDataSet1.ArcCustomersRow
    ''' <summary>
    ''' Set to True whenever a registered control reports a value change.
    ''' </summary>
    Private m_change As Boolean

    Property rowData() As Soms_CustomerDataSet1.ArcCustomersRow
        Get
            Return m_rowdata
        End Get
        Set(ByVal value As Soms_CustomerDataSet1.ArcCustomersRow)
            m_rowdata = value
        End Set
    End Property
    ''' <summary>
    ''' Declared WithEvents so that its valueChange event reaches mydeck_valueChange. It stays
    ''' Nothing until boxcontrol runs.
    ''' </summary>
    Private WithEvents mydeck As FormDeck
    ''' <summary>
    ''' 表单控件登记
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function boxcontrol() As Boolean
        ' Registers the editable text boxes and both combo boxes with the deck. txtPassword is not
        ' registered, so editing it alone does not re-run checkcontrol.
        mydeck = New FormDeck(mBase)
        With mydeck
            .BoxForm(Me)
            .AddControl(txtID, VariantType.String, Nothing)
            .AddControl(txtName, VariantType.String, Nothing)
            .AddControl(txtShortName, VariantType.String, Nothing)
            .AddControl(txtAddress, VariantType.String, Nothing)
            .AddControl(txtPostcode, VariantType.String, Nothing)
            .AddControl(txtTaxregID, VariantType.String, Nothing)
            .AddControl(txtPhone, VariantType.String, Nothing)
            .AddControl(txtContactPerson, VariantType.String, Nothing)

            .AddControl(txtBank, VariantType.String, Nothing)
            .AddControl(txtBankAccount, VariantType.String, Nothing)
            .AddControl(txtBusinessRegID, VariantType.String, Nothing)
            .AddControl(txtTaxID, VariantType.String, Nothing)
            .AddControl(txtRemark, VariantType.String, Nothing)
            .AddControl(txtEmail, VariantType.String, Nothing)
            .AddControl(cmbState, VariantType.String, Nothing)

            .AddControl(cmbCustomerType, VariantType.String, Nothing)

        End With
        Return True
    End Function

    ''' <summary>
    ''' Each reported change re-evaluates whether the OK button may be enabled.
    ''' </summary>
    Private Sub mydeck_valueChange(ByVal changeObject As System.Windows.Forms.Control) Handles mydeck.valueChange
        m_change = True
        Call checkcontrol()
    End Sub

    ''' <summary>
    ''' 确认客户修改
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        ' Copies every field from the controls back into rowData. Nothing is written to a table or
        ' database here; the caller receives the updated row through the OK dialog result.
        With Me.rowData
            If Me.rowData.RowState = DataRowState.Detached Then
                .CustomerID = txtID.Text
            End If
            .Password = txtPassword.Text
            .CustomerID = Me.txtID.Text
            .CustomerName = Me.txtName.Text
            ' SelectedValue is converted to Integer; CInt of Nothing yields 0.
            .CustomerType = CInt(Me.cmbCustomerType.SelectedValue)
            .State = CInt(Me.cmbState.SelectedValue)
            .Taxid = txtTaxID.Text
            .Taxregid = Me.txtTaxregID.Text
            .Telno = txtPhone.Text
            .Bankaccount = txtBankAccount.Text
            .Bankname = txtBank.Text

            .Address = Me.txtAddress.Text
            .Businessregid = Me.txtBusinessRegID.Text
            .Email = Me.txtEmail.Text
            .Remark = Me.txtRemark.Text
            .Postcode = Me.txtPostcode.Text
            .CustomerShortName = Me.txtShortName.Text
            .Contactperson = txtContactPerson.Text

            ' Stamps the row with the current user name and the local time of the save.
            .Operatorid = My.User.Name
            .Operatetime = Date.Now
            DialogResult = Windows.Forms.DialogResult.OK
        End With
        DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' 控制保存按钮可用性
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub checkcontrol()
        ' Starts disabled and enables only when ID, state text, customer type text and name are
        ' all non-empty. For example, ID "C001" with an empty name leaves OK disabled.
        BtnOK.Enabled = False
        If Len(txtID.Text) > 0 And Len(cmbState.Text) > 0 And Len(cmbCustomerType.Text) > 0 And Len(txtName.Text) > 0 Then
            BtnOK.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' 初始化下拉选择框
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>加载‘state’下拉列表选择框，如果是客户修改，显示的客户资料</remarks>
    Private Function loadselect() As Boolean
        ' The combo boxes are filled first, so that SearchByItemData3 can find a matching item
        ' among the loaded entries.
        Dim m As New ClsLoadSelect(Of System.Windows.Forms.ComboBox)
        Dim m1 As New ClsLoadSelect(Of System.Windows.Forms.ComboBox)
        Dim comboAdp As New ComboBoxAdapter(cmbState)
        ''载入状态数据
        m.LoadArcState(cmbState)
        m1.loadCustomerType(cmbCustomerType)

        ' For a new row, state is preselected to g_eNatural and the other fields stay empty.
        If rowData.RowState = DataRowState.Detached Then
            '' '新增
            comboAdp.SearchByItemData3(StatusEnum.g_eNatural)

        Else
            ' The ID is locked when editing an existing row, so that the row's key cannot be
            ' changed through this form.
            Me.txtID.Enabled = False
            Me.txtID.Text = rowData.CustomerID
            Me.txtName.Text = rowData.CustomerName
            Me.txtShortName.Text = rowData.CustomerShortName
            Me.txtContactPerson.Text = rowData.Contactperson
            Me.txtAddress.Text = rowData.Address
            Me.txtPostcode.Text = rowData.Postcode
            Me.txtTaxregID.Text = rowData.Taxregid
            Me.txtPhone.Text = rowData.Telno
            Me.txtPassword.Text = rowData.Password
            Me.txtBank.Text = rowData.Bankname
            Me.txtBusinessRegID.Text = rowData.Businessregid
            Me.txtBankAccount.Text = rowData.Bankaccount
            Me.txtRemark.Text = rowData.Remark
            Me.txtTaxID.Text = rowData.Taxid
            Me.txtEmail.Text = rowData.Email
            Me.cmbState.Text = CStr(rowData.State)
            Me.cmbCustomerType.Text = CStr(rowData.CustomerType)
            ' A fresh adapter is built for each combo box, and the item whose data matches the
            ' stored value is selected. This replaces the plain text assigned just above.
            comboAdp = New ComboBoxAdapter(cmbCustomerType)
            comboAdp.SearchByItemData3(rowData.CustomerType)
            comboAdp = New ComboBoxAdapter(cmbState)
            comboAdp.SearchByItemData3(rowData.State)
        End If
        Return True
    End Function


    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' loadselect fills the controls before boxcontrol creates mydeck, so loading values raises no
    ''' valueChange. checkcontrol runs once so that OK already reflects the loaded data, for example
    ''' disabled for a new empty customer.
    ''' </summary>
    Private Sub FrmCustomerModify_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call loadselect()
        Call checkcontrol()
        Call boxcontrol()
    End Sub
End Class
