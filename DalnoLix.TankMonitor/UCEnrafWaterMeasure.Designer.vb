<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCEnrafWaterMeasure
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
        Me.xBtnStartWaterMeasure = New System.Windows.Forms.Button()
        Me.xTextWaterTime = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.xTextBoxCurrentWaterValue = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.xTextOldWaterValue = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.xDobberLevel = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'xBtnStartWaterMeasure
        '
        Me.xBtnStartWaterMeasure.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xBtnStartWaterMeasure.Location = New System.Drawing.Point(319, 190)
        Me.xBtnStartWaterMeasure.Name = "xBtnStartWaterMeasure"
        Me.xBtnStartWaterMeasure.Size = New System.Drawing.Size(106, 31)
        Me.xBtnStartWaterMeasure.TabIndex = 17
        Me.xBtnStartWaterMeasure.Text = "开始测量"
        Me.xBtnStartWaterMeasure.UseVisualStyleBackColor = True
        '
        'xTextWaterTime
        '
        Me.xTextWaterTime.Location = New System.Drawing.Point(111, 126)
        Me.xTextWaterTime.Name = "xTextWaterTime"
        Me.xTextWaterTime.ReadOnly = True
        Me.xTextWaterTime.Size = New System.Drawing.Size(127, 21)
        Me.xTextWaterTime.TabIndex = 16
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 129)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "测量时间"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(244, 87)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(17, 12)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "mm"
        '
        'xTextBoxCurrentWaterValue
        '
        Me.xTextBoxCurrentWaterValue.Location = New System.Drawing.Point(111, 84)
        Me.xTextBoxCurrentWaterValue.Name = "xTextBoxCurrentWaterValue"
        Me.xTextBoxCurrentWaterValue.ReadOnly = True
        Me.xTextBoxCurrentWaterValue.Size = New System.Drawing.Size(127, 21)
        Me.xTextBoxCurrentWaterValue.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 87)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 12)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "本次测量值"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(244, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 12)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "mm"
        '
        'xTextOldWaterValue
        '
        Me.xTextOldWaterValue.Location = New System.Drawing.Point(111, 3)
        Me.xTextOldWaterValue.Name = "xTextOldWaterValue"
        Me.xTextOldWaterValue.Size = New System.Drawing.Size(127, 21)
        Me.xTextOldWaterValue.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 12)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "上次测量或设定"
        '
        'xDobberLevel
        '
        Me.xDobberLevel.Location = New System.Drawing.Point(111, 41)
        Me.xDobberLevel.Name = "xDobberLevel"
        Me.xDobberLevel.ReadOnly = True
        Me.xDobberLevel.Size = New System.Drawing.Size(127, 21)
        Me.xDobberLevel.TabIndex = 19
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "浮子位置"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(244, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 12)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "mm"
        '
        'UCEnrafWaterMeasure
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.xDobberLevel)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.xBtnStartWaterMeasure)
        Me.Controls.Add(Me.xTextWaterTime)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.xTextBoxCurrentWaterValue)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.xTextOldWaterValue)
        Me.Controls.Add(Me.Label5)
        Me.Name = "UCEnrafWaterMeasure"
        Me.Size = New System.Drawing.Size(455, 246)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents xBtnStartWaterMeasure As System.Windows.Forms.Button
    Friend WithEvents xTextWaterTime As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents xTextBoxCurrentWaterValue As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents xTextOldWaterValue As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents xDobberLevel As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
