<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmWarehouseModify
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim WarehouseIDLabel As System.Windows.Forms.Label
        Dim WarehouseNameLabel As System.Windows.Forms.Label
        Dim AddressLabel As System.Windows.Forms.Label
        Dim TelnoLabel As System.Windows.Forms.Label
        Dim FaxnumberLabel As System.Windows.Forms.Label
        Dim ManageridLabel As System.Windows.Forms.Label
        Dim RemarkLabel As System.Windows.Forms.Label
        Dim StateLabel As System.Windows.Forms.Label
        Me.Soms_WarehouseDataSet1 = New DalnoLix.Soms_WarehouseDataSet1()
        Me.ArcWarehousesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ArcWarehousesTableAdapter = New DalnoLix.Soms_WarehouseDataSet1TableAdapters.ArcWarehousesTableAdapter()
        Me.WarehouseIDTextBox = New System.Windows.Forms.TextBox()
        Me.WarehouseNameTextBox = New System.Windows.Forms.TextBox()
        Me.AddressTextBox = New System.Windows.Forms.TextBox()
        Me.TelnoTextBox = New System.Windows.Forms.TextBox()
        Me.FaxnumberTextBox = New System.Windows.Forms.TextBox()
        Me.ManageridTextBox = New System.Windows.Forms.TextBox()
        Me.RemarkTextBox = New System.Windows.Forms.TextBox()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.cmbstate = New System.Windows.Forms.ComboBox()
        Me.btnSelectEmployee = New System.Windows.Forms.Button()
        WarehouseIDLabel = New System.Windows.Forms.Label()
        WarehouseNameLabel = New System.Windows.Forms.Label()
        AddressLabel = New System.Windows.Forms.Label()
        TelnoLabel = New System.Windows.Forms.Label()
        FaxnumberLabel = New System.Windows.Forms.Label()
        ManageridLabel = New System.Windows.Forms.Label()
        RemarkLabel = New System.Windows.Forms.Label()
        StateLabel = New System.Windows.Forms.Label()
        CType(Me.Soms_WarehouseDataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArcWarehousesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'WarehouseIDLabel
        '
        WarehouseIDLabel.AutoSize = True
        WarehouseIDLabel.Location = New System.Drawing.Point(12, 9)
        WarehouseIDLabel.Name = "WarehouseIDLabel"
        WarehouseIDLabel.Size = New System.Drawing.Size(65, 12)
        WarehouseIDLabel.TabIndex = 1
        WarehouseIDLabel.Text = "库区编号："
        '
        'WarehouseNameLabel
        '
        WarehouseNameLabel.AutoSize = True
        WarehouseNameLabel.Location = New System.Drawing.Point(12, 36)
        WarehouseNameLabel.Name = "WarehouseNameLabel"
        WarehouseNameLabel.Size = New System.Drawing.Size(65, 12)
        WarehouseNameLabel.TabIndex = 3
        WarehouseNameLabel.Text = "库区名称："
        '
        'AddressLabel
        '
        AddressLabel.AutoSize = True
        AddressLabel.Location = New System.Drawing.Point(12, 63)
        AddressLabel.Name = "AddressLabel"
        AddressLabel.Size = New System.Drawing.Size(41, 12)
        AddressLabel.TabIndex = 5
        AddressLabel.Text = "地址："
        '
        'TelnoLabel
        '
        TelnoLabel.AutoSize = True
        TelnoLabel.Location = New System.Drawing.Point(12, 90)
        TelnoLabel.Name = "TelnoLabel"
        TelnoLabel.Size = New System.Drawing.Size(41, 12)
        TelnoLabel.TabIndex = 7
        TelnoLabel.Text = "电话："
        '
        'FaxnumberLabel
        '
        FaxnumberLabel.AutoSize = True
        FaxnumberLabel.Location = New System.Drawing.Point(12, 117)
        FaxnumberLabel.Name = "FaxnumberLabel"
        FaxnumberLabel.Size = New System.Drawing.Size(41, 12)
        FaxnumberLabel.TabIndex = 9
        FaxnumberLabel.Text = "传真："
        '
        'ManageridLabel
        '
        ManageridLabel.AutoSize = True
        ManageridLabel.Location = New System.Drawing.Point(12, 144)
        ManageridLabel.Name = "ManageridLabel"
        ManageridLabel.Size = New System.Drawing.Size(53, 12)
        ManageridLabel.TabIndex = 11
        ManageridLabel.Text = "管理员："
        '
        'RemarkLabel
        '
        RemarkLabel.AutoSize = True
        RemarkLabel.Location = New System.Drawing.Point(12, 171)
        RemarkLabel.Name = "RemarkLabel"
        RemarkLabel.Size = New System.Drawing.Size(41, 12)
        RemarkLabel.TabIndex = 13
        RemarkLabel.Text = "备注："
        '
        'StateLabel
        '
        StateLabel.AutoSize = True
        StateLabel.Location = New System.Drawing.Point(12, 198)
        StateLabel.Name = "StateLabel"
        StateLabel.Size = New System.Drawing.Size(41, 12)
        StateLabel.TabIndex = 15
        StateLabel.Text = "状态："
        '
        'Soms_WarehouseDataSet1
        '
        Me.Soms_WarehouseDataSet1.DataSetName = "Soms_WarehouseDataSet1"
        Me.Soms_WarehouseDataSet1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ArcWarehousesBindingSource
        '
        Me.ArcWarehousesBindingSource.DataMember = "ArcWarehouses"
        Me.ArcWarehousesBindingSource.DataSource = Me.Soms_WarehouseDataSet1
        '
        'ArcWarehousesTableAdapter
        '
        Me.ArcWarehousesTableAdapter.ClearBeforeFill = True
        '
        'WarehouseIDTextBox
        '
        Me.WarehouseIDTextBox.BackColor = System.Drawing.Color.Blue
        Me.WarehouseIDTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ArcWarehousesBindingSource, "WarehouseID", True))
        Me.WarehouseIDTextBox.ForeColor = System.Drawing.SystemColors.Window
        Me.WarehouseIDTextBox.Location = New System.Drawing.Point(83, 6)
        Me.WarehouseIDTextBox.Name = "WarehouseIDTextBox"
        Me.WarehouseIDTextBox.Size = New System.Drawing.Size(200, 21)
        Me.WarehouseIDTextBox.TabIndex = 2
        '
        'WarehouseNameTextBox
        '
        Me.WarehouseNameTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ArcWarehousesBindingSource, "WarehouseName", True))
        Me.WarehouseNameTextBox.Location = New System.Drawing.Point(83, 33)
        Me.WarehouseNameTextBox.Name = "WarehouseNameTextBox"
        Me.WarehouseNameTextBox.Size = New System.Drawing.Size(200, 21)
        Me.WarehouseNameTextBox.TabIndex = 4
        '
        'AddressTextBox
        '
        Me.AddressTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ArcWarehousesBindingSource, "Address", True))
        Me.AddressTextBox.Location = New System.Drawing.Point(83, 60)
        Me.AddressTextBox.Name = "AddressTextBox"
        Me.AddressTextBox.Size = New System.Drawing.Size(200, 21)
        Me.AddressTextBox.TabIndex = 6
        '
        'TelnoTextBox
        '
        Me.TelnoTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ArcWarehousesBindingSource, "Telno", True))
        Me.TelnoTextBox.Location = New System.Drawing.Point(83, 87)
        Me.TelnoTextBox.Name = "TelnoTextBox"
        Me.TelnoTextBox.Size = New System.Drawing.Size(200, 21)
        Me.TelnoTextBox.TabIndex = 8
        '
        'FaxnumberTextBox
        '
        Me.FaxnumberTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ArcWarehousesBindingSource, "Faxnumber", True))
        Me.FaxnumberTextBox.Location = New System.Drawing.Point(83, 114)
        Me.FaxnumberTextBox.Name = "FaxnumberTextBox"
        Me.FaxnumberTextBox.Size = New System.Drawing.Size(200, 21)
        Me.FaxnumberTextBox.TabIndex = 10
        '
        'ManageridTextBox
        '
        Me.ManageridTextBox.Location = New System.Drawing.Point(83, 141)
        Me.ManageridTextBox.Name = "ManageridTextBox"
        Me.ManageridTextBox.ReadOnly = True
        Me.ManageridTextBox.Size = New System.Drawing.Size(200, 21)
        Me.ManageridTextBox.TabIndex = 12
        '
        'RemarkTextBox
        '
        Me.RemarkTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ArcWarehousesBindingSource, "Remark", True))
        Me.RemarkTextBox.Location = New System.Drawing.Point(83, 168)
        Me.RemarkTextBox.Name = "RemarkTextBox"
        Me.RemarkTextBox.Size = New System.Drawing.Size(200, 21)
        Me.RemarkTextBox.TabIndex = 14
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(92, 229)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 21
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(196, 229)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 22
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'cmbstate
        '
        Me.cmbstate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbstate.FormattingEnabled = True
        Me.cmbstate.Location = New System.Drawing.Point(83, 196)
        Me.cmbstate.Name = "cmbstate"
        Me.cmbstate.Size = New System.Drawing.Size(199, 20)
        Me.cmbstate.TabIndex = 23
        '
        'btnSelectEmployee
        '
        Me.btnSelectEmployee.Location = New System.Drawing.Point(283, 140)
        Me.btnSelectEmployee.Name = "btnSelectEmployee"
        Me.btnSelectEmployee.Size = New System.Drawing.Size(75, 23)
        Me.btnSelectEmployee.TabIndex = 24
        Me.btnSelectEmployee.Text = "选择员工"
        Me.btnSelectEmployee.UseVisualStyleBackColor = True
        '
        'FrmWarehouseModify
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(363, 260)
        Me.Controls.Add(Me.btnSelectEmployee)
        Me.Controls.Add(Me.cmbstate)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(WarehouseIDLabel)
        Me.Controls.Add(Me.WarehouseIDTextBox)
        Me.Controls.Add(WarehouseNameLabel)
        Me.Controls.Add(Me.WarehouseNameTextBox)
        Me.Controls.Add(AddressLabel)
        Me.Controls.Add(Me.AddressTextBox)
        Me.Controls.Add(TelnoLabel)
        Me.Controls.Add(Me.TelnoTextBox)
        Me.Controls.Add(FaxnumberLabel)
        Me.Controls.Add(Me.FaxnumberTextBox)
        Me.Controls.Add(ManageridLabel)
        Me.Controls.Add(Me.ManageridTextBox)
        Me.Controls.Add(RemarkLabel)
        Me.Controls.Add(Me.RemarkTextBox)
        Me.Controls.Add(StateLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmWarehouseModify"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "罐区基础数据编辑"
        CType(Me.Soms_WarehouseDataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArcWarehousesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Soms_WarehouseDataSet1 As DalnoLix.Soms_WarehouseDataSet1
    Friend WithEvents ArcWarehousesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ArcWarehousesTableAdapter As DalnoLix.Soms_WarehouseDataSet1TableAdapters.ArcWarehousesTableAdapter
    Friend WithEvents WarehouseIDTextBox As System.Windows.Forms.TextBox
    Friend WithEvents WarehouseNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AddressTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TelnoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FaxnumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ManageridTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RemarkTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents cmbstate As System.Windows.Forms.ComboBox
    Friend WithEvents btnSelectEmployee As System.Windows.Forms.Button
End Class
