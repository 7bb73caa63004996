<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCOptionDataSave
    Inherits System.Windows.Forms.UserControl

    'UserControl 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意:  以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '   請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCOptionDataSave))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.xGaugeAccessSaveMonth = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.xAlarmSaveMonth = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.xMessageSaveMonth = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.xAlert3 = New System.Windows.Forms.Label()
        Me.xAlert2 = New System.Windows.Forms.Label()
        Me.xLogSaveMonth = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.xDebugLogSaveMonth = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.xDefaultHistorySaveMonth = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        CType(Me.xGaugeAccessSaveMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xAlarmSaveMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xMessageSaveMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xLogSaveMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xDebugLogSaveMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.xDefaultHistorySaveMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.xGaugeAccessSaveMonth)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.xAlarmSaveMonth)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.xMessageSaveMonth)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.xAlert3)
        Me.GroupBox2.Controls.Add(Me.xAlert2)
        Me.GroupBox2.Controls.Add(Me.xLogSaveMonth)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.xDebugLogSaveMonth)
        Me.GroupBox2.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'xGaugeAccessSaveMonth
        '
        resources.ApplyResources(Me.xGaugeAccessSaveMonth, "xGaugeAccessSaveMonth")
        Me.xGaugeAccessSaveMonth.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.xGaugeAccessSaveMonth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.xGaugeAccessSaveMonth.Name = "xGaugeAccessSaveMonth"
        Me.xGaugeAccessSaveMonth.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'xAlarmSaveMonth
        '
        resources.ApplyResources(Me.xAlarmSaveMonth, "xAlarmSaveMonth")
        Me.xAlarmSaveMonth.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.xAlarmSaveMonth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.xAlarmSaveMonth.Name = "xAlarmSaveMonth"
        Me.xAlarmSaveMonth.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'xMessageSaveMonth
        '
        resources.ApplyResources(Me.xMessageSaveMonth, "xMessageSaveMonth")
        Me.xMessageSaveMonth.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.xMessageSaveMonth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.xMessageSaveMonth.Name = "xMessageSaveMonth"
        Me.xMessageSaveMonth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'xAlert3
        '
        resources.ApplyResources(Me.xAlert3, "xAlert3")
        Me.xAlert3.Name = "xAlert3"
        '
        'xAlert2
        '
        resources.ApplyResources(Me.xAlert2, "xAlert2")
        Me.xAlert2.Name = "xAlert2"
        '
        'xLogSaveMonth
        '
        resources.ApplyResources(Me.xLogSaveMonth, "xLogSaveMonth")
        Me.xLogSaveMonth.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.xLogSaveMonth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.xLogSaveMonth.Name = "xLogSaveMonth"
        Me.xLogSaveMonth.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'xDebugLogSaveMonth
        '
        resources.ApplyResources(Me.xDebugLogSaveMonth, "xDebugLogSaveMonth")
        Me.xDebugLogSaveMonth.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.xDebugLogSaveMonth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.xDebugLogSaveMonth.Name = "xDebugLogSaveMonth"
        Me.xDebugLogSaveMonth.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.xDefaultHistorySaveMonth)
        Me.GroupBox1.Controls.Add(Me.Label10)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'xDefaultHistorySaveMonth
        '
        resources.ApplyResources(Me.xDefaultHistorySaveMonth, "xDefaultHistorySaveMonth")
        Me.xDefaultHistorySaveMonth.Maximum = New Decimal(New Integer() {36, 0, 0, 0})
        Me.xDefaultHistorySaveMonth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.xDefaultHistorySaveMonth.Name = "xDefaultHistorySaveMonth"
        Me.xDefaultHistorySaveMonth.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'UCOptionDataSave
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Name = "UCOptionDataSave"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.xGaugeAccessSaveMonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xAlarmSaveMonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xMessageSaveMonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xLogSaveMonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xDebugLogSaveMonth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.xDefaultHistorySaveMonth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents xMessageSaveMonth As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents xAlert3 As System.Windows.Forms.Label
    Friend WithEvents xAlert2 As System.Windows.Forms.Label
    Friend WithEvents xLogSaveMonth As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xDebugLogSaveMonth As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents xAlarmSaveMonth As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents xGaugeAccessSaveMonth As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents xDefaultHistorySaveMonth As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label

End Class
