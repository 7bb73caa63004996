<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCOptionView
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCOptionView))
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
        Me.xGBLang = New System.Windows.Forms.GroupBox
        Me.xLanguage = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.xGroupBoxAlert = New System.Windows.Forms.GroupBox
        Me.xNotShowAlertFormWhenAlertToolboxDisplayed = New System.Windows.Forms.CheckBox
        Me.xAlertFormAutoClose = New System.Windows.Forms.CheckBox
        Me.xAlertFormAutoCloseSecond = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox5.SuspendLayout()
        CType(Me.udPageSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.xGBLang.SuspendLayout()
        Me.xGroupBoxAlert.SuspendLayout()
        CType(Me.xAlertFormAutoCloseSecond, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.udPageSize)
        Me.GroupBox5.Controls.Add(Me.Label12)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'udPageSize
        '
        resources.ApplyResources(Me.udPageSize, "udPageSize")
        Me.udPageSize.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.udPageSize.Name = "udPageSize"
        Me.udPageSize.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.xRadioMultiView)
        Me.GroupBox4.Controls.Add(Me.xRadioSingleView)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'xRadioMultiView
        '
        resources.ApplyResources(Me.xRadioMultiView, "xRadioMultiView")
        Me.xRadioMultiView.Name = "xRadioMultiView"
        Me.xRadioMultiView.UseVisualStyleBackColor = True
        '
        'xRadioSingleView
        '
        resources.ApplyResources(Me.xRadioSingleView, "xRadioSingleView")
        Me.xRadioSingleView.Checked = True
        Me.xRadioSingleView.Name = "xRadioSingleView"
        Me.xRadioSingleView.TabStop = True
        Me.xRadioSingleView.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.xSelectFile)
        Me.GroupBox1.Controls.Add(Me.xIndexImage)
        Me.GroupBox1.Controls.Add(Me.xShowIndex)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'xSelectFile
        '
        resources.ApplyResources(Me.xSelectFile, "xSelectFile")
        Me.xSelectFile.Name = "xSelectFile"
        Me.xSelectFile.UseVisualStyleBackColor = True
        '
        'xIndexImage
        '
        resources.ApplyResources(Me.xIndexImage, "xIndexImage")
        Me.xIndexImage.Name = "xIndexImage"
        Me.xIndexImage.ReadOnly = True
        '
        'xShowIndex
        '
        resources.ApplyResources(Me.xShowIndex, "xShowIndex")
        Me.xShowIndex.Name = "xShowIndex"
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
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'xFontSizeShow
        '
        Me.xFontSizeShow.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Etched
        Me.xFontSizeShow.BackgroundStyle.BorderColor = System.Drawing.Color.Brown
        Me.xFontSizeShow.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Etched
        Me.xFontSizeShow.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Etched
        Me.xFontSizeShow.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Etched
        Me.xFontSizeShow.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.xFontSizeShow, "xFontSizeShow")
        Me.xFontSizeShow.Name = "xFontSizeShow"
        '
        'xFontSizeAdjust
        '
        Me.xFontSizeAdjust.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xFontSizeAdjust.LabelWidth = 100
        resources.ApplyResources(Me.xFontSizeAdjust, "xFontSizeAdjust")
        Me.xFontSizeAdjust.Maximum = 10
        Me.xFontSizeAdjust.Minimum = -10
        Me.xFontSizeAdjust.Name = "xFontSizeAdjust"
        Me.xFontSizeAdjust.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.xFontSizeAdjust.Value = 0
        '
        'xGBLang
        '
        Me.xGBLang.Controls.Add(Me.xLanguage)
        Me.xGBLang.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.xGBLang, "xGBLang")
        Me.xGBLang.Name = "xGBLang"
        Me.xGBLang.TabStop = False
        '
        'xLanguage
        '
        Me.xLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xLanguage.FormattingEnabled = True
        resources.ApplyResources(Me.xLanguage, "xLanguage")
        Me.xLanguage.Name = "xLanguage"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Name = "Label5"
        '
        'xGroupBoxAlert
        '
        Me.xGroupBoxAlert.Controls.Add(Me.xAlertFormAutoCloseSecond)
        Me.xGroupBoxAlert.Controls.Add(Me.Label6)
        Me.xGroupBoxAlert.Controls.Add(Me.xAlertFormAutoClose)
        Me.xGroupBoxAlert.Controls.Add(Me.xNotShowAlertFormWhenAlertToolboxDisplayed)
        resources.ApplyResources(Me.xGroupBoxAlert, "xGroupBoxAlert")
        Me.xGroupBoxAlert.Name = "xGroupBoxAlert"
        Me.xGroupBoxAlert.TabStop = False
        '
        'xNotShowAlertFormWhenAlertToolboxDisplayed
        '
        resources.ApplyResources(Me.xNotShowAlertFormWhenAlertToolboxDisplayed, "xNotShowAlertFormWhenAlertToolboxDisplayed")
        Me.xNotShowAlertFormWhenAlertToolboxDisplayed.Name = "xNotShowAlertFormWhenAlertToolboxDisplayed"
        Me.xNotShowAlertFormWhenAlertToolboxDisplayed.UseVisualStyleBackColor = True
        '
        'xAlertFormAutoClose
        '
        resources.ApplyResources(Me.xAlertFormAutoClose, "xAlertFormAutoClose")
        Me.xAlertFormAutoClose.Name = "xAlertFormAutoClose"
        Me.xAlertFormAutoClose.UseVisualStyleBackColor = True
        '
        'xAlertFormAutoCloseSecond
        '
        resources.ApplyResources(Me.xAlertFormAutoCloseSecond, "xAlertFormAutoCloseSecond")
        Me.xAlertFormAutoCloseSecond.Maximum = New Decimal(New Integer() {6000, 0, 0, 0})
        Me.xAlertFormAutoCloseSecond.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.xAlertFormAutoCloseSecond.Name = "xAlertFormAutoCloseSecond"
        Me.xAlertFormAutoCloseSecond.Value = New Decimal(New Integer() {300, 0, 0, 0})
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Name = "Label6"
        '
        'UCOptionView
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xGroupBoxAlert)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.xGBLang)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Name = "UCOptionView"
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.udPageSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.xGBLang.ResumeLayout(False)
        Me.xGBLang.PerformLayout()
        Me.xGroupBoxAlert.ResumeLayout(False)
        Me.xGroupBoxAlert.PerformLayout()
        CType(Me.xAlertFormAutoCloseSecond, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents xGBLang As System.Windows.Forms.GroupBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents xLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents xGroupBoxAlert As System.Windows.Forms.GroupBox
    Friend WithEvents xNotShowAlertFormWhenAlertToolboxDisplayed As System.Windows.Forms.CheckBox
    Friend WithEvents xAlertFormAutoCloseSecond As System.Windows.Forms.NumericUpDown
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents xAlertFormAutoClose As System.Windows.Forms.CheckBox

End Class
