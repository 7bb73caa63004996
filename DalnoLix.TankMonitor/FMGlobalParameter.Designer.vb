<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMGlobalParameter
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FMGlobalParameter))
        Me.xAmbientTem = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.xOK = New DevComponents.DotNetBar.ButtonX()
        Me.xCancel = New DevComponents.DotNetBar.ButtonX()
        Me.xTMGlobal = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.xLocalRF = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.xAutoAirPressure = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.xAirPressure = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.xLocalLG = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.xDisableGlobalAmbientTem = New DevComponents.DotNetBar.Controls.CheckBoxX()
        CType(Me.xAmbientTem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xTMGlobal.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        CType(Me.xLocalRF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xAirPressure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel2.SuspendLayout()
        CType(Me.xLocalLG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xAmbientTem
        '
        Me.xAmbientTem.DecimalPlaces = 2
        resources.ApplyResources(Me.xAmbientTem, "xAmbientTem")
        Me.xAmbientTem.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.xAmbientTem.Minimum = New Decimal(New Integer() {999, 0, 0, -2147483648})
        Me.xAmbientTem.Name = "xAmbientTem"
        Me.xAmbientTem.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'xOK
        '
        Me.xOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xOK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.xOK, "xOK")
        Me.xOK.Name = "xOK"
        Me.xOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xOK.Tag = "DalnoLix.TankMonitor.Base.GlobalConfig.Update"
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
        'xTMGlobal
        '
        Me.xTMGlobal.CanvasColor = System.Drawing.SystemColors.Control
        Me.xTMGlobal.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xTMGlobal.Controls.Add(Me.xDisableGlobalAmbientTem)
        Me.xTMGlobal.Controls.Add(Me.Label7)
        Me.xTMGlobal.Controls.Add(Me.xAmbientTem)
        Me.xTMGlobal.Controls.Add(Me.Label1)
        Me.xTMGlobal.DrawTitleBox = False
        resources.ApplyResources(Me.xTMGlobal, "xTMGlobal")
        Me.xTMGlobal.Name = "xTMGlobal"
        '
        '
        '
        Me.xTMGlobal.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.xTMGlobal.Style.BackColorGradientAngle = 90
        Me.xTMGlobal.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xTMGlobal.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xTMGlobal.Style.BorderBottomWidth = 1
        Me.xTMGlobal.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.xTMGlobal.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xTMGlobal.Style.BorderLeftWidth = 1
        Me.xTMGlobal.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xTMGlobal.Style.BorderRightWidth = 1
        Me.xTMGlobal.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xTMGlobal.Style.BorderTopWidth = 1
        Me.xTMGlobal.Style.CornerDiameter = 4
        Me.xTMGlobal.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.xTMGlobal.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.xTMGlobal.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.xTMGlobal.Style.TextShadowColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        '
        '
        '
        Me.xTMGlobal.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.xTMGlobal.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xTMGlobal.Tag = "DalnoLix.TankMonitor.Base.RealConfig.GlobalUpdate"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Name = "Label7"
        '
        'GroupPanel1
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel1.Controls.Add(Me.Label5)
        Me.GroupPanel1.Controls.Add(Me.xLocalRF)
        Me.GroupPanel1.Controls.Add(Me.Label6)
        Me.GroupPanel1.Controls.Add(Me.xAutoAirPressure)
        Me.GroupPanel1.Controls.Add(Me.Label3)
        Me.GroupPanel1.Controls.Add(Me.xAirPressure)
        Me.GroupPanel1.Controls.Add(Me.Label2)
        Me.GroupPanel1.DrawTitleBox = False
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
        Me.GroupPanel1.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel1.Style.TextShadowColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        '
        '
        '
        Me.GroupPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel1.Tag = "DalnoLix.TankMonitor.Base.RealConfig.GlobalUpdate"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Name = "Label5"
        '
        'xLocalRF
        '
        Me.xLocalRF.DecimalPlaces = 3
        resources.ApplyResources(Me.xLocalRF, "xLocalRF")
        Me.xLocalRF.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.xLocalRF.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.xLocalRF.Name = "xLocalRF"
        Me.xLocalRF.Value = New Decimal(New Integer() {129, 0, 0, 131072})
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Name = "Label6"
        '
        'xAutoAirPressure
        '
        Me.xAutoAirPressure.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xAutoAirPressure.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.xAutoAirPressure, "xAutoAirPressure")
        Me.xAutoAirPressure.Name = "xAutoAirPressure"
        Me.xAutoAirPressure.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'xAirPressure
        '
        Me.xAirPressure.DecimalPlaces = 3
        resources.ApplyResources(Me.xAirPressure, "xAirPressure")
        Me.xAirPressure.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.xAirPressure.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.xAirPressure.Name = "xAirPressure"
        Me.xAirPressure.Value = New Decimal(New Integer() {101325, 0, 0, 196608})
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'GroupPanel2
        '
        Me.GroupPanel2.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel2.Controls.Add(Me.Label8)
        Me.GroupPanel2.Controls.Add(Me.xLocalLG)
        Me.GroupPanel2.Controls.Add(Me.Label4)
        Me.GroupPanel2.DrawTitleBox = False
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
        Me.GroupPanel2.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel2.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel2.Style.TextShadowColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        '
        '
        '
        Me.GroupPanel2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel2.Tag = "DalnoLix.TankMonitor.Base.RealConfig.GlobalUpdate"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Name = "Label8"
        '
        'xLocalLG
        '
        Me.xLocalLG.DecimalPlaces = 5
        resources.ApplyResources(Me.xLocalLG, "xLocalLG")
        Me.xLocalLG.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.xLocalLG.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.xLocalLG.Name = "xLocalLG"
        Me.xLocalLG.Value = New Decimal(New Integer() {980665, 0, 0, 327680})
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'xDisableGlobalAmbientTem
        '
        Me.xDisableGlobalAmbientTem.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xDisableGlobalAmbientTem.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.xDisableGlobalAmbientTem, "xDisableGlobalAmbientTem")
        Me.xDisableGlobalAmbientTem.Name = "xDisableGlobalAmbientTem"
        Me.xDisableGlobalAmbientTem.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'FMGlobalParameter
        '
        Me.AcceptButton = Me.xOK
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.xCancel
        Me.Controls.Add(Me.GroupPanel2)
        Me.Controls.Add(Me.GroupPanel1)
        Me.Controls.Add(Me.xTMGlobal)
        Me.Controls.Add(Me.xCancel)
        Me.Controls.Add(Me.xOK)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FMGlobalParameter"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopMost = True
        CType(Me.xAmbientTem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xTMGlobal.ResumeLayout(False)
        Me.xTMGlobal.PerformLayout()
        Me.GroupPanel1.ResumeLayout(False)
        Me.GroupPanel1.PerformLayout()
        CType(Me.xLocalRF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xAirPressure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel2.ResumeLayout(False)
        Me.GroupPanel2.PerformLayout()
        CType(Me.xLocalLG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xAmbientTem As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xOK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xTMGlobal As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents xAirPressure As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents xAutoAirPressure As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents xLocalLG As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents xLocalRF As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents xDisableGlobalAmbientTem As DevComponents.DotNetBar.Controls.CheckBoxX
End Class
