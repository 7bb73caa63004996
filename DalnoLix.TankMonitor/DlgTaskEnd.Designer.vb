<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgTaskEnd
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgTaskEnd))
        Me.xPanelInfo = New DevComponents.DotNetBar.PanelEx()
        Me.xStopSound = New DevComponents.DotNetBar.ButtonX()
        Me.xClose = New DevComponents.DotNetBar.ButtonX()
        Me.xExpectedValueLab = New DevComponents.DotNetBar.LabelX()
        Me.xNowVolueLab = New DevComponents.DotNetBar.LabelX()
        Me.xRemindValue = New DevComponents.DotNetBar.LabelX()
        Me.xNowValue = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.xRemindEndTime = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.xRemindTime = New DevComponents.DotNetBar.LabelX()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.xEnd = New DevComponents.DotNetBar.ButtonX()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'xPanelInfo
        '
        Me.xPanelInfo.CanvasColor = System.Drawing.SystemColors.Control
        Me.xPanelInfo.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.xPanelInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.xPanelInfo.Font = New System.Drawing.Font("黑体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xPanelInfo.Location = New System.Drawing.Point(0, 0)
        Me.xPanelInfo.Name = "xPanelInfo"
        Me.xPanelInfo.Size = New System.Drawing.Size(456, 81)
        Me.xPanelInfo.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.xPanelInfo.Style.BackColor1.Color = System.Drawing.Color.Maroon
        Me.xPanelInfo.Style.BackColor2.Color = System.Drawing.Color.Salmon
        Me.xPanelInfo.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.xPanelInfo.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.xPanelInfo.Style.ForeColor.Color = System.Drawing.Color.Gold
        Me.xPanelInfo.Style.GradientAngle = 90
        Me.xPanelInfo.TabIndex = 1
        Me.xPanelInfo.Text = "罐作业即将完成..."
        '
        'xStopSound
        '
        Me.xStopSound.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xStopSound.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.xStopSound.Location = New System.Drawing.Point(11, 3)
        Me.xStopSound.Name = "xStopSound"
        Me.xStopSound.Size = New System.Drawing.Size(115, 41)
        Me.xStopSound.TabIndex = 2
        Me.xStopSound.Text = "消音"
        '
        'xClose
        '
        Me.xClose.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xClose.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.xClose.Location = New System.Drawing.Point(132, 3)
        Me.xClose.Name = "xClose"
        Me.xClose.Size = New System.Drawing.Size(115, 41)
        Me.xClose.TabIndex = 3
        Me.xClose.Text = "关闭"
        '
        'xExpectedValueLab
        '
        Me.xExpectedValueLab.Location = New System.Drawing.Point(18, 98)
        Me.xExpectedValueLab.Name = "xExpectedValueLab"
        Me.xExpectedValueLab.Size = New System.Drawing.Size(91, 25)
        Me.xExpectedValueLab.TabIndex = 5
        Me.xExpectedValueLab.Text = "目标液位:"
        '
        'xNowVolueLab
        '
        Me.xNowVolueLab.Location = New System.Drawing.Point(236, 101)
        Me.xNowVolueLab.Name = "xNowVolueLab"
        Me.xNowVolueLab.Size = New System.Drawing.Size(90, 19)
        Me.xNowVolueLab.TabIndex = 6
        Me.xNowVolueLab.Text = "当前液位:"
        '
        'xRemindValue
        '
        Me.xRemindValue.Location = New System.Drawing.Point(115, 98)
        Me.xRemindValue.Name = "xRemindValue"
        Me.xRemindValue.Size = New System.Drawing.Size(115, 25)
        Me.xRemindValue.TabIndex = 7
        Me.xRemindValue.Text = "00"
        '
        'xNowValue
        '
        Me.xNowValue.Location = New System.Drawing.Point(332, 98)
        Me.xNowValue.Name = "xNowValue"
        Me.xNowValue.Size = New System.Drawing.Size(112, 25)
        Me.xNowValue.TabIndex = 8
        Me.xNowValue.Text = "00"
        '
        'LabelX5
        '
        Me.LabelX5.Location = New System.Drawing.Point(18, 129)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(91, 25)
        Me.LabelX5.TabIndex = 9
        Me.LabelX5.Text = "预计结束时间:"
        '
        'xRemindEndTime
        '
        Me.xRemindEndTime.Location = New System.Drawing.Point(115, 129)
        Me.xRemindEndTime.Name = "xRemindEndTime"
        Me.xRemindEndTime.Size = New System.Drawing.Size(115, 25)
        Me.xRemindEndTime.TabIndex = 10
        Me.xRemindEndTime.Text = "00"
        '
        'LabelX7
        '
        Me.LabelX7.Location = New System.Drawing.Point(236, 129)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(91, 25)
        Me.LabelX7.TabIndex = 11
        Me.LabelX7.Text = "剩余时间:"
        '
        'xRemindTime
        '
        Me.xRemindTime.Location = New System.Drawing.Point(332, 129)
        Me.xRemindTime.Name = "xRemindTime"
        Me.xRemindTime.Size = New System.Drawing.Size(112, 25)
        Me.xRemindTime.TabIndex = 12
        Me.xRemindTime.Text = "00"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.xEnd)
        Me.FlowLayoutPanel1.Controls.Add(Me.xClose)
        Me.FlowLayoutPanel1.Controls.Add(Me.xStopSound)
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(43, 171)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(371, 53)
        Me.FlowLayoutPanel1.TabIndex = 13
        '
        'xEnd
        '
        Me.xEnd.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xEnd.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.xEnd.Location = New System.Drawing.Point(253, 3)
        Me.xEnd.Name = "xEnd"
        Me.xEnd.Size = New System.Drawing.Size(115, 41)
        Me.xEnd.TabIndex = 4
        Me.xEnd.Tag = "DalnoLix.TankMonitor.Access.TankTask.End"
        Me.xEnd.Text = "结束任务"
        Me.xEnd.Visible = False
        '
        'DlgTaskEnd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.MistyRose
        Me.ClientSize = New System.Drawing.Size(456, 231)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.xRemindTime)
        Me.Controls.Add(Me.LabelX7)
        Me.Controls.Add(Me.xRemindEndTime)
        Me.Controls.Add(Me.LabelX5)
        Me.Controls.Add(Me.xNowValue)
        Me.Controls.Add(Me.xRemindValue)
        Me.Controls.Add(Me.xNowVolueLab)
        Me.Controls.Add(Me.xExpectedValueLab)
        Me.Controls.Add(Me.xPanelInfo)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgTaskEnd"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "作业结束"
        Me.TopMost = True
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xPanelInfo As DevComponents.DotNetBar.PanelEx
    Friend WithEvents xStopSound As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xClose As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xExpectedValueLab As DevComponents.DotNetBar.LabelX
    Friend WithEvents xNowVolueLab As DevComponents.DotNetBar.LabelX
    Friend WithEvents xRemindValue As DevComponents.DotNetBar.LabelX
    Friend WithEvents xNowValue As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xRemindEndTime As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xRemindTime As DevComponents.DotNetBar.LabelX
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents xEnd As DevComponents.DotNetBar.ButtonX

End Class
