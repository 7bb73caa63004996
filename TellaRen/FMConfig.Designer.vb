<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMConfig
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FMConfig))
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.xRealInterval = New DevComponents.Editors.IntegerInput()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.xOK = New DevComponents.DotNetBar.ButtonX()
        Me.xCancel = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.xBaoShui = New ListControlCache()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.xUserTasks = New System.Windows.Forms.ComboBox()
        Me.xStoreType = New ListControlCache()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.xTaskObject = New ListControlCache()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.xTankOilStatus = New ListControlCache()
        Me.xUserTaskConfig = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.GroupPanel2.SuspendLayout()
        CType(Me.xRealInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupPanel2
        '
        '
        '
        '
        Me.GroupPanel2.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel2.Controls.Add(Me.LabelX3)
        Me.GroupPanel2.Controls.Add(Me.xRealInterval)
        Me.GroupPanel2.Controls.Add(Me.LabelX2)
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
        Me.GroupPanel2.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedText
        Me.GroupPanel2.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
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
        Me.xRealInterval.MaxValue = 1000
        Me.xRealInterval.MinValue = 30
        Me.xRealInterval.Name = "xRealInterval"
        Me.xRealInterval.ShowUpDown = True
        Me.xRealInterval.Value = 60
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
        'xOK
        '
        Me.xOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xOK.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        resources.ApplyResources(Me.xOK, "xOK")
        Me.xOK.Name = "xOK"
        Me.xOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xOK.Tag = "DalnoLix.AddIns.SyleNoAddIn2019.Config.Modify"
        '
        'xCancel
        '
        Me.xCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.xCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.xCancel, "xCancel")
        Me.xCancel.Name = "xCancel"
        Me.xCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        '
        'GroupPanel3
        '
        '
        '
        '
        Me.GroupPanel3.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel3.Controls.Add(Me.xBaoShui)
        Me.GroupPanel3.Controls.Add(Me.LabelX6)
        Me.GroupPanel3.Controls.Add(Me.xUserTasks)
        Me.GroupPanel3.Controls.Add(Me.xStoreType)
        Me.GroupPanel3.Controls.Add(Me.LabelX1)
        Me.GroupPanel3.Controls.Add(Me.xTaskObject)
        Me.GroupPanel3.Controls.Add(Me.LabelX5)
        Me.GroupPanel3.Controls.Add(Me.LabelX4)
        Me.GroupPanel3.Controls.Add(Me.xTankOilStatus)
        Me.GroupPanel3.Controls.Add(Me.xUserTaskConfig)
        Me.GroupPanel3.Controls.Add(Me.LabelX8)
        resources.ApplyResources(Me.GroupPanel3, "GroupPanel3")
        Me.GroupPanel3.Name = "GroupPanel3"
        '
        '
        '
        Me.GroupPanel3.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.GroupPanel3.Style.BackColorGradientAngle = 90
        Me.GroupPanel3.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.GroupPanel3.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderBottomWidth = 1
        Me.GroupPanel3.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel3.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderLeftWidth = 1
        Me.GroupPanel3.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderRightWidth = 1
        Me.GroupPanel3.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderTopWidth = 1
        Me.GroupPanel3.Style.CornerDiameter = 4
        Me.GroupPanel3.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel3.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel3.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedText
        Me.GroupPanel3.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel3.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel3.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'xBaoShui
        '
        Me.xBaoShui.comboxBackColor = System.Drawing.SystemColors.Window
        Me.xBaoShui.comboxForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.xBaoShui, "xBaoShui")
        Me.xBaoShui.mCacheClass = "ListControlCache"
        Me.xBaoShui.mCacheName = "IXSARIABaoShui"
        Me.xBaoShui.mCacheTitle = "是否保税"
        Me.xBaoShui.mClassControl = Nothing
        Me.xBaoShui.mDropDownStype = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xBaoShui.mHideEditButton = False
        Me.xBaoShui.mShowCaption = False
        Me.xBaoShui.Name = "xBaoShui"
        '
        'LabelX6
        '
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX6, "LabelX6")
        Me.LabelX6.Name = "LabelX6"
        '
        'xUserTasks
        '
        Me.xUserTasks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xUserTasks.FormattingEnabled = True
        resources.ApplyResources(Me.xUserTasks, "xUserTasks")
        Me.xUserTasks.Name = "xUserTasks"
        '
        'xStoreType
        '
        Me.xStoreType.comboxBackColor = System.Drawing.SystemColors.Window
        Me.xStoreType.comboxForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.xStoreType, "xStoreType")
        Me.xStoreType.mCacheClass = "ListControlCache"
        Me.xStoreType.mCacheName = "IXSARIAStoreType"
        Me.xStoreType.mCacheTitle = "储油类型"
        Me.xStoreType.mClassControl = Nothing
        Me.xStoreType.mDropDownStype = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xStoreType.mHideEditButton = False
        Me.xStoreType.mShowCaption = False
        Me.xStoreType.Name = "xStoreType"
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
        'xTaskObject
        '
        Me.xTaskObject.comboxBackColor = System.Drawing.SystemColors.Window
        Me.xTaskObject.comboxForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.xTaskObject, "xTaskObject")
        Me.xTaskObject.mCacheClass = "ListControlCache"
        Me.xTaskObject.mCacheName = "IXSARIATaskObject"
        Me.xTaskObject.mCacheTitle = "作业单位"
        Me.xTaskObject.mClassControl = Nothing
        Me.xTaskObject.mDropDownStype = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xTaskObject.mHideEditButton = False
        Me.xTaskObject.mShowCaption = False
        Me.xTaskObject.Name = "xTaskObject"
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX5, "LabelX5")
        Me.LabelX5.Name = "LabelX5"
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
        'xTankOilStatus
        '
        Me.xTankOilStatus.BackColor = System.Drawing.Color.Transparent
        Me.xTankOilStatus.comboxBackColor = System.Drawing.SystemColors.Window
        Me.xTankOilStatus.comboxForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.xTankOilStatus, "xTankOilStatus")
        Me.xTankOilStatus.mCacheClass = "ListControlCache"
        Me.xTankOilStatus.mCacheName = "IXSARIATankOilStatus"
        Me.xTankOilStatus.mCacheTitle = "油罐油品状态"
        Me.xTankOilStatus.mClassControl = Nothing
        Me.xTankOilStatus.mDropDownStype = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xTankOilStatus.mHideEditButton = False
        Me.xTankOilStatus.mShowCaption = False
        Me.xTankOilStatus.Name = "xTankOilStatus"
        '
        'xUserTaskConfig
        '
        Me.xUserTaskConfig.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xUserTaskConfig.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        resources.ApplyResources(Me.xUserTaskConfig, "xUserTaskConfig")
        Me.xUserTaskConfig.Name = "xUserTaskConfig"
        Me.xUserTaskConfig.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xUserTaskConfig.Tag = "DalnoLix.AddIns.SyleNoAddIn2019.Config.Modify"
        '
        'LabelX8
        '
        Me.LabelX8.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX8, "LabelX8")
        Me.LabelX8.Name = "LabelX8"
        '
        'FMConfig
        '
        Me.AcceptButton = Me.xOK
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.xCancel
        Me.Controls.Add(Me.GroupPanel3)
        Me.Controls.Add(Me.xCancel)
        Me.Controls.Add(Me.xOK)
        Me.Controls.Add(Me.GroupPanel2)
        Me.DoubleBuffered = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FMConfig"
        Me.ShowIcon = False
        Me.Tag = "DalnoLix.AddIns.SyvotorAddIn2019.Config"
        Me.GroupPanel2.ResumeLayout(False)
        CType(Me.xRealInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents xOK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xRealInterval As DevComponents.Editors.IntegerInput
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xUserTaskConfig As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xTankOilStatus As ListControlCache
    Friend WithEvents xTaskObject As ListControlCache
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xStoreType As ListControlCache
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xUserTasks As ComboBox
    Friend WithEvents xBaoShui As ListControlCache
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
End Class
