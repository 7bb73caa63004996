Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ListControlCache
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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
        Me.cmbList = New System.Windows.Forms.ComboBox()
        Me.TabListBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.WinHelperBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.WinHelper = New DalnoLix.WinHelper()
        Me.llabModify = New System.Windows.Forms.LinkLabel()
        Me.TabListTableAdapter = New DalnoLix.WinHelperTableAdapters.tabListTableAdapter()
        CType(Me.TabListBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WinHelperBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WinHelper, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbList
        '
        Me.cmbList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbList.DataSource = Me.TabListBindingSource
        Me.cmbList.DisplayMember = "strValue"
        Me.cmbList.FormattingEnabled = True
        Me.cmbList.Location = New System.Drawing.Point(0, 0)
        Me.cmbList.Name = "cmbList"
        Me.cmbList.Size = New System.Drawing.Size(144, 20)
        Me.cmbList.TabIndex = 0
        Me.cmbList.ValueMember = "intID"
        '
        'TabListBindingSource
        '
        Me.TabListBindingSource.DataMember = "tabList"
        Me.TabListBindingSource.DataSource = Me.WinHelper
        '
        'WinHelperBindingSource
        '
        Me.WinHelperBindingSource.DataSource = Me.WinHelper
        Me.WinHelperBindingSource.Position = 0
        '
        'WinHelper
        '
        Me.WinHelper.DataSetName = "WinHelper"
        Me.WinHelper.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'llabModify
        '
        Me.llabModify.AutoSize = True
        Me.llabModify.Dock = System.Windows.Forms.DockStyle.Right
        Me.llabModify.LinkColor = System.Drawing.SystemColors.ControlText
        Me.llabModify.Location = New System.Drawing.Point(144, 0)
        Me.llabModify.Name = "llabModify"
        Me.llabModify.Size = New System.Drawing.Size(47, 12)
        Me.llabModify.TabIndex = 1
        Me.llabModify.TabStop = True
        Me.llabModify.Text = " 编 辑 "
        '
        'TabListTableAdapter
        '
        Me.TabListTableAdapter.ClearBeforeFill = True
        '
        'ListControlCache
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.llabModify)
        Me.Controls.Add(Me.cmbList)
        Me.Name = "ListControlCache"
        Me.Size = New System.Drawing.Size(191, 20)
        CType(Me.TabListBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WinHelperBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WinHelper, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbList As System.Windows.Forms.ComboBox
    Friend WithEvents llabModify As System.Windows.Forms.LinkLabel
    Friend WithEvents TabListBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents WinHelperBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents WinHelper As DalnoLix.WinHelper
    Friend WithEvents TabListTableAdapter As DalnoLix.WinHelperTableAdapters.tabListTableAdapter

End Class
