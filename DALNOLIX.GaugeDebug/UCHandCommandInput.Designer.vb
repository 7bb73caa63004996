<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCHandCommandInput
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.xLabelCommand = New System.Windows.Forms.Label
        Me.xCommandList = New System.Windows.Forms.ComboBox
        Me.xCommand = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'xLabelCommand
        '
        Me.xLabelCommand.AutoSize = True
        Me.xLabelCommand.Location = New System.Drawing.Point(216, 8)
        Me.xLabelCommand.Name = "xLabelCommand"
        Me.xLabelCommand.Size = New System.Drawing.Size(53, 12)
        Me.xLabelCommand.TabIndex = 28
        Me.xLabelCommand.Text = "手工命令"
        '
        'xCommandList
        '
        Me.xCommandList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xCommandList.FormattingEnabled = True
        Me.xCommandList.Location = New System.Drawing.Point(39, 5)
        Me.xCommandList.Name = "xCommandList"
        Me.xCommandList.Size = New System.Drawing.Size(171, 20)
        Me.xCommandList.TabIndex = 29
        '
        'xCommand
        '
        Me.xCommand.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.xCommand.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.HistoryList
        Me.xCommand.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.xCommand.Location = New System.Drawing.Point(286, 3)
        Me.xCommand.MaxLength = 100
        Me.xCommand.Name = "xCommand"
        Me.xCommand.Size = New System.Drawing.Size(158, 21)
        Me.xCommand.TabIndex = 30
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "选择"
        '
        'UCHandCommandInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.xCommand)
        Me.Controls.Add(Me.xCommandList)
        Me.Controls.Add(Me.xLabelCommand)
        Me.Name = "UCHandCommandInput"
        Me.Size = New System.Drawing.Size(447, 29)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents xLabelCommand As System.Windows.Forms.Label
    Friend WithEvents xCommandList As System.Windows.Forms.ComboBox
    Friend WithEvents xCommand As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
