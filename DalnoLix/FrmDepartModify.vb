''' <summary>
''' 岗位的新增/修改. The caller sets mDepartment before showing the dialog; OK writes the fields
''' back into it.
''' </summary>
Public Class FrmDepartModify
    Public Property mDepartment As Department

    Private Sub FrmDepartModify_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim lLoader As New ClsLoadSelect(Of ComboBox)
        lLoader.LoadArcState(xState)
        If mDepartment Is Nothing Then Return
        xDeptName.Text = mDepartment.fDeptName
        xContactName.Text = mDepartment.fContactName
        xPhone.Text = mDepartment.fPhone
        xRemark.Text = mDepartment.fRemark
        xState.SelectedValue = mDepartment.fState
        ' The name is the key users refer to, so it is fixed once the position is saved.
        xDeptName.Enabled = mDepartment.mRowState = DataRowState.Detached
        checkControl(Me, e)
    End Sub

    Private Sub checkControl(sender As Object, e As EventArgs) Handles xDeptName.TextChanged, xState.SelectedIndexChanged
        btnOK.Enabled = xDeptName.Text.Trim.Length > 0 AndAlso xState.SelectedIndex >= 0
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        With mDepartment
            .fDeptName = xDeptName.Text.Trim
            .fContactName = xContactName.Text
            .fPhone = xPhone.Text
            .fRemark = xRemark.Text
            .fState = CType(xState.SelectedValue, StatusEnum)
        End With
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
