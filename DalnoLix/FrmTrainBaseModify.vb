' Edits a train record held in TrainInformation, either filling in a new row or changing an
' existing one, as chosen by needToDo. The caller sets both properties before showing the form. On
' load the state list is filled and, for update, the fields are copied from the row and the code
' box is locked. OK validates the inputs, writes each field back into the same row object, stamps
' the update time and current user code, and closes with DialogResult.OK. The form itself does not
' persist the row.
Imports MyHub.ExcelModel

Public Class FrmTrainBaseModify
    Dim trainInfo As ArcTrain.ArcTrainRow
    Dim m_dotype As DoType

    Public Property needToDo() As DoType
        Get
            Return m_dotype
        End Get
        Set(ByVal value As DoType)
            m_dotype = value
        End Set
    End Property

    Public Property TrainInformation() As ArcTrain.ArcTrainRow
        Get
            Return trainInfo
        End Get
        Set(ByVal value As ArcTrain.ArcTrainRow)
            trainInfo = value
        End Set
    End Property

    Private Sub FrmTrainBaseModify_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' loadSelect must run before DataBind so that cmbState already has items when the stored
        ' state is looked up.
        loadSelect()
        If needToDo = DoType.update Then
            ' Locking the code on update means btnOK writes the row's existing train code back
            ' unchanged.
            txtTrainCode.Enabled = False
            DataBind()
        End If
    End Sub

    Private Sub loadSelect()
        Dim selectLoader As New ClsLoadSelect(Of ListControl)
        selectLoader.LoadArcState(cmbState)
    End Sub

    Private Sub DataBind()
        txtTrainCode.Text = trainInfo.trainCode
        txtContactPerson.Text = trainInfo.ContactPerson
        txtFactory.Text = trainInfo.factory
        txtOwner.Text = trainInfo.owner
        txtRemark.Text = trainInfo.strRemark
        NumUDWeightCarry.Value = trainInfo.weightCarry
        NumUDWeightSelf.Value = trainInfo.weightSelf
        dtpOutFactory.Value = trainInfo.createTime
        dtpRepairTime.Value = trainInfo.dteRepair1
        Dim xBAdapter As New ComboBoxAdapter(cmbState)
        ' Selects the combo item matching the row's State, which only works once loadSelect has
        ' filled cmbState.
        xBAdapter.SearchByItemData3(trainInfo.State)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The row is only written when every check passes; otherwise the dialog stays open and the
        ' row keeps its old values.
        If checkInfoBeforeDo() Then
            trainInfo.trainCode = txtTrainCode.Text
            trainInfo.ContactPerson = txtContactPerson.Text
            trainInfo.factory = txtFactory.Text
            trainInfo.owner = txtOwner.Text

            trainInfo.strRemark = txtRemark.Text
            trainInfo.weightCarry = CDec(NumUDWeightCarry.Value.ToString())
            trainInfo.weightSelf = NumUDWeightSelf.Value
            trainInfo.dteRepair1 = dtpRepairTime.Value
            trainInfo.createTime = dtpOutFactory.Value
            trainInfo.State = CShort(cmbState.SelectedValue)
            ' On add the factory date just copied is kept; the update time is stamped, as on update.
            If needToDo = DoType.add Then
                trainInfo.updateTime = DateTime.Now
            ElseIf needToDo = DoType.update Then
                trainInfo.updateTime = DateTime.Now
            End If
            ' Both add and update record the logged-in user's code on the row.
            trainInfo.userCode = MyHub.mBase.user.code
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Function checkInfoBeforeDo() As Boolean
        Dim strErr As String = ""
        ' The checks run in order and only the first failure is shown; for example, an empty code
        ' and an empty owner report just the code message.
        If txtTrainCode.Text = "" Then
            strErr = " 火车编号　不能为空 "
        ElseIf txtContactPerson.Text = "" Then
            strErr = " 驾驶员 不能为空"
        ElseIf txtFactory.Text = "" Then
            strErr = " 生产厂家 不能为空"
        ElseIf txtOwner.Text = "" Then
            strErr = " 所有者 不能为空"
        ElseIf NumUDWeightCarry.Value > 9999999999D Then
            strErr = " 载重 超过最大值 "
        ElseIf NumUDWeightSelf.Value > 9999999999D Then
            strErr = " 自重 超过最大值"
        End If
        If strErr = "" Then
            Return True
        End If
        MessageBox.Show(strErr, "信息遗漏", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return False
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel closes the dialog without changing any field of the row.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
