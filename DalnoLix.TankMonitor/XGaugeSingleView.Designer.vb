<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XGaugeSingleView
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
        Me.Label6 = New System.Windows.Forms.Label()
        Me.xRemark = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.xAsDeviceAddress = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.xAddress = New System.Windows.Forms.TextBox()
        Me.xTank = New System.Windows.Forms.TextBox()
        Me.xType = New System.Windows.Forms.TextBox()
        Me.xStatus = New System.Windows.Forms.TextBox()
        Me.xCOMM = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.xDuty = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.xGaugeName = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.xHide = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(227, 82)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 12)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "仪表类型："
        '
        'xRemark
        '
        Me.xRemark.Location = New System.Drawing.Point(86, 192)
        Me.xRemark.MaxLength = 200
        Me.xRemark.Name = "xRemark"
        Me.xRemark.ReadOnly = True
        Me.xRemark.Size = New System.Drawing.Size(349, 21)
        Me.xRemark.TabIndex = 25
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 197)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "备注："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(227, 49)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "状态："
        '
        'xAsDeviceAddress
        '
        Me.xAsDeviceAddress.AutoSize = True
        Me.xAsDeviceAddress.Enabled = False
        Me.xAsDeviceAddress.Location = New System.Drawing.Point(229, 117)
        Me.xAsDeviceAddress.Name = "xAsDeviceAddress"
        Me.xAsDeviceAddress.Size = New System.Drawing.Size(144, 16)
        Me.xAsDeviceAddress.TabIndex = 21
        Me.xAsDeviceAddress.Text = "仪表地址作为设备地址"
        Me.xAsDeviceAddress.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "仪表地址："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(227, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "安装罐号："
        '
        'xAddress
        '
        Me.xAddress.Location = New System.Drawing.Point(86, 11)
        Me.xAddress.MaxLength = 200
        Me.xAddress.Name = "xAddress"
        Me.xAddress.ReadOnly = True
        Me.xAddress.Size = New System.Drawing.Size(91, 21)
        Me.xAddress.TabIndex = 30
        '
        'xTank
        '
        Me.xTank.Location = New System.Drawing.Point(298, 11)
        Me.xTank.MaxLength = 200
        Me.xTank.Name = "xTank"
        Me.xTank.ReadOnly = True
        Me.xTank.Size = New System.Drawing.Size(137, 21)
        Me.xTank.TabIndex = 31
        '
        'xType
        '
        Me.xType.Location = New System.Drawing.Point(298, 78)
        Me.xType.MaxLength = 200
        Me.xType.Name = "xType"
        Me.xType.ReadOnly = True
        Me.xType.Size = New System.Drawing.Size(120, 21)
        Me.xType.TabIndex = 33
        '
        'xStatus
        '
        Me.xStatus.Location = New System.Drawing.Point(298, 45)
        Me.xStatus.MaxLength = 200
        Me.xStatus.Name = "xStatus"
        Me.xStatus.ReadOnly = True
        Me.xStatus.Size = New System.Drawing.Size(120, 21)
        Me.xStatus.TabIndex = 34
        '
        'xCOMM
        '
        Me.xCOMM.Location = New System.Drawing.Point(86, 45)
        Me.xCOMM.MaxLength = 200
        Me.xCOMM.Name = "xCOMM"
        Me.xCOMM.ReadOnly = True
        Me.xCOMM.Size = New System.Drawing.Size(120, 21)
        Me.xCOMM.TabIndex = 36
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(11, 49)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 35
        Me.Label7.Text = "通讯口："
        '
        'xDuty
        '
        Me.xDuty.Location = New System.Drawing.Point(86, 78)
        Me.xDuty.MaxLength = 200
        Me.xDuty.Name = "xDuty"
        Me.xDuty.ReadOnly = True
        Me.xDuty.Size = New System.Drawing.Size(120, 21)
        Me.xDuty.TabIndex = 38
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "仪表职责："
        '
        'xGaugeName
        '
        Me.xGaugeName.Location = New System.Drawing.Point(86, 113)
        Me.xGaugeName.MaxLength = 200
        Me.xGaugeName.Name = "xGaugeName"
        Me.xGaugeName.ReadOnly = True
        Me.xGaugeName.Size = New System.Drawing.Size(120, 21)
        Me.xGaugeName.TabIndex = 40
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 118)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 12)
        Me.Label8.TabIndex = 39
        Me.Label8.Text = "仪表名称："
        '
        'xHide
        '
        Me.xHide.AutoSize = True
        Me.xHide.Enabled = False
        Me.xHide.Location = New System.Drawing.Point(86, 156)
        Me.xHide.Name = "xHide"
        Me.xHide.Size = New System.Drawing.Size(156, 16)
        Me.xHide.TabIndex = 41
        Me.xHide.Text = "隐藏仪表，不在罐图显示"
        Me.xHide.UseVisualStyleBackColor = True
        '
        'XGaugeSingleView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xHide)
        Me.Controls.Add(Me.xGaugeName)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.xDuty)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.xCOMM)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.xStatus)
        Me.Controls.Add(Me.xType)
        Me.Controls.Add(Me.xTank)
        Me.Controls.Add(Me.xAddress)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.xRemark)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.xAsDeviceAddress)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Name = "XGaugeSingleView"
        Me.Size = New System.Drawing.Size(445, 226)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents xRemark As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents xAsDeviceAddress As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents xAddress As System.Windows.Forms.TextBox
    Friend WithEvents xTank As System.Windows.Forms.TextBox
    Friend WithEvents xType As System.Windows.Forms.TextBox
    Friend WithEvents xStatus As System.Windows.Forms.TextBox
    Friend WithEvents xCOMM As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents xDuty As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xGaugeName As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents xHide As System.Windows.Forms.CheckBox

End Class
