<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAttachDB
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
        Me.Label_txtDBFile = New System.Windows.Forms.Label
        Me.Label_txtDBFile.AutoSize = True
        Me.Label_txtDBFile.Location = New System.Drawing.Point(15, 23)
        Me.Label_txtDBFile.Name = "Label_txtDBFile"
        Me.Label_txtDBFile.Text = "数据文件:"
        Me.txtDBFile = New System.Windows.Forms.TextBox
        Me.txtDBFile.Location = New System.Drawing.Point(110, 20)
        Me.txtDBFile.Name = "txtDBFile"
        Me.txtDBFile.TabIndex = 0
        Me.txtDBFile.Size = New System.Drawing.Size(340, 21)
        Me.Label_txtLogFile = New System.Windows.Forms.Label
        Me.Label_txtLogFile.AutoSize = True
        Me.Label_txtLogFile.Location = New System.Drawing.Point(15, 56)
        Me.Label_txtLogFile.Name = "Label_txtLogFile"
        Me.Label_txtLogFile.Text = "日志文件:"
        Me.txtLogFile = New System.Windows.Forms.TextBox
        Me.txtLogFile.Location = New System.Drawing.Point(110, 53)
        Me.txtLogFile.Name = "txtLogFile"
        Me.txtLogFile.TabIndex = 1
        Me.txtLogFile.Size = New System.Drawing.Size(340, 21)
        Me.btnDBFile = New System.Windows.Forms.Button
        Me.btnDBFile.Location = New System.Drawing.Point(115, 96)
        Me.btnDBFile.Name = "btnDBFile"
        Me.btnDBFile.Size = New System.Drawing.Size(75, 23)
        Me.btnDBFile.TabIndex = 20
        Me.btnDBFile.Text = "数据文件..."
        Me.btnLogFile = New System.Windows.Forms.Button
        Me.btnLogFile.Location = New System.Drawing.Point(200, 96)
        Me.btnLogFile.Name = "btnLogFile"
        Me.btnLogFile.Size = New System.Drawing.Size(75, 23)
        Me.btnLogFile.TabIndex = 21
        Me.btnLogFile.Text = "日志文件..."
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnOK.Location = New System.Drawing.Point(285, 96)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 22
        Me.btnOK.Text = "确定"
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnCancel.Location = New System.Drawing.Point(370, 96)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 23
        Me.btnCancel.Text = "取消"
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.xOpenFile = New System.Windows.Forms.OpenFileDialog
        Me.ClientSize = New System.Drawing.Size(470, 134)
        Me.Controls.Add(Me.Label_txtDBFile)
        Me.Controls.Add(Me.txtDBFile)
        Me.Controls.Add(Me.Label_txtLogFile)
        Me.Controls.Add(Me.txtLogFile)
        Me.Controls.Add(Me.btnDBFile)
        Me.Controls.Add(Me.btnLogFile)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAttachDB"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "附加数据库"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Label_txtDBFile As System.Windows.Forms.Label
    Friend WithEvents txtDBFile As System.Windows.Forms.TextBox
    Friend WithEvents Label_txtLogFile As System.Windows.Forms.Label
    Friend WithEvents txtLogFile As System.Windows.Forms.TextBox
    Friend WithEvents btnDBFile As System.Windows.Forms.Button
    Friend WithEvents btnLogFile As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents xOpenFile As System.Windows.Forms.OpenFileDialog
End Class
