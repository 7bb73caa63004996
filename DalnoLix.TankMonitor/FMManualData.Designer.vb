<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMManualData
    Inherits MaxFormBase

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FMManualData))
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.xApplay = New DevComponents.DotNetBar.ButtonItem()
        Me.xOK = New DevComponents.DotNetBar.ButtonItem()
        Me.xCancel = New DevComponents.DotNetBar.ButtonItem()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.xControlContainer = New DevComponents.DotNetBar.PanelEx()
        Me.xTankTree = New DalnoLix.TankMonitor.UCTankTree()
        Me.PanelEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoOverflowEnabled = True
        '
        '
        '
        Me.RibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.ContainerControlProcessDialogKey = True
        resources.ApplyResources(Me.RibbonBar1, "RibbonBar1")
        Me.RibbonBar1.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Center
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xApplay, Me.xOK, Me.xCancel})
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        '
        '
        '
        Me.RibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleVisible = False
        '
        'xApplay
        '
        Me.xApplay.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xApplay.Enabled = False
        Me.xApplay.Name = "xApplay"
        Me.xApplay.SubItemsExpandWidth = 14
        Me.xApplay.Symbol = ChrW(&HF040)
        resources.ApplyResources(Me.xApplay, "xApplay")
        '
        'xOK
        '
        Me.xOK.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xOK.Enabled = False
        Me.xOK.Name = "xOK"
        Me.xOK.SubItemsExpandWidth = 14
        Me.xOK.Symbol = ChrW(&HF00C)
        resources.ApplyResources(Me.xOK, "xOK")
        '
        'xCancel
        '
        Me.xCancel.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xCancel.Name = "xCancel"
        Me.xCancel.SubItemsExpandWidth = 14
        Me.xCancel.Symbol = ChrW(&HF00D)
        resources.ApplyResources(Me.xCancel, "xCancel")
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.PanelEx1.Controls.Add(Me.xTankTree)
        resources.ApplyResources(Me.PanelEx1, "PanelEx1")
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        '
        'xControlContainer
        '
        Me.xControlContainer.CanvasColor = System.Drawing.SystemColors.Control
        Me.xControlContainer.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        resources.ApplyResources(Me.xControlContainer, "xControlContainer")
        Me.xControlContainer.Name = "xControlContainer"
        Me.xControlContainer.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.xControlContainer.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xControlContainer.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.xControlContainer.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.xControlContainer.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.xControlContainer.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.xControlContainer.Style.GradientAngle = 90
        '
        'xTankTree
        '
        resources.ApplyResources(Me.xTankTree, "xTankTree")
        Me.xTankTree.mHalt = False
        Me.xTankTree.mLoaded = False
        Me.xTankTree.Name = "xTankTree"
        '
        'FMManualData
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xControlContainer)
        Me.Controls.Add(Me.PanelEx1)
        Me.Controls.Add(Me.RibbonBar1)
        Me.DoubleBuffered = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FMManualData"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.PanelEx1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xApplay As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xOK As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xCancel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents xControlContainer As DevComponents.DotNetBar.PanelEx
    Friend WithEvents xTankTree As UCTankTree

End Class
