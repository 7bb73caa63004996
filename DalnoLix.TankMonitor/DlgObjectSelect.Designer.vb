<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgObjectSelect
    Inherits DevComponents.DotNetBar.RibbonForm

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
        Me.xItemPanel = New DevComponents.DotNetBar.ItemPanel()
        Me.xOK = New DevComponents.DotNetBar.ButtonItem()
        Me.xCancel = New DevComponents.DotNetBar.ButtonItem()
        Me.xAdvTree = New DevComponents.AdvTree.AdvTree()
        Me.NodeConnector1 = New DevComponents.AdvTree.NodeConnector()
        Me.xElementStyleTank = New DevComponents.DotNetBar.ElementStyle()
        Me.xElementStyleGauge = New DevComponents.DotNetBar.ElementStyle()
        CType(Me.xAdvTree,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'xItemPanel
        '
        Me.xItemPanel.BackgroundStyle.Class = "ItemPanel"
        Me.xItemPanel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xItemPanel.ContainerControlProcessDialogKey = true
        Me.xItemPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.xItemPanel.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Center
        Me.xItemPanel.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xOK, Me.xCancel})
        Me.xItemPanel.Location = New System.Drawing.Point(5, 257)
        Me.xItemPanel.Name = "xItemPanel"
        Me.xItemPanel.Size = New System.Drawing.Size(428, 33)
        Me.xItemPanel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xItemPanel.TabIndex = 3
        Me.xItemPanel.Text = "ItemPanel1"
        '
        'xOK
        '
        Me.xOK.Name = "xOK"
        Me.xOK.Text = " 确 定 "
        '
        'xCancel
        '
        Me.xCancel.Name = "xCancel"
        Me.xCancel.Text = " 取 消 "
        '
        'xAdvTree
        '
        Me.xAdvTree.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.xAdvTree.AllowDrop = true
        Me.xAdvTree.BackColor = System.Drawing.SystemColors.Window
        '
        '
        '
        Me.xAdvTree.BackgroundStyle.Class = "TreeBorderKey"
        Me.xAdvTree.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xAdvTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xAdvTree.Location = New System.Drawing.Point(5, 1)
        Me.xAdvTree.Name = "xAdvTree"
        Me.xAdvTree.NodesConnector = Me.NodeConnector1
        Me.xAdvTree.NodeStyle = Me.xElementStyleTank
        Me.xAdvTree.PathSeparator = ";"
        Me.xAdvTree.Size = New System.Drawing.Size(428, 256)
        Me.xAdvTree.Styles.Add(Me.xElementStyleTank)
        Me.xAdvTree.Styles.Add(Me.xElementStyleGauge)
        Me.xAdvTree.TabIndex = 4
        Me.xAdvTree.Text = "AdvTree1"
        '
        'NodeConnector1
        '
        Me.NodeConnector1.LineColor = System.Drawing.SystemColors.ControlText
        '
        'xElementStyleTank
        '
        Me.xElementStyleTank.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xElementStyleTank.Name = "xElementStyleTank"
        Me.xElementStyleTank.TextColor = System.Drawing.Color.DarkGreen
        '
        'xElementStyleGauge
        '
        Me.xElementStyleGauge.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xElementStyleGauge.Name = "xElementStyleGauge"
        Me.xElementStyleGauge.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedText
        '
        'DlgObjectSelect
        '
        Me.ClientSize = New System.Drawing.Size(438, 292)
        Me.Controls.Add(Me.xAdvTree)
        Me.Controls.Add(Me.xItemPanel)
        Me.Name = "DlgObjectSelect"
        Me.Text = "Form1"
        CType(Me.xAdvTree,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents xItemPanel As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents xOK As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xCancel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xAdvTree As DevComponents.AdvTree.AdvTree
    Friend WithEvents NodeConnector1 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents xElementStyleTank As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents xElementStyleGauge As DevComponents.DotNetBar.ElementStyle
End Class
