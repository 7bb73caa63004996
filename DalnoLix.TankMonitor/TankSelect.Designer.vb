<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TankSelect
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.xCmbTankGroup = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.xCmbTank = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(0, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "罐组"
        '
        'xCmbTankGroup
        '
        Me.xCmbTankGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xCmbTankGroup.FormattingEnabled = True
        Me.xCmbTankGroup.Location = New System.Drawing.Point(34, 2)
        Me.xCmbTankGroup.Name = "xCmbTankGroup"
        Me.xCmbTankGroup.Size = New System.Drawing.Size(168, 20)
        Me.xCmbTankGroup.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(222, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "罐名"
        '
        'xCmbTank
        '
        Me.xCmbTank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xCmbTank.FormattingEnabled = True
        Me.xCmbTank.Location = New System.Drawing.Point(257, 2)
        Me.xCmbTank.Name = "xCmbTank"
        Me.xCmbTank.Size = New System.Drawing.Size(168, 20)
        Me.xCmbTank.TabIndex = 3
        '
        'TankSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xCmbTank)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.xCmbTankGroup)
        Me.Controls.Add(Me.Label1)
        Me.Name = "TankSelect"
        Me.Size = New System.Drawing.Size(433, 27)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xCmbTankGroup As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents xCmbTank As System.Windows.Forms.ComboBox

End Class
