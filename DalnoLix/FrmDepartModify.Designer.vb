<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDepartModify
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.Label_xDeptName = New System.Windows.Forms.Label
        Me.Label_xDeptName.AutoSize = True
        Me.Label_xDeptName.Location = New System.Drawing.Point(15, 23)
        Me.Label_xDeptName.Name = "Label_xDeptName"
        Me.Label_xDeptName.Text = "岗位名称:"
        Me.xDeptName = New System.Windows.Forms.TextBox
        Me.xDeptName.Location = New System.Drawing.Point(110, 20)
        Me.xDeptName.Name = "xDeptName"
        Me.xDeptName.TabIndex = 0
        Me.xDeptName.Size = New System.Drawing.Size(290, 21)
        Me.Label_xContactName = New System.Windows.Forms.Label
        Me.Label_xContactName.AutoSize = True
        Me.Label_xContactName.Location = New System.Drawing.Point(15, 56)
        Me.Label_xContactName.Name = "Label_xContactName"
        Me.Label_xContactName.Text = "联系人:"
        Me.xContactName = New System.Windows.Forms.TextBox
        Me.xContactName.Location = New System.Drawing.Point(110, 53)
        Me.xContactName.Name = "xContactName"
        Me.xContactName.TabIndex = 1
        Me.xContactName.Size = New System.Drawing.Size(290, 21)
        Me.Label_xPhone = New System.Windows.Forms.Label
        Me.Label_xPhone.AutoSize = True
        Me.Label_xPhone.Location = New System.Drawing.Point(15, 89)
        Me.Label_xPhone.Name = "Label_xPhone"
        Me.Label_xPhone.Text = "手机号码:"
        Me.xPhone = New System.Windows.Forms.TextBox
        Me.xPhone.Location = New System.Drawing.Point(110, 86)
        Me.xPhone.Name = "xPhone"
        Me.xPhone.TabIndex = 2
        Me.xPhone.Size = New System.Drawing.Size(290, 21)
        Me.Label_xState = New System.Windows.Forms.Label
        Me.Label_xState.AutoSize = True
        Me.Label_xState.Location = New System.Drawing.Point(15, 122)
        Me.Label_xState.Name = "Label_xState"
        Me.Label_xState.Text = "状态:"
        Me.xState = New System.Windows.Forms.ComboBox
        Me.xState.Location = New System.Drawing.Point(110, 119)
        Me.xState.Name = "xState"
        Me.xState.TabIndex = 3
        Me.xState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xState.Size = New System.Drawing.Size(290, 21)
        Me.Label_xRemark = New System.Windows.Forms.Label
        Me.Label_xRemark.AutoSize = True
        Me.Label_xRemark.Location = New System.Drawing.Point(15, 155)
        Me.Label_xRemark.Name = "Label_xRemark"
        Me.Label_xRemark.Text = "备注:"
        Me.xRemark = New System.Windows.Forms.TextBox
        Me.xRemark.Location = New System.Drawing.Point(110, 152)
        Me.xRemark.Name = "xRemark"
        Me.xRemark.TabIndex = 4
        Me.xRemark.Multiline = True
        Me.xRemark.Size = New System.Drawing.Size(290, 60)
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnOK.Location = New System.Drawing.Point(235, 234)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 20
        Me.btnOK.Text = "确定"
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnCancel.Location = New System.Drawing.Point(320, 234)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 21
        Me.btnCancel.Text = "取消"
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel

        Me.ClientSize = New System.Drawing.Size(420, 272)
        Me.Controls.Add(Me.Label_xDeptName)
        Me.Controls.Add(Me.xDeptName)
        Me.Controls.Add(Me.Label_xContactName)
        Me.Controls.Add(Me.xContactName)
        Me.Controls.Add(Me.Label_xPhone)
        Me.Controls.Add(Me.xPhone)
        Me.Controls.Add(Me.Label_xState)
        Me.Controls.Add(Me.xState)
        Me.Controls.Add(Me.Label_xRemark)
        Me.Controls.Add(Me.xRemark)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDepartModify"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "岗位资料"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Label_xDeptName As System.Windows.Forms.Label
    Friend WithEvents xDeptName As System.Windows.Forms.TextBox
    Friend WithEvents Label_xContactName As System.Windows.Forms.Label
    Friend WithEvents xContactName As System.Windows.Forms.TextBox
    Friend WithEvents Label_xPhone As System.Windows.Forms.Label
    Friend WithEvents xPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label_xState As System.Windows.Forms.Label
    Friend WithEvents xState As System.Windows.Forms.ComboBox
    Friend WithEvents Label_xRemark As System.Windows.Forms.Label
    Friend WithEvents xRemark As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
