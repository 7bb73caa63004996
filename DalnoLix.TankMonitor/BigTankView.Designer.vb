<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BigTankView
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            disposeMe()
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            If _timer IsNot Nothing Then
                _timer.Stop()
                _timer = Nothing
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
        Me.xPictureBoxAlert = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.xLabelShow = New System.Windows.Forms.Label
        Me.xInfo = New System.Windows.Forms.GroupBox
        Me.xLabFlow = New System.Windows.Forms.Label
        Me.xImgIn = New System.Windows.Forms.PictureBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.xProductName = New System.Windows.Forms.Label
        Me.xGaugeStatus = New System.Windows.Forms.Label
        Me.xImgOut = New System.Windows.Forms.PictureBox
        Me.xVTank = New Lorvinix.VProgressBar.VTankProgressBar
        CType(Me.xPictureBoxAlert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.xInfo.SuspendLayout()
        CType(Me.xImgIn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.xImgOut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xPictureBoxAlert
        '
        Me.xPictureBoxAlert.BackColor = System.Drawing.Color.Transparent
        Me.xPictureBoxAlert.Image = Global.DalnoLix.TankMonitor.My.Resources.Resources.IcoAlert
        Me.xPictureBoxAlert.Location = New System.Drawing.Point(146, 165)
        Me.xPictureBoxAlert.Name = "xPictureBoxAlert"
        Me.xPictureBoxAlert.Size = New System.Drawing.Size(34, 34)
        Me.xPictureBoxAlert.TabIndex = 2
        Me.xPictureBoxAlert.TabStop = False
        Me.xPictureBoxAlert.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox1.Controls.Add(Me.xLabelShow)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(3, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(157, 58)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "罐名"
        '
        'xLabelShow
        '
        Me.xLabelShow.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xLabelShow.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLabelShow.ForeColor = System.Drawing.Color.Black
        Me.xLabelShow.Location = New System.Drawing.Point(6, 16)
        Me.xLabelShow.Name = "xLabelShow"
        Me.xLabelShow.Size = New System.Drawing.Size(145, 39)
        Me.xLabelShow.TabIndex = 0
        Me.xLabelShow.Text = "01"
        Me.xLabelShow.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'xInfo
        '
        Me.xInfo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xInfo.Controls.Add(Me.xLabFlow)
        Me.xInfo.ForeColor = System.Drawing.Color.Black
        Me.xInfo.Location = New System.Drawing.Point(310, 2)
        Me.xInfo.Name = "xInfo"
        Me.xInfo.Size = New System.Drawing.Size(163, 58)
        Me.xInfo.TabIndex = 4
        Me.xInfo.TabStop = False
        Me.xInfo.Text = "流速 m3/h"
        '
        'xLabFlow
        '
        Me.xLabFlow.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xLabFlow.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLabFlow.ForeColor = System.Drawing.Color.Black
        Me.xLabFlow.Location = New System.Drawing.Point(6, 16)
        Me.xLabFlow.Name = "xLabFlow"
        Me.xLabFlow.Size = New System.Drawing.Size(151, 39)
        Me.xLabFlow.TabIndex = 0
        Me.xLabFlow.Text = "0.0"
        Me.xLabFlow.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'xImgIn
        '
        Me.xImgIn.BackColor = System.Drawing.Color.Transparent
        Me.xImgIn.Image = Global.DalnoLix.TankMonitor.My.Resources.Resources.ImgArrow
        Me.xImgIn.Location = New System.Drawing.Point(5, 218)
        Me.xImgIn.Name = "xImgIn"
        Me.xImgIn.Size = New System.Drawing.Size(128, 128)
        Me.xImgIn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.xImgIn.TabIndex = 5
        Me.xImgIn.TabStop = False
        Me.xImgIn.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox3.Controls.Add(Me.xProductName)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(160, 2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(150, 58)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "品名"
        '
        'xProductName
        '
        Me.xProductName.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xProductName.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xProductName.ForeColor = System.Drawing.Color.Black
        Me.xProductName.Location = New System.Drawing.Point(6, 15)
        Me.xProductName.Name = "xProductName"
        Me.xProductName.Size = New System.Drawing.Size(138, 39)
        Me.xProductName.TabIndex = 0
        Me.xProductName.Text = "01"
        Me.xProductName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'xGaugeStatus
        '
        Me.xGaugeStatus.AutoSize = True
        Me.xGaugeStatus.BackColor = System.Drawing.Color.Black
        Me.xGaugeStatus.ForeColor = System.Drawing.Color.MediumSeaGreen
        Me.xGaugeStatus.Location = New System.Drawing.Point(236, 88)
        Me.xGaugeStatus.Name = "xGaugeStatus"
        Me.xGaugeStatus.Size = New System.Drawing.Size(77, 12)
        Me.xGaugeStatus.TabIndex = 7
        Me.xGaugeStatus.Text = "显示仪表状态"
        Me.xGaugeStatus.Visible = False
        '
        'xImgOut
        '
        Me.xImgOut.BackColor = System.Drawing.Color.Transparent
        Me.xImgOut.Image = Global.DalnoLix.TankMonitor.My.Resources.Resources.ImgArrow
        Me.xImgOut.Location = New System.Drawing.Point(349, 218)
        Me.xImgOut.Name = "xImgOut"
        Me.xImgOut.Size = New System.Drawing.Size(128, 128)
        Me.xImgOut.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.xImgOut.TabIndex = 8
        Me.xImgOut.TabStop = False
        Me.xImgOut.Visible = False
        '
        'xVTank
        '
        Me.xVTank.BackColor = System.Drawing.SystemColors.Control
        Me.xVTank.BackgroundImage = Global.DalnoLix.TankMonitor.My.Resources.Resources.ImgTankGongDingBig
        Me.xVTank.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.xVTank.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.xVTank.Location = New System.Drawing.Point(2, 62)
        Me.xVTank.mAssistantBarLocation = New System.Drawing.Point(300, 75)
        Me.xVTank.mAssistantBarSize = New System.Drawing.Size(40, 190)
        Me.xVTank.mBarLocation = New System.Drawing.Point(200, 75)
        Me.xVTank.mBarSize = New System.Drawing.Size(80, 190)
        Me.xVTank.mShowAssistantBar = True
        Me.xVTank.mShowMainBar = True
        Me.xVTank.Name = "xVTank"
        Me.xVTank.Size = New System.Drawing.Size(472, 322)
        Me.xVTank.TabIndex = 0
        '
        'BigTankView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.xImgOut)
        Me.Controls.Add(Me.xGaugeStatus)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.xImgIn)
        Me.Controls.Add(Me.xInfo)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.xPictureBoxAlert)
        Me.Controls.Add(Me.xVTank)
        Me.Name = "BigTankView"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.Size = New System.Drawing.Size(476, 386)
        CType(Me.xPictureBoxAlert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.xInfo.ResumeLayout(False)
        CType(Me.xImgIn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.xImgOut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents xVTank As Lorvinix.VProgressBar.VTankProgressBar
    Friend WithEvents xPictureBoxAlert As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents xLabelShow As System.Windows.Forms.Label
    Friend WithEvents xInfo As System.Windows.Forms.GroupBox
    Friend WithEvents xLabFlow As System.Windows.Forms.Label
    Friend WithEvents xImgIn As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents xProductName As System.Windows.Forms.Label
    Friend WithEvents xGaugeStatus As System.Windows.Forms.Label
    Friend WithEvents xImgOut As System.Windows.Forms.PictureBox

End Class
