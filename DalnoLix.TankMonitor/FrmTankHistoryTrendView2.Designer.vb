<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTankHistoryTrendView2
    Inherits DevComponents.DotNetBar.Office2007Form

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
    '请不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ReportDataSource3 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTankHistoryTrendView2))
        Me.xDataBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.xBegin = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.xEnd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.ItemContainer4 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem3 = New DevComponents.DotNetBar.LabelItem()
        Me.xTankList = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ItemContainer3 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelItem()
        Me.xField = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.xLabBegin = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem2 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.xView = New DevComponents.DotNetBar.ButtonItem()
        Me.xClose = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonClientPanel1 = New DevComponents.DotNetBar.Ribbon.RibbonClientPanel()
        CType(Me.xDataBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RibbonBar1.SuspendLayout()
        CType(Me.xBegin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RibbonClientPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ReportViewer1
        '
        Me.ReportViewer1.AutoScroll = True
        Me.ReportViewer1.AutoSize = True
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource3.Name = "HistoryTrendDataList"
        ReportDataSource3.Value = Me.xDataBindingSource
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource3)
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "DalnoLix.TankMonitor.TankHistoryTrendView2.rdlc"
        Me.ReportViewer1.Location = New System.Drawing.Point(0, 0)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.ShowBackButton = False
        Me.ReportViewer1.ShowFindControls = False
        Me.ReportViewer1.ShowPageNavigationControls = False
        Me.ReportViewer1.ShowRefreshButton = False
        Me.ReportViewer1.ShowStopButton = False
        Me.ReportViewer1.Size = New System.Drawing.Size(1068, 452)
        Me.ReportViewer1.TabIndex = 2
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoOverflowEnabled = True
        '
        '
        '
        Me.RibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.ContainerControlProcessDialogKey = True
        Me.RibbonBar1.Controls.Add(Me.xBegin)
        Me.RibbonBar1.Controls.Add(Me.xEnd)
        Me.RibbonBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer4, Me.ItemContainer3, Me.ItemContainer1, Me.ItemContainer2, Me.xView, Me.xClose})
        Me.RibbonBar1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(1068, 51)
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar1.TabIndex = 4
        Me.RibbonBar1.Text = "RibbonBar1"
        Me.RibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleVisible = False
        '
        'xBegin
        '
        '
        '
        '
        Me.xBegin.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xBegin.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBegin.ButtonDropDown.Visible = True
        Me.xBegin.CustomFormat = "yyyy年MM月dd日 HH时"
        Me.xBegin.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.xBegin.IsPopupCalendarOpen = False
        Me.xBegin.Location = New System.Drawing.Point(308, 18)
        '
        '
        '
        Me.xBegin.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        Me.xBegin.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBegin.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.xBegin.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.xBegin.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.xBegin.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.xBegin.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xBegin.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xBegin.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.xBegin.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.xBegin.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBegin.MonthCalendar.DisplayMonth = New Date(2012, 2, 1, 0, 0, 0, 0)
        Me.xBegin.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.xBegin.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xBegin.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBackground2
        Me.xBegin.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.xBegin.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBackground
        Me.xBegin.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBegin.MonthCalendar.TodayButtonVisible = True
        Me.xBegin.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.xBegin.Name = "xBegin"
        Me.xBegin.ShowUpDown = True
        Me.xBegin.Size = New System.Drawing.Size(196, 21)
        Me.xBegin.TabIndex = 5
        '
        'xEnd
        '
        '
        '
        '
        Me.xEnd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xEnd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEnd.ButtonDropDown.Visible = True
        Me.xEnd.CustomFormat = "yyyy年MM月dd日 HH时"
        Me.xEnd.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.xEnd.IsPopupCalendarOpen = False
        Me.xEnd.Location = New System.Drawing.Point(509, 18)
        '
        '
        '
        Me.xEnd.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        Me.xEnd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEnd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.xEnd.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.xEnd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.xEnd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.xEnd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xEnd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xEnd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.xEnd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.xEnd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEnd.MonthCalendar.DisplayMonth = New Date(2012, 2, 1, 0, 0, 0, 0)
        Me.xEnd.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.xEnd.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xEnd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBackground2
        Me.xEnd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.xEnd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBackground
        Me.xEnd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEnd.MonthCalendar.TodayButtonVisible = True
        Me.xEnd.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.xEnd.Name = "xEnd"
        Me.xEnd.ShowUpDown = True
        Me.xEnd.Size = New System.Drawing.Size(196, 21)
        Me.xEnd.TabIndex = 6
        '
        'ItemContainer4
        '
        Me.ItemContainer4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer4.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer4.Name = "ItemContainer4"
        Me.ItemContainer4.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem3, Me.xTankList})
        Me.ItemContainer4.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'LabelItem3
        '
        Me.LabelItem3.Name = "LabelItem3"
        Me.LabelItem3.Text = "选择罐"
        Me.LabelItem3.Width = 150
        '
        'xTankList
        '
        Me.xTankList.Caption = "ComboBoxItem1"
        Me.xTankList.DropDownHeight = 106
        Me.xTankList.ItemHeight = 16
        Me.xTankList.Name = "xTankList"
        '
        'ItemContainer3
        '
        Me.ItemContainer3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer3.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer3.Name = "ItemContainer3"
        Me.ItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem2, Me.xField})
        Me.ItemContainer3.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'LabelItem2
        '
        Me.LabelItem2.Name = "LabelItem2"
        Me.LabelItem2.Text = "选择趋势类别"
        Me.LabelItem2.Width = 150
        '
        'xField
        '
        Me.xField.Caption = "ComboBoxItem1"
        Me.xField.DropDownHeight = 106
        Me.xField.ItemHeight = 16
        Me.xField.Name = "xField"
        '
        'ItemContainer1
        '
        Me.ItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xLabBegin, Me.ControlContainerItem1})
        Me.ItemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'xLabBegin
        '
        Me.xLabBegin.Name = "xLabBegin"
        Me.xLabBegin.Text = "选择开始时间"
        Me.xLabBegin.Width = 200
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.AllowItemResize = True
        Me.ControlContainerItem1.Control = Me.xBegin
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        Me.ControlContainerItem1.Text = "ControlContainerItem1"
        '
        'ItemContainer2
        '
        Me.ItemContainer2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer2.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1, Me.ControlContainerItem2})
        Me.ItemContainer2.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'LabelItem1
        '
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Text = "选择结束时间"
        Me.LabelItem1.Width = 200
        '
        'ControlContainerItem2
        '
        Me.ControlContainerItem2.AllowItemResize = True
        Me.ControlContainerItem2.Control = Me.xEnd
        Me.ControlContainerItem2.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem2.Name = "ControlContainerItem2"
        Me.ControlContainerItem2.Text = "ControlContainerItem2"
        '
        'xView
        '
        Me.xView.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xView.Image = My.Resources.Resources.rView
        Me.xView.Name = "xView"
        Me.xView.SubItemsExpandWidth = 14
        Me.xView.Text = "查询"
        '
        'xClose
        '
        Me.xClose.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xClose.Image = My.Resources.Resources.rClose
        Me.xClose.Name = "xClose"
        Me.xClose.SubItemsExpandWidth = 14
        Me.xClose.Text = "关闭"
        '
        'RibbonClientPanel1
        '
        '
        '
        '
        Me.RibbonClientPanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.RibbonClientPanel1.Controls.Add(Me.ReportViewer1)
        Me.RibbonClientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonClientPanel1.Location = New System.Drawing.Point(0, 51)
        Me.RibbonClientPanel1.Name = "RibbonClientPanel1"
        Me.RibbonClientPanel1.Size = New System.Drawing.Size(1068, 452)
        '
        '
        '
        Me.RibbonClientPanel1.Style.Class = "RibbonClientPanel"
        Me.RibbonClientPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonClientPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonClientPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonClientPanel1.TabIndex = 5
        Me.RibbonClientPanel1.Text = "RibbonClientPanel1"
        '
        'FrmTankHistoryTrendView2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1068, 503)
        Me.Controls.Add(Me.RibbonClientPanel1)
        Me.Controls.Add(Me.RibbonBar1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1080, 500)
        Me.Name = "FrmTankHistoryTrendView2"
        Me.Text = "罐历史趋势图"
        CType(Me.xDataBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RibbonBar1.ResumeLayout(False)
        CType(Me.xBegin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xEnd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RibbonClientPanel1.ResumeLayout(False)
        Me.RibbonClientPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents xDataBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xBegin As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents xLabBegin As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ControlContainerItem1 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents xEnd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ControlContainerItem2 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ItemContainer3 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem2 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xField As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents xView As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xClose As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonClientPanel1 As DevComponents.DotNetBar.Ribbon.RibbonClientPanel
    Friend WithEvents ItemContainer4 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem3 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xTankList As DevComponents.DotNetBar.ComboBoxItem
End Class
