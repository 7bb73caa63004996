<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCommViewBase
    Inherits DevComponents.DotNetBar.Office2007Form

    'Form 重写 Dispose，以清理组件列表。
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCommViewBase))
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer
        Me.xList = New System.Windows.Forms.ListView
        Me.xColumnTarget = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.xColumnHex = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.xColumnASCII = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.xColumnUserData = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.xImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.xToolStripButtonSave = New System.Windows.Forms.ToolStripButton
        Me.xPause = New System.Windows.Forms.ToolStripButton
        Me.xToolStripButtonClose = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.xCommPort = New System.Windows.Forms.ToolStripComboBox
        Me.xPortInfo = New System.Windows.Forms.ToolStripLabel
        Me.xSaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.xList)
        resources.ApplyResources(Me.ToolStripContainer1.ContentPanel, "ToolStripContainer1.ContentPanel")
        resources.ApplyResources(Me.ToolStripContainer1, "ToolStripContainer1")
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
        '
        'xList
        '
        Me.xList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.xColumnTarget, Me.xColumnHex, Me.xColumnASCII, Me.xColumnUserData})
        resources.ApplyResources(Me.xList, "xList")
        Me.xList.Name = "xList"
        Me.xList.SmallImageList = Me.xImageList
        Me.xList.UseCompatibleStateImageBehavior = False
        Me.xList.View = System.Windows.Forms.View.Details
        '
        'xColumnTarget
        '
        resources.ApplyResources(Me.xColumnTarget, "xColumnTarget")
        '
        'xColumnHex
        '
        resources.ApplyResources(Me.xColumnHex, "xColumnHex")
        '
        'xColumnASCII
        '
        resources.ApplyResources(Me.xColumnASCII, "xColumnASCII")
        '
        'xColumnUserData
        '
        resources.ApplyResources(Me.xColumnUserData, "xColumnUserData")
        '
        'xImageList
        '
        Me.xImageList.Images.AddRange(New System.Drawing.Image() {CType(resources.GetObject("xImageList.in"), System.Drawing.Image), CType(resources.GetObject("xImageList.out"), System.Drawing.Image), CType(resources.GetObject("xImageList.fail"), System.Drawing.Image)})
        Me.xImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.xImageList.Images.SetKeyName(0, "in")
        Me.xImageList.Images.SetKeyName(1, "out")
        Me.xImageList.Images.SetKeyName(2, "fail")
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.xToolStripButtonSave, Me.xPause, Me.xToolStripButtonClose, Me.ToolStripLabel1, Me.xCommPort, Me.xPortInfo})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'xToolStripButtonSave
        '
        Me.xToolStripButtonSave.Image = Global.DalnoLix.My.Resources.Resources.rSave
        resources.ApplyResources(Me.xToolStripButtonSave, "xToolStripButtonSave")
        Me.xToolStripButtonSave.Name = "xToolStripButtonSave"
        '
        'xPause
        '
        Me.xPause.CheckOnClick = True
        resources.ApplyResources(Me.xPause, "xPause")
        Me.xPause.Name = "xPause"
        '
        'xToolStripButtonClose
        '
        Me.xToolStripButtonClose.Image = Global.DalnoLix.My.Resources.Resources.ImgClose
        resources.ApplyResources(Me.xToolStripButtonClose, "xToolStripButtonClose")
        Me.xToolStripButtonClose.Name = "xToolStripButtonClose"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        '
        'xCommPort
        '
        Me.xCommPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xCommPort.Name = "xCommPort"
        resources.ApplyResources(Me.xCommPort, "xCommPort")
        '
        'xPortInfo
        '
        Me.xPortInfo.Name = "xPortInfo"
        resources.ApplyResources(Me.xPortInfo, "xPortInfo")
        '
        'xSaveFileDialog
        '
        Me.xSaveFileDialog.DefaultExt = "txt"
        resources.ApplyResources(Me.xSaveFileDialog, "xSaveFileDialog")
        '
        'FrmCommViewBase
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.DoubleBuffered = True
        Me.Name = "FrmCommViewBase"
        Me.TopMost = True
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents xToolStripButtonClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents xToolStripButtonSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents xCommPort As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents xPortInfo As System.Windows.Forms.ToolStripLabel
    Friend WithEvents xPause As System.Windows.Forms.ToolStripButton
    Friend WithEvents xList As System.Windows.Forms.ListView
    Friend WithEvents xImageList As System.Windows.Forms.ImageList
    Friend WithEvents xColumnTarget As System.Windows.Forms.ColumnHeader
    Friend WithEvents xColumnHex As System.Windows.Forms.ColumnHeader
    Friend WithEvents xColumnASCII As System.Windows.Forms.ColumnHeader
    Friend WithEvents xColumnUserData As System.Windows.Forms.ColumnHeader
    Friend WithEvents xSaveFileDialog As System.Windows.Forms.SaveFileDialog
End Class
