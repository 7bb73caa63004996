<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgTimerConfig
    Inherits DevComponents.DotNetBar.Office2007Form

    'Form 重写 Dispose，以清理组件列表。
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
        Me.xTimerConfig = New DalnoLix.UCTimerConfig
        Me.Label1 = New System.Windows.Forms.Label
        Me.xOK = New System.Windows.Forms.Button
        Me.xCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'xTimerConfig
        '
        Me.xTimerConfig.Location = New System.Drawing.Point(15, 12)
        Me.xTimerConfig.mLoaded = False
        Me.xTimerConfig.mTimerInfo = Nothing
        Me.xTimerConfig.Name = "xTimerConfig"
        Me.xTimerConfig.Size = New System.Drawing.Size(482, 119)
        Me.xTimerConfig.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Firebrick
        Me.Label1.Location = New System.Drawing.Point(23, 135)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(245, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "定时任务不要设置太紧密，容易使系统超负荷"
        '
        'xOK
        '
        Me.xOK.Location = New System.Drawing.Point(319, 134)
        Me.xOK.Name = "xOK"
        Me.xOK.Size = New System.Drawing.Size(75, 23)
        Me.xOK.TabIndex = 2
        Me.xOK.Text = "确定"
        Me.xOK.UseVisualStyleBackColor = True
        '
        'xCancel
        '
        Me.xCancel.Location = New System.Drawing.Point(401, 134)
        Me.xCancel.Name = "xCancel"
        Me.xCancel.Size = New System.Drawing.Size(75, 23)
        Me.xCancel.TabIndex = 3
        Me.xCancel.Text = "取消"
        Me.xCancel.UseVisualStyleBackColor = True
        '
        'DlgTimerConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(509, 163)
        Me.Controls.Add(Me.xCancel)
        Me.Controls.Add(Me.xOK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.xTimerConfig)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgTimerConfig"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "定时配置"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xOK As System.Windows.Forms.Button
    Friend WithEvents xCancel As System.Windows.Forms.Button
    Friend WithEvents xTimerConfig As DalnoLix.UCTimerConfig
End Class
