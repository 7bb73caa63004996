<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMConfig
    Inherits DevComponents.DotNetBar.OfficeForm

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
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FMConfig))
Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
Me.xRealInterval = New DevComponents.Editors.IntegerInput()
Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
Me.xRealURL = New DevComponents.DotNetBar.Controls.TextBoxX()
Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
Me.xDailyURL = New DevComponents.DotNetBar.Controls.TextBoxX()
Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
Me.xOK = New DevComponents.DotNetBar.ButtonX()
Me.xCancel = New DevComponents.DotNetBar.ButtonX()
Me.GroupPanel1.SuspendLayout()
CType(Me.xRealInterval, System.ComponentModel.ISupportInitialize).BeginInit()
Me.GroupPanel2.SuspendLayout()
Me.SuspendLayout()
'
'GroupPanel1
'
Me.GroupPanel1.CanvasColor = System.Drawing.SystemColors.Control
Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
Me.GroupPanel1.Controls.Add(Me.LabelX3)
Me.GroupPanel1.Controls.Add(Me.xRealInterval)
Me.GroupPanel1.Controls.Add(Me.LabelX2)
Me.GroupPanel1.Controls.Add(Me.xRealURL)
Me.GroupPanel1.Controls.Add(Me.LabelX1)
resources.ApplyResources(Me.GroupPanel1, "GroupPanel1")
Me.GroupPanel1.Name = "GroupPanel1"
'
'
'
Me.GroupPanel1.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
Me.GroupPanel1.Style.BackColorGradientAngle = 90
Me.GroupPanel1.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
Me.GroupPanel1.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
Me.GroupPanel1.Style.BorderBottomWidth = 1
Me.GroupPanel1.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
Me.GroupPanel1.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
Me.GroupPanel1.Style.BorderLeftWidth = 1
Me.GroupPanel1.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
Me.GroupPanel1.Style.BorderRightWidth = 1
Me.GroupPanel1.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
Me.GroupPanel1.Style.BorderTopWidth = 1
Me.GroupPanel1.Style.CornerDiameter = 4
Me.GroupPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
Me.GroupPanel1.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
Me.GroupPanel1.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
Me.GroupPanel1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
Me.GroupPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
Me.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
'
'LabelX3
'
Me.LabelX3.BackColor = System.Drawing.Color.Transparent
'
'
'
Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
resources.ApplyResources(Me.LabelX3, "LabelX3")
Me.LabelX3.Name = "LabelX3"
'
'xRealInterval
'
'
'
'
Me.xRealInterval.BackgroundStyle.Class = "DateTimeInputBackground"
Me.xRealInterval.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
Me.xRealInterval.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
resources.ApplyResources(Me.xRealInterval, "xRealInterval")
Me.xRealInterval.MaxValue = 100
Me.xRealInterval.MinValue = 5
Me.xRealInterval.Name = "xRealInterval"
Me.xRealInterval.ShowUpDown = True
Me.xRealInterval.Value = 15
'
'LabelX2
'
Me.LabelX2.BackColor = System.Drawing.Color.Transparent
'
'
'
Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
resources.ApplyResources(Me.LabelX2, "LabelX2")
Me.LabelX2.Name = "LabelX2"
'
'xRealURL
'
'
'
'
Me.xRealURL.Border.Class = "TextBoxBorder"
Me.xRealURL.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
resources.ApplyResources(Me.xRealURL, "xRealURL")
Me.xRealURL.Name = "xRealURL"
'
'LabelX1
'
Me.LabelX1.BackColor = System.Drawing.Color.Transparent
'
'
'
Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
resources.ApplyResources(Me.LabelX1, "LabelX1")
Me.LabelX1.Name = "LabelX1"
'
'GroupPanel2
'
Me.GroupPanel2.CanvasColor = System.Drawing.SystemColors.Control
Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
Me.GroupPanel2.Controls.Add(Me.xDailyURL)
Me.GroupPanel2.Controls.Add(Me.LabelX4)
resources.ApplyResources(Me.GroupPanel2, "GroupPanel2")
Me.GroupPanel2.Name = "GroupPanel2"
'
'
'
Me.GroupPanel2.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
Me.GroupPanel2.Style.BackColorGradientAngle = 90
Me.GroupPanel2.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
Me.GroupPanel2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
Me.GroupPanel2.Style.BorderBottomWidth = 1
Me.GroupPanel2.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
Me.GroupPanel2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
Me.GroupPanel2.Style.BorderLeftWidth = 1
Me.GroupPanel2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
Me.GroupPanel2.Style.BorderRightWidth = 1
Me.GroupPanel2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
Me.GroupPanel2.Style.BorderTopWidth = 1
Me.GroupPanel2.Style.CornerDiameter = 4
Me.GroupPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
Me.GroupPanel2.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
Me.GroupPanel2.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
Me.GroupPanel2.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
Me.GroupPanel2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
Me.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
'
'xDailyURL
'
'
'
'
Me.xDailyURL.Border.Class = "TextBoxBorder"
Me.xDailyURL.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
resources.ApplyResources(Me.xDailyURL, "xDailyURL")
Me.xDailyURL.Name = "xDailyURL"
'
'LabelX4
'
Me.LabelX4.BackColor = System.Drawing.Color.Transparent
'
'
'
Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
resources.ApplyResources(Me.LabelX4, "LabelX4")
Me.LabelX4.Name = "LabelX4"
'
'xOK
'
Me.xOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
Me.xOK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
resources.ApplyResources(Me.xOK, "xOK")
Me.xOK.Name = "xOK"
Me.xOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
'
'xCancel
'
Me.xCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
Me.xCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
Me.xCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
resources.ApplyResources(Me.xCancel, "xCancel")
Me.xCancel.Name = "xCancel"
Me.xCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
'
'FMConfig
'
Me.AcceptButton = Me.xOK
resources.ApplyResources(Me, "$this")
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.CancelButton = Me.xCancel
Me.Controls.Add(Me.xCancel)
Me.Controls.Add(Me.xOK)
Me.Controls.Add(Me.GroupPanel2)
Me.Controls.Add(Me.GroupPanel1)
Me.DoubleBuffered = True
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "FMConfig"
Me.ShowIcon = False
Me.GroupPanel1.ResumeLayout(False)
CType(Me.xRealInterval, System.ComponentModel.ISupportInitialize).EndInit()
Me.GroupPanel2.ResumeLayout(False)
Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xRealInterval As DevComponents.Editors.IntegerInput
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xRealURL As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents xDailyURL As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xOK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xCancel As DevComponents.DotNetBar.ButtonX
End Class
