<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgSelectNewTank
    Inherits MaxFormBase
    Implements IRunControl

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgSelectNewTank))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.xOK = New System.Windows.Forms.Button()
        Me.xCancel = New System.Windows.Forms.Button()
        Me.xLabIndex = New System.Windows.Forms.Label()
        Me.xIndex = New System.Windows.Forms.NumericUpDown()
        Me.xAdvTree = New DevComponents.AdvTree.AdvTree()
        Me.NodeConnector1 = New DevComponents.AdvTree.NodeConnector()
        Me.xElementStyleTank = New DevComponents.DotNetBar.ElementStyle()
        Me.xElementStyleGauge = New DevComponents.DotNetBar.ElementStyle()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.xIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xAdvTree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.xOK, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.xCancel, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'xOK
        '
        resources.ApplyResources(Me.xOK, "xOK")
        Me.xOK.Name = "xOK"
        '
        'xCancel
        '
        resources.ApplyResources(Me.xCancel, "xCancel")
        Me.xCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.xCancel.Name = "xCancel"
        '
        'xLabIndex
        '
        resources.ApplyResources(Me.xLabIndex, "xLabIndex")
        Me.xLabIndex.Name = "xLabIndex"
        '
        'xIndex
        '
        resources.ApplyResources(Me.xIndex, "xIndex")
        Me.xIndex.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.xIndex.Name = "xIndex"
        Me.xIndex.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'xAdvTree
        '
        resources.ApplyResources(Me.xAdvTree, "xAdvTree")
        Me.xAdvTree.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.xAdvTree.BackColor = System.Drawing.SystemColors.Window
        '
        '
        '
        Me.xAdvTree.BackgroundStyle.Class = "TreeBorderKey"
        Me.xAdvTree.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xAdvTree.Name = "xAdvTree"
        Me.xAdvTree.NodesConnector = Me.NodeConnector1
        Me.xAdvTree.NodeStyle = Me.xElementStyleTank
        Me.xAdvTree.PathSeparator = ";"
        Me.xAdvTree.Styles.Add(Me.xElementStyleTank)
        Me.xAdvTree.Styles.Add(Me.xElementStyleGauge)
        '
        'NodeConnector1
        '
        Me.NodeConnector1.LineColor = System.Drawing.SystemColors.ControlText
        '
        'xElementStyleTank
        '
        Me.xElementStyleTank.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xElementStyleTank.Name = "xElementStyleTank"
        Me.xElementStyleTank.TextColor = System.Drawing.SystemColors.ControlText
        '
        'xElementStyleGauge
        '
        Me.xElementStyleGauge.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xElementStyleGauge.Name = "xElementStyleGauge"
        Me.xElementStyleGauge.TextColor = System.Drawing.SystemColors.ControlText
        '
        'DlgSelectNewTank
        '
        Me.AcceptButton = Me.xOK
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.xCancel
        Me.Controls.Add(Me.xAdvTree)
        Me.Controls.Add(Me.xIndex)
        Me.Controls.Add(Me.xLabIndex)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgSelectNewTank"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.xIndex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xAdvTree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents xOK As System.Windows.Forms.Button
    Friend WithEvents xCancel As System.Windows.Forms.Button
    Friend WithEvents xLabIndex As System.Windows.Forms.Label
    Friend WithEvents xIndex As System.Windows.Forms.NumericUpDown
    Friend WithEvents xAdvTree As DevComponents.AdvTree.AdvTree
    Friend WithEvents NodeConnector1 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents xElementStyleTank As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents xElementStyleGauge As DevComponents.DotNetBar.ElementStyle

End Class
