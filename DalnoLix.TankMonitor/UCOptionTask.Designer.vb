<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCOptionTask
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.xAutoTask = New System.Windows.Forms.CheckBox
        Me.xBeginLab = New System.Windows.Forms.Label
        Me.xEndLab = New System.Windows.Forms.Label
        Me.xBeginMinute = New System.Windows.Forms.NumericUpDown
        Me.xEndMinute = New System.Windows.Forms.NumericUpDown
        Me.xBeginUnit = New System.Windows.Forms.Label
        Me.xEndUnit = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        CType(Me.xBeginMinute, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xEndMinute, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xAutoTask
        '
        Me.xAutoTask.AutoSize = True
        Me.xAutoTask.Location = New System.Drawing.Point(4, 4)
        Me.xAutoTask.Name = "xAutoTask"
        Me.xAutoTask.Size = New System.Drawing.Size(240, 16)
        Me.xAutoTask.TabIndex = 0
        Me.xAutoTask.Text = "开启智能作业管理，自动生成进出货作业"
        Me.xAutoTask.UseVisualStyleBackColor = True
        '
        'xBeginLab
        '
        Me.xBeginLab.AutoSize = True
        Me.xBeginLab.Location = New System.Drawing.Point(34, 38)
        Me.xBeginLab.Name = "xBeginLab"
        Me.xBeginLab.Size = New System.Drawing.Size(197, 12)
        Me.xBeginLab.TabIndex = 1
        Me.xBeginLab.Text = "流速持续指定时间，即自动生成作业"
        '
        'xEndLab
        '
        Me.xEndLab.AutoSize = True
        Me.xEndLab.Location = New System.Drawing.Point(34, 72)
        Me.xEndLab.Name = "xEndLab"
        Me.xEndLab.Size = New System.Drawing.Size(197, 12)
        Me.xEndLab.TabIndex = 2
        Me.xEndLab.Text = "流速消失指定时间，即自动结束作业"
        '
        'xBeginMinute
        '
        Me.xBeginMinute.Location = New System.Drawing.Point(261, 34)
        Me.xBeginMinute.Name = "xBeginMinute"
        Me.xBeginMinute.Size = New System.Drawing.Size(58, 21)
        Me.xBeginMinute.TabIndex = 3
        '
        'xEndMinute
        '
        Me.xEndMinute.Location = New System.Drawing.Point(261, 68)
        Me.xEndMinute.Name = "xEndMinute"
        Me.xEndMinute.Size = New System.Drawing.Size(58, 21)
        Me.xEndMinute.TabIndex = 4
        '
        'xBeginUnit
        '
        Me.xBeginUnit.AutoSize = True
        Me.xBeginUnit.Location = New System.Drawing.Point(327, 38)
        Me.xBeginUnit.Name = "xBeginUnit"
        Me.xBeginUnit.Size = New System.Drawing.Size(17, 12)
        Me.xBeginUnit.TabIndex = 5
        Me.xBeginUnit.Text = "分"
        '
        'xEndUnit
        '
        Me.xEndUnit.AutoSize = True
        Me.xEndUnit.Location = New System.Drawing.Point(327, 72)
        Me.xEndUnit.Name = "xEndUnit"
        Me.xEndUnit.Size = New System.Drawing.Size(17, 12)
        Me.xEndUnit.TabIndex = 6
        Me.xEndUnit.Text = "分"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.DarkRed
        Me.Label1.Location = New System.Drawing.Point(34, 113)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(329, 12)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "* 只限于自动生成进出货作业单，移罐作业请手工开具作业单"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.DarkRed
        Me.Label2.Location = New System.Drawing.Point(34, 140)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(293, 12)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "* 如当前罐已有活动的作业，则不会自动生成作业记录"
        '
        'UCOptionTask
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.xEndUnit)
        Me.Controls.Add(Me.xBeginUnit)
        Me.Controls.Add(Me.xEndMinute)
        Me.Controls.Add(Me.xBeginMinute)
        Me.Controls.Add(Me.xEndLab)
        Me.Controls.Add(Me.xBeginLab)
        Me.Controls.Add(Me.xAutoTask)
        Me.Name = "UCOptionTask"
        Me.Size = New System.Drawing.Size(427, 171)
        CType(Me.xBeginMinute, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xEndMinute, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents xAutoTask As System.Windows.Forms.CheckBox
    Friend WithEvents xBeginLab As System.Windows.Forms.Label
    Friend WithEvents xEndLab As System.Windows.Forms.Label
    Friend WithEvents xBeginMinute As System.Windows.Forms.NumericUpDown
    Friend WithEvents xEndMinute As System.Windows.Forms.NumericUpDown
    Friend WithEvents xBeginUnit As System.Windows.Forms.Label
    Friend WithEvents xEndUnit As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
