<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmFlowOptions
    Inherits DevComponents.DotNetBar.Office2007Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.xRateSet = New DevComponents.DotNetBar.Controls.Slider()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.xStaticRate = New System.Windows.Forms.RadioButton()
        Me.xDynamicRate = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.xFlowGap = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.xOK = New DevComponents.DotNetBar.ButtonX()
        Me.xCancel = New DevComponents.DotNetBar.ButtonX()
        Me.xPanelRateSet = New System.Windows.Forms.Panel()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.xFlowGap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xPanelRateSet.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.xPanelRateSet)
        Me.GroupBox2.Controls.Add(Me.xStaticRate)
        Me.GroupBox2.Controls.Add(Me.xDynamicRate)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 86)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(433, 108)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "过滤系数"
        '
        'xRateSet
        '
        Me.xRateSet.DecreaseTooltip = "历史流速的比重会增大,可以更有效过滤波动,但流速实效性降低"
        Me.xRateSet.IncreaseTooltip = "实时流速的比重会增大,流速反应更加迅速,但波动过滤效果会变差"
        Me.xRateSet.LabelPosition = DevComponents.DotNetBar.eSliderLabelPosition.Bottom
        Me.xRateSet.Location = New System.Drawing.Point(144, 11)
        Me.xRateSet.Name = "xRateSet"
        Me.xRateSet.Size = New System.Drawing.Size(199, 33)
        Me.xRateSet.TabIndex = 10
        Me.xRateSet.Text = "70%"
        Me.xRateSet.Value = 70
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(349, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "实时流速"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(85, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "历史流速"
        '
        'xStaticRate
        '
        Me.xStaticRate.AutoSize = True
        Me.xStaticRate.Location = New System.Drawing.Point(185, 26)
        Me.xStaticRate.Name = "xStaticRate"
        Me.xStaticRate.Size = New System.Drawing.Size(95, 16)
        Me.xStaticRate.TabIndex = 2
        Me.xStaticRate.Text = "静态过滤比率"
        Me.xStaticRate.UseVisualStyleBackColor = True
        '
        'xDynamicRate
        '
        Me.xDynamicRate.AutoSize = True
        Me.xDynamicRate.Checked = True
        Me.xDynamicRate.Location = New System.Drawing.Point(27, 26)
        Me.xDynamicRate.Name = "xDynamicRate"
        Me.xDynamicRate.Size = New System.Drawing.Size(131, 16)
        Me.xDynamicRate.TabIndex = 1
        Me.xDynamicRate.TabStop = True
        Me.xDynamicRate.Text = "动态过滤比率(推荐)"
        Me.xDynamicRate.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "比率调整："
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.xFlowGap)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(433, 63)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "时间系数"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(242, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "范围:5-300"
        '
        'xFlowGap
        '
        Me.xFlowGap.Location = New System.Drawing.Point(146, 26)
        Me.xFlowGap.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.xFlowGap.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.xFlowGap.Name = "xFlowGap"
        Me.xFlowGap.Size = New System.Drawing.Size(76, 21)
        Me.xFlowGap.TabIndex = 1
        Me.xFlowGap.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(125, 12)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "采样间隔时间（秒）："
        '
        'xOK
        '
        Me.xOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xOK.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.xOK.Location = New System.Drawing.Point(254, 200)
        Me.xOK.Name = "xOK"
        Me.xOK.Size = New System.Drawing.Size(86, 28)
        Me.xOK.TabIndex = 9
        Me.xOK.Text = "确定"
        '
        'xCancel
        '
        Me.xCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.xCancel.Location = New System.Drawing.Point(357, 200)
        Me.xCancel.Name = "xCancel"
        Me.xCancel.Size = New System.Drawing.Size(86, 28)
        Me.xCancel.TabIndex = 10
        Me.xCancel.Text = "取消"
        '
        'xPanelRateSet
        '
        Me.xPanelRateSet.Controls.Add(Me.xRateSet)
        Me.xPanelRateSet.Controls.Add(Me.Label2)
        Me.xPanelRateSet.Controls.Add(Me.Label4)
        Me.xPanelRateSet.Controls.Add(Me.Label1)
        Me.xPanelRateSet.Enabled = False
        Me.xPanelRateSet.Location = New System.Drawing.Point(15, 48)
        Me.xPanelRateSet.Name = "xPanelRateSet"
        Me.xPanelRateSet.Size = New System.Drawing.Size(412, 54)
        Me.xPanelRateSet.TabIndex = 11
        '
        'FmFlowOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(455, 235)
        Me.Controls.Add(Me.xCancel)
        Me.Controls.Add(Me.xOK)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FmFlowOptions"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "流速高级参数自定义"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.xFlowGap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xPanelRateSet.ResumeLayout(False)
        Me.xPanelRateSet.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xStaticRate As System.Windows.Forms.RadioButton
    Friend WithEvents xDynamicRate As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents xFlowGap As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents xRateSet As DevComponents.DotNetBar.Controls.Slider
    Friend WithEvents xOK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xPanelRateSet As System.Windows.Forms.Panel
End Class
