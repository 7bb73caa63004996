<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCTimerConfig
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
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.xTabPageG = New System.Windows.Forms.TabPage
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.xDay1 = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.xHour1 = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.xMinute1 = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.xSecond1 = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.xTabPageD = New System.Windows.Forms.TabPage
        Me.Label14 = New System.Windows.Forms.Label
        Me.xYear2 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.xMonth2 = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.xDay2 = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.xHour2 = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.xMinute2 = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.xSecond2 = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.xTabPageG.SuspendLayout()
        Me.xTabPageD.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.xTabPageG)
        Me.TabControl1.Controls.Add(Me.xTabPageD)
        Me.TabControl1.Location = New System.Drawing.Point(3, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(467, 112)
        Me.TabControl1.TabIndex = 27
        '
        'xTabPageG
        '
        Me.xTabPageG.Controls.Add(Me.Label13)
        Me.xTabPageG.Controls.Add(Me.Label2)
        Me.xTabPageG.Controls.Add(Me.xDay1)
        Me.xTabPageG.Controls.Add(Me.Label15)
        Me.xTabPageG.Controls.Add(Me.xHour1)
        Me.xTabPageG.Controls.Add(Me.Label16)
        Me.xTabPageG.Controls.Add(Me.xMinute1)
        Me.xTabPageG.Controls.Add(Me.Label17)
        Me.xTabPageG.Controls.Add(Me.xSecond1)
        Me.xTabPageG.Controls.Add(Me.Label18)
        Me.xTabPageG.Location = New System.Drawing.Point(4, 22)
        Me.xTabPageG.Name = "xTabPageG"
        Me.xTabPageG.Padding = New System.Windows.Forms.Padding(3)
        Me.xTabPageG.Size = New System.Drawing.Size(459, 86)
        Me.xTabPageG.TabIndex = 0
        Me.xTabPageG.Text = "每隔"
        Me.xTabPageG.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.DarkRed
        Me.Label13.Location = New System.Drawing.Point(40, 61)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(209, 12)
        Me.Label13.TabIndex = 30
        Me.Label13.Text = "间隔的总时间是各个数据字段叠加而得"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(40, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "每隔"
        '
        'xDay1
        '
        Me.xDay1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xDay1.FormattingEnabled = True
        Me.xDay1.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30"})
        Me.xDay1.Location = New System.Drawing.Point(189, 16)
        Me.xDay1.Name = "xDay1"
        Me.xDay1.Size = New System.Drawing.Size(39, 20)
        Me.xDay1.TabIndex = 20
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(228, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(17, 12)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "日"
        '
        'xHour1
        '
        Me.xHour1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xHour1.FormattingEnabled = True
        Me.xHour1.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.xHour1.Location = New System.Drawing.Point(245, 16)
        Me.xHour1.Name = "xHour1"
        Me.xHour1.Size = New System.Drawing.Size(39, 20)
        Me.xHour1.TabIndex = 22
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(284, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(17, 12)
        Me.Label16.TabIndex = 23
        Me.Label16.Text = "时"
        '
        'xMinute1
        '
        Me.xMinute1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xMinute1.FormattingEnabled = True
        Me.xMinute1.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.xMinute1.Location = New System.Drawing.Point(301, 16)
        Me.xMinute1.Name = "xMinute1"
        Me.xMinute1.Size = New System.Drawing.Size(39, 20)
        Me.xMinute1.TabIndex = 24
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(340, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(17, 12)
        Me.Label17.TabIndex = 25
        Me.Label17.Text = "分"
        '
        'xSecond1
        '
        Me.xSecond1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xSecond1.FormattingEnabled = True
        Me.xSecond1.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.xSecond1.Location = New System.Drawing.Point(357, 16)
        Me.xSecond1.Name = "xSecond1"
        Me.xSecond1.Size = New System.Drawing.Size(39, 20)
        Me.xSecond1.TabIndex = 26
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(396, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(17, 12)
        Me.Label18.TabIndex = 27
        Me.Label18.Text = "秒"
        '
        'xTabPageD
        '
        Me.xTabPageD.Controls.Add(Me.Label14)
        Me.xTabPageD.Controls.Add(Me.xYear2)
        Me.xTabPageD.Controls.Add(Me.Label3)
        Me.xTabPageD.Controls.Add(Me.xMonth2)
        Me.xTabPageD.Controls.Add(Me.Label4)
        Me.xTabPageD.Controls.Add(Me.xDay2)
        Me.xTabPageD.Controls.Add(Me.Label5)
        Me.xTabPageD.Controls.Add(Me.xHour2)
        Me.xTabPageD.Controls.Add(Me.Label8)
        Me.xTabPageD.Controls.Add(Me.xMinute2)
        Me.xTabPageD.Controls.Add(Me.Label7)
        Me.xTabPageD.Controls.Add(Me.xSecond2)
        Me.xTabPageD.Controls.Add(Me.Label6)
        Me.xTabPageD.Location = New System.Drawing.Point(4, 22)
        Me.xTabPageD.Name = "xTabPageD"
        Me.xTabPageD.Padding = New System.Windows.Forms.Padding(3)
        Me.xTabPageD.Size = New System.Drawing.Size(459, 86)
        Me.xTabPageD.TabIndex = 1
        Me.xTabPageD.Text = "每当"
        Me.xTabPageD.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.DarkRed
        Me.Label14.Location = New System.Drawing.Point(40, 61)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(341, 12)
        Me.Label14.TabIndex = 31
        Me.Label14.Text = "XX表示匹配所有，如小时选择XX，则表示当天每个小时都会执行"
        '
        'xYear2
        '
        Me.xYear2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xYear2.FormattingEnabled = True
        Me.xYear2.Location = New System.Drawing.Point(44, 17)
        Me.xYear2.Name = "xYear2"
        Me.xYear2.Size = New System.Drawing.Size(72, 20)
        Me.xYear2.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(116, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "年"
        '
        'xMonth2
        '
        Me.xMonth2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xMonth2.FormattingEnabled = True
        Me.xMonth2.Items.AddRange(New Object() {"XX", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12"})
        Me.xMonth2.Location = New System.Drawing.Point(133, 17)
        Me.xMonth2.Name = "xMonth2"
        Me.xMonth2.Size = New System.Drawing.Size(39, 20)
        Me.xMonth2.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(172, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "月"
        '
        'xDay2
        '
        Me.xDay2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xDay2.FormattingEnabled = True
        Me.xDay2.Items.AddRange(New Object() {"XX", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31"})
        Me.xDay2.Location = New System.Drawing.Point(189, 17)
        Me.xDay2.Name = "xDay2"
        Me.xDay2.Size = New System.Drawing.Size(39, 20)
        Me.xDay2.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(228, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 12)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "日"
        '
        'xHour2
        '
        Me.xHour2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xHour2.FormattingEnabled = True
        Me.xHour2.Items.AddRange(New Object() {"XX", "00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.xHour2.Location = New System.Drawing.Point(245, 17)
        Me.xHour2.Name = "xHour2"
        Me.xHour2.Size = New System.Drawing.Size(39, 20)
        Me.xHour2.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(284, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(17, 12)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "时"
        '
        'xMinute2
        '
        Me.xMinute2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xMinute2.FormattingEnabled = True
        Me.xMinute2.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.xMinute2.Location = New System.Drawing.Point(301, 17)
        Me.xMinute2.Name = "xMinute2"
        Me.xMinute2.Size = New System.Drawing.Size(39, 20)
        Me.xMinute2.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(340, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 12)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "分"
        '
        'xSecond2
        '
        Me.xSecond2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xSecond2.FormattingEnabled = True
        Me.xSecond2.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.xSecond2.Location = New System.Drawing.Point(357, 17)
        Me.xSecond2.Name = "xSecond2"
        Me.xSecond2.Size = New System.Drawing.Size(39, 20)
        Me.xSecond2.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(396, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 12)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "秒"
        '
        'TimerConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "TimerConfig"
        Me.Size = New System.Drawing.Size(482, 119)
        Me.TabControl1.ResumeLayout(False)
        Me.xTabPageG.ResumeLayout(False)
        Me.xTabPageG.PerformLayout()
        Me.xTabPageD.ResumeLayout(False)
        Me.xTabPageD.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents xTabPageG As System.Windows.Forms.TabPage
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents xDay1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents xHour1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents xMinute1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents xSecond1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents xTabPageD As System.Windows.Forms.TabPage
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents xYear2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents xMonth2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents xDay2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents xHour2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents xMinute2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents xSecond2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
