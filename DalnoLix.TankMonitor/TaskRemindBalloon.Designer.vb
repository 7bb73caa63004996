Partial Class TaskRemindBalloon
    Inherits DevComponents.DotNetBar.Balloon

    Friend WithEvents xIsLogin As DevComponents.DotNetBar.LabelX
    Friend WithEvents xExpectedValueLab As DevComponents.DotNetBar.LabelX
    Friend WithEvents xNowVolueLab As DevComponents.DotNetBar.LabelX
    Friend WithEvents xRemindValue As DevComponents.DotNetBar.LabelX
    Friend WithEvents xNowValue As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xRemindEndTime As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xRemindTime As DevComponents.DotNetBar.LabelX
    Friend WithEvents xStopSound As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xClose As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xEnd As DevComponents.DotNetBar.ButtonX

    Private Sub InitializeComponent()
        Me.xEnd = New DevComponents.DotNetBar.ButtonX()
        Me.xClose = New DevComponents.DotNetBar.ButtonX()
        Me.xStopSound = New DevComponents.DotNetBar.ButtonX()
        Me.xRemindTime = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.xRemindEndTime = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.xNowValue = New DevComponents.DotNetBar.LabelX()
        Me.xRemindValue = New DevComponents.DotNetBar.LabelX()
        Me.xNowVolueLab = New DevComponents.DotNetBar.LabelX()
        Me.xExpectedValueLab = New DevComponents.DotNetBar.LabelX()
        Me.xIsLogin = New DevComponents.DotNetBar.LabelX()
        Me.SuspendLayout()
        '
        'xEnd
        '
        Me.xEnd.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xEnd.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.xEnd.Location = New System.Drawing.Point(141, 95)
        Me.xEnd.Name = "xEnd"
        Me.xEnd.Size = New System.Drawing.Size(102, 41)
        Me.xEnd.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xEnd.TabIndex = 4
        Me.xEnd.Tag = "DalnoLix.TankMonitor.Access.TankTask.End"
        Me.xEnd.Text = "结束任务"
        Me.xEnd.Visible = False
        '
        'xClose
        '
        Me.xClose.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xClose.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.xClose.Location = New System.Drawing.Point(266, 95)
        Me.xClose.Name = "xClose"
        Me.xClose.Size = New System.Drawing.Size(102, 41)
        Me.xClose.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xClose.TabIndex = 3
        Me.xClose.Text = "关闭"
        '
        'xStopSound
        '
        Me.xStopSound.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xStopSound.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.xStopSound.Location = New System.Drawing.Point(16, 95)
        Me.xStopSound.Name = "xStopSound"
        Me.xStopSound.Size = New System.Drawing.Size(102, 41)
        Me.xStopSound.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xStopSound.TabIndex = 2
        Me.xStopSound.Text = "消音"
        '
        'xRemindTime
        '
        Me.xRemindTime.BackColor = System.Drawing.Color.Transparent
        Me.xRemindTime.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRemindTime.Location = New System.Drawing.Point(284, 64)
        Me.xRemindTime.Name = "xRemindTime"
        Me.xRemindTime.Size = New System.Drawing.Size(112, 25)
        Me.xRemindTime.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xRemindTime.TabIndex = 21
        Me.xRemindTime.Text = "00"
        '
        'LabelX7
        '
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Location = New System.Drawing.Point(198, 64)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(91, 25)
        Me.LabelX7.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.LabelX7.TabIndex = 20
        Me.LabelX7.Text = "剩余时间:"
        '
        'xRemindEndTime
        '
        Me.xRemindEndTime.BackColor = System.Drawing.Color.Transparent
        Me.xRemindEndTime.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRemindEndTime.Location = New System.Drawing.Point(109, 64)
        Me.xRemindEndTime.Name = "xRemindEndTime"
        Me.xRemindEndTime.Size = New System.Drawing.Size(87, 25)
        Me.xRemindEndTime.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xRemindEndTime.TabIndex = 19
        Me.xRemindEndTime.Text = "00"
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Location = New System.Drawing.Point(12, 64)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(91, 25)
        Me.LabelX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.LabelX5.TabIndex = 18
        Me.LabelX5.Text = "预计结束时间:"
        '
        'xNowValue
        '
        Me.xNowValue.BackColor = System.Drawing.Color.Transparent
        Me.xNowValue.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xNowValue.Location = New System.Drawing.Point(284, 33)
        Me.xNowValue.Name = "xNowValue"
        Me.xNowValue.Size = New System.Drawing.Size(112, 25)
        Me.xNowValue.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xNowValue.TabIndex = 17
        Me.xNowValue.Text = "00"
        '
        'xRemindValue
        '
        Me.xRemindValue.BackColor = System.Drawing.Color.Transparent
        Me.xRemindValue.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRemindValue.Location = New System.Drawing.Point(109, 33)
        Me.xRemindValue.Name = "xRemindValue"
        Me.xRemindValue.Size = New System.Drawing.Size(87, 25)
        Me.xRemindValue.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xRemindValue.TabIndex = 16
        Me.xRemindValue.Text = "00"
        '
        'xNowVolueLab
        '
        Me.xNowVolueLab.BackColor = System.Drawing.Color.Transparent
        Me.xNowVolueLab.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xNowVolueLab.Location = New System.Drawing.Point(198, 36)
        Me.xNowVolueLab.Name = "xNowVolueLab"
        Me.xNowVolueLab.Size = New System.Drawing.Size(90, 19)
        Me.xNowVolueLab.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xNowVolueLab.TabIndex = 15
        Me.xNowVolueLab.Text = "当前液位:"
        '
        'xExpectedValueLab
        '
        Me.xExpectedValueLab.BackColor = System.Drawing.Color.Transparent
        Me.xExpectedValueLab.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xExpectedValueLab.Location = New System.Drawing.Point(12, 33)
        Me.xExpectedValueLab.Name = "xExpectedValueLab"
        Me.xExpectedValueLab.Size = New System.Drawing.Size(91, 25)
        Me.xExpectedValueLab.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xExpectedValueLab.TabIndex = 14
        Me.xExpectedValueLab.Text = "目标液位:"
        '
        'xIsLogin
        '
        Me.xIsLogin.BackColor = System.Drawing.Color.Transparent
        Me.xIsLogin.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xIsLogin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.xIsLogin.Location = New System.Drawing.Point(327, 4)
        Me.xIsLogin.Name = "xIsLogin"
        Me.xIsLogin.Size = New System.Drawing.Size(60, 19)
        Me.xIsLogin.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xIsLogin.TabIndex = 22
        Me.xIsLogin.Text = "未登陆"
        '
        'TaskRemindBalloon
        '
        Me.AlertAnimation = DevComponents.DotNetBar.eAlertAnimation.TopToBottom
        Me.AlertAnimationDuration = 500
        Me.AutoClose = False
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.BorderColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.CaptionColor = System.Drawing.SystemColors.Highlight
        Me.CaptionText = "罐作业即将完成..."
        Me.ClientSize = New System.Drawing.Size(387, 152)
        Me.Controls.Add(Me.xIsLogin)
        Me.Controls.Add(Me.xEnd)
        Me.Controls.Add(Me.xClose)
        Me.Controls.Add(Me.xRemindTime)
        Me.Controls.Add(Me.xStopSound)
        Me.Controls.Add(Me.LabelX7)
        Me.Controls.Add(Me.xRemindEndTime)
        Me.Controls.Add(Me.LabelX5)
        Me.Controls.Add(Me.xNowValue)
        Me.Controls.Add(Me.xRemindValue)
        Me.Controls.Add(Me.xNowVolueLab)
        Me.Controls.Add(Me.xExpectedValueLab)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer))
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "TaskRemindBalloon"
        Me.ShowCloseButton = False
        Me.ShowIcon = False
        Me.Style = DevComponents.DotNetBar.eBallonStyle.Office2007Alert
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
End Class
