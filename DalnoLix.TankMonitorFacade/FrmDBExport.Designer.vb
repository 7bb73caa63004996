<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDBExport
    Inherits DevComponents.DotNetBar.Office2007Form


    'Form overrides dispose to clean up the component list.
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDBExport))
    Me.xPanel4 = New System.Windows.Forms.Panel()
    Me.xTxtDBExportConnectionString = New System.Windows.Forms.TextBox()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.xComboBoxDBType = New System.Windows.Forms.ComboBox()
    Me.xTextBox1TableName = New System.Windows.Forms.TextBox()
    Me.xNumericUpDownDBExportInteval = New System.Windows.Forms.NumericUpDown()
    Me.xCheckBoxDBExport = New System.Windows.Forms.CheckBox()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.xButtonConnectionCreate = New System.Windows.Forms.Button()
    Me.Bar1 = New DevComponents.DotNetBar.Bar()
    Me.xButtonDBConfig = New DevComponents.DotNetBar.ButtonItem()
    Me.xButtonOK = New DevComponents.DotNetBar.ButtonItem()
    Me.Cancel_Button = New DevComponents.DotNetBar.ButtonItem()
    Me.xPanel4.SuspendLayout()
    CType(Me.xNumericUpDownDBExportInteval, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'xPanel4
    '
    Me.xPanel4.Controls.Add(Me.xTxtDBExportConnectionString)
    Me.xPanel4.Controls.Add(Me.Label9)
    Me.xPanel4.Controls.Add(Me.xComboBoxDBType)
    Me.xPanel4.Controls.Add(Me.xTextBox1TableName)
    Me.xPanel4.Controls.Add(Me.xNumericUpDownDBExportInteval)
    Me.xPanel4.Controls.Add(Me.xCheckBoxDBExport)
    Me.xPanel4.Controls.Add(Me.Label7)
    Me.xPanel4.Controls.Add(Me.Label10)
    Me.xPanel4.Controls.Add(Me.xButtonConnectionCreate)
    Me.xPanel4.Dock = System.Windows.Forms.DockStyle.Top
    Me.xPanel4.Location = New System.Drawing.Point(0, 0)
    Me.xPanel4.Name = "xPanel4"
    Me.xPanel4.Size = New System.Drawing.Size(473, 204)
    Me.xPanel4.TabIndex = 12
    '
    'xTxtDBExportConnectionString
    '
    Me.xTxtDBExportConnectionString.Location = New System.Drawing.Point(18, 81)
    Me.xTxtDBExportConnectionString.MaxLength = 200
    Me.xTxtDBExportConnectionString.Multiline = True
    Me.xTxtDBExportConnectionString.Name = "xTxtDBExportConnectionString"
    Me.xTxtDBExportConnectionString.Size = New System.Drawing.Size(423, 57)
    Me.xTxtDBExportConnectionString.TabIndex = 3
    '
    'Label9
    '
    Me.Label9.AutoSize = True
    Me.Label9.Location = New System.Drawing.Point(17, 151)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(41, 12)
    Me.Label9.TabIndex = 5
    Me.Label9.Text = "表名："
    '
    'xComboBoxDBType
    '
    Me.xComboBoxDBType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.xComboBoxDBType.FormattingEnabled = True
    Me.xComboBoxDBType.Location = New System.Drawing.Point(310, 15)
    Me.xComboBoxDBType.Name = "xComboBoxDBType"
    Me.xComboBoxDBType.Size = New System.Drawing.Size(121, 20)
    Me.xComboBoxDBType.TabIndex = 0
    '
    'xTextBox1TableName
    '
    Me.xTextBox1TableName.Location = New System.Drawing.Point(65, 147)
    Me.xTextBox1TableName.Name = "xTextBox1TableName"
    Me.xTextBox1TableName.Size = New System.Drawing.Size(180, 21)
    Me.xTextBox1TableName.TabIndex = 6
    '
    'xNumericUpDownDBExportInteval
    '
    Me.xNumericUpDownDBExportInteval.Location = New System.Drawing.Point(310, 49)
    Me.xNumericUpDownDBExportInteval.Maximum = New Decimal(New Integer() {86400, 0, 0, 0})
    Me.xNumericUpDownDBExportInteval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
    Me.xNumericUpDownDBExportInteval.Name = "xNumericUpDownDBExportInteval"
    Me.xNumericUpDownDBExportInteval.Size = New System.Drawing.Size(87, 21)
    Me.xNumericUpDownDBExportInteval.TabIndex = 10
    Me.xNumericUpDownDBExportInteval.Value = New Decimal(New Integer() {20, 0, 0, 0})
    '
    'xCheckBoxDBExport
    '
    Me.xCheckBoxDBExport.AutoSize = True
    Me.xCheckBoxDBExport.Location = New System.Drawing.Point(19, 15)
    Me.xCheckBoxDBExport.Name = "xCheckBoxDBExport"
    Me.xCheckBoxDBExport.Size = New System.Drawing.Size(108, 16)
    Me.xCheckBoxDBExport.TabIndex = 8
    Me.xCheckBoxDBExport.Text = "启用数据库输出"
    Me.xCheckBoxDBExport.UseVisualStyleBackColor = True
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.Location = New System.Drawing.Point(199, 19)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(101, 12)
    Me.Label7.TabIndex = 1
    Me.Label7.Text = "目标数据库类型："
    '
    'Label10
    '
    Me.Label10.AutoSize = True
    Me.Label10.Location = New System.Drawing.Point(199, 54)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(101, 12)
    Me.Label10.TabIndex = 9
    Me.Label10.Text = "输出间隔（秒）："
    '
    'xButtonConnectionCreate
    '
    Me.xButtonConnectionCreate.Location = New System.Drawing.Point(17, 49)
    Me.xButtonConnectionCreate.Name = "xButtonConnectionCreate"
    Me.xButtonConnectionCreate.Size = New System.Drawing.Size(119, 23)
    Me.xButtonConnectionCreate.TabIndex = 7
    Me.xButtonConnectionCreate.Text = "连接字符串生成"
    Me.xButtonConnectionCreate.UseVisualStyleBackColor = True
    '
    'Bar1
    '
    Me.Bar1.BarType = DevComponents.DotNetBar.eBarType.StatusBar
    Me.Bar1.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xButtonDBConfig, Me.xButtonOK, Me.Cancel_Button})
    Me.Bar1.Location = New System.Drawing.Point(0, 206)
    Me.Bar1.Name = "Bar1"
    Me.Bar1.Size = New System.Drawing.Size(473, 73)
    Me.Bar1.Stretch = True
    Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
    Me.Bar1.TabIndex = 13
    Me.Bar1.TabStop = False
    Me.Bar1.Text = "Bar1"
    '
    'xButtonDBConfig
    '
    Me.xButtonDBConfig.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
    Me.xButtonDBConfig.Image = My.Resources.Resources.ConfigB_32_32
    Me.xButtonDBConfig.ImageListSizeSelection = CType(-1, DevComponents.DotNetBar.eButtonImageListSelection)
    Me.xButtonDBConfig.ImagePaddingHorizontal = 8
    Me.xButtonDBConfig.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
    Me.xButtonDBConfig.Name = "xButtonDBConfig"
    Me.xButtonDBConfig.Tag = "DalnoLix.TankMonitorFacade.Config.DB.Config"
    Me.xButtonDBConfig.Text = "数据库导出配置"
    '
    'xButtonOK
    '
    Me.xButtonOK.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
    Me.xButtonOK.Image = My.Resources.Resources.rSave_32
    Me.xButtonOK.ImageListSizeSelection = CType(-1, DevComponents.DotNetBar.eButtonImageListSelection)
    Me.xButtonOK.ImagePaddingHorizontal = 8
    Me.xButtonOK.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
    Me.xButtonOK.Name = "xButtonOK"
    Me.xButtonOK.Tag = "DalnoLix.TankMonitorFacade.Config.DB.Save"
    Me.xButtonOK.Text = "保存"
    '
    'Cancel_Button
    '
    Me.Cancel_Button.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
    Me.Cancel_Button.Image = My.Resources.Resources.rExit32_32
    Me.Cancel_Button.ImageListSizeSelection = CType(-1, DevComponents.DotNetBar.eButtonImageListSelection)
    Me.Cancel_Button.ImagePaddingHorizontal = 8
    Me.Cancel_Button.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
    Me.Cancel_Button.Name = "Cancel_Button"
    Me.Cancel_Button.Text = "退出"
    '
    'FrmDBExport
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(473, 279)
    Me.Controls.Add(Me.Bar1)
    Me.Controls.Add(Me.xPanel4)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "FrmDBExport"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "DB Export"
    Me.xPanel4.ResumeLayout(False)
    Me.xPanel4.PerformLayout()
    CType(Me.xNumericUpDownDBExportInteval, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents xPanel4 As System.Windows.Forms.Panel
  Friend WithEvents xTxtDBExportConnectionString As System.Windows.Forms.TextBox
  Friend WithEvents Label9 As System.Windows.Forms.Label
  Friend WithEvents xComboBoxDBType As System.Windows.Forms.ComboBox
  Friend WithEvents xTextBox1TableName As System.Windows.Forms.TextBox
  Friend WithEvents xNumericUpDownDBExportInteval As System.Windows.Forms.NumericUpDown
  Friend WithEvents xCheckBoxDBExport As System.Windows.Forms.CheckBox
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents Label10 As System.Windows.Forms.Label
  Friend WithEvents xButtonConnectionCreate As System.Windows.Forms.Button
  Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
  Friend WithEvents xButtonDBConfig As DevComponents.DotNetBar.ButtonItem
  Friend WithEvents xButtonOK As DevComponents.DotNetBar.ButtonItem
  Friend WithEvents Cancel_Button As DevComponents.DotNetBar.ButtonItem
End Class
