<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCOptionsExportRealReport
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
        Me.xExportPrint = New System.Windows.Forms.RadioButton()
        Me.xExportFile = New System.Windows.Forms.RadioButton()
        Me.xExportPrintlab = New System.Windows.Forms.Label()
        Me.xCMBFormat = New System.Windows.Forms.ComboBox()
        Me.xCMBFormatLab = New System.Windows.Forms.Label()
        Me.xBrowse = New System.Windows.Forms.Button()
        Me.xFile = New System.Windows.Forms.TextBox()
        Me.xBrowseLab = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.xFolderBrowser = New System.Windows.Forms.FolderBrowserDialog()
        Me.SuspendLayout()
        '
        'xExportPrint
        '
        Me.xExportPrint.AutoSize = True
        Me.xExportPrint.Checked = True
        Me.xExportPrint.Location = New System.Drawing.Point(3, 136)
        Me.xExportPrint.Name = "xExportPrint"
        Me.xExportPrint.Size = New System.Drawing.Size(95, 16)
        Me.xExportPrint.TabIndex = 17
        Me.xExportPrint.TabStop = True
        Me.xExportPrint.Text = "输出到打印机"
        Me.xExportPrint.UseVisualStyleBackColor = True
        '
        'xExportFile
        '
        Me.xExportFile.AutoSize = True
        Me.xExportFile.Location = New System.Drawing.Point(3, 20)
        Me.xExportFile.Name = "xExportFile"
        Me.xExportFile.Size = New System.Drawing.Size(83, 16)
        Me.xExportFile.TabIndex = 16
        Me.xExportFile.TabStop = True
        Me.xExportFile.Text = "输出到文件"
        Me.xExportFile.UseVisualStyleBackColor = True
        '
        'xExportPrintlab
        '
        Me.xExportPrintlab.AutoSize = True
        Me.xExportPrintlab.Location = New System.Drawing.Point(50, 162)
        Me.xExportPrintlab.Name = "xExportPrintlab"
        Me.xExportPrintlab.Size = New System.Drawing.Size(269, 12)
        Me.xExportPrintlab.TabIndex = 15
        Me.xExportPrintlab.Text = "请手工设置打印机的首选项为符合即时报表的设置"
        '
        'xCMBFormat
        '
        Me.xCMBFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xCMBFormat.Enabled = False
        Me.xCMBFormat.FormattingEnabled = True
        Me.xCMBFormat.Items.AddRange(New Object() {"EXCEL", "PDF"})
        Me.xCMBFormat.Location = New System.Drawing.Point(157, 50)
        Me.xCMBFormat.Name = "xCMBFormat"
        Me.xCMBFormat.Size = New System.Drawing.Size(121, 20)
        Me.xCMBFormat.TabIndex = 14
        '
        'xCMBFormatLab
        '
        Me.xCMBFormatLab.AutoSize = True
        Me.xCMBFormatLab.Enabled = False
        Me.xCMBFormatLab.Location = New System.Drawing.Point(52, 53)
        Me.xCMBFormatLab.Name = "xCMBFormatLab"
        Me.xCMBFormatLab.Size = New System.Drawing.Size(77, 12)
        Me.xCMBFormatLab.TabIndex = 13
        Me.xCMBFormatLab.Text = "报表输出格式"
        '
        'xBrowse
        '
        Me.xBrowse.Enabled = False
        Me.xBrowse.Location = New System.Drawing.Point(157, 78)
        Me.xBrowse.Name = "xBrowse"
        Me.xBrowse.Size = New System.Drawing.Size(75, 23)
        Me.xBrowse.TabIndex = 12
        Me.xBrowse.Text = "浏览"
        Me.xBrowse.UseVisualStyleBackColor = True
        '
        'xFile
        '
        Me.xFile.Enabled = False
        Me.xFile.Location = New System.Drawing.Point(52, 109)
        Me.xFile.Name = "xFile"
        Me.xFile.ReadOnly = True
        Me.xFile.Size = New System.Drawing.Size(384, 21)
        Me.xFile.TabIndex = 11
        '
        'xBrowseLab
        '
        Me.xBrowseLab.AutoSize = True
        Me.xBrowseLab.Enabled = False
        Me.xBrowseLab.Location = New System.Drawing.Point(51, 81)
        Me.xBrowseLab.Name = "xBrowseLab"
        Me.xBrowseLab.Size = New System.Drawing.Size(77, 12)
        Me.xBrowseLab.TabIndex = 10
        Me.xBrowseLab.Text = "报表输出路径"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(157, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 12)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "当前设置只在本机有效"
        '
        'xFolderBrowser
        '
        Me.xFolderBrowser.Description = "请选择输出文件夹"
        Me.xFolderBrowser.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'FrmOptionsExportRealReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.xExportPrint)
        Me.Controls.Add(Me.xExportFile)
        Me.Controls.Add(Me.xExportPrintlab)
        Me.Controls.Add(Me.xCMBFormat)
        Me.Controls.Add(Me.xCMBFormatLab)
        Me.Controls.Add(Me.xBrowse)
        Me.Controls.Add(Me.xFile)
        Me.Controls.Add(Me.xBrowseLab)
        Me.Name = "FrmOptionsExportRealReport"
        Me.Size = New System.Drawing.Size(440, 204)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents xExportPrint As System.Windows.Forms.RadioButton
    Friend WithEvents xExportFile As System.Windows.Forms.RadioButton
    Friend WithEvents xExportPrintlab As System.Windows.Forms.Label
    Friend WithEvents xCMBFormat As System.Windows.Forms.ComboBox
    Friend WithEvents xCMBFormatLab As System.Windows.Forms.Label
    Friend WithEvents xBrowse As System.Windows.Forms.Button
    Friend WithEvents xFile As System.Windows.Forms.TextBox
    Friend WithEvents xBrowseLab As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xFolderBrowser As System.Windows.Forms.FolderBrowserDialog

End Class
