<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMTempAlertConfig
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
        Me.xInfo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.xEnableClearTempAlertValue = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.xCurrentLevel = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.xLabTempAlertValue = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.xEableTempAlert = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.xTempAlertValue = New DevComponents.Editors.IntegerInput()
        Me.xOK = New DevComponents.DotNetBar.ButtonX()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.xShowNotLogin = New DevComponents.DotNetBar.LabelX()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.xTempAlertValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xInfo
        '
        Me.xInfo.BackColor = System.Drawing.Color.Black
        '
        '
        '
        Me.xInfo.Border.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xInfo.Border.BorderBottomWidth = 1
        Me.xInfo.Border.BorderColor = System.Drawing.Color.Lime
        Me.xInfo.Border.BorderColorLight = System.Drawing.Color.Blue
        Me.xInfo.Border.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xInfo.Border.BorderLeftWidth = 1
        Me.xInfo.Border.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xInfo.Border.BorderRightWidth = 1
        Me.xInfo.Border.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xInfo.Border.BorderTopWidth = 1
        Me.xInfo.Border.Class = "TextBoxBorder"
        Me.xInfo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xInfo.ForeColor = System.Drawing.Color.Lime
        Me.xInfo.Location = New System.Drawing.Point(11, 5)
        Me.xInfo.Name = "xInfo"
        Me.xInfo.Size = New System.Drawing.Size(425, 21)
        Me.xInfo.TabIndex = 0
        Me.xInfo.Text = "当前液位已超过低低报警限制，是否开启临时报警位置"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 62.7566!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 37.2434!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 92.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.xEnableClearTempAlertValue, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.xCurrentLevel, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX2, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.xLabTempAlertValue, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX4, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.xEableTempAlert, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.xTempAlertValue, 1, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(11, 37)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(425, 90)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'xEnableClearTempAlertValue
        '
        '
        '
        '
        Me.xEnableClearTempAlertValue.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TableLayoutPanel1.SetColumnSpan(Me.xEnableClearTempAlertValue, 2)
        Me.xEnableClearTempAlertValue.Location = New System.Drawing.Point(211, 3)
        Me.xEnableClearTempAlertValue.Name = "xEnableClearTempAlertValue"
        Me.xEnableClearTempAlertValue.Size = New System.Drawing.Size(208, 19)
        Me.xEnableClearTempAlertValue.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.xEnableClearTempAlertValue.TabIndex = 7
        Me.xEnableClearTempAlertValue.Text = "允许手动取消此临时报警"
        Me.ToolTip1.SetToolTip(Me.xEnableClearTempAlertValue, "当液位重新回到临时报警位之前，则临时报警会自动清除")
        Me.xEnableClearTempAlertValue.Visible = False
        '
        'LabelX1
        '
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Location = New System.Drawing.Point(3, 32)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(202, 23)
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Text = "当前罐液位"
        '
        'xCurrentLevel
        '
        '
        '
        '
        Me.xCurrentLevel.Border.Class = "TextBoxBorder"
        Me.xCurrentLevel.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xCurrentLevel.Location = New System.Drawing.Point(211, 32)
        Me.xCurrentLevel.Name = "xCurrentLevel"
        Me.xCurrentLevel.ReadOnly = True
        Me.xCurrentLevel.Size = New System.Drawing.Size(86, 21)
        Me.xCurrentLevel.TabIndex = 1
        '
        'LabelX2
        '
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Location = New System.Drawing.Point(335, 32)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(72, 23)
        Me.LabelX2.TabIndex = 2
        Me.LabelX2.Text = "mm"
        '
        'xLabTempAlertValue
        '
        '
        '
        '
        Me.xLabTempAlertValue.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xLabTempAlertValue.Location = New System.Drawing.Point(3, 61)
        Me.xLabTempAlertValue.Name = "xLabTempAlertValue"
        Me.xLabTempAlertValue.Size = New System.Drawing.Size(202, 25)
        Me.xLabTempAlertValue.TabIndex = 3
        Me.xLabTempAlertValue.Text = "临时低低液位报警设定值"
        '
        'LabelX4
        '
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Location = New System.Drawing.Point(335, 61)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(72, 25)
        Me.LabelX4.TabIndex = 5
        Me.LabelX4.Text = "mm"
        '
        'xEableTempAlert
        '
        '
        '
        '
        Me.xEableTempAlert.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xEableTempAlert.Checked = True
        Me.xEableTempAlert.CheckState = System.Windows.Forms.CheckState.Checked
        Me.xEableTempAlert.CheckValue = "Y"
        Me.xEableTempAlert.Location = New System.Drawing.Point(3, 3)
        Me.xEableTempAlert.Name = "xEableTempAlert"
        Me.xEableTempAlert.Size = New System.Drawing.Size(202, 19)
        Me.xEableTempAlert.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.xEableTempAlert.TabIndex = 6
        Me.xEableTempAlert.Text = "启用临时报警位"
        Me.ToolTip1.SetToolTip(Me.xEableTempAlert, "当液位重新回到临时报警位之前，则临时报警会自动清除")
        '
        'xTempAlertValue
        '
        '
        '
        '
        Me.xTempAlertValue.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xTempAlertValue.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xTempAlertValue.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.xTempAlertValue.Location = New System.Drawing.Point(211, 61)
        Me.xTempAlertValue.Name = "xTempAlertValue"
        Me.xTempAlertValue.ShowUpDown = True
        Me.xTempAlertValue.Size = New System.Drawing.Size(90, 21)
        Me.xTempAlertValue.TabIndex = 7
        '
        'xOK
        '
        Me.xOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xOK.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.xOK.Location = New System.Drawing.Point(334, 133)
        Me.xOK.Name = "xOK"
        Me.xOK.Size = New System.Drawing.Size(104, 33)
        Me.xOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.xOK.TabIndex = 2
        Me.xOK.Text = "确定"
        '
        'xShowNotLogin
        '
        '
        '
        '
        Me.xShowNotLogin.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xShowNotLogin.ForeColor = System.Drawing.Color.OrangeRed
        Me.xShowNotLogin.Location = New System.Drawing.Point(9, 133)
        Me.xShowNotLogin.Name = "xShowNotLogin"
        Me.xShowNotLogin.Size = New System.Drawing.Size(209, 37)
        Me.xShowNotLogin.TabIndex = 6
        Me.xShowNotLogin.Text = "您的帐号未登录，请登录后操作"
        '
        'FMTempAlertConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(450, 178)
        Me.ControlBox = False
        Me.Controls.Add(Me.xShowNotLogin)
        Me.Controls.Add(Me.xOK)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.xInfo)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FMTempAlertConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "临时报警配置"
        Me.TopMost = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.xTempAlertValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xInfo As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xLabTempAlertValue As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xCurrentLevel As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xOK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xEableTempAlert As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents xTempAlertValue As DevComponents.Editors.IntegerInput
    Friend WithEvents xEnableClearTempAlertValue As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents xShowNotLogin As DevComponents.DotNetBar.LabelX
End Class
