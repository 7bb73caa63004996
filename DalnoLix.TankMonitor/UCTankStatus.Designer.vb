<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCTankStatus
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.xAuto = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.xStill = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.xIn = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.xOut = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.xGroupStill = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.xRefreshStillValue = New DevComponents.DotNetBar.ButtonX()
        Me.xStillMonitorFields = New DevComponents.DotNetBar.ButtonX()
        Me.xEnableStillMonitor = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.xGroupIn = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.xNotificationUserBeginInput = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.xNoFlowMinuteForInAutoChangeToStill = New DevComponents.Editors.IntegerInput()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.xInAutoChangeToStillWhenLongTimeNoFlow = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.xNoFlowMinuteForIn = New DevComponents.Editors.IntegerInput()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.xEnableFlowMonitorForIn = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.xGroupOut = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.xNotificationUserBeginOutput = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.xNoFlowMinuteForOutAutoChangeToStill = New DevComponents.Editors.IntegerInput()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.xOutAutoChangeToStillWhenLongTimeNoFlow = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.xNoFlowMinuteForOut = New DevComponents.Editors.IntegerInput()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.xEnableFlowMonitorForOut = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.xLockEmpty = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.xUnderTheLevelAutoEmptyLock = New DevComponents.Editors.IntegerInput()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.xAutoEmptyLockByUnderLowLevel = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.xGroupStill.SuspendLayout()
        Me.xGroupIn.SuspendLayout()
        CType(Me.xNoFlowMinuteForInAutoChangeToStill, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xNoFlowMinuteForIn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xGroupOut.SuspendLayout()
        CType(Me.xNoFlowMinuteForOutAutoChangeToStill, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xNoFlowMinuteForOut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel2.SuspendLayout()
        CType(Me.xUnderTheLevelAutoEmptyLock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'xAuto
        '
        Me.xAuto.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xAuto.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xAuto.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.xAuto.Checked = True
        Me.xAuto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.xAuto.CheckValue = "Y"
        Me.xAuto.Location = New System.Drawing.Point(3, 9)
        Me.xAuto.Name = "xAuto"
        Me.xAuto.Size = New System.Drawing.Size(100, 23)
        Me.xAuto.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xAuto.TabIndex = 0
        Me.xAuto.Text = "自动"
        '
        'xStill
        '
        Me.xStill.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xStill.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xStill.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.xStill.Location = New System.Drawing.Point(3, 41)
        Me.xStill.Name = "xStill"
        Me.xStill.Size = New System.Drawing.Size(69, 23)
        Me.xStill.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xStill.TabIndex = 1
        Me.xStill.Text = "静止"
        '
        'xIn
        '
        Me.xIn.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xIn.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xIn.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.xIn.Location = New System.Drawing.Point(0, 148)
        Me.xIn.Name = "xIn"
        Me.xIn.Size = New System.Drawing.Size(69, 23)
        Me.xIn.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xIn.TabIndex = 2
        Me.xIn.Text = "进罐"
        '
        'xOut
        '
        Me.xOut.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xOut.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xOut.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.xOut.Location = New System.Drawing.Point(0, 266)
        Me.xOut.Name = "xOut"
        Me.xOut.Size = New System.Drawing.Size(51, 23)
        Me.xOut.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xOut.TabIndex = 3
        Me.xOut.Text = "出罐"
        '
        'xGroupStill
        '
        Me.xGroupStill.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xGroupStill.CanvasColor = System.Drawing.SystemColors.Control
        Me.xGroupStill.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xGroupStill.Controls.Add(Me.xRefreshStillValue)
        Me.xGroupStill.Controls.Add(Me.xStillMonitorFields)
        Me.xGroupStill.Controls.Add(Me.xEnableStillMonitor)
        Me.xGroupStill.DrawTitleBox = False
        Me.xGroupStill.Location = New System.Drawing.Point(74, 41)
        Me.xGroupStill.Name = "xGroupStill"
        Me.xGroupStill.Size = New System.Drawing.Size(404, 99)
        '
        '
        '
        Me.xGroupStill.Style.BackColor = System.Drawing.SystemColors.Control
        Me.xGroupStill.Style.BackColor2 = System.Drawing.SystemColors.Control
        Me.xGroupStill.Style.BackColorGradientAngle = 90
        Me.xGroupStill.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupStill.Style.BorderBottomWidth = 1
        Me.xGroupStill.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.xGroupStill.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupStill.Style.BorderLeftWidth = 1
        Me.xGroupStill.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupStill.Style.BorderRightWidth = 1
        Me.xGroupStill.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupStill.Style.BorderTopWidth = 1
        Me.xGroupStill.Style.CornerDiameter = 4
        Me.xGroupStill.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.xGroupStill.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Far
        Me.xGroupStill.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.xGroupStill.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.xGroupStill.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.xGroupStill.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xGroupStill.TabIndex = 4
        '
        'xRefreshStillValue
        '
        Me.xRefreshStillValue.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xRefreshStillValue.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.xRefreshStillValue.Enabled = False
        Me.xRefreshStillValue.Location = New System.Drawing.Point(237, 48)
        Me.xRefreshStillValue.Name = "xRefreshStillValue"
        Me.xRefreshStillValue.Size = New System.Drawing.Size(123, 38)
        Me.xRefreshStillValue.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xRefreshStillValue.TabIndex = 2
        Me.xRefreshStillValue.Text = "重设监测基准值"
        '
        'xStillMonitorFields
        '
        Me.xStillMonitorFields.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xStillMonitorFields.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.xStillMonitorFields.Enabled = False
        Me.xStillMonitorFields.Location = New System.Drawing.Point(237, 4)
        Me.xStillMonitorFields.Name = "xStillMonitorFields"
        Me.xStillMonitorFields.Size = New System.Drawing.Size(123, 38)
        Me.xStillMonitorFields.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xStillMonitorFields.TabIndex = 1
        Me.xStillMonitorFields.Text = "监测字段设定"
        '
        'xEnableStillMonitor
        '
        Me.xEnableStillMonitor.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xEnableStillMonitor.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEnableStillMonitor.Location = New System.Drawing.Point(15, 12)
        Me.xEnableStillMonitor.Name = "xEnableStillMonitor"
        Me.xEnableStillMonitor.Size = New System.Drawing.Size(140, 20)
        Me.xEnableStillMonitor.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xEnableStillMonitor.TabIndex = 0
        Me.xEnableStillMonitor.Text = "启用静态保持监测"
        '
        'xGroupIn
        '
        Me.xGroupIn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xGroupIn.CanvasColor = System.Drawing.SystemColors.Control
        Me.xGroupIn.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xGroupIn.Controls.Add(Me.xNotificationUserBeginInput)
        Me.xGroupIn.Controls.Add(Me.xNoFlowMinuteForInAutoChangeToStill)
        Me.xGroupIn.Controls.Add(Me.LabelX4)
        Me.xGroupIn.Controls.Add(Me.xInAutoChangeToStillWhenLongTimeNoFlow)
        Me.xGroupIn.Controls.Add(Me.xNoFlowMinuteForIn)
        Me.xGroupIn.Controls.Add(Me.LabelX1)
        Me.xGroupIn.Controls.Add(Me.xEnableFlowMonitorForIn)
        Me.xGroupIn.DrawTitleBox = False
        Me.xGroupIn.Location = New System.Drawing.Point(74, 148)
        Me.xGroupIn.Name = "xGroupIn"
        Me.xGroupIn.Size = New System.Drawing.Size(404, 104)
        '
        '
        '
        Me.xGroupIn.Style.BackColor = System.Drawing.SystemColors.Control
        Me.xGroupIn.Style.BackColor2 = System.Drawing.SystemColors.Control
        Me.xGroupIn.Style.BackColorGradientAngle = 90
        Me.xGroupIn.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupIn.Style.BorderBottomWidth = 1
        Me.xGroupIn.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.xGroupIn.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupIn.Style.BorderLeftWidth = 1
        Me.xGroupIn.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupIn.Style.BorderRightWidth = 1
        Me.xGroupIn.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupIn.Style.BorderTopWidth = 1
        Me.xGroupIn.Style.CornerDiameter = 4
        Me.xGroupIn.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.xGroupIn.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Far
        Me.xGroupIn.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.xGroupIn.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.xGroupIn.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.xGroupIn.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xGroupIn.TabIndex = 5
        '
        'xNotificationUserBeginInput
        '
        Me.xNotificationUserBeginInput.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xNotificationUserBeginInput.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xNotificationUserBeginInput.Location = New System.Drawing.Point(15, 72)
        Me.xNotificationUserBeginInput.Name = "xNotificationUserBeginInput"
        Me.xNotificationUserBeginInput.Size = New System.Drawing.Size(199, 20)
        Me.xNotificationUserBeginInput.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xNotificationUserBeginInput.TabIndex = 6
        Me.xNotificationUserBeginInput.Text = "作业开始后，弹窗提示操作员"
        '
        'xNoFlowMinuteForInAutoChangeToStill
        '
        '
        '
        '
        Me.xNoFlowMinuteForInAutoChangeToStill.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xNoFlowMinuteForInAutoChangeToStill.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.xNoFlowMinuteForInAutoChangeToStill.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.xNoFlowMinuteForInAutoChangeToStill.Enabled = False
        Me.xNoFlowMinuteForInAutoChangeToStill.Location = New System.Drawing.Point(299, 37)
        Me.xNoFlowMinuteForInAutoChangeToStill.MaxValue = 1000
        Me.xNoFlowMinuteForInAutoChangeToStill.MinValue = 5
        Me.xNoFlowMinuteForInAutoChangeToStill.Name = "xNoFlowMinuteForInAutoChangeToStill"
        Me.xNoFlowMinuteForInAutoChangeToStill.ShowUpDown = True
        Me.xNoFlowMinuteForInAutoChangeToStill.Size = New System.Drawing.Size(63, 21)
        Me.xNoFlowMinuteForInAutoChangeToStill.TabIndex = 5
        Me.xNoFlowMinuteForInAutoChangeToStill.Value = 20
        '
        'LabelX4
        '
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Location = New System.Drawing.Point(188, 31)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(105, 30)
        Me.LabelX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX4.TabIndex = 4
        Me.LabelX4.Text = "切换时间(分钟)"
        '
        'xInAutoChangeToStillWhenLongTimeNoFlow
        '
        Me.xInAutoChangeToStillWhenLongTimeNoFlow.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xInAutoChangeToStillWhenLongTimeNoFlow.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xInAutoChangeToStillWhenLongTimeNoFlow.Location = New System.Drawing.Point(15, 37)
        Me.xInAutoChangeToStillWhenLongTimeNoFlow.Name = "xInAutoChangeToStillWhenLongTimeNoFlow"
        Me.xInAutoChangeToStillWhenLongTimeNoFlow.Size = New System.Drawing.Size(163, 20)
        Me.xInAutoChangeToStillWhenLongTimeNoFlow.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xInAutoChangeToStillWhenLongTimeNoFlow.TabIndex = 3
        Me.xInAutoChangeToStillWhenLongTimeNoFlow.Text = "无流速自动切换到静止"
        '
        'xNoFlowMinuteForIn
        '
        '
        '
        '
        Me.xNoFlowMinuteForIn.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xNoFlowMinuteForIn.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.xNoFlowMinuteForIn.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.xNoFlowMinuteForIn.Enabled = False
        Me.xNoFlowMinuteForIn.Location = New System.Drawing.Point(299, 5)
        Me.xNoFlowMinuteForIn.MaxValue = 1000
        Me.xNoFlowMinuteForIn.MinValue = 1
        Me.xNoFlowMinuteForIn.Name = "xNoFlowMinuteForIn"
        Me.xNoFlowMinuteForIn.ShowUpDown = True
        Me.xNoFlowMinuteForIn.Size = New System.Drawing.Size(63, 21)
        Me.xNoFlowMinuteForIn.TabIndex = 2
        Me.xNoFlowMinuteForIn.Value = 10
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Location = New System.Drawing.Point(150, 0)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(150, 30)
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX1.TabIndex = 1
        Me.LabelX1.Text = "无流速报警时间(分钟)"
        '
        'xEnableFlowMonitorForIn
        '
        Me.xEnableFlowMonitorForIn.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xEnableFlowMonitorForIn.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEnableFlowMonitorForIn.Location = New System.Drawing.Point(15, 5)
        Me.xEnableFlowMonitorForIn.Name = "xEnableFlowMonitorForIn"
        Me.xEnableFlowMonitorForIn.Size = New System.Drawing.Size(124, 20)
        Me.xEnableFlowMonitorForIn.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xEnableFlowMonitorForIn.TabIndex = 0
        Me.xEnableFlowMonitorForIn.Text = "启用进罐流速监测"
        '
        'xGroupOut
        '
        Me.xGroupOut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xGroupOut.CanvasColor = System.Drawing.SystemColors.Control
        Me.xGroupOut.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xGroupOut.Controls.Add(Me.xNotificationUserBeginOutput)
        Me.xGroupOut.Controls.Add(Me.xNoFlowMinuteForOutAutoChangeToStill)
        Me.xGroupOut.Controls.Add(Me.LabelX5)
        Me.xGroupOut.Controls.Add(Me.xOutAutoChangeToStillWhenLongTimeNoFlow)
        Me.xGroupOut.Controls.Add(Me.xNoFlowMinuteForOut)
        Me.xGroupOut.Controls.Add(Me.LabelX2)
        Me.xGroupOut.Controls.Add(Me.xEnableFlowMonitorForOut)
        Me.xGroupOut.DrawTitleBox = False
        Me.xGroupOut.Location = New System.Drawing.Point(74, 266)
        Me.xGroupOut.Name = "xGroupOut"
        Me.xGroupOut.Size = New System.Drawing.Size(404, 100)
        '
        '
        '
        Me.xGroupOut.Style.BackColor = System.Drawing.SystemColors.Control
        Me.xGroupOut.Style.BackColor2 = System.Drawing.SystemColors.Control
        Me.xGroupOut.Style.BackColorGradientAngle = 90
        Me.xGroupOut.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupOut.Style.BorderBottomWidth = 1
        Me.xGroupOut.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.xGroupOut.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupOut.Style.BorderLeftWidth = 1
        Me.xGroupOut.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupOut.Style.BorderRightWidth = 1
        Me.xGroupOut.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupOut.Style.BorderTopWidth = 1
        Me.xGroupOut.Style.CornerDiameter = 4
        Me.xGroupOut.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.xGroupOut.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Far
        Me.xGroupOut.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.xGroupOut.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.xGroupOut.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.xGroupOut.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xGroupOut.TabIndex = 6
        '
        'xNotificationUserBeginOutput
        '
        Me.xNotificationUserBeginOutput.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xNotificationUserBeginOutput.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xNotificationUserBeginOutput.Location = New System.Drawing.Point(15, 68)
        Me.xNotificationUserBeginOutput.Name = "xNotificationUserBeginOutput"
        Me.xNotificationUserBeginOutput.Size = New System.Drawing.Size(199, 20)
        Me.xNotificationUserBeginOutput.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xNotificationUserBeginOutput.TabIndex = 9
        Me.xNotificationUserBeginOutput.Text = "作业开始后，弹窗提示操作员"
        '
        'xNoFlowMinuteForOutAutoChangeToStill
        '
        '
        '
        '
        Me.xNoFlowMinuteForOutAutoChangeToStill.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xNoFlowMinuteForOutAutoChangeToStill.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.xNoFlowMinuteForOutAutoChangeToStill.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.xNoFlowMinuteForOutAutoChangeToStill.Enabled = False
        Me.xNoFlowMinuteForOutAutoChangeToStill.Location = New System.Drawing.Point(299, 38)
        Me.xNoFlowMinuteForOutAutoChangeToStill.MaxValue = 1000
        Me.xNoFlowMinuteForOutAutoChangeToStill.MinValue = 5
        Me.xNoFlowMinuteForOutAutoChangeToStill.Name = "xNoFlowMinuteForOutAutoChangeToStill"
        Me.xNoFlowMinuteForOutAutoChangeToStill.ShowUpDown = True
        Me.xNoFlowMinuteForOutAutoChangeToStill.Size = New System.Drawing.Size(63, 21)
        Me.xNoFlowMinuteForOutAutoChangeToStill.TabIndex = 8
        Me.xNoFlowMinuteForOutAutoChangeToStill.Value = 20
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Location = New System.Drawing.Point(188, 32)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(105, 30)
        Me.LabelX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX5.TabIndex = 7
        Me.LabelX5.Text = "切换时间(分钟)"
        '
        'xOutAutoChangeToStillWhenLongTimeNoFlow
        '
        Me.xOutAutoChangeToStillWhenLongTimeNoFlow.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xOutAutoChangeToStillWhenLongTimeNoFlow.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xOutAutoChangeToStillWhenLongTimeNoFlow.Location = New System.Drawing.Point(15, 38)
        Me.xOutAutoChangeToStillWhenLongTimeNoFlow.Name = "xOutAutoChangeToStillWhenLongTimeNoFlow"
        Me.xOutAutoChangeToStillWhenLongTimeNoFlow.Size = New System.Drawing.Size(163, 20)
        Me.xOutAutoChangeToStillWhenLongTimeNoFlow.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xOutAutoChangeToStillWhenLongTimeNoFlow.TabIndex = 6
        Me.xOutAutoChangeToStillWhenLongTimeNoFlow.Text = "无流速自动切换到静止"
        '
        'xNoFlowMinuteForOut
        '
        '
        '
        '
        Me.xNoFlowMinuteForOut.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xNoFlowMinuteForOut.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.xNoFlowMinuteForOut.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.xNoFlowMinuteForOut.Enabled = False
        Me.xNoFlowMinuteForOut.Location = New System.Drawing.Point(299, 5)
        Me.xNoFlowMinuteForOut.MaxValue = 1000
        Me.xNoFlowMinuteForOut.MinValue = 1
        Me.xNoFlowMinuteForOut.Name = "xNoFlowMinuteForOut"
        Me.xNoFlowMinuteForOut.ShowUpDown = True
        Me.xNoFlowMinuteForOut.Size = New System.Drawing.Size(63, 21)
        Me.xNoFlowMinuteForOut.TabIndex = 2
        Me.xNoFlowMinuteForOut.Value = 30
        '
        'LabelX2
        '
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Location = New System.Drawing.Point(150, 0)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(150, 30)
        Me.LabelX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX2.TabIndex = 1
        Me.LabelX2.Text = "无流速报警时间(分钟)"
        '
        'xEnableFlowMonitorForOut
        '
        Me.xEnableFlowMonitorForOut.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xEnableFlowMonitorForOut.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEnableFlowMonitorForOut.Location = New System.Drawing.Point(15, 5)
        Me.xEnableFlowMonitorForOut.Name = "xEnableFlowMonitorForOut"
        Me.xEnableFlowMonitorForOut.Size = New System.Drawing.Size(124, 20)
        Me.xEnableFlowMonitorForOut.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xEnableFlowMonitorForOut.TabIndex = 0
        Me.xEnableFlowMonitorForOut.Text = "启用出罐流速监测"
        '
        'xLockEmpty
        '
        Me.xLockEmpty.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xLockEmpty.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xLockEmpty.Location = New System.Drawing.Point(8, 14)
        Me.xLockEmpty.Name = "xLockEmpty"
        Me.xLockEmpty.Size = New System.Drawing.Size(121, 20)
        Me.xLockEmpty.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xLockEmpty.TabIndex = 8
        Me.xLockEmpty.Text = "锁定为空罐"
        '
        'GroupPanel2
        '
        Me.GroupPanel2.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel2.Controls.Add(Me.xUnderTheLevelAutoEmptyLock)
        Me.GroupPanel2.Controls.Add(Me.LabelX6)
        Me.GroupPanel2.Controls.Add(Me.xLockEmpty)
        Me.GroupPanel2.Controls.Add(Me.xAutoEmptyLockByUnderLowLevel)
        Me.GroupPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupPanel2.DrawTitleBox = False
        Me.GroupPanel2.Location = New System.Drawing.Point(5, 402)
        Me.GroupPanel2.Name = "GroupPanel2"
        Me.GroupPanel2.Size = New System.Drawing.Size(491, 104)
        '
        '
        '
        Me.GroupPanel2.Style.BackColor = System.Drawing.SystemColors.Control
        Me.GroupPanel2.Style.BackColor2 = System.Drawing.SystemColors.Control
        Me.GroupPanel2.Style.BackColorGradientAngle = 90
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
        '
        '
        '
        Me.GroupPanel2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel2.TabIndex = 10
        Me.GroupPanel2.Text = "空罐锁定(可以过滤空罐时，雷达波的异常反馈)"
        '
        'xUnderTheLevelAutoEmptyLock
        '
        '
        '
        '
        Me.xUnderTheLevelAutoEmptyLock.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xUnderTheLevelAutoEmptyLock.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.xUnderTheLevelAutoEmptyLock.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.xUnderTheLevelAutoEmptyLock.Enabled = False
        Me.xUnderTheLevelAutoEmptyLock.Location = New System.Drawing.Point(376, 49)
        Me.xUnderTheLevelAutoEmptyLock.MaxValue = 1000
        Me.xUnderTheLevelAutoEmptyLock.MinValue = 1
        Me.xUnderTheLevelAutoEmptyLock.Name = "xUnderTheLevelAutoEmptyLock"
        Me.xUnderTheLevelAutoEmptyLock.ShowUpDown = True
        Me.xUnderTheLevelAutoEmptyLock.Size = New System.Drawing.Size(63, 21)
        Me.xUnderTheLevelAutoEmptyLock.TabIndex = 10
        Me.xUnderTheLevelAutoEmptyLock.Value = 20
        '
        'LabelX6
        '
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Location = New System.Drawing.Point(227, 45)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(138, 30)
        Me.LabelX6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX6.TabIndex = 9
        Me.LabelX6.Text = "低于此液位锁定(mm)"
        '
        'xAutoEmptyLockByUnderLowLevel
        '
        Me.xAutoEmptyLockByUnderLowLevel.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xAutoEmptyLockByUnderLowLevel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xAutoEmptyLockByUnderLowLevel.Location = New System.Drawing.Point(8, 49)
        Me.xAutoEmptyLockByUnderLowLevel.Name = "xAutoEmptyLockByUnderLowLevel"
        Me.xAutoEmptyLockByUnderLowLevel.Size = New System.Drawing.Size(190, 20)
        Me.xAutoEmptyLockByUnderLowLevel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xAutoEmptyLockByUnderLowLevel.TabIndex = 7
        Me.xAutoEmptyLockByUnderLowLevel.Text = "低于指定液位时自动锁定"
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.Transparent
        Me.GroupPanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel1.Controls.Add(Me.xAuto)
        Me.GroupPanel1.Controls.Add(Me.xStill)
        Me.GroupPanel1.Controls.Add(Me.xIn)
        Me.GroupPanel1.Controls.Add(Me.xGroupOut)
        Me.GroupPanel1.Controls.Add(Me.xOut)
        Me.GroupPanel1.Controls.Add(Me.xGroupIn)
        Me.GroupPanel1.Controls.Add(Me.xGroupStill)
        Me.GroupPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupPanel1.DrawTitleBox = False
        Me.GroupPanel1.Location = New System.Drawing.Point(5, 5)
        Me.GroupPanel1.Name = "GroupPanel1"
        Me.GroupPanel1.Size = New System.Drawing.Size(491, 397)
        '
        '
        '
        Me.GroupPanel1.Style.BackColor = System.Drawing.SystemColors.Control
        Me.GroupPanel1.Style.BackColor2 = System.Drawing.SystemColors.Control
        Me.GroupPanel1.Style.BackColorGradientAngle = 90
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
        '
        '
        '
        Me.GroupPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel1.TabIndex = 11
        Me.GroupPanel1.Text = "作业状态"
        '
        'UCTankStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.GroupPanel2)
        Me.Controls.Add(Me.GroupPanel1)
        Me.DoubleBuffered = True
        Me.Name = "UCTankStatus"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Size = New System.Drawing.Size(501, 513)
        Me.Tag = "DalnoLix.TankMonitor.Base.RealConfig.Status"
        Me.xGroupStill.ResumeLayout(False)
        Me.xGroupIn.ResumeLayout(False)
        CType(Me.xNoFlowMinuteForInAutoChangeToStill, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xNoFlowMinuteForIn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xGroupOut.ResumeLayout(False)
        CType(Me.xNoFlowMinuteForOutAutoChangeToStill, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xNoFlowMinuteForOut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel2.ResumeLayout(False)
        CType(Me.xUnderTheLevelAutoEmptyLock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xAuto As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents xStill As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents xIn As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents xOut As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents xGroupStill As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents xEnableStillMonitor As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents xEnableFlowMonitorForIn As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents xEnableFlowMonitorForOut As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents xStillMonitorFields As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xGroupIn As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents xNoFlowMinuteForIn As DevComponents.Editors.IntegerInput
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xGroupOut As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents xNoFlowMinuteForOut As DevComponents.Editors.IntegerInput
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xLockEmpty As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents xRefreshStillValue As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xNoFlowMinuteForInAutoChangeToStill As DevComponents.Editors.IntegerInput
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xInAutoChangeToStillWhenLongTimeNoFlow As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents xNoFlowMinuteForOutAutoChangeToStill As DevComponents.Editors.IntegerInput
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xOutAutoChangeToStillWhenLongTimeNoFlow As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents xUnderTheLevelAutoEmptyLock As DevComponents.Editors.IntegerInput
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xAutoEmptyLockByUnderLowLevel As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents xNotificationUserBeginInput As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents xNotificationUserBeginOutput As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel

End Class
