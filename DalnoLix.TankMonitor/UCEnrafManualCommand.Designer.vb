<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCEnrafManualCommand
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写了 Dispose，以清理组件列表。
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
        Me.xTimer = New System.Windows.Forms.Timer(Me.components)
        Me.x3A = New System.Windows.Forms.TextBox()
        Me.xButtonManualCommand = New DevComponents.DotNetBar.ButtonX()
        Me.xPowerDoCommand = New DevComponents.DotNetBar.ButtonItem()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.xListMessage = New System.Windows.Forms.ListView()
        Me.xColumnSend = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.xColumnReceive = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.xHandCommandInput1 = New DalnoLix.TankMonitor.UCHandCommandInput()
        Me.xStop3A = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.PanelEx1.SuspendLayout()
        Me.PanelEx2.SuspendLayout()
        Me.SuspendLayout()
        '
        'xTimer
        '
        Me.xTimer.Interval = 300
        '
        'x3A
        '
        Me.x3A.BackColor = System.Drawing.Color.Black
        Me.x3A.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.x3A.ForeColor = System.Drawing.Color.Lime
        Me.x3A.Location = New System.Drawing.Point(77, 16)
        Me.x3A.Name = "x3A"
        Me.x3A.ReadOnly = True
        Me.x3A.Size = New System.Drawing.Size(301, 26)
        Me.x3A.TabIndex = 16
        Me.x3A.TabStop = False
        '
        'xButtonManualCommand
        '
        Me.xButtonManualCommand.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xButtonManualCommand.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.xButtonManualCommand.Location = New System.Drawing.Point(384, 13)
        Me.xButtonManualCommand.Name = "xButtonManualCommand"
        Me.xButtonManualCommand.Size = New System.Drawing.Size(72, 29)
        Me.xButtonManualCommand.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xPowerDoCommand})
        Me.xButtonManualCommand.TabIndex = 19
        Me.xButtonManualCommand.Text = "执行"
        '
        'xPowerDoCommand
        '
        Me.xPowerDoCommand.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.xPowerDoCommand.GlobalItem = False
        Me.xPowerDoCommand.Name = "xPowerDoCommand"
        Me.xPowerDoCommand.Text = "强制执行"
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelEx1.Controls.Add(Me.xStop3A)
        Me.PanelEx1.Controls.Add(Me.xButtonManualCommand)
        Me.PanelEx1.Controls.Add(Me.x3A)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelEx1.Location = New System.Drawing.Point(0, 246)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(465, 57)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 20
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelEx2.Controls.Add(Me.xHandCommandInput1)
        Me.PanelEx2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx2.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(465, 50)
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.TabIndex = 22
        '
        'xListMessage
        '
        Me.xListMessage.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.xColumnSend, Me.xColumnReceive})
        Me.xListMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xListMessage.Location = New System.Drawing.Point(0, 50)
        Me.xListMessage.Name = "xListMessage"
        Me.xListMessage.Size = New System.Drawing.Size(465, 196)
        Me.xListMessage.TabIndex = 23
        Me.xListMessage.TabStop = False
        Me.xListMessage.UseCompatibleStateImageBehavior = False
        Me.xListMessage.View = System.Windows.Forms.View.Details
        '
        'xColumnSend
        '
        Me.xColumnSend.Text = "发送"
        Me.xColumnSend.Width = 180
        '
        'xColumnReceive
        '
        Me.xColumnReceive.Text = "接收"
        Me.xColumnReceive.Width = 280
        '
        'xHandCommandInput1
        '
        Me.xHandCommandInput1.Location = New System.Drawing.Point(6, 7)
        Me.xHandCommandInput1.mInputCommand = ""
        Me.xHandCommandInput1.mLoaded = False
        Me.xHandCommandInput1.Name = "xHandCommandInput1"
        Me.xHandCommandInput1.Size = New System.Drawing.Size(447, 26)
        Me.xHandCommandInput1.TabIndex = 0
        '
        'xStop3A
        '
        Me.xStop3A.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xStop3A.Location = New System.Drawing.Point(8, 16)
        Me.xStop3A.Name = "xStop3A"
        Me.xStop3A.Size = New System.Drawing.Size(63, 25)
        Me.xStop3A.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.xStop3A.TabIndex = 20
        Me.xStop3A.Text = "暂停"
        '
        'UCEnrafManualCommand
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xListMessage)
        Me.Controls.Add(Me.PanelEx2)
        Me.Controls.Add(Me.PanelEx1)
        Me.Name = "UCEnrafManualCommand"
        Me.Size = New System.Drawing.Size(465, 303)
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx1.PerformLayout()
        Me.PanelEx2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xTimer As System.Windows.Forms.Timer
    Friend WithEvents x3A As System.Windows.Forms.TextBox
    Friend WithEvents xHandCommandInput1 As DalnoLix.TankMonitor.UCHandCommandInput
    Friend WithEvents xButtonManualCommand As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xPowerDoCommand As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents xListMessage As System.Windows.Forms.ListView
    Friend WithEvents xColumnSend As System.Windows.Forms.ColumnHeader
    Friend WithEvents xColumnReceive As System.Windows.Forms.ColumnHeader
    Friend WithEvents xStop3A As DevComponents.DotNetBar.Controls.CheckBoxX

End Class
