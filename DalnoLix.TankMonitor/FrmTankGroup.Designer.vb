<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTankGroup
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancle = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.btnAllChoise = New System.Windows.Forms.Button()
        Me.btnAllNoChoise = New System.Windows.Forms.Button()
        Me.btnRevChoise = New System.Windows.Forms.Button()
        Me.xBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.xCheckedListBox1 = New System.Windows.Forms.CheckedListBox()
        Me.xUp = New System.Windows.Forms.Button()
        Me.xDown = New System.Windows.Forms.Button()
        CType(Me.xBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(301, 8)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 27)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "确定"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancle
        '
        Me.btnCancle.Location = New System.Drawing.Point(301, 37)
        Me.btnCancle.Name = "btnCancle"
        Me.btnCancle.Size = New System.Drawing.Size(75, 27)
        Me.btnCancle.TabIndex = 1
        Me.btnCancle.Text = "取消"
        Me.btnCancle.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(301, 88)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 27)
        Me.btnAdd.TabIndex = 1
        Me.btnAdd.Tag = "DalnoLix.Main.Config.TankGroupManage.Add"
        Me.btnAdd.Text = "添加"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(301, 146)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 27)
        Me.btnDelete.TabIndex = 1
        Me.btnDelete.Tag = "DalnoLix.Main.Config.TankGroupManage.Delete"
        Me.btnDelete.Text = "删除"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(301, 117)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(75, 27)
        Me.btnUpdate.TabIndex = 1
        Me.btnUpdate.Tag = "DalnoLix.Main.Config.TankGroupManage.Update"
        Me.btnUpdate.Text = "修改"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'btnAllChoise
        '
        Me.btnAllChoise.Location = New System.Drawing.Point(301, 195)
        Me.btnAllChoise.Name = "btnAllChoise"
        Me.btnAllChoise.Size = New System.Drawing.Size(75, 27)
        Me.btnAllChoise.TabIndex = 1
        Me.btnAllChoise.Text = "全部选择"
        Me.btnAllChoise.UseVisualStyleBackColor = True
        '
        'btnAllNoChoise
        '
        Me.btnAllNoChoise.Location = New System.Drawing.Point(301, 226)
        Me.btnAllNoChoise.Name = "btnAllNoChoise"
        Me.btnAllNoChoise.Size = New System.Drawing.Size(75, 27)
        Me.btnAllNoChoise.TabIndex = 1
        Me.btnAllNoChoise.Text = "全部不选"
        Me.btnAllNoChoise.UseVisualStyleBackColor = True
        '
        'btnRevChoise
        '
        Me.btnRevChoise.Location = New System.Drawing.Point(301, 257)
        Me.btnRevChoise.Name = "btnRevChoise"
        Me.btnRevChoise.Size = New System.Drawing.Size(75, 27)
        Me.btnRevChoise.TabIndex = 1
        Me.btnRevChoise.Text = "反选"
        Me.btnRevChoise.UseVisualStyleBackColor = True
        '
        'xCheckedListBox1
        '
        Me.xCheckedListBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.xCheckedListBox1.FormattingEnabled = True
        Me.xCheckedListBox1.Location = New System.Drawing.Point(0, 0)
        Me.xCheckedListBox1.Name = "xCheckedListBox1"
        Me.xCheckedListBox1.Size = New System.Drawing.Size(270, 470)
        Me.xCheckedListBox1.TabIndex = 2
        '
        'xUp
        '
        Me.xUp.Location = New System.Drawing.Point(270, 8)
        Me.xUp.Name = "xUp"
        Me.xUp.Size = New System.Drawing.Size(25, 23)
        Me.xUp.TabIndex = 3
        Me.xUp.Text = "▲"
        Me.xUp.UseVisualStyleBackColor = True
        '
        'xDown
        '
        Me.xDown.Location = New System.Drawing.Point(270, 37)
        Me.xDown.Name = "xDown"
        Me.xDown.Size = New System.Drawing.Size(25, 23)
        Me.xDown.TabIndex = 4
        Me.xDown.Text = "▼"
        Me.xDown.UseVisualStyleBackColor = True
        '
        'FrmTankGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(386, 470)
        Me.Controls.Add(Me.xDown)
        Me.Controls.Add(Me.xUp)
        Me.Controls.Add(Me.xCheckedListBox1)
        Me.Controls.Add(Me.btnRevChoise)
        Me.Controls.Add(Me.btnAllNoChoise)
        Me.Controls.Add(Me.btnAllChoise)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnCancle)
        Me.Controls.Add(Me.btnOk)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTankGroup"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "组别设定"
        CType(Me.xBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancle As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnAllChoise As System.Windows.Forms.Button
    Friend WithEvents btnAllNoChoise As System.Windows.Forms.Button
    Friend WithEvents btnRevChoise As System.Windows.Forms.Button
    Friend WithEvents xBindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents xCheckedListBox1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents xUp As System.Windows.Forms.Button
    Friend WithEvents xDown As System.Windows.Forms.Button
End Class
