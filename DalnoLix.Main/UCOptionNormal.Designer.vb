<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCOptionNormal
  Inherits System.Windows.Forms.UserControl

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

  Private components As System.ComponentModel.IContainer

  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCOptionNormal))
    Me.xGroupName = New System.Windows.Forms.GroupBox()
    Me.xWarehouseCode = New System.Windows.Forms.TextBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.xShowUserTitle = New DevComponents.DotNetBar.Controls.CheckBoxX()
    Me.txtCompany = New System.Windows.Forms.TextBox()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.GroupBox6 = New System.Windows.Forms.GroupBox()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.xIsClient = New System.Windows.Forms.RadioButton()
    Me.xIAmServer = New System.Windows.Forms.RadioButton()
    Me.groupBox2 = New System.Windows.Forms.GroupBox()
    Me.chkStart = New System.Windows.Forms.CheckBox()
    Me.xGroupName.SuspendLayout()
    Me.GroupBox6.SuspendLayout()
    Me.groupBox2.SuspendLayout()
    Me.SuspendLayout()
    '
    'xGroupName
    '
    resources.ApplyResources(Me.xGroupName, "xGroupName")
    Me.xGroupName.Controls.Add(Me.xWarehouseCode)
    Me.xGroupName.Controls.Add(Me.Label1)
    Me.xGroupName.Controls.Add(Me.xShowUserTitle)
    Me.xGroupName.Controls.Add(Me.txtCompany)
    Me.xGroupName.Controls.Add(Me.Label9)
    Me.xGroupName.Name = "xGroupName"
    Me.xGroupName.TabStop = False
    '
    'xWarehouseCode
    '
    Me.xWarehouseCode.AcceptsReturn = True
    resources.ApplyResources(Me.xWarehouseCode, "xWarehouseCode")
    Me.xWarehouseCode.BackColor = System.Drawing.SystemColors.Window
    Me.xWarehouseCode.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.xWarehouseCode.ForeColor = System.Drawing.SystemColors.WindowText
    Me.xWarehouseCode.Name = "xWarehouseCode"
    '
    'Label1
    '
    resources.ApplyResources(Me.Label1, "Label1")
    Me.Label1.BackColor = System.Drawing.Color.Transparent
    Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label1.Name = "Label1"
    '
    'xShowUserTitle
    '
    resources.ApplyResources(Me.xShowUserTitle, "xShowUserTitle")
    Me.xShowUserTitle.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.xShowUserTitle.Name = "xShowUserTitle"
    Me.xShowUserTitle.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
    '
    'txtCompany
    '
    Me.txtCompany.AcceptsReturn = True
    resources.ApplyResources(Me.txtCompany, "txtCompany")
    Me.txtCompany.BackColor = System.Drawing.SystemColors.Window
    Me.txtCompany.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtCompany.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtCompany.Name = "txtCompany"
    '
    'Label9
    '
    resources.ApplyResources(Me.Label9, "Label9")
    Me.Label9.BackColor = System.Drawing.Color.Transparent
    Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label9.Name = "Label9"
    '
    'GroupBox6
    '
    resources.ApplyResources(Me.GroupBox6, "GroupBox6")
    Me.GroupBox6.Controls.Add(Me.Label6)
    Me.GroupBox6.Controls.Add(Me.Label5)
    Me.GroupBox6.Controls.Add(Me.xIsClient)
    Me.GroupBox6.Controls.Add(Me.xIAmServer)
    Me.GroupBox6.Name = "GroupBox6"
    Me.GroupBox6.TabStop = False
    '
    'Label6
    '
    resources.ApplyResources(Me.Label6, "Label6")
    Me.Label6.Name = "Label6"
    '
    'Label5
    '
    resources.ApplyResources(Me.Label5, "Label5")
    Me.Label5.Name = "Label5"
    '
    'xIsClient
    '
    resources.ApplyResources(Me.xIsClient, "xIsClient")
    Me.xIsClient.Name = "xIsClient"
    Me.xIsClient.UseVisualStyleBackColor = True
    '
    'xIAmServer
    '
    resources.ApplyResources(Me.xIAmServer, "xIAmServer")
    Me.xIAmServer.Checked = True
    Me.xIAmServer.Name = "xIAmServer"
    Me.xIAmServer.TabStop = True
    Me.xIAmServer.UseVisualStyleBackColor = True
    '
    'groupBox2
    '
    resources.ApplyResources(Me.groupBox2, "groupBox2")
    Me.groupBox2.Controls.Add(Me.chkStart)
    Me.groupBox2.Name = "groupBox2"
    Me.groupBox2.TabStop = False
    '
    'chkStart
    '
    resources.ApplyResources(Me.chkStart, "chkStart")
    Me.chkStart.BackColor = System.Drawing.Color.Transparent
    Me.chkStart.Cursor = System.Windows.Forms.Cursors.Default
    Me.chkStart.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkStart.Name = "chkStart"
    Me.chkStart.UseVisualStyleBackColor = False
    '
    'UCOptionNormal
    '
    resources.ApplyResources(Me, "$this")
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.GroupBox6)
    Me.Controls.Add(Me.groupBox2)
    Me.Controls.Add(Me.xGroupName)
    Me.Name = "UCOptionNormal"
    Me.xGroupName.ResumeLayout(False)
    Me.xGroupName.PerformLayout()
    Me.GroupBox6.ResumeLayout(False)
    Me.GroupBox6.PerformLayout()
    Me.groupBox2.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub

  Friend WithEvents xGroupName As System.Windows.Forms.GroupBox
  Public WithEvents txtCompany As System.Windows.Forms.TextBox
  Public WithEvents Label9 As System.Windows.Forms.Label
  Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents xIsClient As System.Windows.Forms.RadioButton
  Friend WithEvents xIAmServer As System.Windows.Forms.RadioButton
  Friend WithEvents groupBox2 As System.Windows.Forms.GroupBox
  Public WithEvents chkStart As System.Windows.Forms.CheckBox
  Friend WithEvents xShowUserTitle As DevComponents.DotNetBar.Controls.CheckBoxX
  Public WithEvents xWarehouseCode As System.Windows.Forms.TextBox
  Public WithEvents Label1 As System.Windows.Forms.Label
End Class
