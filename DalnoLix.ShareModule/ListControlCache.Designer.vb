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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ListControlCache))
        Me.cmbList = New System.Windows.Forms.ComboBox()
        Me.xEdit = New DevComponents.DotNetBar.ButtonX()
        Me.xTitle = New DevComponents.DotNetBar.LabelX()
        Me.SuspendLayout()
        '
        'cmbList
        '
        Me.cmbList.DisplayMember = "strValue"
        resources.ApplyResources(Me.cmbList, "cmbList")
        Me.cmbList.FormattingEnabled = True
        Me.cmbList.Name = "cmbList"
        Me.cmbList.ValueMember = "intID"
        '
        'xEdit
        '
        Me.xEdit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xEdit.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        resources.ApplyResources(Me.xEdit, "xEdit")
        Me.xEdit.Name = "xEdit"
        Me.xEdit.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'xTitle
        '
        resources.ApplyResources(Me.xTitle, "xTitle")
        Me.xTitle.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xTitle.Name = "xTitle"
        Me.xTitle.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'ListControlCache
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmbList)
        Me.Controls.Add(Me.xEdit)
        Me.Controls.Add(Me.xTitle)
        Me.Name = "ListControlCache"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbList As System.Windows.Forms.ComboBox
    Friend WithEvents xEdit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xTitle As DevComponents.DotNetBar.LabelX

End Class
