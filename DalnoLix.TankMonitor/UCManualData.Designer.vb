<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCManualData
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCManualData))
        Dim GridColumn1 As DevComponents.DotNetBar.SuperGrid.GridColumn = New DevComponents.DotNetBar.SuperGrid.GridColumn()
        Dim GridColumn2 As DevComponents.DotNetBar.SuperGrid.GridColumn = New DevComponents.DotNetBar.SuperGrid.GridColumn()
        Dim GridColumn3 As DevComponents.DotNetBar.SuperGrid.GridColumn = New DevComponents.DotNetBar.SuperGrid.GridColumn()
        Dim GridColumn4 As DevComponents.DotNetBar.SuperGrid.GridColumn = New DevComponents.DotNetBar.SuperGrid.GridColumn()
        Dim GridColumn5 As DevComponents.DotNetBar.SuperGrid.GridColumn = New DevComponents.DotNetBar.SuperGrid.GridColumn()
        Me.xSuperGrid = New DevComponents.DotNetBar.SuperGrid.SuperGridControl()
        Me.SuspendLayout()
        '
        'xSuperGrid
        '
        resources.ApplyResources(Me.xSuperGrid, "xSuperGrid")
        '
        '
        '
        Me.xSuperGrid.FilterExprColors.SysFunction = System.Drawing.Color.DarkRed
        Me.xSuperGrid.Name = "xSuperGrid"
        '
        '
        '
        GridColumn1.AutoSizeMode = DevComponents.DotNetBar.SuperGrid.ColumnAutoSizeMode.Fill
        GridColumn1.FillWeight = 20
        resources.ApplyResources(GridColumn1, "GridColumn1")
        GridColumn1.MinimumWidth = 80
        GridColumn1.Name = "xCaption"
        GridColumn1.ReadOnly = True
        '
        '
        '
        GridColumn2.AutoSizeMode = DevComponents.DotNetBar.SuperGrid.ColumnAutoSizeMode.Fill
        GridColumn2.EditorType = GetType(DevComponents.DotNetBar.SuperGrid.GridCheckBoxXEditControl)
        GridColumn2.FillWeight = 13
        resources.ApplyResources(GridColumn2, "GridColumn2")
        GridColumn2.MinimumWidth = 80
        GridColumn2.Name = "xEnable"
        GridColumn2.RenderType = GetType(DevComponents.DotNetBar.SuperGrid.GridCheckBoxXEditControl)
        '
        '
        '
        GridColumn3.AutoSizeMode = DevComponents.DotNetBar.SuperGrid.ColumnAutoSizeMode.Fill
        GridColumn3.CellHighlightMode = DevComponents.DotNetBar.SuperGrid.Style.CellHighlightMode.None
        GridColumn3.EditorType = GetType(DevComponents.DotNetBar.SuperGrid.GridDoubleInputEditControl)
        GridColumn3.FillWeight = 25
        resources.ApplyResources(GridColumn3, "GridColumn3")
        GridColumn3.MinimumWidth = 80
        GridColumn3.Name = "xValue"
        GridColumn3.RenderType = GetType(DevComponents.DotNetBar.SuperGrid.GridTextBoxXEditControl)
        GridColumn3.Width = 120
        '
        '
        '
        GridColumn4.AutoSizeMode = DevComponents.DotNetBar.SuperGrid.ColumnAutoSizeMode.Fill
        GridColumn4.FillWeight = 13
        resources.ApplyResources(GridColumn4, "GridColumn4")
        GridColumn4.MinimumWidth = 60
        GridColumn4.Name = "xUnit"
        GridColumn4.ReadOnly = True
        '
        '
        '
        GridColumn5.AutoSizeMode = DevComponents.DotNetBar.SuperGrid.ColumnAutoSizeMode.Fill
        GridColumn5.DefaultNewRowCellValue = "0"
        GridColumn5.EditorType = GetType(DevComponents.DotNetBar.SuperGrid.GridIntegerInputEditControl)
        GridColumn5.FillWeight = 29
        resources.ApplyResources(GridColumn5, "GridColumn5")
        GridColumn5.MinimumWidth = 80
        GridColumn5.Name = "xOvertime"
        GridColumn5.Width = 110
        '
        '
        '
        Me.xSuperGrid.PrimaryGrid.Columns.Add(GridColumn1)
        Me.xSuperGrid.PrimaryGrid.Columns.Add(GridColumn2)
        Me.xSuperGrid.PrimaryGrid.Columns.Add(GridColumn3)
        Me.xSuperGrid.PrimaryGrid.Columns.Add(GridColumn4)
        Me.xSuperGrid.PrimaryGrid.Columns.Add(GridColumn5)
        Me.xSuperGrid.PrimaryGrid.MultiSelect = False
        Me.xSuperGrid.PrimaryGrid.SelectionGranularity = DevComponents.DotNetBar.SuperGrid.SelectionGranularity.Row
        '
        'UCManualData
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xSuperGrid)
        Me.Name = "UCManualData"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xSuperGrid As DevComponents.DotNetBar.SuperGrid.SuperGridControl
End Class
