<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCTankConfigNormal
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
        Me.components = New System.ComponentModel.Container
        Me.xNormal = New System.Windows.Forms.RadioButton
        Me.xAuto = New System.Windows.Forms.RadioButton
        Me.xOut = New System.Windows.Forms.RadioButton
        Me.xIn = New System.Windows.Forms.RadioButton
        Me.Label24 = New System.Windows.Forms.Label
        Me.xFlowFitfulCoefficient = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.xTextBoxTankShowName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.xToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.xAutoCreateTask = New System.Windows.Forms.CheckBox
        Me.xMaxFlow = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.xFlowAdvance = New DevComponents.DotNetBar.ButtonX
        CType(Me.xFlowFitfulCoefficient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xMaxFlow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xNormal
        '
        Me.xNormal.AutoSize = True
        Me.xNormal.Location = New System.Drawing.Point(237, 155)
        Me.xNormal.Name = "xNormal"
        Me.xNormal.Size = New System.Drawing.Size(47, 16)
        Me.xNormal.TabIndex = 28
        Me.xNormal.Text = "静止"
        Me.xToolTip1.SetToolTip(Me.xNormal, "明确当前罐处于静止状态，可对非法流量进行报警")
        Me.xNormal.UseVisualStyleBackColor = True
        '
        'xAuto
        '
        Me.xAuto.AutoSize = True
        Me.xAuto.Checked = True
        Me.xAuto.Location = New System.Drawing.Point(132, 153)
        Me.xAuto.Name = "xAuto"
        Me.xAuto.Size = New System.Drawing.Size(47, 16)
        Me.xAuto.TabIndex = 27
        Me.xAuto.TabStop = True
        Me.xAuto.Text = "自动"
        Me.xToolTip1.SetToolTip(Me.xAuto, "自动识别当前罐的状态，但无法对非法流量进行报警")
        Me.xAuto.UseVisualStyleBackColor = True
        '
        'xOut
        '
        Me.xOut.AutoSize = True
        Me.xOut.Location = New System.Drawing.Point(237, 191)
        Me.xOut.Name = "xOut"
        Me.xOut.Size = New System.Drawing.Size(47, 16)
        Me.xOut.TabIndex = 26
        Me.xOut.Text = "出油"
        Me.xToolTip1.SetToolTip(Me.xOut, "明确当前罐的状态，可重点监测此罐,提升扫描优先级")
        Me.xOut.UseVisualStyleBackColor = True
        '
        'xIn
        '
        Me.xIn.AutoSize = True
        Me.xIn.Location = New System.Drawing.Point(132, 191)
        Me.xIn.Name = "xIn"
        Me.xIn.Size = New System.Drawing.Size(47, 16)
        Me.xIn.TabIndex = 25
        Me.xIn.Text = "进油"
        Me.xToolTip1.SetToolTip(Me.xIn, "明确当前罐的状态，可重点监测此罐,提升扫描优先级")
        Me.xIn.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(6, 155)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(101, 12)
        Me.Label24.TabIndex = 24
        Me.Label24.Text = "罐作业状态设置："
        '
        'xFlowFitfulCoefficient
        '
        Me.xFlowFitfulCoefficient.DecimalPlaces = 1
        Me.xFlowFitfulCoefficient.Location = New System.Drawing.Point(137, 42)
        Me.xFlowFitfulCoefficient.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.xFlowFitfulCoefficient.Name = "xFlowFitfulCoefficient"
        Me.xFlowFitfulCoefficient.Size = New System.Drawing.Size(61, 21)
        Me.xFlowFitfulCoefficient.TabIndex = 23
        Me.xFlowFitfulCoefficient.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(125, 12)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "流速异动阀值(m3/h)："
        '
        'xTextBoxTankShowName
        '
        Me.xTextBoxTankShowName.Location = New System.Drawing.Point(137, 4)
        Me.xTextBoxTankShowName.MaxLength = 50
        Me.xTextBoxTankShowName.Name = "xTextBoxTankShowName"
        Me.xTextBoxTankShowName.Size = New System.Drawing.Size(186, 21)
        Me.xTextBoxTankShowName.TabIndex = 16
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 12)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "罐显示名称："
        '
        'xAutoCreateTask
        '
        Me.xAutoCreateTask.AutoSize = True
        Me.xAutoCreateTask.Location = New System.Drawing.Point(137, 80)
        Me.xAutoCreateTask.Name = "xAutoCreateTask"
        Me.xAutoCreateTask.Size = New System.Drawing.Size(258, 16)
        Me.xAutoCreateTask.TabIndex = 29
        Me.xAutoCreateTask.Text = "流速超过阀值后,自动生成作业记录(不精确)"
        Me.xAutoCreateTask.UseVisualStyleBackColor = True
        '
        'xMaxFlow
        '
        Me.xMaxFlow.DecimalPlaces = 1
        Me.xMaxFlow.Location = New System.Drawing.Point(137, 111)
        Me.xMaxFlow.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.xMaxFlow.Minimum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.xMaxFlow.Name = "xMaxFlow"
        Me.xMaxFlow.Size = New System.Drawing.Size(81, 21)
        Me.xMaxFlow.TabIndex = 31
        Me.xMaxFlow.Value = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 115)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 12)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "最大流速(m3/h)："
        '
        'xFlowAdvance
        '
        Me.xFlowAdvance.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xFlowAdvance.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.xFlowAdvance.Location = New System.Drawing.Point(220, 35)
        Me.xFlowAdvance.Name = "xFlowAdvance"
        Me.xFlowAdvance.Size = New System.Drawing.Size(143, 28)
        Me.xFlowAdvance.TabIndex = 32
        Me.xFlowAdvance.Text = "流速高级参数设置"
        '
        'UCTankConfigNormal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xFlowAdvance)
        Me.Controls.Add(Me.xMaxFlow)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.xAutoCreateTask)
        Me.Controls.Add(Me.xNormal)
        Me.Controls.Add(Me.xAuto)
        Me.Controls.Add(Me.xOut)
        Me.Controls.Add(Me.xIn)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.xFlowFitfulCoefficient)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.xTextBoxTankShowName)
        Me.Controls.Add(Me.Label1)
        Me.Name = "UCTankConfigNormal"
        Me.Size = New System.Drawing.Size(399, 213)
        CType(Me.xFlowFitfulCoefficient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xMaxFlow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents xNormal As System.Windows.Forms.RadioButton
    Friend WithEvents xAuto As System.Windows.Forms.RadioButton
    Friend WithEvents xOut As System.Windows.Forms.RadioButton
    Friend WithEvents xIn As System.Windows.Forms.RadioButton
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents xFlowFitfulCoefficient As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents xTextBoxTankShowName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents xAutoCreateTask As System.Windows.Forms.CheckBox
    Friend WithEvents xMaxFlow As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents xFlowAdvance As DevComponents.DotNetBar.ButtonX

End Class
