<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FMTMLNGMain
    Inherits DalnoLix.TankMonitor.FMTMMain

    Friend WithEvents xLTDProfileView As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xRibbonBarLTDView As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xLNGViewRibbonBarContainer As DevComponents.DotNetBar.RibbonBarMergeContainer
    Friend WithEvents xLTDGaugeView As DevComponents.DotNetBar.ButtonItem

#Region "Designer Role"
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FMTMLNGMain))
        Me.xLNGViewRibbonBarContainer = New DevComponents.DotNetBar.RibbonBarMergeContainer()
        Me.xRibbonBarLTDView = New DevComponents.DotNetBar.RibbonBar()
        Me.xLTDGaugeView = New DevComponents.DotNetBar.ButtonItem()
        Me.xLTDProfileView = New DevComponents.DotNetBar.ButtonItem()
        Me.xLNGAccessRibbonBarContainer = New DevComponents.DotNetBar.RibbonBarMergeContainer()
        Me.RibbonBar8 = New DevComponents.DotNetBar.RibbonBar()
        Me.xLTDDeviceCommands = New DevComponents.DotNetBar.ButtonItem()
        Me.xLNGViewRibbonBarContainer.SuspendLayout()
        Me.xLNGAccessRibbonBarContainer.SuspendLayout()
        Me.SuspendLayout()
        Me.xContainerProduct.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xContainerProduct.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'xLNGViewRibbonBarContainer
        '
        Me.xLNGViewRibbonBarContainer.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.xLNGViewRibbonBarContainer.Controls.Add(Me.xRibbonBarLTDView)
        resources.ApplyResources(Me.xLNGViewRibbonBarContainer, "xLNGViewRibbonBarContainer")
        Me.xLNGViewRibbonBarContainer.MergeIntoRibbonTabItemName = "FMTMLNGMain.xMergeContainerView"
        Me.xLNGViewRibbonBarContainer.Name = "xLNGViewRibbonBarContainer"
        Me.xLNGViewRibbonBarContainer.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xLNGViewRibbonBarContainer.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xLNGViewRibbonBarContainer.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xLNGViewRibbonBarContainer.Tag = "Tank monitoring"
        '
        'xRibbonBarLTDView
        '
        Me.xRibbonBarLTDView.AutoOverflowEnabled = True
        Me.xRibbonBarLTDView.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBarLTDView.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBarLTDView.ContainerControlProcessDialogKey = True
        resources.ApplyResources(Me.xRibbonBarLTDView, "xRibbonBarLTDView")
        Me.xRibbonBarLTDView.DragDropSupport = True
        Me.xRibbonBarLTDView.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xLTDGaugeView, Me.xLTDProfileView})
        Me.xRibbonBarLTDView.Name = "xRibbonBarLTDView"
        Me.xRibbonBarLTDView.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.xRibbonBarLTDView.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBarLTDView.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBarLTDView.TitleVisible = False
        '
        'xLTDGaugeView
        '
        Me.xLTDGaugeView.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xLTDGaugeView.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xLTDGaugeView.Name = "xLTDGaugeView"
        Me.xLTDGaugeView.SubItemsExpandWidth = 14
        Me.xLTDGaugeView.Symbol = ChrW(61464)
        Me.xLTDGaugeView.SymbolSize = 20.0!
        resources.ApplyResources(Me.xLTDGaugeView, "xLTDGaugeView")
        '
        'xLTDProfileView
        '
        Me.xLTDProfileView.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xLTDProfileView.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xLTDProfileView.Name = "xLTDProfileView"
        resources.ApplyResources(Me.xLTDProfileView, "xLTDProfileView")
        Me.xLTDProfileView.SubItemsExpandWidth = 14
        Me.xLTDProfileView.Symbol = ChrW(61568)
        Me.xLTDProfileView.SymbolSize = 20.0!
        '
        'xLNGAccessRibbonBarContainer
        '
        Me.xLNGAccessRibbonBarContainer.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.xLNGAccessRibbonBarContainer.Controls.Add(Me.RibbonBar8)
        resources.ApplyResources(Me.xLNGAccessRibbonBarContainer, "xLNGAccessRibbonBarContainer")
        Me.xLNGAccessRibbonBarContainer.MergeIntoRibbonTabItemName = "FMTMLNGMain.xMergeContainerAccess"
        Me.xLNGAccessRibbonBarContainer.Name = "xLNGAccessRibbonBarContainer"
        Me.xLNGAccessRibbonBarContainer.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xLNGAccessRibbonBarContainer.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xLNGAccessRibbonBarContainer.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xLNGAccessRibbonBarContainer.Tag = "Tank monitoring"
        '
        'RibbonBar8
        '
        Me.RibbonBar8.AutoOverflowEnabled = True
        Me.RibbonBar8.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar8.ContainerControlProcessDialogKey = True
        resources.ApplyResources(Me.RibbonBar8, "RibbonBar8")
        Me.RibbonBar8.DragDropSupport = True
        Me.RibbonBar8.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xLTDDeviceCommands})
        Me.RibbonBar8.Name = "RibbonBar8"
        Me.RibbonBar8.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.RibbonBar8.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar8.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar8.TitleVisible = False
        '
        'xLTDDeviceCommands
        '
        Me.xLTDDeviceCommands.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xLTDDeviceCommands.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xLTDDeviceCommands.Name = "xLTDDeviceCommands"
        resources.ApplyResources(Me.xLTDDeviceCommands, "xLTDDeviceCommands")
        Me.xLTDDeviceCommands.SubItemsExpandWidth = 14
        Me.xLTDDeviceCommands.Symbol = ChrW(61451)
        Me.xLTDDeviceCommands.SymbolSize = 20.0!
        '
        'FMTMLNGMain
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xLNGAccessRibbonBarContainer)
        Me.Controls.Add(Me.xLNGViewRibbonBarContainer)
        Me.DoubleBuffered = False
        Me.Name = "FMTMLNGMain"
        Me.Controls.SetChildIndex(Me.xLNGViewRibbonBarContainer, 0)
        Me.Controls.SetChildIndex(Me.xLNGAccessRibbonBarContainer, 0)
        Me.xLNGViewRibbonBarContainer.ResumeLayout(False)
        Me.xLNGAccessRibbonBarContainer.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents xLNGAccessRibbonBarContainer As DevComponents.DotNetBar.RibbonBarMergeContainer
    Friend WithEvents RibbonBar8 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xLTDDeviceCommands As DevComponents.DotNetBar.ButtonItem
#End Region
End Class
