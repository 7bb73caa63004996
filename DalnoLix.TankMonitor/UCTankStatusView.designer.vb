<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCTankStatusView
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
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.xMaxSafeVolume = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.xMinSafeVolume = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.xTankHeight = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.xTankVolume = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.xMaxSafeHeigh = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.xMinHeight = New System.Windows.Forms.TextBox()
        Me.xGaugeStatus = New System.Windows.Forms.TextBox()
        Me.xLabelGaugeStatus = New System.Windows.Forms.Label()
        Me.xTaskStatus = New System.Windows.Forms.TextBox()
        Me.xLabTaskState = New System.Windows.Forms.Label()
        Me.PanelEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelEx1
        '
        Me.PanelEx1.AutoScroll = True
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.Label2)
        Me.PanelEx1.Controls.Add(Me.xMaxSafeVolume)
        Me.PanelEx1.Controls.Add(Me.Label3)
        Me.PanelEx1.Controls.Add(Me.xMinSafeVolume)
        Me.PanelEx1.Controls.Add(Me.Label1)
        Me.PanelEx1.Controls.Add(Me.xTankHeight)
        Me.PanelEx1.Controls.Add(Me.Label25)
        Me.PanelEx1.Controls.Add(Me.xTankVolume)
        Me.PanelEx1.Controls.Add(Me.Label21)
        Me.PanelEx1.Controls.Add(Me.xMaxSafeHeigh)
        Me.PanelEx1.Controls.Add(Me.Label22)
        Me.PanelEx1.Controls.Add(Me.xMinHeight)
        Me.PanelEx1.Controls.Add(Me.xGaugeStatus)
        Me.PanelEx1.Controls.Add(Me.xLabelGaugeStatus)
        Me.PanelEx1.Controls.Add(Me.xTaskStatus)
        Me.PanelEx1.Controls.Add(Me.xLabTaskState)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx1.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(474, 170)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(232, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 20)
        Me.Label2.TabIndex = 221
        Me.Label2.Text = "最大安全容量"
        '
        'xMaxSafeVolume
        '
        Me.xMaxSafeVolume.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xMaxSafeVolume.Location = New System.Drawing.Point(359, 87)
        Me.xMaxSafeVolume.Name = "xMaxSafeVolume"
        Me.xMaxSafeVolume.ReadOnly = True
        Me.xMaxSafeVolume.Size = New System.Drawing.Size(103, 29)
        Me.xMaxSafeVolume.TabIndex = 224
        Me.xMaxSafeVolume.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 20)
        Me.Label3.TabIndex = 222
        Me.Label3.Text = "最小安全容量"
        '
        'xMinSafeVolume
        '
        Me.xMinSafeVolume.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xMinSafeVolume.Location = New System.Drawing.Point(119, 87)
        Me.xMinSafeVolume.Name = "xMinSafeVolume"
        Me.xMinSafeVolume.ReadOnly = True
        Me.xMinSafeVolume.Size = New System.Drawing.Size(103, 29)
        Me.xMinSafeVolume.TabIndex = 223
        Me.xMinSafeVolume.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(232, 127)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 20)
        Me.Label1.TabIndex = 219
        Me.Label1.Text = "标定高度(mm)"
        '
        'xTankHeight
        '
        Me.xTankHeight.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xTankHeight.Location = New System.Drawing.Point(359, 122)
        Me.xTankHeight.Name = "xTankHeight"
        Me.xTankHeight.ReadOnly = True
        Me.xTankHeight.Size = New System.Drawing.Size(103, 29)
        Me.xTankHeight.TabIndex = 220
        Me.xTankHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label25.Location = New System.Drawing.Point(6, 127)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(96, 20)
        Me.Label25.TabIndex = 217
        Me.Label25.Text = "标定容量(m3)"
        '
        'xTankVolume
        '
        Me.xTankVolume.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xTankVolume.Location = New System.Drawing.Point(119, 122)
        Me.xTankVolume.Name = "xTankVolume"
        Me.xTankVolume.ReadOnly = True
        Me.xTankVolume.Size = New System.Drawing.Size(103, 29)
        Me.xTankVolume.TabIndex = 218
        Me.xTankVolume.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label21.Location = New System.Drawing.Point(232, 53)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(93, 20)
        Me.Label21.TabIndex = 213
        Me.Label21.Text = "最大安全高度"
        '
        'xMaxSafeHeigh
        '
        Me.xMaxSafeHeigh.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xMaxSafeHeigh.Location = New System.Drawing.Point(359, 48)
        Me.xMaxSafeHeigh.Name = "xMaxSafeHeigh"
        Me.xMaxSafeHeigh.ReadOnly = True
        Me.xMaxSafeHeigh.Size = New System.Drawing.Size(103, 29)
        Me.xMaxSafeHeigh.TabIndex = 216
        Me.xMaxSafeHeigh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label22.Location = New System.Drawing.Point(6, 53)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(93, 20)
        Me.Label22.TabIndex = 214
        Me.Label22.Text = "最小安全高度"
        '
        'xMinHeight
        '
        Me.xMinHeight.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xMinHeight.Location = New System.Drawing.Point(119, 48)
        Me.xMinHeight.Name = "xMinHeight"
        Me.xMinHeight.ReadOnly = True
        Me.xMinHeight.Size = New System.Drawing.Size(103, 29)
        Me.xMinHeight.TabIndex = 215
        Me.xMinHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'xGaugeStatus
        '
        Me.xGaugeStatus.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xGaugeStatus.Location = New System.Drawing.Point(119, 13)
        Me.xGaugeStatus.Name = "xGaugeStatus"
        Me.xGaugeStatus.ReadOnly = True
        Me.xGaugeStatus.Size = New System.Drawing.Size(103, 29)
        Me.xGaugeStatus.TabIndex = 199
        Me.xGaugeStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'xLabelGaugeStatus
        '
        Me.xLabelGaugeStatus.AutoSize = True
        Me.xLabelGaugeStatus.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLabelGaugeStatus.Location = New System.Drawing.Point(6, 19)
        Me.xLabelGaugeStatus.Name = "xLabelGaugeStatus"
        Me.xLabelGaugeStatus.Size = New System.Drawing.Size(65, 20)
        Me.xLabelGaugeStatus.TabIndex = 198
        Me.xLabelGaugeStatus.Text = "仪表状态"
        '
        'xTaskStatus
        '
        Me.xTaskStatus.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xTaskStatus.Location = New System.Drawing.Point(359, 13)
        Me.xTaskStatus.Name = "xTaskStatus"
        Me.xTaskStatus.ReadOnly = True
        Me.xTaskStatus.Size = New System.Drawing.Size(103, 29)
        Me.xTaskStatus.TabIndex = 197
        Me.xTaskStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'xLabTaskState
        '
        Me.xLabTaskState.AutoSize = True
        Me.xLabTaskState.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLabTaskState.Location = New System.Drawing.Point(232, 19)
        Me.xLabTaskState.Name = "xLabTaskState"
        Me.xLabTaskState.Size = New System.Drawing.Size(65, 20)
        Me.xLabTaskState.TabIndex = 196
        Me.xLabTaskState.Text = "作业状态"
        '
        'UCTankStatusView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.PanelEx1)
        Me.DoubleBuffered = True
        Me.Name = "UCTankStatusView"
        Me.Size = New System.Drawing.Size(474, 170)
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents xGaugeStatus As System.Windows.Forms.TextBox
    Friend WithEvents xLabelGaugeStatus As System.Windows.Forms.Label
    Friend WithEvents xTaskStatus As System.Windows.Forms.TextBox
    Friend WithEvents xLabTaskState As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents xMaxSafeHeigh As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents xMinHeight As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents xTankVolume As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents xMaxSafeVolume As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents xMinSafeVolume As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xTankHeight As System.Windows.Forms.TextBox

End Class
