' Edits a single provider row in a dialog. The caller must set rowData before showing the form.
' Load fills the controls from the row, or defaults for a new row, then hands the controls to
' FormDeck, whose valueChange event re-checks whether OK may be enabled. OK writes the control
' values back into the same row object and closes with DialogResult.OK, while Cancel closes
' without touching the row. The _loaded flag keeps that check inert until Load has finished.
Imports DalnoLix.DSArcProviders
Public Class FrmProviderModify
    Private m_rowData As ArcProvidersRow
    Private m_change As Boolean
    Private WithEvents myDeck As FormDeck
    ''' <summary>
    ''' Stays False while showValue and BoxControl fill the controls, so checkcontrol leaves OK
    ''' disabled during loading.
    ''' </summary>
    Private _loaded As Boolean = False
    Public Sub New()
        InitializeComponent()
    End Sub
    Public Property rowData As ArcProvidersRow
        Get
            Return m_rowData
        End Get
        Set(ByVal value As ArcProvidersRow)
            m_rowData = value
        End Set
    End Property
    ''' <summary>
    ''' Called after showValue, so the row's values are already in the controls when they are
    ''' registered. The second argument sets a type per control, and TaxidTextBox is the only one
    ''' registered as Single.
    ''' </summary>
    Private Function BoxControl() As Boolean
        myDeck = New FormDeck(MyHub.mBase)
        With myDeck
            .BoxForm(Me)
            .AddControl(ProviderIDTextBox, VariantType.String, Nothing)
            .AddControl(ProviderNameTextBox, VariantType.String, Nothing)
            .AddControl(ProvidershortnameTextBox, VariantType.String, Nothing)
            .AddControl(PasswordTextBox, VariantType.String, Nothing)
            .AddControl(AddressTextBox, VariantType.String, Nothing)
            .AddControl(TelnoTextBox, VariantType.String, Nothing)
            .AddControl(PostcodeTextBox, VariantType.String, Nothing)
            .AddControl(ContactpersonTextBox, VariantType.String, Nothing)
            .AddControl(EmailTextBox, VariantType.String, Nothing)
            .AddControl(OtherContactModeTextBox, VariantType.String, Nothing)
            .AddControl(BanknameTextBox, VariantType.String, Nothing)
            .AddControl(BankaccountTextBox, VariantType.String, Nothing)
            .AddControl(BusinessregidTextBox, VariantType.String, Nothing)
            .AddControl(TaxregidTextBox, VariantType.String, Nothing)
            .AddControl(TaxidTextBox, VariantType.Single, Nothing)
            .AddControl(RemarkTextBox, VariantType.String, Nothing)
            .AddControl(cmbState, VariantType.String, Nothing)
        End With
        Return True
    End Function
    ''' <summary>
    ''' Raised by FormDeck for a registered control. It marks the form as edited and re-evaluates
    ''' OK.
    ''' </summary>
    Private Sub myDeck_valueChange(ByVal changeObject As System.Windows.Forms.Control) Handles myDeck.valueChange
        m_change = True
        checkcontrol()
    End Sub
    ''' <summary>
    ''' Disables OK first, so it stays off before loading ends and whenever the ID is empty or no
    ''' state is selected. For example, ID "P01" with a state chosen enables it. And evaluates both
    ''' sides, and Len on a Nothing SelectedValue gives 0.
    ''' </summary>
    Private Sub checkcontrol()
        Me.BtnOK.Enabled = False
        If _loaded = False Then Exit Sub
        If (Len(ProviderIDTextBox.Text) > 0) And Len(cmbState.SelectedValue) > 0 Then
            Me.BtnOK.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' A new row gets an editable ID, the g_eNatural state and a validity span from now to one year
    ''' later. An existing row has its ID locked and every field copied in. A null begin or end time
    ''' leaves that picker at its current value.
    ''' </summary>
    Private Function showValue() As Boolean
        Dim loadMethod As ClsLoadSelect(Of ComboBox) = New ClsLoadSelect(Of ComboBox)
        Dim xBAdapter As ComboBoxAdapter = New ComboBoxAdapter(cmbState)
        loadMethod.LoadArcState(cmbState)
        ' A Detached row has not yet been added to a table, which is how a new provider is told
        ' apart from an existing one.
        If rowData.RowState = DataRowState.Detached Then
            '新增
            ProviderIDTextBox.Enabled = True

            xBAdapter.SearchByItemData3(StatusEnum.g_eNatural)
            xBegin.Value = Date.Now
            xEnd.Value = Date.Now.AddYears(1)

        Else
            ProviderIDTextBox.Enabled = False
            ProviderIDTextBox.BackColor = Color.Silver
            ProviderIDTextBox.ForeColor = Color.Black

            ProviderIDTextBox.Text = rowData.ProviderID
            ProviderNameTextBox.Text = rowData.ProviderName
            ProvidershortnameTextBox.Text = rowData.Providershortname
            PasswordTextBox.Text = rowData.Password
            AddressTextBox.Text = rowData.Address
            TelnoTextBox.Text = rowData.Telno
            PostcodeTextBox.Text = rowData.Postcode
            ContactpersonTextBox.Text = rowData.Contactperson
            BanknameTextBox.Text = rowData.Bankname
            BankaccountTextBox.Text = rowData.Bankaccount
            TaxregidTextBox.Text = rowData.Taxregid
            TaxidTextBox.Text = rowData.Taxid
            RemarkTextBox.Text = rowData.Remark
            OtherContactModeTextBox.Text = rowData.OtherContactMode
            EmailTextBox.Text = rowData.Email
            BusinessregidTextBox.Text = rowData.Businessregid
            xBAdapter = New ComboBoxAdapter(cmbState)
            xBAdapter.SearchByItemData3(rowData.State)
            If Not rowData.IsfBeginTimeNull Then xBegin.Value = rowData.fBeginTime
            If Not rowData.IsfEndTimeNull Then xEnd.Value = rowData.fEndTime
        End If


        Return True
    End Function
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Dim rowDataTemp As ArcProvidersRow
        rowDataTemp = Me.rowData
        ' Only a new row takes its key from the textbox. An existing row keeps its ProviderID,
        ' matching the locked textbox.
        If rowData.RowState = DataRowState.Detached Then rowDataTemp.ProviderID = ProviderIDTextBox.Text

        rowDataTemp.ProviderName = ProviderNameTextBox.Text
        rowDataTemp.Providershortname = ProvidershortnameTextBox.Text
        rowDataTemp.Postcode = PostcodeTextBox.Text
        rowDataTemp.Password = PasswordTextBox.Text
        rowDataTemp.Address = AddressTextBox.Text
        rowDataTemp.Telno = TelnoTextBox.Text


        rowDataTemp.Postcode = PostcodeTextBox.Text

        rowDataTemp.Email = EmailTextBox.Text
        rowDataTemp.OtherContactMode = OtherContactModeTextBox.Text

        rowDataTemp.Businessregid = BusinessregidTextBox.Text
        rowDataTemp.Contactperson = ContactpersonTextBox.Text
        rowDataTemp.Taxregid = TaxregidTextBox.Text
        rowDataTemp.Taxid = TaxidTextBox.Text
        rowDataTemp.Remark = RemarkTextBox.Text
        ' OK is enabled only when SelectedValue has a non-zero length, so a value is present to
        ' convert to a byte here.
        rowDataTemp.State = CByte(cmbState.SelectedValue)
        rowDataTemp.Bankaccount = BankaccountTextBox.Text
        rowDataTemp.Bankname = BanknameTextBox.Text
        ' Stamps the current Windows user name and time on every save, whether the row is new or
        ' edited.
        rowDataTemp.Operatorid = My.User.Name
        rowDataTemp.Operatetime = Date.Now
        rowDataTemp.fBeginTime = xBegin.Value
        rowDataTemp.fEndTime = xEnd.Value
        ' On a modal form this closes the dialog, and the caller receives OK with the row already
        ' updated in place.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' checkcontrol runs while _loaded is still False, so OK starts disabled until a later change
    ''' or date edit calls it again.
    ''' </summary>
    Private Sub FrmProviderModify_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        showValue()
        BoxControl()
        checkcontrol()
        _loaded = True
    End Sub

    ''' <summary>
    ''' Date edits made during loading are ignored. After loading they re-check OK like any other
    ''' change.
    ''' </summary>
    Private Sub xBegin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xBegin.ValueChanged
        If _loaded Then
            checkcontrol()
        End If
    End Sub

    Private Sub xEnd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xEnd.ValueChanged
        If _loaded Then

            checkcontrol()
        End If
    End Sub
End Class
