<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOptionView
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
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.udPageSize = New System.Windows.Forms.NumericUpDown
        Me.Label12 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.xRadioMultiView = New System.Windows.Forms.RadioButton
        Me.xRadioSingleView = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.xSelectFile = New System.Windows.Forms.Button
        Me.xIndexImage = New System.Windows.Forms.TextBox
        Me.xShowIndex = New System.Windows.Forms.CheckBox
        Me.xOpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.xFontSizeShow = New DevComponents.DotNetBar.LabelX
        Me.xFontSizeAdjust = New DevComponents.DotNetBar.Controls.Slider
        Me.GroupBox5.SuspendLayout()
        CType(Me.udPageSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.udPageSize)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(467, 55)
        Me.GroupBox5.TabIndex = 67
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "表格显示"
        '
        'udPageSize
        '
        Me.udPageSize.Location = New System.Drawing.Point(121, 20)
        Me.udPageSize.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.udPageSize.Name = "udPageSize"
        Me.udPageSize.Size = New System.Drawing.Size(74, 21)
        Me.udPageSize.TabIndex = 60
        Me.udPageSize.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(29, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(84, 14)
        Me.Label12.TabIndex = 59
        Me.Label12.Text = "每页记录数："
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.xRadioMultiView)
        Me.GroupBox4.Controls.Add(Me.xRadioSingleView)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 153)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(467, 95)
        Me.GroupBox4.TabIndex = 66
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "界面框架"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(111, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(293, 12)
        Me.Label3.TabIndex = 64
        Me.Label3.Text = "用多个窗体显示不同的界面，适用于多显示器作业系统"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(111, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(317, 12)
        Me.Label2.TabIndex = 63
        Me.Label2.Text = "所有界面显示在一个窗口，是默认设置，适用所有作业系统"
        '
        'xRadioMultiView
        '
        Me.xRadioMultiView.AutoSize = True
        Me.xRadioMultiView.Location = New System.Drawing.Point(32, 55)
        Me.xRadioMultiView.Name = "xRadioMultiView"
        Me.xRadioMultiView.Size = New System.Drawing.Size(59, 16)
        Me.xRadioMultiView.TabIndex = 61
        Me.xRadioMultiView.Text = "多视图"
        Me.xRadioMultiView.UseVisualStyleBackColor = True
        '
        'xRadioSingleView
        '
        Me.xRadioSingleView.AutoSize = True
        Me.xRadioSingleView.Checked = True
        Me.xRadioSingleView.Location = New System.Drawing.Point(30, 25)
        Me.xRadioSingleView.Name = "xRadioSingleView"
        Me.xRadioSingleView.Size = New System.Drawing.Size(59, 16)
        Me.xRadioSingleView.TabIndex = 62
        Me.xRadioSingleView.TabStop = True
        Me.xRadioSingleView.Text = "单视图"
        Me.xRadioSingleView.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.xSelectFile)
        Me.GroupBox1.Controls.Add(Me.xIndexImage)
        Me.GroupBox1.Controls.Add(Me.xShowIndex)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 279)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(467, 83)
        Me.GroupBox1.TabIndex = 65
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "自定义首页显示"
        Me.GroupBox1.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(119, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(257, 12)
        Me.Label4.TabIndex = 67
        Me.Label4.Text = "在系统启动时，显示图片文件，达到自定义首页"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(31, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 12)
        Me.Label1.TabIndex = 66
        Me.Label1.Text = "图片文件位置"
        '
        'xSelectFile
        '
        Me.xSelectFile.Location = New System.Drawing.Point(385, 49)
        Me.xSelectFile.Name = "xSelectFile"
        Me.xSelectFile.Size = New System.Drawing.Size(75, 23)
        Me.xSelectFile.TabIndex = 65
        Me.xSelectFile.Text = "浏览"
        Me.xSelectFile.UseVisualStyleBackColor = True
        '
        'xIndexImage
        '
        Me.xIndexImage.Location = New System.Drawing.Point(121, 51)
        Me.xIndexImage.Name = "xIndexImage"
        Me.xIndexImage.ReadOnly = True
        Me.xIndexImage.Size = New System.Drawing.Size(265, 21)
        Me.xIndexImage.TabIndex = 64
        '
        'xShowIndex
        '
        Me.xShowIndex.AutoSize = True
        Me.xShowIndex.Location = New System.Drawing.Point(31, 19)
        Me.xShowIndex.Name = "xShowIndex"
        Me.xShowIndex.Size = New System.Drawing.Size(72, 16)
        Me.xShowIndex.TabIndex = 63
        Me.xShowIndex.Text = "显示首页"
        Me.xShowIndex.UseVisualStyleBackColor = True
        '
        'xOpenFileDialog
        '
        Me.xOpenFileDialog.Filter = "图片文件*.Jpg|*.JPG|所有文件*.*|*.*"
        Me.xOpenFileDialog.FileName = "IndexImage1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.xFontSizeShow)
        Me.GroupBox2.Controls.Add(Me.xFontSizeAdjust)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 70)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(467, 71)
        Me.GroupBox2.TabIndex = 68
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "字体调整"
        '
        'xFontSizeShow
        '
        '
        '
        '
        Me.xFontSizeShow.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Etched
        Me.xFontSizeShow.BackgroundStyle.BorderColor = System.Drawing.Color.Brown
        Me.xFontSizeShow.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Etched
        Me.xFontSizeShow.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Etched
        Me.xFontSizeShow.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Etched
        Me.xFontSizeShow.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xFontSizeShow.Font = New System.Drawing.Font("Arial Unicode MS", 14.0!, System.Drawing.FontStyle.Bold)
        Me.xFontSizeShow.Location = New System.Drawing.Point(341, 21)
        Me.xFontSizeShow.Name = "xFontSizeShow"
        Me.xFontSizeShow.Size = New System.Drawing.Size(111, 41)
        Me.xFontSizeShow.TabIndex = 69
        Me.xFontSizeShow.Text = "效果100.00"
        '
        'xFontSizeAdjust
        '
        '
        '
        '
        Me.xFontSizeAdjust.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xFontSizeAdjust.LabelWidth = 60
        Me.xFontSizeAdjust.Location = New System.Drawing.Point(28, 30)
        Me.xFontSizeAdjust.Maximum = 10
        Me.xFontSizeAdjust.Minimum = -10
        Me.xFontSizeAdjust.Name = "xFontSizeAdjust"
        Me.xFontSizeAdjust.Size = New System.Drawing.Size(261, 19)
        Me.xFontSizeAdjust.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xFontSizeAdjust.TabIndex = 68
        Me.xFontSizeAdjust.Text = "大小调整"
        Me.xFontSizeAdjust.Value = 0
        '
        'FrmOptionView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "FrmOptionView"
        Me.Size = New System.Drawing.Size(475, 268)
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.udPageSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox

    Friend WithEvents udPageSize As System.Windows.Forms.NumericUpDown
    Public WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents xRadioMultiView As System.Windows.Forms.RadioButton
    Friend WithEvents xRadioSingleView As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xSelectFile As System.Windows.Forms.Button
    Friend WithEvents xIndexImage As System.Windows.Forms.TextBox
    Friend WithEvents xShowIndex As System.Windows.Forms.CheckBox
    Friend WithEvents xOpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents xFontSizeAdjust As DevComponents.DotNetBar.Controls.Slider
    Friend WithEvents xFontSizeShow As DevComponents.DotNetBar.LabelX

End Class
