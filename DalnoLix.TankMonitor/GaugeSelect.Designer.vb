<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GaugeSelect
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
        Me.xCmbTank = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.xCmbTankGroup = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.xGaugeList = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'xCmbTank
        '
        Me.xCmbTank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xCmbTank.FormattingEnabled = True
        Me.xCmbTank.Location = New System.Drawing.Point(196, 3)
        Me.xCmbTank.Name = "xCmbTank"
        Me.xCmbTank.Size = New System.Drawing.Size(93, 20)
        Me.xCmbTank.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(161, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "罐名"
        '
        'xCmbTankGroup
        '
        Me.xCmbTankGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xCmbTankGroup.FormattingEnabled = True
        Me.xCmbTankGroup.Location = New System.Drawing.Point(39, 3)
        Me.xCmbTankGroup.Name = "xCmbTankGroup"
        Me.xCmbTankGroup.Size = New System.Drawing.Size(116, 20)
        Me.xCmbTankGroup.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "罐组"
        '
        'xGaugeList
        '
        Me.xGaugeList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xGaugeList.FormattingEnabled = True
        Me.xGaugeList.Location = New System.Drawing.Point(339, 4)
        Me.xGaugeList.Name = "xGaugeList"
        Me.xGaugeList.Size = New System.Drawing.Size(101, 20)
        Me.xGaugeList.TabIndex = 25
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(304, 7)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 12)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "仪表"
        '
        'GaugeSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xGaugeList)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.xCmbTank)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.xCmbTankGroup)
        Me.Controls.Add(Me.Label1)
        Me.Name = "GaugeSelect"
        Me.Size = New System.Drawing.Size(443, 29)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents xCmbTank As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents xCmbTankGroup As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xGaugeList As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label

End Class
