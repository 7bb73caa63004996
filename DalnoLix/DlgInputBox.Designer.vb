<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgInputBox
    Inherits System.Windows.Forms.Form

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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.txtOldMsg = New System.Windows.Forms.TextBox
        Me.txtNewMsg = New System.Windows.Forms.TextBox
        Me.lblOldMeg = New System.Windows.Forms.Label
        Me.lblNewMsg = New System.Windows.Forms.Label
        Me.SendSubTicket1 = New DalnoLix.SendSubTicket
        Me.DsSendTicket1 = New System.Data.DataSet
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.SendSubTicket1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsSendTicket1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(287, 92)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 27)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 21)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "确定"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 21)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "取消"
        '
        'txtOldMsg
        '
        Me.txtOldMsg.Enabled = False
        Me.txtOldMsg.Location = New System.Drawing.Point(79, 13)
        Me.txtOldMsg.Name = "txtOldMsg"
        Me.txtOldMsg.Size = New System.Drawing.Size(354, 21)
        Me.txtOldMsg.TabIndex = 1
        '
        'txtNewMsg
        '
        Me.txtNewMsg.Location = New System.Drawing.Point(79, 57)
        Me.txtNewMsg.Name = "txtNewMsg"
        Me.txtNewMsg.Size = New System.Drawing.Size(354, 21)
        Me.txtNewMsg.TabIndex = 2
        '
        'lblOldMeg
        '
        Me.lblOldMeg.AutoSize = True
        Me.lblOldMeg.Location = New System.Drawing.Point(32, 22)
        Me.lblOldMeg.Name = "lblOldMeg"
        Me.lblOldMeg.Size = New System.Drawing.Size(41, 12)
        Me.lblOldMeg.TabIndex = 3
        Me.lblOldMeg.Text = "原值："
        '
        'lblNewMsg
        '
        Me.lblNewMsg.AutoSize = True
        Me.lblNewMsg.Location = New System.Drawing.Point(32, 66)
        Me.lblNewMsg.Name = "lblNewMsg"
        Me.lblNewMsg.Size = New System.Drawing.Size(41, 12)
        Me.lblNewMsg.TabIndex = 4
        Me.lblNewMsg.Text = "新值："
        '
        'SendSubTicket1
        '
        Me.SendSubTicket1.DataSetName = "SendSubTicket"
        Me.SendSubTicket1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'DsSendTicket1
        '
        Me.DsSendTicket1.DataSetName = "DSSendTicket"
        Me.DsSendTicket1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'DlgInputBox
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(445, 130)
        Me.Controls.Add(Me.lblNewMsg)
        Me.Controls.Add(Me.lblOldMeg)
        Me.Controls.Add(Me.txtNewMsg)
        Me.Controls.Add(Me.txtOldMsg)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgInputBox"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "信息修改"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.SendSubTicket1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsSendTicket1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents txtOldMsg As System.Windows.Forms.TextBox
    Friend WithEvents txtNewMsg As System.Windows.Forms.TextBox
    Friend WithEvents lblOldMeg As System.Windows.Forms.Label
    Friend WithEvents lblNewMsg As System.Windows.Forms.Label
    Friend WithEvents SendSubTicket1 As DalnoLix.SendSubTicket
    Friend WithEvents DsSendTicket1 As System.Data.DataSet

End Class
