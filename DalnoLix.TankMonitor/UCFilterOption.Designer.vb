<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCFilterOption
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.xp3 = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.xp2 = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.xP1 = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.xFilterScale = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.xHIMSFilter = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        CType(Me.xp3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xp2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xP1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.xFilterScale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.xp3)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.xp2)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.xP1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(372, 109)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "压力偏移量系数调整"
        '
        'xp3
        '
        Me.xp3.DecimalPlaces = 3
        Me.xp3.Location = New System.Drawing.Point(83, 72)
        Me.xp3.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.xp3.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.xp3.Name = "xp3"
        Me.xp3.Size = New System.Drawing.Size(121, 21)
        Me.xp3.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "P3"
        '
        'xp2
        '
        Me.xp2.DecimalPlaces = 3
        Me.xp2.Location = New System.Drawing.Point(83, 47)
        Me.xp2.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.xp2.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.xp2.Name = "xp2"
        Me.xp2.Size = New System.Drawing.Size(121, 21)
        Me.xp2.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "P2"
        '
        'xP1
        '
        Me.xP1.DecimalPlaces = 3
        Me.xP1.Location = New System.Drawing.Point(83, 22)
        Me.xP1.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.xP1.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.xP1.Name = "xP1"
        Me.xP1.Size = New System.Drawing.Size(121, 21)
        Me.xP1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "P1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.xFilterScale)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.xHIMSFilter)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 121)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(370, 75)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "HIMS测量密度波动过滤"
        '
        'xFilterScale
        '
        Me.xFilterScale.Location = New System.Drawing.Point(222, 29)
        Me.xFilterScale.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.xFilterScale.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.xFilterScale.Name = "xFilterScale"
        Me.xFilterScale.Size = New System.Drawing.Size(68, 21)
        Me.xFilterScale.TabIndex = 7
        Me.xFilterScale.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(151, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "过滤级别："
        '
        'xHIMSFilter
        '
        Me.xHIMSFilter.AutoSize = True
        Me.xHIMSFilter.Location = New System.Drawing.Point(27, 32)
        Me.xHIMSFilter.Name = "xHIMSFilter"
        Me.xHIMSFilter.Size = New System.Drawing.Size(72, 16)
        Me.xHIMSFilter.TabIndex = 0
        Me.xHIMSFilter.Text = "启用过滤"
        Me.xHIMSFilter.UseVisualStyleBackColor = True
        '
        'UCFilterOption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "UCFilterOption"
        Me.Size = New System.Drawing.Size(375, 208)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.xp3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xp2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xP1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.xFilterScale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents xP1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xp3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents xp2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents xFilterScale As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents xHIMSFilter As System.Windows.Forms.CheckBox

End Class
