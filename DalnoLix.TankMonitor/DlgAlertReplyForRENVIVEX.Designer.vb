<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgAlertReplyForRENVIVEX
    Inherits System.Windows.Forms.Form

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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.xCancelTempAlert = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.xUser = New System.Windows.Forms.TextBox()
        Me.xTime = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.xStopTime = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.xServerNumber = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.xStopTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.xCancelTempAlert, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(52, 167)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(336, 43)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(173, 7)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(76, 28)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "确定"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(256, 7)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(76, 28)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "取消"
        '
        'xCancelTempAlert
        '
        Me.xCancelTempAlert.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.xCancelTempAlert.Location = New System.Drawing.Point(19, 7)
        Me.xCancelTempAlert.Name = "xCancelTempAlert"
        Me.xCancelTempAlert.Size = New System.Drawing.Size(130, 28)
        Me.xCancelTempAlert.TabIndex = 2
        Me.xCancelTempAlert.Text = " 重置临时报警"
        Me.xCancelTempAlert.UseVisualStyleBackColor = True
        Me.xCancelTempAlert.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(39, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "处理人："
        '
        'xUser
        '
        Me.xUser.Location = New System.Drawing.Point(129, 33)
        Me.xUser.Name = "xUser"
        Me.xUser.ReadOnly = True
        Me.xUser.Size = New System.Drawing.Size(229, 21)
        Me.xUser.TabIndex = 4
        '
        'xTime
        '
        Me.xTime.Location = New System.Drawing.Point(129, 64)
        Me.xTime.Name = "xTime"
        Me.xTime.ReadOnly = True
        Me.xTime.Size = New System.Drawing.Size(229, 21)
        Me.xTime.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(39, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "处理时间："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 12)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "处理确认信息如下"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(39, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "停泵时间："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(39, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "服务单号："
        '
        'xStopTime
        '
        Me.xStopTime.AutoSelectDate = True
        '
        '
        '
        Me.xStopTime.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xStopTime.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xStopTime.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.xStopTime.ButtonDropDown.Visible = True
        Me.xStopTime.CustomFormat = "yyyy年MM月dd日 HH:mm:ss"
        Me.xStopTime.DateTimeSelectorVisibility = DevComponents.Editors.DateTimeAdv.eDateTimeSelectorVisibility.Both
        Me.xStopTime.Enabled = False
        Me.xStopTime.Format = DevComponents.Editors.eDateTimePickerFormat.[Custom]
        Me.xStopTime.IsInputReadOnly = True
        Me.xStopTime.IsPopupCalendarOpen = False
        Me.xStopTime.Location = New System.Drawing.Point(129, 100)
        '
        '
        '
        Me.xStopTime.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xStopTime.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xStopTime.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.xStopTime.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.xStopTime.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.xStopTime.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.xStopTime.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.xStopTime.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.[Solid]
        Me.xStopTime.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.xStopTime.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.xStopTime.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xStopTime.MonthCalendar.DayClickAutoClosePopup = False
        Me.xStopTime.MonthCalendar.DisplayMonth = New Date(2015, 7, 1, 0, 0, 0, 0)
        Me.xStopTime.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.xStopTime.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.xStopTime.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.xStopTime.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.xStopTime.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.xStopTime.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xStopTime.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xStopTime.MonthCalendar.TodayButtonVisible = True
        Me.xStopTime.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.xStopTime.Name = "xStopTime"
        Me.xStopTime.Size = New System.Drawing.Size(229, 21)
        Me.xStopTime.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xStopTime.TabIndex = 10
        Me.xStopTime.TimeSelectorTimeFormat = DevComponents.Editors.DateTimeAdv.eTimeSelectorFormat.Time24H
        '
        'xServerNumber
        '
        '
        '
        '
        Me.xServerNumber.Border.Class = "TextBoxBorder"
        Me.xServerNumber.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xServerNumber.Location = New System.Drawing.Point(129, 133)
        Me.xServerNumber.Name = "xServerNumber"
        Me.xServerNumber.Size = New System.Drawing.Size(229, 21)
        Me.xServerNumber.TabIndex = 11
        '
        'DlgAlertReplyForRENVIVEX
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(400, 211)
        Me.Controls.Add(Me.xServerNumber)
        Me.Controls.Add(Me.xStopTime)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.xTime)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.xUser)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgAlertReplyForRENVIVEX"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "处理罐T1的低液位报警"
        Me.TopMost = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.xStopTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents xUser As System.Windows.Forms.TextBox
    Friend WithEvents xTime As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents xCancelTempAlert As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents xStopTime As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents xServerNumber As DevComponents.DotNetBar.Controls.TextBoxX
End Class
