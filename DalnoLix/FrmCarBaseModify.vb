''' <summary>
''' Edits one car record held in carData, which must be set before the form loads because Load reads
''' its RowState. On Load, the state and goods lists are filled. A detached row is treated as a new
''' entry, with the car ID editable and the state preset. Any other row has its fields copied into
''' the controls. Each edit reruns the check that enables OK, and OK writes the controls back into
''' the row and closes with DialogResult.OK.
''' </summary>
Public Class FrmCarBaseModify
  Private WithEvents myDeck As FormDeck
  Private m_change As Boolean

#Region "属性"
  Private m_dataRow As Car.ArcCarsRow
  Property carData() As Car.ArcCarsRow
    Get
      Return m_dataRow
    End Get
    Set(ByVal value As Car.ArcCarsRow)
      m_dataRow = value
    End Set
  End Property
#End Region

#Region "函数"
  Private Function BoxControl() As Boolean
    Return True
  End Function
  Private Function LoadSelect() As Boolean
    Dim result As Boolean

    Dim loadMethod As New ClsLoadSelect(Of ComboBox)()
    Dim loader As New DBLoadProxy()

    Dim cmbAdapterState As New ComboBoxAdapter(Me.cmbState)
    loadMethod.LoadArcState(Me.cmbState)
    loader.LoadGoods(StatusEnum.g_eNatural, Me.cmbGoods)

    ' The ID box is enabled only for a detached row, matching btnOK_Click, which writes CarID only
    ' in that case.
    lccCarID.Enabled = False
    If carData.RowState = DataRowState.Detached Then
      lccCarID.Enabled = True
      cmbState.SelectedIndex = cmbState.Items.IndexOf(New ValueObject(EnumProvider.getBaseDataStateText(StatusEnum.g_eNatural), StatusEnum.g_eNatural))
    Else
      lccCarID.Text = carData.CarID
      lccCarNo.Text = carData.trademark
      lccMan.Text = carData.ContactPerson
      lccPhone.Text = carData.Phone
      lccInc.Text = carData.Inc
      numMax.Value = carData.MaxNum
      txtRemark.Text = carData.Remark
      cmbGoods.Text = carData.GoodsID
      cmbAdapterState.SearchByItemData3(carData.State)
    End If

    result = True

    Return result
  End Function

#End Region

#Region "事件"
  Private Sub CarBaseDataModify_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    LoadSelect()
    BoxControl()

    ' Passing Me as the sender disables OK and returns early, so the dialog opens with OK off
    ' until the user edits something, even when a loaded row is already complete.
    valueChanged(Me, System.EventArgs.Empty)
  End Sub

  Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
    With carData
      ' An existing row keeps its CarID; only a new row takes the typed one.
      If carData.RowState = DataRowState.Detached Then
        .CarID = lccCarID.Text
      End If
      .trademark = lccCarNo.Text
      .ContactPerson = lccMan.Text
      .Phone = lccPhone.Text
      .Inc = lccInc.Text
      .GoodsID = cmbGoods.SelectedValue
      .State = CByte(cmbState.SelectedValue)
      .Remark = txtRemark.Text
      .MaxNum = CSng(numMax.Value)
      .Operatorid = My.User.Name
      .Operatetime = System.DateTime.Now
      Me.DialogResult = DialogResult.OK
    End With


  End Sub

  Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
    Me.DialogResult = DialogResult.Cancel
  End Sub
  Private Sub valueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lccCarID.changed, _
  lccCarNo.changed, _
  lccInc.changed, _
  lccMan.changed, _
  lccPhone.changed, _
  numMax.ValueChanged, _
  cmbGoods.SelectedIndexChanged, _
  cmbState.SelectedIndexChanged, _
  txtRemark.TextChanged
    ' OK is switched off first, so it stays off unless every check below passes, including when
    ' nothing is selected in cmbState.
    btnOK.Enabled = False
    If sender.Equals(Me) Then Exit Sub

    If Len(lccCarID.Text) > 0 AndAlso _
        Len(lccCarNo.Text) > 0 AndAlso _
        Len(lccMan.Text) > 0 AndAlso _
        cmbState.SelectedIndex >= 0 Then
      btnOK.Enabled = True
    End If
  End Sub
#End Region

End Class
