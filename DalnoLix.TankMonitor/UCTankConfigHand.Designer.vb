<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCTankConfigHand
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
        Me.xWaterLevelHand = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.xWaterLevel = New System.Windows.Forms.NumericUpDown
        Me.Label10 = New System.Windows.Forms.Label
        Me.xUseProductTemHand = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.xProductTem = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.xUseProductLevelHand = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.xProductLevel = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        CType(Me.xWaterLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xProductTem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xProductLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xWaterLevelHand
        '
        Me.xWaterLevelHand.AutoSize = True
        Me.xWaterLevelHand.Location = New System.Drawing.Point(5, 78)
        Me.xWaterLevelHand.Name = "xWaterLevelHand"
        Me.xWaterLevelHand.Size = New System.Drawing.Size(96, 16)
        Me.xWaterLevelHand.TabIndex = 27
        Me.xWaterLevelHand.Text = "启用手工输入"
        Me.xWaterLevelHand.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(310, 79)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(11, 12)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "m"
        '
        'xWaterLevel
        '
        Me.xWaterLevel.DecimalPlaces = 3
        Me.xWaterLevel.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.xWaterLevel.Location = New System.Drawing.Point(187, 76)
        Me.xWaterLevel.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.xWaterLevel.Name = "xWaterLevel"
        Me.xWaterLevel.Size = New System.Drawing.Size(109, 21)
        Me.xWaterLevel.TabIndex = 25
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(138, 81)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 12)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "水尺"
        '
        'xUseProductTemHand
        '
        Me.xUseProductTemHand.AutoSize = True
        Me.xUseProductTemHand.Location = New System.Drawing.Point(5, 41)
        Me.xUseProductTemHand.Name = "xUseProductTemHand"
        Me.xUseProductTemHand.Size = New System.Drawing.Size(96, 16)
        Me.xUseProductTemHand.TabIndex = 23
        Me.xUseProductTemHand.Text = "启用手工输入"
        Me.xUseProductTemHand.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(310, 42)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 12)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "℃ "
        '
        'xProductTem
        '
        Me.xProductTem.DecimalPlaces = 2
        Me.xProductTem.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.xProductTem.Location = New System.Drawing.Point(187, 38)
        Me.xProductTem.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.xProductTem.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.xProductTem.Name = "xProductTem"
        Me.xProductTem.Size = New System.Drawing.Size(109, 21)
        Me.xProductTem.TabIndex = 21
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(138, 43)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 12)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "温度"
        '
        'xUseProductLevelHand
        '
        Me.xUseProductLevelHand.AutoSize = True
        Me.xUseProductLevelHand.Location = New System.Drawing.Point(5, 4)
        Me.xUseProductLevelHand.Name = "xUseProductLevelHand"
        Me.xUseProductLevelHand.Size = New System.Drawing.Size(96, 16)
        Me.xUseProductLevelHand.TabIndex = 19
        Me.xUseProductLevelHand.Text = "启用手工输入"
        Me.xUseProductLevelHand.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(310, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(11, 12)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "m"
        '
        'xProductLevel
        '
        Me.xProductLevel.DecimalPlaces = 3
        Me.xProductLevel.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.xProductLevel.Location = New System.Drawing.Point(187, 1)
        Me.xProductLevel.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.xProductLevel.Name = "xProductLevel"
        Me.xProductLevel.Size = New System.Drawing.Size(109, 21)
        Me.xProductLevel.TabIndex = 17
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(138, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "液位"
        '
        'UCTankConfigHand
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xWaterLevelHand)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.xWaterLevel)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.xUseProductTemHand)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.xProductTem)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.xUseProductLevelHand)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.xProductLevel)
        Me.Controls.Add(Me.Label5)
        Me.Name = "UCTankConfigHand"
        Me.Size = New System.Drawing.Size(375, 124)
        CType(Me.xWaterLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xProductTem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xProductLevel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents xWaterLevelHand As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents xWaterLevel As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents xUseProductTemHand As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents xProductTem As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents xUseProductLevelHand As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents xProductLevel As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
