Imports DalnoLix.Entity


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTankCalculator
    Inherits MaxFormBase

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTankCalculator))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.xGOV1 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.xProductTem1 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.xAirMass1 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.xTotalMass1 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.xTGSV1 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.xVCF1 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.xRefDensity1 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.xTank1 = New DalnoLix.TankMonitor.UCSmallTank()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.xObsTem1 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.xObsDensity1 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.xAvailableSpace1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.xAvailableProduct1 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.xTankTemRevise1 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.xSurroundingsTem1 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.xWaterVolume1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.xWaterLevel1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.xTOV1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.xLevel1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.xGOV2 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.xProductTem2 = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.xAirMass2 = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.xTotalMass2 = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.xTGSV2 = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.xVCF2 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.xRefDensity2 = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.xTank2 = New DalnoLix.TankMonitor.UCSmallTank()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.xNeedLimitTime2 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.xFlow2 = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.xNeedTime2 = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.xWaterVolume2 = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.xWaterLevel2 = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.GroupBox27 = New System.Windows.Forms.GroupBox()
        Me.xTOV2 = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.xLevel2 = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.xGOV3 = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.xProductTem3 = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.xAirMass3 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.xTotalMass3 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.xTGSV3 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.xVCF3 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.xRefDensity3 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.xTank3 = New DalnoLix.TankMonitor.UCSmallTank()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.xObsTem3 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.xObsDensity3 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.xAvailableSpace3 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.xAvailableProduct3 = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.xTankTemRevise3 = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.xSurroundingsTem3 = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.xWaterVolume3 = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.xWaterLevel3 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.xTOV3 = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.xLevel3 = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.xProductName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.xClose = New System.Windows.Forms.Button()
        Me.xTankSelect1 = New DalnoLix.TankMonitor.TankSelect()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(12, 41)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(629, 464)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox15)
        Me.TabPage1.Controls.Add(Me.GroupBox9)
        Me.TabPage1.Controls.Add(Me.GroupBox8)
        Me.TabPage1.Controls.Add(Me.GroupBox7)
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(621, 438)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "开始"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.xGOV1)
        Me.GroupBox15.Controls.Add(Me.Label6)
        Me.GroupBox15.Controls.Add(Me.xProductTem1)
        Me.GroupBox15.Controls.Add(Me.Label30)
        Me.GroupBox15.Location = New System.Drawing.Point(221, 140)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(394, 54)
        Me.GroupBox15.TabIndex = 18
        Me.GroupBox15.TabStop = False
        '
        'xGOV1
        '
        Me.xGOV1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xGOV1.ForeColor = System.Drawing.Color.Gray
        Me.xGOV1.Location = New System.Drawing.Point(274, 20)
        Me.xGOV1.Name = "xGOV1"
        Me.xGOV1.ReadOnly = True
        Me.xGOV1.Size = New System.Drawing.Size(100, 21)
        Me.xGOV1.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(171, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(89, 12)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "产品毛体积(m3)"
        '
        'xProductTem1
        '
        Me.xProductTem1.Location = New System.Drawing.Point(95, 21)
        Me.xProductTem1.Name = "xProductTem1"
        Me.xProductTem1.Size = New System.Drawing.Size(70, 21)
        Me.xProductTem1.TabIndex = 1
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(10, 26)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(71, 12)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "产品温度(c)"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.xAirMass1)
        Me.GroupBox9.Controls.Add(Me.Label19)
        Me.GroupBox9.Controls.Add(Me.xTotalMass1)
        Me.GroupBox9.Controls.Add(Me.Label17)
        Me.GroupBox9.Controls.Add(Me.xTGSV1)
        Me.GroupBox9.Controls.Add(Me.Label18)
        Me.GroupBox9.Location = New System.Drawing.Point(8, 342)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(606, 54)
        Me.GroupBox9.TabIndex = 17
        Me.GroupBox9.TabStop = False
        '
        'xAirMass1
        '
        Me.xAirMass1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xAirMass1.ForeColor = System.Drawing.Color.Gray
        Me.xAirMass1.Location = New System.Drawing.Point(503, 23)
        Me.xAirMass1.Name = "xAirMass1"
        Me.xAirMass1.ReadOnly = True
        Me.xAirMass1.Size = New System.Drawing.Size(100, 21)
        Me.xAirMass1.TabIndex = 5
        Me.xAirMass1.Text = "0"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(414, 26)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(83, 12)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "空气中质量(t)"
        '
        'xTotalMass1
        '
        Me.xTotalMass1.BackColor = System.Drawing.SystemColors.Window
        Me.xTotalMass1.Location = New System.Drawing.Point(308, 23)
        Me.xTotalMass1.Name = "xTotalMass1"
        Me.xTotalMass1.ReadOnly = True
        Me.xTotalMass1.Size = New System.Drawing.Size(100, 21)
        Me.xTotalMass1.TabIndex = 3
        Me.xTotalMass1.Text = "0"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(220, 26)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(83, 12)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "真空中质量(t)"
        '
        'xTGSV1
        '
        Me.xTGSV1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xTGSV1.ForeColor = System.Drawing.Color.Gray
        Me.xTGSV1.Location = New System.Drawing.Point(114, 23)
        Me.xTGSV1.Name = "xTGSV1"
        Me.xTGSV1.ReadOnly = True
        Me.xTGSV1.Size = New System.Drawing.Size(100, 21)
        Me.xTGSV1.TabIndex = 1
        Me.xTGSV1.Text = "0"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 26)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(101, 12)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "产品标准体积(m3)"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.xVCF1)
        Me.GroupBox8.Controls.Add(Me.Label15)
        Me.GroupBox8.Controls.Add(Me.xRefDensity1)
        Me.GroupBox8.Controls.Add(Me.Label16)
        Me.GroupBox8.Location = New System.Drawing.Point(8, 245)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(206, 90)
        Me.GroupBox8.TabIndex = 16
        Me.GroupBox8.TabStop = False
        '
        'xVCF1
        '
        Me.xVCF1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xVCF1.ForeColor = System.Drawing.Color.Gray
        Me.xVCF1.Location = New System.Drawing.Point(97, 49)
        Me.xVCF1.Name = "xVCF1"
        Me.xVCF1.ReadOnly = True
        Me.xVCF1.Size = New System.Drawing.Size(100, 21)
        Me.xVCF1.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(9, 55)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(23, 12)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "VCF"
        '
        'xRefDensity1
        '
        Me.xRefDensity1.Location = New System.Drawing.Point(97, 20)
        Me.xRefDensity1.Name = "xRefDensity1"
        Me.xRefDensity1.Size = New System.Drawing.Size(100, 21)
        Me.xRefDensity1.TabIndex = 1
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(8, 26)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(71, 12)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "标密(kg/m3)"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.xTank1)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(206, 137)
        Me.GroupBox7.TabIndex = 15
        Me.GroupBox7.TabStop = False
        '
        'xTank1
        '
        Me.xTank1.BackColor = System.Drawing.Color.Transparent
        Me.xTank1.Location = New System.Drawing.Point(12, 9)
        Me.xTank1.mEnableSelectEvent = False
        Me.xTank1.mHalt = False
        Me.xTank1.mLoaded = False
        Me.xTank1.mTank = Nothing
        Me.xTank1.mWaterAbove = False
        Me.xTank1.Name = "xTank1"
        Me.xTank1.Size = New System.Drawing.Size(170, 122)
        Me.xTank1.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.xObsTem1)
        Me.GroupBox6.Controls.Add(Me.Label13)
        Me.GroupBox6.Controls.Add(Me.xObsDensity1)
        Me.GroupBox6.Controls.Add(Me.Label14)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 149)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(206, 90)
        Me.GroupBox6.TabIndex = 14
        Me.GroupBox6.TabStop = False
        '
        'xObsTem1
        '
        Me.xObsTem1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xObsTem1.ForeColor = System.Drawing.Color.Gray
        Me.xObsTem1.Location = New System.Drawing.Point(97, 49)
        Me.xObsTem1.Name = "xObsTem1"
        Me.xObsTem1.ReadOnly = True
        Me.xObsTem1.Size = New System.Drawing.Size(95, 21)
        Me.xObsTem1.TabIndex = 3
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 56)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(59, 12)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "视温度(c)"
        '
        'xObsDensity1
        '
        Me.xObsDensity1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xObsDensity1.ForeColor = System.Drawing.Color.Gray
        Me.xObsDensity1.Location = New System.Drawing.Point(97, 20)
        Me.xObsDensity1.Name = "xObsDensity1"
        Me.xObsDensity1.ReadOnly = True
        Me.xObsDensity1.Size = New System.Drawing.Size(95, 21)
        Me.xObsDensity1.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 26)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(83, 12)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "视密度(kg/m3)"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.xAvailableSpace1)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.xAvailableProduct1)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Location = New System.Drawing.Point(221, 272)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(394, 54)
        Me.GroupBox5.TabIndex = 13
        Me.GroupBox5.TabStop = False
        '
        'xAvailableSpace1
        '
        Me.xAvailableSpace1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xAvailableSpace1.ForeColor = System.Drawing.Color.Gray
        Me.xAvailableSpace1.Location = New System.Drawing.Point(285, 20)
        Me.xAvailableSpace1.Name = "xAvailableSpace1"
        Me.xAvailableSpace1.ReadOnly = True
        Me.xAvailableSpace1.Size = New System.Drawing.Size(100, 21)
        Me.xAvailableSpace1.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(197, 26)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 12)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "可用空间(m3)"
        '
        'xAvailableProduct1
        '
        Me.xAvailableProduct1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xAvailableProduct1.ForeColor = System.Drawing.Color.Gray
        Me.xAvailableProduct1.Location = New System.Drawing.Point(93, 20)
        Me.xAvailableProduct1.Name = "xAvailableProduct1"
        Me.xAvailableProduct1.ReadOnly = True
        Me.xAvailableProduct1.Size = New System.Drawing.Size(85, 21)
        Me.xAvailableProduct1.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 26)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 12)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "有效产品(m3)"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.xTankTemRevise1)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.xSurroundingsTem1)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Location = New System.Drawing.Point(221, 204)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(394, 54)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        '
        'xTankTemRevise1
        '
        Me.xTankTemRevise1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xTankTemRevise1.ForeColor = System.Drawing.Color.Gray
        Me.xTankTemRevise1.Location = New System.Drawing.Point(285, 20)
        Me.xTankTemRevise1.Name = "xTankTemRevise1"
        Me.xTankTemRevise1.ReadOnly = True
        Me.xTankTemRevise1.Size = New System.Drawing.Size(100, 21)
        Me.xTankTemRevise1.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(183, 26)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 12)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "罐壁温度校正"
        '
        'xSurroundingsTem1
        '
        Me.xSurroundingsTem1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xSurroundingsTem1.ForeColor = System.Drawing.Color.Gray
        Me.xSurroundingsTem1.Location = New System.Drawing.Point(87, 20)
        Me.xSurroundingsTem1.Name = "xSurroundingsTem1"
        Me.xSurroundingsTem1.ReadOnly = True
        Me.xSurroundingsTem1.Size = New System.Drawing.Size(85, 21)
        Me.xSurroundingsTem1.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 26)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(71, 12)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "环境温度(c)"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.xWaterVolume1)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.xWaterLevel1)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Location = New System.Drawing.Point(221, 74)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(394, 54)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        '
        'xWaterVolume1
        '
        Me.xWaterVolume1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xWaterVolume1.ForeColor = System.Drawing.Color.Gray
        Me.xWaterVolume1.Location = New System.Drawing.Point(254, 20)
        Me.xWaterVolume1.Name = "xWaterVolume1"
        Me.xWaterVolume1.ReadOnly = True
        Me.xWaterVolume1.Size = New System.Drawing.Size(100, 21)
        Me.xWaterVolume1.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(183, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "水体积(m3)"
        '
        'xWaterLevel1
        '
        Me.xWaterLevel1.Location = New System.Drawing.Point(69, 21)
        Me.xWaterLevel1.Name = "xWaterLevel1"
        Me.xWaterLevel1.Size = New System.Drawing.Size(100, 21)
        Me.xWaterLevel1.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "水位(mm)"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.xTOV1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.xLevel1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(221, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(394, 54)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'xTOV1
        '
        Me.xTOV1.Location = New System.Drawing.Point(254, 20)
        Me.xTOV1.Name = "xTOV1"
        Me.xTOV1.Size = New System.Drawing.Size(100, 21)
        Me.xTOV1.TabIndex = 3
        Me.xTOV1.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(183, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "总体积(m3)"
        '
        'xLevel1
        '
        Me.xLevel1.Location = New System.Drawing.Point(67, 21)
        Me.xLevel1.Name = "xLevel1"
        Me.xLevel1.Size = New System.Drawing.Size(100, 21)
        Me.xLevel1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "液位(mm)"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox22)
        Me.TabPage2.Controls.Add(Me.GroupBox19)
        Me.TabPage2.Controls.Add(Me.GroupBox20)
        Me.TabPage2.Controls.Add(Me.GroupBox21)
        Me.TabPage2.Controls.Add(Me.GroupBox24)
        Me.TabPage2.Controls.Add(Me.GroupBox26)
        Me.TabPage2.Controls.Add(Me.GroupBox27)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(621, 438)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "增量"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.xGOV2)
        Me.GroupBox22.Controls.Add(Me.Label31)
        Me.GroupBox22.Controls.Add(Me.xProductTem2)
        Me.GroupBox22.Controls.Add(Me.Label46)
        Me.GroupBox22.Location = New System.Drawing.Point(221, 150)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(394, 54)
        Me.GroupBox22.TabIndex = 29
        Me.GroupBox22.TabStop = False
        '
        'xGOV2
        '
        Me.xGOV2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xGOV2.ForeColor = System.Drawing.Color.Gray
        Me.xGOV2.Location = New System.Drawing.Point(274, 20)
        Me.xGOV2.Name = "xGOV2"
        Me.xGOV2.ReadOnly = True
        Me.xGOV2.Size = New System.Drawing.Size(100, 21)
        Me.xGOV2.TabIndex = 3
        Me.xGOV2.Text = "0"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(171, 26)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(89, 12)
        Me.Label31.TabIndex = 2
        Me.Label31.Text = "产品毛体积(m3)"
        '
        'xProductTem2
        '
        Me.xProductTem2.Location = New System.Drawing.Point(95, 21)
        Me.xProductTem2.Name = "xProductTem2"
        Me.xProductTem2.Size = New System.Drawing.Size(70, 21)
        Me.xProductTem2.TabIndex = 1
        Me.xProductTem2.Text = "0"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(10, 26)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(71, 12)
        Me.Label46.TabIndex = 0
        Me.Label46.Text = "产品温度(c)"
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.xAirMass2)
        Me.GroupBox19.Controls.Add(Me.Label39)
        Me.GroupBox19.Controls.Add(Me.xTotalMass2)
        Me.GroupBox19.Controls.Add(Me.Label40)
        Me.GroupBox19.Controls.Add(Me.xTGSV2)
        Me.GroupBox19.Controls.Add(Me.Label41)
        Me.GroupBox19.Location = New System.Drawing.Point(8, 342)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(606, 58)
        Me.GroupBox19.TabIndex = 28
        Me.GroupBox19.TabStop = False
        '
        'xAirMass2
        '
        Me.xAirMass2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xAirMass2.ForeColor = System.Drawing.Color.Gray
        Me.xAirMass2.Location = New System.Drawing.Point(503, 23)
        Me.xAirMass2.Name = "xAirMass2"
        Me.xAirMass2.ReadOnly = True
        Me.xAirMass2.Size = New System.Drawing.Size(100, 21)
        Me.xAirMass2.TabIndex = 5
        Me.xAirMass2.Text = "0"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(414, 26)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(83, 12)
        Me.Label39.TabIndex = 4
        Me.Label39.Text = "空气中质量(t)"
        '
        'xTotalMass2
        '
        Me.xTotalMass2.Location = New System.Drawing.Point(308, 23)
        Me.xTotalMass2.Name = "xTotalMass2"
        Me.xTotalMass2.ReadOnly = True
        Me.xTotalMass2.Size = New System.Drawing.Size(100, 21)
        Me.xTotalMass2.TabIndex = 3
        Me.xTotalMass2.Text = "0"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(220, 26)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(83, 12)
        Me.Label40.TabIndex = 2
        Me.Label40.Text = "真空中质量(t)"
        '
        'xTGSV2
        '
        Me.xTGSV2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xTGSV2.ForeColor = System.Drawing.Color.Gray
        Me.xTGSV2.Location = New System.Drawing.Point(114, 23)
        Me.xTGSV2.Name = "xTGSV2"
        Me.xTGSV2.ReadOnly = True
        Me.xTGSV2.Size = New System.Drawing.Size(100, 21)
        Me.xTGSV2.TabIndex = 1
        Me.xTGSV2.Text = "0"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(6, 26)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(101, 12)
        Me.Label41.TabIndex = 0
        Me.Label41.Text = "产品标准体积(m3)"
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.xVCF2)
        Me.GroupBox20.Controls.Add(Me.Label42)
        Me.GroupBox20.Controls.Add(Me.xRefDensity2)
        Me.GroupBox20.Controls.Add(Me.Label43)
        Me.GroupBox20.Location = New System.Drawing.Point(8, 150)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(206, 90)
        Me.GroupBox20.TabIndex = 27
        Me.GroupBox20.TabStop = False
        '
        'xVCF2
        '
        Me.xVCF2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xVCF2.ForeColor = System.Drawing.Color.Gray
        Me.xVCF2.Location = New System.Drawing.Point(97, 49)
        Me.xVCF2.Name = "xVCF2"
        Me.xVCF2.ReadOnly = True
        Me.xVCF2.Size = New System.Drawing.Size(100, 21)
        Me.xVCF2.TabIndex = 3
        Me.xVCF2.Text = "0"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(9, 55)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(23, 12)
        Me.Label42.TabIndex = 2
        Me.Label42.Text = "VCF"
        '
        'xRefDensity2
        '
        Me.xRefDensity2.Location = New System.Drawing.Point(97, 20)
        Me.xRefDensity2.Name = "xRefDensity2"
        Me.xRefDensity2.Size = New System.Drawing.Size(100, 21)
        Me.xRefDensity2.TabIndex = 1
        Me.xRefDensity2.Text = "0"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(8, 26)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(71, 12)
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "标密(kg/m3)"
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.xTank2)
        Me.GroupBox21.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(206, 136)
        Me.GroupBox21.TabIndex = 26
        Me.GroupBox21.TabStop = False
        '
        'xTank2
        '
        Me.xTank2.BackColor = System.Drawing.Color.Transparent
        Me.xTank2.Location = New System.Drawing.Point(12, 9)
        Me.xTank2.mEnableSelectEvent = False
        Me.xTank2.mHalt = False
        Me.xTank2.mLoaded = False
        Me.xTank2.mTank = Nothing
        Me.xTank2.mWaterAbove = False
        Me.xTank2.Name = "xTank2"
        Me.xTank2.Size = New System.Drawing.Size(170, 122)
        Me.xTank2.TabIndex = 0
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.xNeedLimitTime2)
        Me.GroupBox24.Controls.Add(Me.Label11)
        Me.GroupBox24.Controls.Add(Me.xFlow2)
        Me.GroupBox24.Controls.Add(Me.Label45)
        Me.GroupBox24.Controls.Add(Me.xNeedTime2)
        Me.GroupBox24.Controls.Add(Me.Label49)
        Me.GroupBox24.Location = New System.Drawing.Point(8, 263)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(607, 58)
        Me.GroupBox24.TabIndex = 23
        Me.GroupBox24.TabStop = False
        '
        'xNeedLimitTime2
        '
        Me.xNeedLimitTime2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xNeedLimitTime2.ForeColor = System.Drawing.Color.Gray
        Me.xNeedLimitTime2.Location = New System.Drawing.Point(471, 25)
        Me.xNeedLimitTime2.Name = "xNeedLimitTime2"
        Me.xNeedLimitTime2.ReadOnly = True
        Me.xNeedLimitTime2.Size = New System.Drawing.Size(124, 21)
        Me.xNeedLimitTime2.TabIndex = 7
        Me.xNeedLimitTime2.Text = "0"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(407, 29)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 12)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "到限时间"
        '
        'xFlow2
        '
        Me.xFlow2.Location = New System.Drawing.Point(92, 25)
        Me.xFlow2.Name = "xFlow2"
        Me.xFlow2.Size = New System.Drawing.Size(95, 21)
        Me.xFlow2.TabIndex = 5
        Me.xFlow2.Text = "0"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(15, 29)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(65, 12)
        Me.Label45.TabIndex = 4
        Me.Label45.Text = "流速(m3/h)"
        '
        'xNeedTime2
        '
        Me.xNeedTime2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xNeedTime2.ForeColor = System.Drawing.Color.Gray
        Me.xNeedTime2.Location = New System.Drawing.Point(265, 25)
        Me.xNeedTime2.Name = "xNeedTime2"
        Me.xNeedTime2.ReadOnly = True
        Me.xNeedTime2.Size = New System.Drawing.Size(124, 21)
        Me.xNeedTime2.TabIndex = 3
        Me.xNeedTime2.Text = "0"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(199, 29)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(53, 12)
        Me.Label49.TabIndex = 2
        Me.Label49.Text = "预计时间"
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.xWaterVolume2)
        Me.GroupBox26.Controls.Add(Me.Label54)
        Me.GroupBox26.Controls.Add(Me.xWaterLevel2)
        Me.GroupBox26.Controls.Add(Me.Label55)
        Me.GroupBox26.Location = New System.Drawing.Point(221, 79)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(394, 58)
        Me.GroupBox26.TabIndex = 19
        Me.GroupBox26.TabStop = False
        '
        'xWaterVolume2
        '
        Me.xWaterVolume2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xWaterVolume2.ForeColor = System.Drawing.Color.Gray
        Me.xWaterVolume2.Location = New System.Drawing.Point(254, 20)
        Me.xWaterVolume2.Name = "xWaterVolume2"
        Me.xWaterVolume2.ReadOnly = True
        Me.xWaterVolume2.Size = New System.Drawing.Size(100, 21)
        Me.xWaterVolume2.TabIndex = 3
        Me.xWaterVolume2.Text = "0"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(183, 26)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(65, 12)
        Me.Label54.TabIndex = 2
        Me.Label54.Text = "水体积(m3)"
        '
        'xWaterLevel2
        '
        Me.xWaterLevel2.Location = New System.Drawing.Point(69, 21)
        Me.xWaterLevel2.Name = "xWaterLevel2"
        Me.xWaterLevel2.Size = New System.Drawing.Size(100, 21)
        Me.xWaterLevel2.TabIndex = 1
        Me.xWaterLevel2.Text = "0"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(10, 26)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(53, 12)
        Me.Label55.TabIndex = 0
        Me.Label55.Text = "水位(mm)"
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.xTOV2)
        Me.GroupBox27.Controls.Add(Me.Label56)
        Me.GroupBox27.Controls.Add(Me.xLevel2)
        Me.GroupBox27.Controls.Add(Me.Label57)
        Me.GroupBox27.Location = New System.Drawing.Point(221, 6)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(394, 58)
        Me.GroupBox27.TabIndex = 18
        Me.GroupBox27.TabStop = False
        '
        'xTOV2
        '
        Me.xTOV2.BackColor = System.Drawing.SystemColors.Window
        Me.xTOV2.Location = New System.Drawing.Point(254, 20)
        Me.xTOV2.Name = "xTOV2"
        Me.xTOV2.Size = New System.Drawing.Size(100, 21)
        Me.xTOV2.TabIndex = 3
        Me.xTOV2.Text = "0"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(183, 24)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(65, 12)
        Me.Label56.TabIndex = 2
        Me.Label56.Text = "总体积(m3)"
        '
        'xLevel2
        '
        Me.xLevel2.Location = New System.Drawing.Point(67, 21)
        Me.xLevel2.Name = "xLevel2"
        Me.xLevel2.Size = New System.Drawing.Size(100, 21)
        Me.xLevel2.TabIndex = 1
        Me.xLevel2.Text = "0"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(8, 26)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(53, 12)
        Me.Label57.TabIndex = 0
        Me.Label57.Text = "液位(mm)"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox23)
        Me.TabPage3.Controls.Add(Me.GroupBox10)
        Me.TabPage3.Controls.Add(Me.GroupBox11)
        Me.TabPage3.Controls.Add(Me.GroupBox12)
        Me.TabPage3.Controls.Add(Me.GroupBox13)
        Me.TabPage3.Controls.Add(Me.GroupBox14)
        Me.TabPage3.Controls.Add(Me.GroupBox16)
        Me.TabPage3.Controls.Add(Me.GroupBox17)
        Me.TabPage3.Controls.Add(Me.GroupBox18)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(621, 438)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "结束"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.xGOV3)
        Me.GroupBox23.Controls.Add(Me.Label34)
        Me.GroupBox23.Controls.Add(Me.xProductTem3)
        Me.GroupBox23.Controls.Add(Me.Label47)
        Me.GroupBox23.Location = New System.Drawing.Point(221, 141)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(394, 54)
        Me.GroupBox23.TabIndex = 30
        Me.GroupBox23.TabStop = False
        '
        'xGOV3
        '
        Me.xGOV3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xGOV3.ForeColor = System.Drawing.Color.Gray
        Me.xGOV3.Location = New System.Drawing.Point(274, 20)
        Me.xGOV3.Name = "xGOV3"
        Me.xGOV3.ReadOnly = True
        Me.xGOV3.Size = New System.Drawing.Size(100, 21)
        Me.xGOV3.TabIndex = 3
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(171, 26)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(89, 12)
        Me.Label34.TabIndex = 2
        Me.Label34.Text = "产品毛体积(m3)"
        '
        'xProductTem3
        '
        Me.xProductTem3.Location = New System.Drawing.Point(95, 21)
        Me.xProductTem3.Name = "xProductTem3"
        Me.xProductTem3.Size = New System.Drawing.Size(70, 21)
        Me.xProductTem3.TabIndex = 1
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(10, 26)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(71, 12)
        Me.Label47.TabIndex = 0
        Me.Label47.Text = "产品温度(c)"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.xAirMass3)
        Me.GroupBox10.Controls.Add(Me.Label20)
        Me.GroupBox10.Controls.Add(Me.xTotalMass3)
        Me.GroupBox10.Controls.Add(Me.Label21)
        Me.GroupBox10.Controls.Add(Me.xTGSV3)
        Me.GroupBox10.Controls.Add(Me.Label22)
        Me.GroupBox10.Location = New System.Drawing.Point(8, 342)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(606, 54)
        Me.GroupBox10.TabIndex = 28
        Me.GroupBox10.TabStop = False
        '
        'xAirMass3
        '
        Me.xAirMass3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xAirMass3.ForeColor = System.Drawing.Color.Gray
        Me.xAirMass3.Location = New System.Drawing.Point(503, 23)
        Me.xAirMass3.Name = "xAirMass3"
        Me.xAirMass3.ReadOnly = True
        Me.xAirMass3.Size = New System.Drawing.Size(100, 21)
        Me.xAirMass3.TabIndex = 5
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(414, 26)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(83, 12)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "空气中质量(t)"
        '
        'xTotalMass3
        '
        Me.xTotalMass3.BackColor = System.Drawing.SystemColors.Window
        Me.xTotalMass3.Location = New System.Drawing.Point(308, 23)
        Me.xTotalMass3.Name = "xTotalMass3"
        Me.xTotalMass3.ReadOnly = True
        Me.xTotalMass3.Size = New System.Drawing.Size(100, 21)
        Me.xTotalMass3.TabIndex = 3
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(220, 26)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(83, 12)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "真空中质量(t)"
        '
        'xTGSV3
        '
        Me.xTGSV3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xTGSV3.ForeColor = System.Drawing.Color.Gray
        Me.xTGSV3.Location = New System.Drawing.Point(114, 23)
        Me.xTGSV3.Name = "xTGSV3"
        Me.xTGSV3.ReadOnly = True
        Me.xTGSV3.Size = New System.Drawing.Size(100, 21)
        Me.xTGSV3.TabIndex = 1
        Me.xTGSV3.Text = "0"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 26)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(101, 12)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "产品标准体积(m3)"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.xVCF3)
        Me.GroupBox11.Controls.Add(Me.Label23)
        Me.GroupBox11.Controls.Add(Me.xRefDensity3)
        Me.GroupBox11.Controls.Add(Me.Label24)
        Me.GroupBox11.Location = New System.Drawing.Point(8, 245)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(206, 90)
        Me.GroupBox11.TabIndex = 27
        Me.GroupBox11.TabStop = False
        '
        'xVCF3
        '
        Me.xVCF3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xVCF3.ForeColor = System.Drawing.Color.Gray
        Me.xVCF3.Location = New System.Drawing.Point(97, 49)
        Me.xVCF3.Name = "xVCF3"
        Me.xVCF3.ReadOnly = True
        Me.xVCF3.Size = New System.Drawing.Size(100, 21)
        Me.xVCF3.TabIndex = 3
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(9, 55)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(23, 12)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "VCF"
        '
        'xRefDensity3
        '
        Me.xRefDensity3.Location = New System.Drawing.Point(97, 20)
        Me.xRefDensity3.Name = "xRefDensity3"
        Me.xRefDensity3.Size = New System.Drawing.Size(100, 21)
        Me.xRefDensity3.TabIndex = 1
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(8, 26)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(71, 12)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "标密(kg/m3)"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.xTank3)
        Me.GroupBox12.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(206, 137)
        Me.GroupBox12.TabIndex = 26
        Me.GroupBox12.TabStop = False
        '
        'xTank3
        '
        Me.xTank3.BackColor = System.Drawing.Color.Transparent
        Me.xTank3.Location = New System.Drawing.Point(12, 9)
        Me.xTank3.mEnableSelectEvent = False
        Me.xTank3.mHalt = False
        Me.xTank3.mLoaded = False
        Me.xTank3.mTank = Nothing
        Me.xTank3.mWaterAbove = False
        Me.xTank3.Name = "xTank3"
        Me.xTank3.Size = New System.Drawing.Size(170, 122)
        Me.xTank3.TabIndex = 0
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.xObsTem3)
        Me.GroupBox13.Controls.Add(Me.Label26)
        Me.GroupBox13.Controls.Add(Me.xObsDensity3)
        Me.GroupBox13.Controls.Add(Me.Label27)
        Me.GroupBox13.Location = New System.Drawing.Point(8, 149)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(206, 90)
        Me.GroupBox13.TabIndex = 25
        Me.GroupBox13.TabStop = False
        '
        'xObsTem3
        '
        Me.xObsTem3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xObsTem3.ForeColor = System.Drawing.Color.Gray
        Me.xObsTem3.Location = New System.Drawing.Point(97, 49)
        Me.xObsTem3.Name = "xObsTem3"
        Me.xObsTem3.ReadOnly = True
        Me.xObsTem3.Size = New System.Drawing.Size(95, 21)
        Me.xObsTem3.TabIndex = 3
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(8, 56)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(59, 12)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "视温度(c)"
        '
        'xObsDensity3
        '
        Me.xObsDensity3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xObsDensity3.ForeColor = System.Drawing.Color.Gray
        Me.xObsDensity3.Location = New System.Drawing.Point(97, 20)
        Me.xObsDensity3.Name = "xObsDensity3"
        Me.xObsDensity3.ReadOnly = True
        Me.xObsDensity3.Size = New System.Drawing.Size(95, 21)
        Me.xObsDensity3.TabIndex = 1
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(8, 26)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(83, 12)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "视密度(kg/m3)"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.xAvailableSpace3)
        Me.GroupBox14.Controls.Add(Me.Label28)
        Me.GroupBox14.Controls.Add(Me.xAvailableProduct3)
        Me.GroupBox14.Controls.Add(Me.Label29)
        Me.GroupBox14.Location = New System.Drawing.Point(221, 273)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(394, 54)
        Me.GroupBox14.TabIndex = 24
        Me.GroupBox14.TabStop = False
        '
        'xAvailableSpace3
        '
        Me.xAvailableSpace3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xAvailableSpace3.ForeColor = System.Drawing.Color.Gray
        Me.xAvailableSpace3.Location = New System.Drawing.Point(285, 20)
        Me.xAvailableSpace3.Name = "xAvailableSpace3"
        Me.xAvailableSpace3.ReadOnly = True
        Me.xAvailableSpace3.Size = New System.Drawing.Size(100, 21)
        Me.xAvailableSpace3.TabIndex = 3
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(197, 26)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(77, 12)
        Me.Label28.TabIndex = 2
        Me.Label28.Text = "可用空间(m3)"
        '
        'xAvailableProduct3
        '
        Me.xAvailableProduct3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xAvailableProduct3.ForeColor = System.Drawing.Color.Gray
        Me.xAvailableProduct3.Location = New System.Drawing.Point(93, 20)
        Me.xAvailableProduct3.Name = "xAvailableProduct3"
        Me.xAvailableProduct3.ReadOnly = True
        Me.xAvailableProduct3.Size = New System.Drawing.Size(85, 21)
        Me.xAvailableProduct3.TabIndex = 1
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(10, 26)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(77, 12)
        Me.Label29.TabIndex = 0
        Me.Label29.Text = "有效产品(m3)"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.xTankTemRevise3)
        Me.GroupBox16.Controls.Add(Me.Label32)
        Me.GroupBox16.Controls.Add(Me.xSurroundingsTem3)
        Me.GroupBox16.Controls.Add(Me.Label33)
        Me.GroupBox16.Location = New System.Drawing.Point(221, 205)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(394, 54)
        Me.GroupBox16.TabIndex = 22
        Me.GroupBox16.TabStop = False
        '
        'xTankTemRevise3
        '
        Me.xTankTemRevise3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xTankTemRevise3.ForeColor = System.Drawing.Color.Gray
        Me.xTankTemRevise3.Location = New System.Drawing.Point(285, 20)
        Me.xTankTemRevise3.Name = "xTankTemRevise3"
        Me.xTankTemRevise3.ReadOnly = True
        Me.xTankTemRevise3.Size = New System.Drawing.Size(100, 21)
        Me.xTankTemRevise3.TabIndex = 3
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(183, 26)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(77, 12)
        Me.Label32.TabIndex = 2
        Me.Label32.Text = "罐壁温度校正"
        '
        'xSurroundingsTem3
        '
        Me.xSurroundingsTem3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xSurroundingsTem3.ForeColor = System.Drawing.Color.Gray
        Me.xSurroundingsTem3.Location = New System.Drawing.Point(87, 20)
        Me.xSurroundingsTem3.Name = "xSurroundingsTem3"
        Me.xSurroundingsTem3.ReadOnly = True
        Me.xSurroundingsTem3.Size = New System.Drawing.Size(85, 21)
        Me.xSurroundingsTem3.TabIndex = 1
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(10, 26)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(71, 12)
        Me.Label33.TabIndex = 0
        Me.Label33.Text = "环境温度(c)"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.xWaterVolume3)
        Me.GroupBox17.Controls.Add(Me.Label35)
        Me.GroupBox17.Controls.Add(Me.xWaterLevel3)
        Me.GroupBox17.Controls.Add(Me.Label36)
        Me.GroupBox17.Location = New System.Drawing.Point(221, 74)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(394, 54)
        Me.GroupBox17.TabIndex = 19
        Me.GroupBox17.TabStop = False
        '
        'xWaterVolume3
        '
        Me.xWaterVolume3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xWaterVolume3.ForeColor = System.Drawing.Color.Gray
        Me.xWaterVolume3.Location = New System.Drawing.Point(254, 20)
        Me.xWaterVolume3.Name = "xWaterVolume3"
        Me.xWaterVolume3.ReadOnly = True
        Me.xWaterVolume3.Size = New System.Drawing.Size(100, 21)
        Me.xWaterVolume3.TabIndex = 3
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(183, 26)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(65, 12)
        Me.Label35.TabIndex = 2
        Me.Label35.Text = "水体积(m3)"
        '
        'xWaterLevel3
        '
        Me.xWaterLevel3.Location = New System.Drawing.Point(69, 21)
        Me.xWaterLevel3.Name = "xWaterLevel3"
        Me.xWaterLevel3.Size = New System.Drawing.Size(100, 21)
        Me.xWaterLevel3.TabIndex = 1
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(10, 26)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(53, 12)
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "水位(mm)"
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.xTOV3)
        Me.GroupBox18.Controls.Add(Me.Label37)
        Me.GroupBox18.Controls.Add(Me.xLevel3)
        Me.GroupBox18.Controls.Add(Me.Label38)
        Me.GroupBox18.Location = New System.Drawing.Point(221, 6)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(394, 54)
        Me.GroupBox18.TabIndex = 18
        Me.GroupBox18.TabStop = False
        '
        'xTOV3
        '
        Me.xTOV3.BackColor = System.Drawing.SystemColors.Window
        Me.xTOV3.Location = New System.Drawing.Point(254, 20)
        Me.xTOV3.Name = "xTOV3"
        Me.xTOV3.Size = New System.Drawing.Size(100, 21)
        Me.xTOV3.TabIndex = 3
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(183, 24)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(65, 12)
        Me.Label37.TabIndex = 2
        Me.Label37.Text = "总体积(m3)"
        '
        'xLevel3
        '
        Me.xLevel3.Location = New System.Drawing.Point(67, 21)
        Me.xLevel3.Name = "xLevel3"
        Me.xLevel3.Size = New System.Drawing.Size(100, 21)
        Me.xLevel3.TabIndex = 1
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(8, 26)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(53, 12)
        Me.Label38.TabIndex = 0
        Me.Label38.Text = "液位(mm)"
        '
        'xProductName
        '
        Me.xProductName.Location = New System.Drawing.Point(517, 11)
        Me.xProductName.Name = "xProductName"
        Me.xProductName.ReadOnly = True
        Me.xProductName.Size = New System.Drawing.Size(114, 21)
        Me.xProductName.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(481, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "品名"
        '
        'xClose
        '
        Me.xClose.Location = New System.Drawing.Point(566, 511)
        Me.xClose.Name = "xClose"
        Me.xClose.Size = New System.Drawing.Size(75, 23)
        Me.xClose.TabIndex = 2
        Me.xClose.Text = "关闭"
        Me.xClose.UseVisualStyleBackColor = True
        '
        'xTankSelect1
        '
        Me.xTankSelect1.Location = New System.Drawing.Point(13, 8)
        Me.xTankSelect1.mHideTank = False
        Me.xTankSelect1.mLoaded = False
        Me.xTankSelect1.mTankGID = New System.Guid("00000000-0000-0000-0000-000000000000")
        Me.xTankSelect1.mTankGroupGID = New System.Guid("00000000-0000-0000-0000-000000000000")
        Me.xTankSelect1.mTankName = ""
        Me.xTankSelect1.Name = "xTankSelect1"
        Me.xTankSelect1.Size = New System.Drawing.Size(469, 27)
        Me.xTankSelect1.TabIndex = 0
        '
        'FrmTankCalculator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(647, 540)
        Me.Controls.Add(Me.xProductName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.xClose)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.xTankSelect1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTankCalculator"
        Me.Text = "罐计算器"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents xTankSelect1 As TankSelect
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents xClose As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents xTOV1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents xLevel1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents xProductName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents xWaterVolume1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents xWaterLevel1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents xTankTemRevise1 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents xSurroundingsTem1 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents xVCF1 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents xRefDensity1 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents xObsTem1 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents xObsDensity1 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents xAvailableSpace1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents xAvailableProduct1 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents xTotalMass1 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents xTGSV1 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents xAirMass1 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents xAirMass2 As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents xTotalMass2 As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents xTGSV2 As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents xVCF2 As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents xRefDensity2 As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Friend WithEvents xNeedTime2 As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Friend WithEvents xWaterVolume2 As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents xWaterLevel2 As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    Friend WithEvents xTOV2 As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents xLevel2 As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents xAirMass3 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents xTotalMass3 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents xTGSV3 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents xVCF3 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents xRefDensity3 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents xObsTem3 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents xObsDensity3 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents xAvailableSpace3 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents xAvailableProduct3 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents xTankTemRevise3 As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents xSurroundingsTem3 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents xWaterVolume3 As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents xWaterLevel3 As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents xTOV3 As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents xLevel3 As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents xFlow2 As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents xGOV1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents xProductTem1 As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents xGOV2 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents xProductTem2 As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents xGOV3 As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents xProductTem3 As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents xNeedLimitTime2 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents xTank1 As UCSmallTank
    Friend WithEvents xTank2 As UCSmallTank
    Friend WithEvents xTank3 As UCSmallTank

End Class
