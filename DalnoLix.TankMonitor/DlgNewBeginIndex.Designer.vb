<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgNewBeginIndex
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgNewBeginIndex))
        Me.xOK = New System.Windows.Forms.Button()
        Me.xCancel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.xIndex = New System.Windows.Forms.NumericUpDown()
        CType(Me.xIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xOK
        '
        resources.ApplyResources(Me.xOK, "xOK")
        Me.xOK.Name = "xOK"
        Me.xOK.UseVisualStyleBackColor = True
        '
        'xCancel
        '
        resources.ApplyResources(Me.xCancel, "xCancel")
        Me.xCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.xCancel.Name = "xCancel"
        Me.xCancel.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'xIndex
        '
        resources.ApplyResources(Me.xIndex, "xIndex")
        Me.xIndex.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.xIndex.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.xIndex.Name = "xIndex"
        Me.xIndex.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'DlgNewBeginIndex
        '
        Me.AcceptButton = Me.xOK
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.xCancel
        Me.Controls.Add(Me.xIndex)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.xCancel)
        Me.Controls.Add(Me.xOK)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgNewBeginIndex"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        CType(Me.xIndex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents xOK As System.Windows.Forms.Button
    Friend WithEvents xCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xIndex As System.Windows.Forms.NumericUpDown
End Class
