<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCShellTemperatureImageView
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
        Me.xPictureTop = New System.Windows.Forms.PictureBox()
        Me.xPictureWall = New System.Windows.Forms.PictureBox()
        Me.xPictureBottom = New System.Windows.Forms.PictureBox()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.xAvgTem = New DevComponents.DotNetBar.LabelX()
        Me.xMaxSubtractMin = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.xMaxTem = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.xMinTem = New DevComponents.DotNetBar.LabelX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.xMaxSubtractAvg = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.xAvgSubtractMin = New DevComponents.DotNetBar.LabelX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.xLabTip = New DevComponents.DotNetBar.LabelX()
        CType(Me.xPictureTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xPictureWall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xPictureBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xPictureTop
        '
        Me.xPictureTop.BackColor = System.Drawing.Color.Transparent
        Me.xPictureTop.Location = New System.Drawing.Point(140, 6)
        Me.xPictureTop.Name = "xPictureTop"
        Me.xPictureTop.Size = New System.Drawing.Size(150, 150)
        Me.xPictureTop.TabIndex = 0
        Me.xPictureTop.TabStop = False
        '
        'xPictureWall
        '
        Me.xPictureWall.BackColor = System.Drawing.Color.Transparent
        Me.xPictureWall.Location = New System.Drawing.Point(6, 162)
        Me.xPictureWall.Name = "xPictureWall"
        Me.xPictureWall.Size = New System.Drawing.Size(419, 104)
        Me.xPictureWall.TabIndex = 1
        Me.xPictureWall.TabStop = False
        '
        'xPictureBottom
        '
        Me.xPictureBottom.BackColor = System.Drawing.Color.Transparent
        Me.xPictureBottom.Location = New System.Drawing.Point(140, 271)
        Me.xPictureBottom.Name = "xPictureBottom"
        Me.xPictureBottom.Size = New System.Drawing.Size(150, 150)
        Me.xPictureBottom.TabIndex = 2
        Me.xPictureBottom.TabStop = False
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(432, 427)
        Me.ShapeContainer1.TabIndex = 3
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 426
        Me.LineShape2.X2 = 426
        Me.LineShape2.Y1 = 129
        Me.LineShape2.Y2 = 210
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 3
        Me.LineShape1.X2 = 3
        Me.LineShape1.Y1 = 129
        Me.LineShape1.Y2 = 210
        '
        'LabelX1
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Location = New System.Drawing.Point(0, 103)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(27, 21)
        Me.LabelX1.TabIndex = 4
        Me.LabelX1.Text = "N"
        '
        'LabelX2
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Location = New System.Drawing.Point(412, 103)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LabelX2.Size = New System.Drawing.Size(17, 21)
        Me.LabelX2.TabIndex = 5
        Me.LabelX2.Text = "N"
        '
        'LabelX3
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Location = New System.Drawing.Point(3, 6)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(75, 23)
        Me.LabelX3.TabIndex = 6
        Me.LabelX3.Text = "平均温度"
        '
        'xAvgTem
        '
        Me.xAvgTem.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xAvgTem.Location = New System.Drawing.Point(3, 36)
        Me.xAvgTem.Name = "xAvgTem"
        Me.xAvgTem.Size = New System.Drawing.Size(75, 23)
        Me.xAvgTem.TabIndex = 7
        Me.xAvgTem.Text = "------"
        '
        'xMaxSubtractMin
        '
        Me.xMaxSubtractMin.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xMaxSubtractMin.Location = New System.Drawing.Point(357, 36)
        Me.xMaxSubtractMin.Name = "xMaxSubtractMin"
        Me.xMaxSubtractMin.Size = New System.Drawing.Size(75, 23)
        Me.xMaxSubtractMin.TabIndex = 9
        Me.xMaxSubtractMin.Text = "------"
        '
        'LabelX5
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Location = New System.Drawing.Point(357, 6)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(75, 23)
        Me.LabelX5.TabIndex = 8
        Me.LabelX5.Text = "高低温差"
        '
        'xMaxTem
        '
        Me.xMaxTem.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xMaxTem.Location = New System.Drawing.Point(6, 316)
        Me.xMaxTem.Name = "xMaxTem"
        Me.xMaxTem.Size = New System.Drawing.Size(75, 23)
        Me.xMaxTem.TabIndex = 11
        Me.xMaxTem.Text = "------"
        '
        'LabelX7
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Location = New System.Drawing.Point(6, 286)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(75, 23)
        Me.LabelX7.TabIndex = 10
        Me.LabelX7.Text = "最高温度"
        '
        'xMinTem
        '
        Me.xMinTem.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xMinTem.Location = New System.Drawing.Point(6, 388)
        Me.xMinTem.Name = "xMinTem"
        Me.xMinTem.Size = New System.Drawing.Size(75, 23)
        Me.xMinTem.TabIndex = 13
        Me.xMinTem.Text = "------"
        '
        'LabelX9
        '
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.Location = New System.Drawing.Point(6, 358)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(75, 23)
        Me.LabelX9.TabIndex = 12
        Me.LabelX9.Text = "最低温度"
        '
        'xMaxSubtractAvg
        '
        Me.xMaxSubtractAvg.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xMaxSubtractAvg.Location = New System.Drawing.Point(357, 316)
        Me.xMaxSubtractAvg.Name = "xMaxSubtractAvg"
        Me.xMaxSubtractAvg.Size = New System.Drawing.Size(75, 23)
        Me.xMaxSubtractAvg.TabIndex = 15
        Me.xMaxSubtractAvg.Text = "------"
        '
        'LabelX6
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Location = New System.Drawing.Point(357, 286)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(75, 23)
        Me.LabelX6.TabIndex = 14
        Me.LabelX6.Text = "高平温差"
        '
        'xAvgSubtractMin
        '
        Me.xAvgSubtractMin.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xAvgSubtractMin.Location = New System.Drawing.Point(357, 388)
        Me.xAvgSubtractMin.Name = "xAvgSubtractMin"
        Me.xAvgSubtractMin.Size = New System.Drawing.Size(75, 23)
        Me.xAvgSubtractMin.TabIndex = 17
        Me.xAvgSubtractMin.Text = "------"
        '
        'LabelX10
        '
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.Location = New System.Drawing.Point(357, 358)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(75, 23)
        Me.LabelX10.TabIndex = 16
        Me.LabelX10.Text = "低平温差"
        '
        'xLabTip
        '
        Me.xLabTip.BackColor = System.Drawing.Color.Silver
        Me.xLabTip.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xLabTip.BackgroundStyle.BorderBottomWidth = 1
        Me.xLabTip.BackgroundStyle.BorderColor = System.Drawing.Color.Black
        Me.xLabTip.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xLabTip.BackgroundStyle.BorderLeftWidth = 1
        Me.xLabTip.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xLabTip.BackgroundStyle.BorderRightWidth = 1
        Me.xLabTip.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xLabTip.BackgroundStyle.BorderTopWidth = 1
        Me.xLabTip.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xLabTip.ForeColor = System.Drawing.Color.Black
        Me.xLabTip.Location = New System.Drawing.Point(16, 126)
        Me.xLabTip.Name = "xLabTip"
        Me.xLabTip.Size = New System.Drawing.Size(81, 29)
        Me.xLabTip.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xLabTip.TabIndex = 18
        Me.xLabTip.Text = "------"
        Me.xLabTip.Visible = False
        '
        'UCShellTemperatureImageView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xLabTip)
        Me.Controls.Add(Me.xAvgSubtractMin)
        Me.Controls.Add(Me.LabelX10)
        Me.Controls.Add(Me.xMaxSubtractAvg)
        Me.Controls.Add(Me.LabelX6)
        Me.Controls.Add(Me.xMinTem)
        Me.Controls.Add(Me.LabelX9)
        Me.Controls.Add(Me.xMaxTem)
        Me.Controls.Add(Me.LabelX7)
        Me.Controls.Add(Me.xMaxSubtractMin)
        Me.Controls.Add(Me.LabelX5)
        Me.Controls.Add(Me.xAvgTem)
        Me.Controls.Add(Me.LabelX3)
        Me.Controls.Add(Me.LabelX2)
        Me.Controls.Add(Me.LabelX1)
        Me.Controls.Add(Me.xPictureBottom)
        Me.Controls.Add(Me.xPictureWall)
        Me.Controls.Add(Me.xPictureTop)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Name = "UCShellTemperatureImageView"
        Me.Size = New System.Drawing.Size(432, 427)
        CType(Me.xPictureTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xPictureWall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xPictureBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xPictureTop As System.Windows.Forms.PictureBox
    Friend WithEvents xPictureWall As System.Windows.Forms.PictureBox
    Friend WithEvents xPictureBottom As System.Windows.Forms.PictureBox
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xAvgTem As DevComponents.DotNetBar.LabelX
    Friend WithEvents xMaxSubtractMin As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xMaxTem As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xMinTem As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xMaxSubtractAvg As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xAvgSubtractMin As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents xLabTip As DevComponents.DotNetBar.LabelX

End Class
