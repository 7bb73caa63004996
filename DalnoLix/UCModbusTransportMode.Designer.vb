<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCModbusTransportMode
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
        Me.xIntMode2 = New System.Windows.Forms.RadioButton
        Me.xIntMode1 = New System.Windows.Forms.RadioButton
        Me.xFloatMode = New System.Windows.Forms.RadioButton
        Me.xNumericUpDownAddress = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.xNumericUpDownAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xIntMode2
        '
        Me.xIntMode2.AutoSize = True
        Me.xIntMode2.Location = New System.Drawing.Point(98, 90)
        Me.xIntMode2.Name = "xIntMode2"
        Me.xIntMode2.Size = New System.Drawing.Size(233, 16)
        Me.xIntMode2.TabIndex = 10
        Me.xIntMode2.Text = "整形传输模式2  (需要配置小数位精度)"
        Me.xIntMode2.UseVisualStyleBackColor = True
        '
        'xIntMode1
        '
        Me.xIntMode1.AutoSize = True
        Me.xIntMode1.Location = New System.Drawing.Point(98, 62)
        Me.xIntMode1.Name = "xIntMode1"
        Me.xIntMode1.Size = New System.Drawing.Size(281, 16)
        Me.xIntMode1.TabIndex = 9
        Me.xIntMode1.Text = "16位整形传输模式1  (需要配置最大值和最小值)"
        Me.xIntMode1.UseVisualStyleBackColor = True
        '
        'xFloatMode
        '
        Me.xFloatMode.AutoSize = True
        Me.xFloatMode.Checked = True
        Me.xFloatMode.Location = New System.Drawing.Point(98, 36)
        Me.xFloatMode.Name = "xFloatMode"
        Me.xFloatMode.Size = New System.Drawing.Size(95, 16)
        Me.xFloatMode.TabIndex = 8
        Me.xFloatMode.TabStop = True
        Me.xFloatMode.Text = "浮点传输模式"
        Me.xFloatMode.UseVisualStyleBackColor = True
        '
        'xNumericUpDownAddress
        '
        Me.xNumericUpDownAddress.Location = New System.Drawing.Point(98, 5)
        Me.xNumericUpDownAddress.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.xNumericUpDownAddress.Name = "xNumericUpDownAddress"
        Me.xNumericUpDownAddress.Size = New System.Drawing.Size(59, 21)
        Me.xNumericUpDownAddress.TabIndex = 11
        Me.xNumericUpDownAddress.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 12)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "地址："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "传输模式："
        '
        'UCModbusTransportMode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.xNumericUpDownAddress)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.xIntMode2)
        Me.Controls.Add(Me.xIntMode1)
        Me.Controls.Add(Me.xFloatMode)
        Me.Name = "UCModbusTransportMode"
        Me.Size = New System.Drawing.Size(384, 113)
        CType(Me.xNumericUpDownAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents xIntMode2 As System.Windows.Forms.RadioButton
    Friend WithEvents xIntMode1 As System.Windows.Forms.RadioButton
    Friend WithEvents xFloatMode As System.Windows.Forms.RadioButton
    Friend WithEvents xNumericUpDownAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
