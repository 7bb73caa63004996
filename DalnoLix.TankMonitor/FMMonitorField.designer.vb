<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMMonitorField
    Inherits DalnoLix.MaxFormBase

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
        Me.ItemPanel2 = New DevComponents.DotNetBar.ItemPanel()
        Me.xOK = New DevComponents.DotNetBar.ButtonItem()
        Me.xCancel = New DevComponents.DotNetBar.ButtonItem()
        Me.xItems = New DevComponents.DotNetBar.ItemPanel()
        Me.SuspendLayout()
        '
        'ItemPanel2
        '
        Me.ItemPanel2.BackgroundStyle.Class = "Office2007StatusBarBackground2"
        Me.ItemPanel2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel2.ContainerControlProcessDialogKey = True
        Me.ItemPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ItemPanel2.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Right
        Me.ItemPanel2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xOK, Me.xCancel})
        Me.ItemPanel2.Location = New System.Drawing.Point(0, 367)
        Me.ItemPanel2.Name = "ItemPanel2"
        Me.ItemPanel2.Size = New System.Drawing.Size(449, 34)
        Me.ItemPanel2.TabIndex = 1
        Me.ItemPanel2.Text = "ItemPanel2"
        '
        'xOK
        '
        Me.xOK.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xOK.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.xOK.Name = "xOK"
        Me.xOK.Symbol = ChrW(&HF00C)
        Me.xOK.Text = "确定"
        '
        'xCancel
        '
        Me.xCancel.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xCancel.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.xCancel.Name = "xCancel"
        Me.xCancel.Symbol = ChrW(&HF00D)
        Me.xCancel.Text = "取消"
        '
        'xItems
        '
        Me.xItems.BackgroundStyle.Class = "ItemPanel"
        Me.xItems.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xItems.ContainerControlProcessDialogKey = True
        Me.xItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xItems.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.xItems.Location = New System.Drawing.Point(0, 0)
        Me.xItems.Name = "xItems"
        Me.xItems.Size = New System.Drawing.Size(449, 367)
        Me.xItems.TabIndex = 3
        Me.xItems.Text = "ItemPanel1"
        '
        'FMMonitorField
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(449, 401)
        Me.Controls.Add(Me.xItems)
        Me.Controls.Add(Me.ItemPanel2)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FMMonitorField"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "请选择要监控的字段"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ItemPanel2 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents xOK As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xCancel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xItems As DevComponents.DotNetBar.ItemPanel
End Class
