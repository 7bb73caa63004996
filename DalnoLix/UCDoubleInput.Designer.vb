<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCDoubleInput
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
        Me.xItemPanel = New DevComponents.DotNetBar.ItemPanel()
        Me.xDoubleInput = New System.Windows.Forms.NumericUpDown()
        Me.xCaption = New DevComponents.DotNetBar.LabelItem()
        Me.xLabEmpty = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.xLabUnit = New DevComponents.DotNetBar.LabelItem()
        Me.xSuperTooltip = New DevComponents.DotNetBar.SuperTooltip()
        Me.xItemPanel.SuspendLayout()
        CType(Me.xDoubleInput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xItemPanel
        '
        Me.xItemPanel.BackgroundStyle.BackColorGradientType = DevComponents.DotNetBar.eGradientType.Radial
        Me.xItemPanel.BackgroundStyle.Class = "DataGridViewNumericBorder"
        Me.xItemPanel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xItemPanel.ContainerControlProcessDialogKey = True
        Me.xItemPanel.Controls.Add(Me.xDoubleInput)
        Me.xItemPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xItemPanel.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xCaption, Me.xLabEmpty, Me.ControlContainerItem1, Me.xLabUnit})
        Me.xItemPanel.Location = New System.Drawing.Point(0, 0)
        Me.xItemPanel.Name = "xItemPanel"
        Me.xItemPanel.Size = New System.Drawing.Size(245, 29)
        Me.xItemPanel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xItemPanel.TabIndex = 0
        Me.xItemPanel.Text = "ItemPanel1"
        '
        'xDoubleInput
        '
        Me.xDoubleInput.AutoSize = True
        Me.xDoubleInput.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xDoubleInput.DecimalPlaces = 3
        Me.xDoubleInput.Font = New System.Drawing.Font("宋体", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xDoubleInput.Location = New System.Drawing.Point(46, 2)
        Me.xDoubleInput.Name = "xDoubleInput"
        Me.xDoubleInput.Size = New System.Drawing.Size(120, 27)
        Me.xDoubleInput.TabIndex = 0
        '
        'xCaption
        '
        Me.xCaption.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xCaption.Name = "xCaption"
        Me.xCaption.Text = "抬头"
        '
        'xLabEmpty
        '
        Me.xLabEmpty.Name = "xLabEmpty"
        Me.xLabEmpty.Width = 10
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.AllowItemResize = False
        Me.ControlContainerItem1.Control = Me.xDoubleInput
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        '
        'xLabUnit
        '
        Me.xLabUnit.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLabUnit.Name = "xLabUnit"
        Me.xLabUnit.Text = "计量单位"
        '
        'xSuperTooltip
        '
        Me.xSuperTooltip.CheckTooltipPosition = False
        Me.xSuperTooltip.ShowTooltipImmediately = True
        '
        'UCDoubleInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xItemPanel)
        Me.Name = "UCDoubleInput"
        Me.Size = New System.Drawing.Size(245, 29)
        Me.xItemPanel.ResumeLayout(False)
        Me.xItemPanel.PerformLayout()
        CType(Me.xDoubleInput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xItemPanel As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents xCaption As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ControlContainerItem1 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents xLabUnit As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xDoubleInput As System.Windows.Forms.NumericUpDown
    Friend WithEvents xLabEmpty As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xSuperTooltip As DevComponents.DotNetBar.SuperTooltip

End Class
