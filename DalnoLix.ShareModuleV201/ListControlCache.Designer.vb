<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ListControlCache
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmbList = New System.Windows.Forms.ComboBox()
        Me.xEdit = New DevComponents.DotNetBar.ButtonX()
        Me.xTitle = New DevComponents.DotNetBar.LabelX()
        Me.SuspendLayout()
        '
        'cmbList
        '
        Me.cmbList.DisplayMember = "strValue"
        Me.cmbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbList.FormattingEnabled = True
        Me.cmbList.Location = New System.Drawing.Point(38, 0)
        Me.cmbList.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmbList.Name = "cmbList"
        Me.cmbList.Size = New System.Drawing.Size(187, 28)
        Me.cmbList.TabIndex = 0
        Me.cmbList.ValueMember = "intID"
        '
        'xEdit
        '
        Me.xEdit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xEdit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.xEdit.Dock = System.Windows.Forms.DockStyle.Right
        Me.xEdit.Location = New System.Drawing.Point(225, 0)
        Me.xEdit.Name = "xEdit"
        Me.xEdit.Size = New System.Drawing.Size(84, 42)
        Me.xEdit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManager
        Me.xEdit.TabIndex = 1
        Me.xEdit.Text = "编辑"
        '
        'xTitle
        '
        Me.xTitle.AutoSize = True
        Me.xTitle.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xTitle.Dock = System.Windows.Forms.DockStyle.Left
        Me.xTitle.Location = New System.Drawing.Point(0, 0)
        Me.xTitle.Name = "xTitle"
        Me.xTitle.Size = New System.Drawing.Size(38, 24)
        Me.xTitle.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManager
        Me.xTitle.TabIndex = 2
        Me.xTitle.Text = "抬头"
        Me.xTitle.Visible = False
        '
        'ListControlCache
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmbList)
        Me.Controls.Add(Me.xEdit)
        Me.Controls.Add(Me.xTitle)
        Me.Font = New System.Drawing.Font("微软雅黑", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "ListControlCache"
        Me.Size = New System.Drawing.Size(309, 42)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbList As System.Windows.Forms.ComboBox
    Friend WithEvents xEdit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xTitle As DevComponents.DotNetBar.LabelX

End Class
