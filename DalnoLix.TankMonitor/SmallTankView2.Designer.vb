<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SmallTankView2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SmallTankView2))
        Me.xPictureBoxAlert = New System.Windows.Forms.PictureBox
        Me.xImgIn = New System.Windows.Forms.PictureBox
        Me.xVTank = New Lorvinix.VProgressBar.VTankProgressBar
        Me.xImgOut = New System.Windows.Forms.PictureBox
        CType(Me.xPictureBoxAlert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xImgIn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xImgOut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xPictureBoxAlert
        '
        Me.xPictureBoxAlert.BackColor = System.Drawing.Color.Transparent
        Me.xPictureBoxAlert.Image = My.Resources.Resources.IcoAlert
        Me.xPictureBoxAlert.Location = New System.Drawing.Point(19, 9)
        Me.xPictureBoxAlert.Margin = New System.Windows.Forms.Padding(4)
        Me.xPictureBoxAlert.Name = "xPictureBoxAlert"
        Me.xPictureBoxAlert.Size = New System.Drawing.Size(34, 34)
        Me.xPictureBoxAlert.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.xPictureBoxAlert.TabIndex = 2
        Me.xPictureBoxAlert.TabStop = False
        Me.xPictureBoxAlert.Visible = False
        '
        'xImgIn
        '
        Me.xImgIn.Image = My.Resources.Resources.ImgArrow
        Me.xImgIn.Location = New System.Drawing.Point(-1, 49)
        Me.xImgIn.Margin = New System.Windows.Forms.Padding(4)
        Me.xImgIn.Name = "xImgIn"
        Me.xImgIn.Size = New System.Drawing.Size(43, 36)
        Me.xImgIn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.xImgIn.TabIndex = 5
        Me.xImgIn.TabStop = False
        Me.xImgIn.Visible = False
        '
        'xVTank
        '
        Me.xVTank.BackColor = System.Drawing.Color.Transparent
        Me.xVTank.BackgroundImage = CType(resources.GetObject("xVTank.BackgroundImage"), System.Drawing.Image)
        Me.xVTank.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.xVTank.Location = New System.Drawing.Point(0, -1)
        Me.xVTank.Margin = New System.Windows.Forms.Padding(4)
        Me.xVTank.mAssistantBarLocation = New System.Drawing.Point(88, 23)
        Me.xVTank.mAssistantBarSize = New System.Drawing.Size(15, 60)
        Me.xVTank.mBarLocation = New System.Drawing.Point(60, 23)
        Me.xVTank.mBarSize = New System.Drawing.Size(25, 60)
        Me.xVTank.mShowAssistantBar = True
        Me.xVTank.mShowMainBar = True
        Me.xVTank.Name = "xVTank"
        Me.xVTank.Size = New System.Drawing.Size(142, 96)
        Me.xVTank.TabIndex = 0
        '
        'xImgOut
        '
        Me.xImgOut.Image = My.Resources.Resources.ImgArrow
        Me.xImgOut.Location = New System.Drawing.Point(99, 49)
        Me.xImgOut.Margin = New System.Windows.Forms.Padding(4)
        Me.xImgOut.Name = "xImgOut"
        Me.xImgOut.Size = New System.Drawing.Size(43, 36)
        Me.xImgOut.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.xImgOut.TabIndex = 6
        Me.xImgOut.TabStop = False
        Me.xImgOut.Visible = False
        '
        'SmallTankView2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.xImgOut)
        Me.Controls.Add(Me.xImgIn)
        Me.Controls.Add(Me.xPictureBoxAlert)
        Me.Controls.Add(Me.xVTank)
        Me.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "SmallTankView2"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(141, 97)
        CType(Me.xPictureBoxAlert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xImgIn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xImgOut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xVTank As Lorvinix.VProgressBar.VTankProgressBar
    Friend WithEvents xPictureBoxAlert As System.Windows.Forms.PictureBox
    Friend WithEvents xImgIn As System.Windows.Forms.PictureBox
    Friend WithEvents xImgOut As System.Windows.Forms.PictureBox

End Class
