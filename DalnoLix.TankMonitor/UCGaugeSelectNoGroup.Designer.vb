<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCGaugeSelectNoGroup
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
        Me.xCmbTank = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.xGaugeList = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'xCmbTank
        '
        Me.xCmbTank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xCmbTank.FormattingEnabled = True
        Me.xCmbTank.Location = New System.Drawing.Point(38, 3)
        Me.xCmbTank.Name = "xCmbTank"
        Me.xCmbTank.Size = New System.Drawing.Size(152, 20)
        Me.xCmbTank.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(1, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "罐名"
        '
        'xGaugeList
        '
        Me.xGaugeList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xGaugeList.FormattingEnabled = True
        Me.xGaugeList.Location = New System.Drawing.Point(258, 3)
        Me.xGaugeList.Name = "xGaugeList"
        Me.xGaugeList.Size = New System.Drawing.Size(90, 20)
        Me.xGaugeList.TabIndex = 25
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(214, 7)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 12)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "仪表"
        '
        'GaugeSelectNoGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xGaugeList)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.xCmbTank)
        Me.Controls.Add(Me.Label2)
        Me.Name = "GaugeSelectNoGroup"
        Me.Size = New System.Drawing.Size(351, 29)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents xCmbTank As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents xGaugeList As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label

End Class
