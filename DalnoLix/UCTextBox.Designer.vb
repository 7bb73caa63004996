<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCTextBox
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
        Me.xSuperTooltip = New DevComponents.DotNetBar.SuperTooltip()
        Me.xCaption = New DevComponents.DotNetBar.LabelX()
        Me.xLabUnit = New DevComponents.DotNetBar.LabelX()
        Me.xLabEmpty = New DevComponents.DotNetBar.LabelX()
        Me.xText = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.SuspendLayout()
        '
        'xSuperTooltip
        '
        Me.xSuperTooltip.CheckTooltipPosition = False
        Me.xSuperTooltip.ShowTooltipImmediately = True
        '
        'xCaption
        '
        Me.xCaption.AutoSize = True
        Me.xCaption.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xCaption.Dock = System.Windows.Forms.DockStyle.Left
        Me.xCaption.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xCaption.Location = New System.Drawing.Point(0, 0)
        Me.xCaption.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.xCaption.Name = "xCaption"
        Me.xCaption.Size = New System.Drawing.Size(34, 24)
        Me.xCaption.TabIndex = 4
        Me.xCaption.Text = "抬头"
        '
        'xLabUnit
        '
        Me.xLabUnit.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xLabUnit.Dock = System.Windows.Forms.DockStyle.Right
        Me.xLabUnit.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLabUnit.Location = New System.Drawing.Point(297, 0)
        Me.xLabUnit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.xLabUnit.Name = "xLabUnit"
        Me.xLabUnit.Size = New System.Drawing.Size(63, 32)
        Me.xLabUnit.TabIndex = 7
        Me.xLabUnit.Text = "计量单位"
        Me.xLabUnit.Visible = False
        '
        'xLabEmpty
        '
        Me.xLabEmpty.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xLabEmpty.Dock = System.Windows.Forms.DockStyle.Left
        Me.xLabEmpty.Location = New System.Drawing.Point(34, 0)
        Me.xLabEmpty.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.xLabEmpty.Name = "xLabEmpty"
        Me.xLabEmpty.Size = New System.Drawing.Size(35, 32)
        Me.xLabEmpty.TabIndex = 8
        Me.xLabEmpty.Text = "间隔"
        '
        'xText
        '
        Me.xText.BackColor = System.Drawing.SystemColors.WindowText
        Me.xText.Border.Class = "TextBoxBorder"
        Me.xText.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xText.Dock = System.Windows.Forms.DockStyle.Left
        Me.xText.Font = New System.Drawing.Font("Arial Unicode MS", 13.0!, System.Drawing.FontStyle.Bold)
        Me.xText.ForeColor = System.Drawing.Color.Yellow
        Me.xText.Location = New System.Drawing.Point(69, 0)
        Me.xText.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.xText.Name = "xText"
        Me.xText.ReadOnly = True
        Me.xText.Size = New System.Drawing.Size(205, 31)
        Me.xText.TabIndex = 9
        Me.xText.Text = "内容"
        Me.xText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.xText.WordWrap = False
        '
        'UCTextBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.xText)
        Me.Controls.Add(Me.xLabEmpty)
        Me.Controls.Add(Me.xCaption)
        Me.Controls.Add(Me.xLabUnit)
        Me.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "UCTextBox"
        Me.Size = New System.Drawing.Size(360, 32)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents xSuperTooltip As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents xCaption As DevComponents.DotNetBar.LabelX
    Friend WithEvents xLabUnit As DevComponents.DotNetBar.LabelX
    Friend WithEvents xLabEmpty As DevComponents.DotNetBar.LabelX
    Friend WithEvents xText As DevComponents.DotNetBar.Controls.TextBoxX

End Class
