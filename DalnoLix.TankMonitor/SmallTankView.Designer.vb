Imports DalnoLix.Entity
Imports DalnoLix.Base
Imports DalnoLix.ShareModuleV201

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SmallTankView
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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
        Me.xPanelTank = New DevComponents.DotNetBar.PanelEx()
        Me.xSmallTank = New UCSmallTank()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.xMass = New UCSingleDataView()
        Me.xVolumn = New UCSingleDataView()
        Me.xTem = New UCSingleDataView()
        Me.xLevel = New UCSingleDataView()
        Me.xPanelTank.SuspendLayout()
        Me.PanelEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'xPanelTank
        '
        Me.xPanelTank.CanvasColor = System.Drawing.SystemColors.Control
        Me.xPanelTank.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xPanelTank.Controls.Add(Me.xSmallTank)
        Me.xPanelTank.Dock = System.Windows.Forms.DockStyle.Top
        Me.xPanelTank.Location = New System.Drawing.Point(2, 2)
        Me.xPanelTank.Margin = New System.Windows.Forms.Padding(1)
        Me.xPanelTank.Name = "xPanelTank"
        Me.xPanelTank.Size = New System.Drawing.Size(256, 178)
        Me.xPanelTank.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.xPanelTank.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xPanelTank.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.xPanelTank.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.xPanelTank.Style.GradientAngle = 90
        Me.xPanelTank.TabIndex = 19
        '
        'xSmallTank
        '
        Me.xSmallTank.BackColor = System.Drawing.Color.Transparent
        Me.xSmallTank.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xSmallTank.Location = New System.Drawing.Point(0, 0)
        Me.xSmallTank.Margin = New System.Windows.Forms.Padding(7)
        Me.xSmallTank.mEnableSelectEvent = False
        Me.xSmallTank.mHalt = False
        Me.xSmallTank.mLoaded = False
        Me.xSmallTank.mTank = Nothing
        Me.xSmallTank.mWaterAbove = False
        Me.xSmallTank.Name = "xSmallTank"
        Me.xSmallTank.Size = New System.Drawing.Size(256, 178)
        Me.xSmallTank.TabIndex = 19
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.xMass)
        Me.PanelEx1.Controls.Add(Me.xVolumn)
        Me.PanelEx1.Controls.Add(Me.xTem)
        Me.PanelEx1.Controls.Add(Me.xLevel)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx1.Location = New System.Drawing.Point(2, 180)
        Me.PanelEx1.Margin = New System.Windows.Forms.Padding(1)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(256, 131)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 20
        '
        'xMass
        '
        Me.xMass.Dock = System.Windows.Forms.DockStyle.Top
        Me.xMass.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.xMass.Location = New System.Drawing.Point(0, 96)
        Me.xMass.mAlertSimpleMode = True
        Me.xMass.Margin = New System.Windows.Forms.Padding(28)
        Me.xMass.mAutoTime = False
        Me.xMass.mCaption = "质量"
        Me.xMass.mCaptionWidth = 60
        Me.xMass.mDecimalPlace = 0
        Me.xMass.mHalt = False
        Me.xMass.mHelpText = Nothing
        Me.xMass.mLoaded = False
        Me.xMass.mMaxValue = Nothing
        Me.xMass.mMinValue = Nothing
        Me.xMass.mNotShowAlertIcon = False
        Me.xMass.mNullValueInfo = "??????"
        Me.xMass.mShowChangeTarget = False
        Me.xMass.mShowChart = True
        Me.xMass.mShowStatus = True
        Me.xMass.mShowTime = True
        Me.xMass.mShowValue = True
        Me.xMass.mShowWidth = 115
        Me.xMass.mText = Nothing
        Me.xMass.mTimeFormat = "HH:mm:ss"
        Me.xMass.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.umg
        Me.xMass.mUnitWidth = 25
        Me.xMass.Name = "xMass"
        Me.xMass.Size = New System.Drawing.Size(256, 32)
        Me.xMass.TabIndex = 26
        '
        'xVolumn
        '
        Me.xVolumn.Dock = System.Windows.Forms.DockStyle.Top
        Me.xVolumn.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.xVolumn.Location = New System.Drawing.Point(0, 64)
        Me.xVolumn.mAlertSimpleMode = True
        Me.xVolumn.Margin = New System.Windows.Forms.Padding(21)
        Me.xVolumn.mAutoTime = False
        Me.xVolumn.mCaption = "体积"
        Me.xVolumn.mCaptionWidth = 60
        Me.xVolumn.mDecimalPlace = 0
        Me.xVolumn.mHalt = False
        Me.xVolumn.mHelpText = Nothing
        Me.xVolumn.mLoaded = False
        Me.xVolumn.mMaxValue = Nothing
        Me.xVolumn.mMinValue = Nothing
        Me.xVolumn.mNotShowAlertIcon = False
        Me.xVolumn.mNullValueInfo = "??????"
        Me.xVolumn.mShowChangeTarget = False
        Me.xVolumn.mShowChart = True
        Me.xVolumn.mShowStatus = True
        Me.xVolumn.mShowTime = True
        Me.xVolumn.mShowValue = True
        Me.xVolumn.mShowWidth = 115
        Me.xVolumn.mText = Nothing
        Me.xVolumn.mTimeFormat = "HH:mm:ss"
        Me.xVolumn.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.m3
        Me.xVolumn.mUnitWidth = 25
        Me.xVolumn.Name = "xVolumn"
        Me.xVolumn.Size = New System.Drawing.Size(256, 32)
        Me.xVolumn.TabIndex = 25
        '
        'xTem
        '
        Me.xTem.Dock = System.Windows.Forms.DockStyle.Top
        Me.xTem.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.xTem.Location = New System.Drawing.Point(0, 32)
        Me.xTem.mAlertSimpleMode = True
        Me.xTem.Margin = New System.Windows.Forms.Padding(12)
        Me.xTem.mAutoTime = False
        Me.xTem.mCaption = "温度"
        Me.xTem.mCaptionWidth = 60
        Me.xTem.mDecimalPlace = 0
        Me.xTem.mHalt = False
        Me.xTem.mHelpText = Nothing
        Me.xTem.mLoaded = False
        Me.xTem.mMaxValue = Nothing
        Me.xTem.mMinValue = Nothing
        Me.xTem.mNotShowAlertIcon = False
        Me.xTem.mNullValueInfo = "??????"
        Me.xTem.mShowChangeTarget = True
        Me.xTem.mShowChart = True
        Me.xTem.mShowStatus = True
        Me.xTem.mShowTime = True
        Me.xTem.mShowValue = True
        Me.xTem.mShowWidth = 115
        Me.xTem.mText = Nothing
        Me.xTem.mTimeFormat = "HH:mm:ss"
        Me.xTem.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.value_celsius
        Me.xTem.mUnitWidth = 25
        Me.xTem.Name = "xTem"
        Me.xTem.Size = New System.Drawing.Size(256, 32)
        Me.xTem.TabIndex = 23
        '
        'xLevel
        '
        Me.xLevel.Dock = System.Windows.Forms.DockStyle.Top
        Me.xLevel.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.xLevel.Location = New System.Drawing.Point(0, 0)
        Me.xLevel.mAlertSimpleMode = True
        Me.xLevel.Margin = New System.Windows.Forms.Padding(9)
        Me.xLevel.mAutoTime = False
        Me.xLevel.mCaption = "液位"
        Me.xLevel.mCaptionWidth = 60
        Me.xLevel.mDecimalPlace = 0
        Me.xLevel.mHalt = False
        Me.xLevel.mHelpText = Nothing
        Me.xLevel.mLoaded = False
        Me.xLevel.mMaxValue = Nothing
        Me.xLevel.mMinValue = Nothing
        Me.xLevel.mNotShowAlertIcon = False
        Me.xLevel.mNullValueInfo = "??????"
        Me.xLevel.mShowChangeTarget = True
        Me.xLevel.mShowChart = True
        Me.xLevel.mShowStatus = True
        Me.xLevel.mShowTime = True
        Me.xLevel.mShowValue = True
        Me.xLevel.mShowWidth = 115
        Me.xLevel.mText = Nothing
        Me.xLevel.mTimeFormat = "HH:mm:ss"
        Me.xLevel.mUnitClass = DalnoLix.Contracts.Base.EMUnitClass.m
        Me.xLevel.mUnitWidth = 25
        Me.xLevel.Name = "xLevel"
        Me.xLevel.Size = New System.Drawing.Size(256, 32)
        Me.xLevel.TabIndex = 22
        '
        'SmallTankView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.PanelEx1)
        Me.Controls.Add(Me.xPanelTank)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "SmallTankView"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.Size = New System.Drawing.Size(260, 313)
        Me.xPanelTank.ResumeLayout(False)
        Me.PanelEx1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xSmallTank As UCSmallTank
    Friend WithEvents xPanelTank As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents xMass As UCSingleDataView
    Friend WithEvents xVolumn As UCSingleDataView
    Friend WithEvents xTem As UCSingleDataView
    Friend WithEvents xLevel As UCSingleDataView
End Class
