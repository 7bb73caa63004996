<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMTaskReport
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
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Me.xBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.xTankSelect = New DevComponents.DotNetBar.ItemPanel()
        Me.xStoreType = New ListControlCache()
        Me.xBaoShui = New ListControlCache()
        Me.xTankOilStatus = New ListControlCache()
        Me.xBegin = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.xEnd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.xAllTank = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer()
        Me.xCheckStoreType = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ControlContainerItem2 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.xCheckBaoShui = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ControlContainerItem5 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ItemContainer4 = New DevComponents.DotNetBar.ItemContainer()
        Me.xCheckTankOilStatus = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ControlContainerItem4 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ItemContainer3 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem3 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem6 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.xItemContainerButton = New DevComponents.DotNetBar.ItemContainer()
        Me.xView = New DevComponents.DotNetBar.ButtonItem()
        Me.xViewToday = New DevComponents.DotNetBar.ButtonItem()
        CType(Me.xBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RibbonBar1.SuspendLayout()
        CType(Me.xBegin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xBindingSource
        '
        Me.xBindingSource.DataSource = GetType(Global.DalnoLix.AddView.ITankTaskDataAddInView)
        '
        'ReportViewer1
        '
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource1.Name = "TaskStore"
        ReportDataSource1.Value = Me.xBindingSource
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "TellaRen.TaskReport.rdlc"
        Me.ReportViewer1.Location = New System.Drawing.Point(0, 148)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.Size = New System.Drawing.Size(1132, 597)
        Me.ReportViewer1.TabIndex = 0
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoOverflowEnabled = True
        Me.RibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.ContainerControlProcessDialogKey = True
        Me.RibbonBar1.Controls.Add(Me.xTankSelect)
        Me.RibbonBar1.Controls.Add(Me.xStoreType)
        Me.RibbonBar1.Controls.Add(Me.xBaoShui)
        Me.RibbonBar1.Controls.Add(Me.xTankOilStatus)
        Me.RibbonBar1.Controls.Add(Me.xBegin)
        Me.RibbonBar1.Controls.Add(Me.xEnd)
        Me.RibbonBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer1, Me.ItemContainer2, Me.ItemContainer4, Me.ItemContainer3, Me.xItemContainerButton})
        Me.RibbonBar1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(1132, 148)
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonBar1.TabIndex = 1
        Me.RibbonBar1.Text = "RibbonBar1"
        Me.RibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleVisible = False
        '
        'xTankSelect
        '
        Me.xTankSelect.AutoScroll = True
        Me.xTankSelect.BackgroundStyle.Class = "ItemPanel"
        Me.xTankSelect.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xTankSelect.ContainerControlProcessDialogKey = True
        Me.xTankSelect.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.xTankSelect.Location = New System.Drawing.Point(6, 3)
        Me.xTankSelect.MultiLine = True
        Me.xTankSelect.Name = "xTankSelect"
        Me.xTankSelect.Size = New System.Drawing.Size(348, 118)
        Me.xTankSelect.TabIndex = 2
        Me.xTankSelect.Text = "ItemPanel1"
        '
        'xStoreType
        '
        Me.xStoreType.comboxBackColor = System.Drawing.SystemColors.Window
        Me.xStoreType.comboxForeColor = System.Drawing.SystemColors.WindowText
        Me.xStoreType.Font = New System.Drawing.Font("微软雅黑", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xStoreType.Location = New System.Drawing.Point(359, 26)
        Me.xStoreType.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.xStoreType.mCacheClass = "ListControlCache"
        Me.xStoreType.mCacheName = "IXSARIAStoreType"
        Me.xStoreType.mCacheTitle = "储油类型"
        Me.xStoreType.mClassControl = Nothing
        Me.xStoreType.mDropDownStype = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xStoreType.mHideEditButton = True
        Me.xStoreType.mShowCaption = False
        Me.xStoreType.Name = "xStoreType"
        Me.xStoreType.Size = New System.Drawing.Size(171, 34)
        Me.xStoreType.TabIndex = 6
        '
        'xBaoShui
        '
        Me.xBaoShui.comboxBackColor = System.Drawing.SystemColors.Window
        Me.xBaoShui.comboxForeColor = System.Drawing.SystemColors.WindowText
        Me.xBaoShui.Font = New System.Drawing.Font("微软雅黑", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xBaoShui.Location = New System.Drawing.Point(359, 86)
        Me.xBaoShui.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.xBaoShui.mCacheClass = "ListControlCache"
        Me.xBaoShui.mCacheName = "IXSARIABaoShui"
        Me.xBaoShui.mCacheTitle = "是否保税"
        Me.xBaoShui.mClassControl = Nothing
        Me.xBaoShui.mDropDownStype = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xBaoShui.mHideEditButton = True
        Me.xBaoShui.mShowCaption = False
        Me.xBaoShui.Name = "xBaoShui"
        Me.xBaoShui.Size = New System.Drawing.Size(171, 35)
        Me.xBaoShui.TabIndex = 8
        '
        'xTankOilStatus
        '
        Me.xTankOilStatus.comboxBackColor = System.Drawing.SystemColors.Window
        Me.xTankOilStatus.comboxForeColor = System.Drawing.SystemColors.WindowText
        Me.xTankOilStatus.Font = New System.Drawing.Font("微软雅黑", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xTankOilStatus.Location = New System.Drawing.Point(535, 26)
        Me.xTankOilStatus.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.xTankOilStatus.mCacheClass = "ListControlCache"
        Me.xTankOilStatus.mCacheName = "IXSARIATankOilStatus"
        Me.xTankOilStatus.mCacheTitle = "油罐油品状态"
        Me.xTankOilStatus.mClassControl = Nothing
        Me.xTankOilStatus.mDropDownStype = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xTankOilStatus.mHideEditButton = True
        Me.xTankOilStatus.mShowCaption = False
        Me.xTankOilStatus.Name = "xTankOilStatus"
        Me.xTankOilStatus.Size = New System.Drawing.Size(154, 35)
        Me.xTankOilStatus.TabIndex = 20
        '
        'xBegin
        '
        '
        '
        '
        Me.xBegin.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xBegin.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.xBegin.ButtonCustom.Text = "Now"
        Me.xBegin.ButtonCustom.Visible = True
        '
        '
        '
        Me.xBegin.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.xBegin.ButtonDropDown.Visible = True
        Me.xBegin.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.xBegin.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xBegin.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.xBegin.IsPopupCalendarOpen = False
        Me.xBegin.Location = New System.Drawing.Point(694, 37)
        '
        '
        '
        Me.xBegin.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xBegin.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBegin.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.xBegin.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.xBegin.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.xBegin.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.xBegin.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.xBegin.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xBegin.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.xBegin.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.xBegin.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBegin.MonthCalendar.DisplayMonth = New Date(2019, 11, 1, 0, 0, 0, 0)
        Me.xBegin.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.xBegin.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xBegin.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.xBegin.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.xBegin.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xBegin.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBegin.MonthCalendar.TodayButtonVisible = True
        Me.xBegin.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.xBegin.Name = "xBegin"
        Me.xBegin.ShowUpDown = True
        Me.xBegin.Size = New System.Drawing.Size(260, 23)
        Me.xBegin.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xBegin.TabIndex = 63
        '
        'xEnd
        '
        '
        '
        '
        Me.xEnd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xEnd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.xEnd.ButtonCustom.Text = "Now"
        Me.xEnd.ButtonCustom.Visible = True
        '
        '
        '
        Me.xEnd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.xEnd.ButtonDropDown.Visible = True
        Me.xEnd.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.xEnd.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xEnd.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.xEnd.IsPopupCalendarOpen = False
        Me.xEnd.Location = New System.Drawing.Point(694, 80)
        '
        '
        '
        Me.xEnd.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xEnd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEnd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.xEnd.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.xEnd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.xEnd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.xEnd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.xEnd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xEnd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.xEnd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.xEnd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEnd.MonthCalendar.DisplayMonth = New Date(2019, 11, 1, 0, 0, 0, 0)
        Me.xEnd.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.xEnd.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xEnd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.xEnd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.xEnd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xEnd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEnd.MonthCalendar.TodayButtonVisible = True
        Me.xEnd.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.xEnd.Name = "xEnd"
        Me.xEnd.ShowUpDown = True
        Me.xEnd.Size = New System.Drawing.Size(260, 23)
        Me.xEnd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xEnd.TabIndex = 64
        '
        'ItemContainer1
        '
        Me.ItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem1, Me.xAllTank})
        Me.ItemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.AllowItemResize = True
        Me.ControlContainerItem1.Control = Me.xTankSelect
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        Me.ControlContainerItem1.Text = "ControlContainerItem1"
        '
        'xAllTank
        '
        Me.xAllTank.Name = "xAllTank"
        Me.xAllTank.Text = "选择所有罐"
        '
        'ItemContainer2
        '
        Me.ItemContainer2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer2.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xCheckStoreType, Me.ControlContainerItem2, Me.xCheckBaoShui, Me.ControlContainerItem5})
        Me.ItemContainer2.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer2.Visible = False
        '
        'xCheckStoreType
        '
        Me.xCheckStoreType.Name = "xCheckStoreType"
        Me.xCheckStoreType.Text = "储油类型选择"
        '
        'ControlContainerItem2
        '
        Me.ControlContainerItem2.AllowItemResize = True
        Me.ControlContainerItem2.Control = Me.xStoreType
        Me.ControlContainerItem2.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem2.Name = "ControlContainerItem2"
        Me.ControlContainerItem2.Text = "ControlContainerItem2"
        '
        'xCheckBaoShui
        '
        Me.xCheckBaoShui.Name = "xCheckBaoShui"
        Me.xCheckBaoShui.Text = "保税类型选择"
        '
        'ControlContainerItem5
        '
        Me.ControlContainerItem5.AllowItemResize = True
        Me.ControlContainerItem5.Control = Me.xBaoShui
        Me.ControlContainerItem5.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem5.Name = "ControlContainerItem5"
        Me.ControlContainerItem5.Text = "ControlContainerItem5"
        '
        'ItemContainer4
        '
        Me.ItemContainer4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer4.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer4.Name = "ItemContainer4"
        Me.ItemContainer4.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xCheckTankOilStatus, Me.ControlContainerItem4})
        Me.ItemContainer4.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer4.Visible = False
        '
        'xCheckTankOilStatus
        '
        Me.xCheckTankOilStatus.Name = "xCheckTankOilStatus"
        Me.xCheckTankOilStatus.Text = "合格情况选择"
        '
        'ControlContainerItem4
        '
        Me.ControlContainerItem4.AllowItemResize = True
        Me.ControlContainerItem4.Control = Me.xTankOilStatus
        Me.ControlContainerItem4.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem4.Name = "ControlContainerItem4"
        Me.ControlContainerItem4.Text = "ControlContainerItem4"
        '
        'ItemContainer3
        '
        Me.ItemContainer3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer3.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer3.Name = "ItemContainer3"
        Me.ItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1, Me.ControlContainerItem3, Me.LabelItem2, Me.ControlContainerItem6})
        Me.ItemContainer3.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer3.TitleText = "时间范围"
        '
        'LabelItem1
        '
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Text = "开始时间"
        '
        'ControlContainerItem3
        '
        Me.ControlContainerItem3.AllowItemResize = True
        Me.ControlContainerItem3.Control = Me.xBegin
        Me.ControlContainerItem3.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem3.Name = "ControlContainerItem3"
        Me.ControlContainerItem3.Text = "ControlContainerItem3"
        '
        'LabelItem2
        '
        Me.LabelItem2.Name = "LabelItem2"
        Me.LabelItem2.Text = "结束时间"
        '
        'ControlContainerItem6
        '
        Me.ControlContainerItem6.AllowItemResize = True
        Me.ControlContainerItem6.Control = Me.xEnd
        Me.ControlContainerItem6.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem6.Name = "ControlContainerItem6"
        Me.ControlContainerItem6.Text = "ControlContainerItem6"
        '
        'xItemContainerButton
        '
        Me.xItemContainerButton.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xItemContainerButton.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.xItemContainerButton.Name = "xItemContainerButton"
        Me.xItemContainerButton.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xView, Me.xViewToday})
        Me.xItemContainerButton.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'xView
        '
        Me.xView.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xView.Name = "xView"
        Me.xView.SubItemsExpandWidth = 14
        Me.xView.Symbol = ChrW(&HF002)
        Me.xView.Text = "查询"
        '
        'xViewToday
        '
        Me.xViewToday.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xViewToday.Name = "xViewToday"
        Me.xViewToday.Symbol = ChrW(&HF002)
        Me.xViewToday.Text = "当天数据"
        '
        'FMTaskReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1132, 745)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Controls.Add(Me.RibbonBar1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Name = "FMTaskReport"
        Me.ShowIcon = False
        Me.Text = "油品收付记录报表"
        CType(Me.xBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RibbonBar1.ResumeLayout(False)
        CType(Me.xBegin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xEnd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xTankSelect As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ControlContainerItem1 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents xCheckStoreType As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents xCheckBaoShui As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ControlContainerItem2 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ItemContainer4 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents xCheckTankOilStatus As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents ControlContainerItem4 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents xStoreType As ListControlCache
    Friend WithEvents xBaoShui As ListControlCache
    Friend WithEvents ControlContainerItem5 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents xTankOilStatus As ListControlCache
    Friend WithEvents xAllTank As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents ItemContainer3 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ControlContainerItem3 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents LabelItem2 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ControlContainerItem6 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents xView As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xBegin As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents xEnd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents xItemContainerButton As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents xViewToday As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xBindingSource As BindingSource
End Class
