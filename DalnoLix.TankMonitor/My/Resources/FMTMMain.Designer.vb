Namespace My.Resources

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class FMTMMain

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DalnoLix.TankMonitor.FMTMMain", GetType(FMTMMain).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property ButtonItem1_Text() As String
            Get
                Return ResourceManager.GetString("ButtonItem1.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ControlContainerItem1_Text() As String
            Get
                Return ResourceManager.GetString("ControlContainerItem1.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LabelItem1_Text() As String
            Get
                Return ResourceManager.GetString("LabelItem1.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LabelItem2_Text() As String
            Get
                Return ResourceManager.GetString("LabelItem2.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LabelItem3_Text() As String
            Get
                Return ResourceManager.GetString("LabelItem3.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LabelItem4_Text() As String
            Get
                Return ResourceManager.GetString("LabelItem4.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RibbonBar1_Dock() As System.Windows.Forms.DockStyle
            Get
                Return CType(ResourceManager.GetObject("RibbonBar1.Dock", resourceCulture),System.Windows.Forms.DockStyle)
            End Get
        End Property

        Friend Shared ReadOnly Property RibbonBar1_Location() As System.Drawing.Point
            Get
                Dim pt As System.Drawing.Point = CType(ResourceManager.GetObject("RibbonBar1.Location", resourceCulture),System.Drawing.Point)
                If (pt.IsEmpty) Then
                    Return New System.Drawing.Point()
                Else
                    Return pt
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property RibbonBar1_Size() As System.Drawing.Size
            Get
                Dim sz As System.Drawing.Size = CType(ResourceManager.GetObject("RibbonBar1.Size", resourceCulture),System.Drawing.Size)
                If (sz.IsEmpty) Then
                    Return New System.Drawing.Size()
                Else
                    Return sz
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property RibbonBar1_TabIndex() As Integer
            Get
                Return CType(ResourceManager.GetObject("RibbonBar1.TabIndex", resourceCulture),Integer)
            End Get
        End Property

        Friend Shared ReadOnly Property RibbonBar1_Text() As String
            Get
                Return ResourceManager.GetString("RibbonBar1.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RibbonBar2_Dock() As System.Windows.Forms.DockStyle
            Get
                Return CType(ResourceManager.GetObject("RibbonBar2.Dock", resourceCulture),System.Windows.Forms.DockStyle)
            End Get
        End Property

        Friend Shared ReadOnly Property RibbonBar2_Location() As System.Drawing.Point
            Get
                Dim pt As System.Drawing.Point = CType(ResourceManager.GetObject("RibbonBar2.Location", resourceCulture),System.Drawing.Point)
                If (pt.IsEmpty) Then
                    Return New System.Drawing.Point()
                Else
                    Return pt
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property RibbonBar2_Size() As System.Drawing.Size
            Get
                Dim sz As System.Drawing.Size = CType(ResourceManager.GetObject("RibbonBar2.Size", resourceCulture),System.Drawing.Size)
                If (sz.IsEmpty) Then
                    Return New System.Drawing.Size()
                Else
                    Return sz
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property RibbonBar2_TabIndex() As Integer
            Get
                Return CType(ResourceManager.GetObject("RibbonBar2.TabIndex", resourceCulture),Integer)
            End Get
        End Property

        Friend Shared ReadOnly Property RibbonBar2_Text() As String
            Get
                Return ResourceManager.GetString("RibbonBar2.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RibbonBar3_Dock() As System.Windows.Forms.DockStyle
            Get
                Return CType(ResourceManager.GetObject("RibbonBar3.Dock", resourceCulture),System.Windows.Forms.DockStyle)
            End Get
        End Property

        Friend Shared ReadOnly Property RibbonBar3_Location() As System.Drawing.Point
            Get
                Dim pt As System.Drawing.Point = CType(ResourceManager.GetObject("RibbonBar3.Location", resourceCulture),System.Drawing.Point)
                If (pt.IsEmpty) Then
                    Return New System.Drawing.Point()
                Else
                    Return pt
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property RibbonBar3_Size() As System.Drawing.Size
            Get
                Dim sz As System.Drawing.Size = CType(ResourceManager.GetObject("RibbonBar3.Size", resourceCulture),System.Drawing.Size)
                If (sz.IsEmpty) Then
                    Return New System.Drawing.Size()
                Else
                    Return sz
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property RibbonBar3_TabIndex() As Integer
            Get
                Return CType(ResourceManager.GetObject("RibbonBar3.TabIndex", resourceCulture),Integer)
            End Get
        End Property

        Friend Shared ReadOnly Property RibbonBar3_Text() As String
            Get
                Return ResourceManager.GetString("RibbonBar3.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RibbonBar4_Dock() As System.Windows.Forms.DockStyle
            Get
                Return CType(ResourceManager.GetObject("RibbonBar4.Dock", resourceCulture),System.Windows.Forms.DockStyle)
            End Get
        End Property

        Friend Shared ReadOnly Property RibbonBar4_Location() As System.Drawing.Point
            Get
                Dim pt As System.Drawing.Point = CType(ResourceManager.GetObject("RibbonBar4.Location", resourceCulture),System.Drawing.Point)
                If (pt.IsEmpty) Then
                    Return New System.Drawing.Point()
                Else
                    Return pt
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property RibbonBar4_Size() As System.Drawing.Size
            Get
                Dim sz As System.Drawing.Size = CType(ResourceManager.GetObject("RibbonBar4.Size", resourceCulture),System.Drawing.Size)
                If (sz.IsEmpty) Then
                    Return New System.Drawing.Size()
                Else
                    Return sz
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property RibbonBar4_TabIndex() As Integer
            Get
                Return CType(ResourceManager.GetObject("RibbonBar4.TabIndex", resourceCulture),Integer)
            End Get
        End Property

        Friend Shared ReadOnly Property RibbonBar4_Text() As String
            Get
                Return ResourceManager.GetString("RibbonBar4.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RibbonBar5_Dock() As System.Windows.Forms.DockStyle
            Get
                Return CType(ResourceManager.GetObject("RibbonBar5.Dock", resourceCulture),System.Windows.Forms.DockStyle)
            End Get
        End Property

        Friend Shared ReadOnly Property RibbonBar5_Location() As System.Drawing.Point
            Get
                Dim pt As System.Drawing.Point = CType(ResourceManager.GetObject("RibbonBar5.Location", resourceCulture),System.Drawing.Point)
                If (pt.IsEmpty) Then
                    Return New System.Drawing.Point()
                Else
                    Return pt
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property RibbonBar5_Size() As System.Drawing.Size
            Get
                Dim sz As System.Drawing.Size = CType(ResourceManager.GetObject("RibbonBar5.Size", resourceCulture),System.Drawing.Size)
                If (sz.IsEmpty) Then
                    Return New System.Drawing.Size()
                Else
                    Return sz
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property RibbonBar5_TabIndex() As Integer
            Get
                Return CType(ResourceManager.GetObject("RibbonBar5.TabIndex", resourceCulture),Integer)
            End Get
        End Property

        Friend Shared ReadOnly Property RibbonBar5_Text() As String
            Get
                Return ResourceManager.GetString("RibbonBar5.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RibbonBar6_Dock() As System.Windows.Forms.DockStyle
            Get
                Return CType(ResourceManager.GetObject("RibbonBar6.Dock", resourceCulture),System.Windows.Forms.DockStyle)
            End Get
        End Property

        Friend Shared ReadOnly Property RibbonBar6_Location() As System.Drawing.Point
            Get
                Dim pt As System.Drawing.Point = CType(ResourceManager.GetObject("RibbonBar6.Location", resourceCulture),System.Drawing.Point)
                If (pt.IsEmpty) Then
                    Return New System.Drawing.Point()
                Else
                    Return pt
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property RibbonBar6_Size() As System.Drawing.Size
            Get
                Dim sz As System.Drawing.Size = CType(ResourceManager.GetObject("RibbonBar6.Size", resourceCulture),System.Drawing.Size)
                If (sz.IsEmpty) Then
                    Return New System.Drawing.Size()
                Else
                    Return sz
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property RibbonBar6_TabIndex() As Integer
            Get
                Return CType(ResourceManager.GetObject("RibbonBar6.TabIndex", resourceCulture),Integer)
            End Get
        End Property

        Friend Shared ReadOnly Property RibbonBar6_Text() As String
            Get
                Return ResourceManager.GetString("RibbonBar6.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ToolStripMenuItem1_Size() As System.Drawing.Size
            Get
                Dim sz As System.Drawing.Size = CType(ResourceManager.GetObject("ToolStripMenuItem1.Size", resourceCulture),System.Drawing.Size)
                If (sz.IsEmpty) Then
                    Return New System.Drawing.Size()
                Else
                    Return sz
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property ToolStripMenuItem1_Text() As String
            Get
                Return ResourceManager.GetString("ToolStripMenuItem1.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property UcTest1_Location() As System.Drawing.Point
            Get
                Dim pt As System.Drawing.Point = CType(ResourceManager.GetObject("UcTest1.Location", resourceCulture),System.Drawing.Point)
                If (pt.IsEmpty) Then
                    Return New System.Drawing.Point()
                Else
                    Return pt
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property UcTest1_Size() As System.Drawing.Size
            Get
                Dim sz As System.Drawing.Size = CType(ResourceManager.GetObject("UcTest1.Size", resourceCulture),System.Drawing.Size)
                If (sz.IsEmpty) Then
                    Return New System.Drawing.Size()
                Else
                    Return sz
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property UcTest1_TabIndex() As Integer
            Get
                Return CType(ResourceManager.GetObject("UcTest1.TabIndex", resourceCulture),Integer)
            End Get
        End Property

        Friend Shared ReadOnly Property xAlertShow_Location() As System.Drawing.Point
            Get
                Dim pt As System.Drawing.Point = CType(ResourceManager.GetObject("xAlertShow.Location", resourceCulture),System.Drawing.Point)
                If (pt.IsEmpty) Then
                    Return New System.Drawing.Point()
                Else
                    Return pt
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xAlertShow_Size() As System.Drawing.Size
            Get
                Dim sz As System.Drawing.Size = CType(ResourceManager.GetObject("xAlertShow.Size", resourceCulture),System.Drawing.Size)
                If (sz.IsEmpty) Then
                    Return New System.Drawing.Size()
                Else
                    Return sz
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xAlertShow_TabIndex() As Integer
            Get
                Return CType(ResourceManager.GetObject("xAlertShow.TabIndex", resourceCulture),Integer)
            End Get
        End Property

        Friend Shared ReadOnly Property xBarStatus_Font() As System.Drawing.Font
            Get
                Return CType(ResourceManager.GetObject("xBarStatus.Font", resourceCulture),System.Drawing.Font)
            End Get
        End Property

        Friend Shared ReadOnly Property xBarStatus_Location() As System.Drawing.Point
            Get
                Dim pt As System.Drawing.Point = CType(ResourceManager.GetObject("xBarStatus.Location", resourceCulture),System.Drawing.Point)
                If (pt.IsEmpty) Then
                    Return New System.Drawing.Point()
                Else
                    Return pt
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xBarStatus_Size() As System.Drawing.Size
            Get
                Dim sz As System.Drawing.Size = CType(ResourceManager.GetObject("xBarStatus.Size", resourceCulture),System.Drawing.Size)
                If (sz.IsEmpty) Then
                    Return New System.Drawing.Size()
                Else
                    Return sz
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xBarStatus_TabIndex() As Integer
            Get
                Return CType(ResourceManager.GetObject("xBarStatus.TabIndex", resourceCulture),Integer)
            End Get
        End Property

        Friend Shared ReadOnly Property xButtonGlobalConfig_Tag() As String
            Get
                Return ResourceManager.GetString("xButtonGlobalConfig.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xButtonGlobalConfig_Text() As String
            Get
                Return ResourceManager.GetString("xButtonGlobalConfig.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xButtonManualData_Tag() As String
            Get
                Return ResourceManager.GetString("xButtonManualData.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xButtonManualData_Text() As String
            Get
                Return ResourceManager.GetString("xButtonManualData.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xChangeTempAlert_Size() As System.Drawing.Size
            Get
                Dim sz As System.Drawing.Size = CType(ResourceManager.GetObject("xChangeTempAlert.Size", resourceCulture),System.Drawing.Size)
                If (sz.IsEmpty) Then
                    Return New System.Drawing.Size()
                Else
                    Return sz
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xChangeTempAlert_Text() As String
            Get
                Return ResourceManager.GetString("xChangeTempAlert.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xCmbTank_Text() As String
            Get
                Return ResourceManager.GetString("xCmbTank.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xCmbTankGroup_Text() As String
            Get
                Return ResourceManager.GetString("xCmbTankGroup.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xCmdCommunication_TrayLocation() As System.Drawing.Point
            Get
                Dim pt As System.Drawing.Point = CType(ResourceManager.GetObject("xCmdCommunication.TrayLocation", resourceCulture),System.Drawing.Point)
                If (pt.IsEmpty) Then
                    Return New System.Drawing.Point()
                Else
                    Return pt
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xCmdGauge_TrayLocation() As System.Drawing.Point
            Get
                Dim pt As System.Drawing.Point = CType(ResourceManager.GetObject("xCmdGauge.TrayLocation", resourceCulture),System.Drawing.Point)
                If (pt.IsEmpty) Then
                    Return New System.Drawing.Point()
                Else
                    Return pt
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xCmdTankParameter_Text() As String
            Get
                Return ResourceManager.GetString("xCmdTankParameter.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xCmdTankParameter_TrayLocation() As System.Drawing.Point
            Get
                Dim pt As System.Drawing.Point = CType(ResourceManager.GetObject("xCmdTankParameter.TrayLocation", resourceCulture),System.Drawing.Point)
                If (pt.IsEmpty) Then
                    Return New System.Drawing.Point()
                Else
                    Return pt
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xCmdUser_Text() As String
            Get
                Return ResourceManager.GetString("xCmdUser.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xCmdUser_TrayLocation() As System.Drawing.Point
            Get
                Dim pt As System.Drawing.Point = CType(ResourceManager.GetObject("xCmdUser.TrayLocation", resourceCulture),System.Drawing.Point)
                If (pt.IsEmpty) Then
                    Return New System.Drawing.Point()
                Else
                    Return pt
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xComm_Text() As String
            Get
                Return ResourceManager.GetString("xComm.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xConfigHelp_Location() As System.Drawing.Point
            Get
                Dim pt As System.Drawing.Point = CType(ResourceManager.GetObject("xConfigHelp.Location", resourceCulture),System.Drawing.Point)
                If (pt.IsEmpty) Then
                    Return New System.Drawing.Point()
                Else
                    Return pt
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xConfigHelp_Size() As System.Drawing.Size
            Get
                Dim sz As System.Drawing.Size = CType(ResourceManager.GetObject("xConfigHelp.Size", resourceCulture),System.Drawing.Size)
                If (sz.IsEmpty) Then
                    Return New System.Drawing.Size()
                Else
                    Return sz
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xConfigHelp_TabIndex() As Integer
            Get
                Return CType(ResourceManager.GetObject("xConfigHelp.TabIndex", resourceCulture),Integer)
            End Get
        End Property

        Friend Shared ReadOnly Property xDensityHistory_Tag() As String
            Get
                Return ResourceManager.GetString("xDensityHistory.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xDensityHistory_Text() As String
            Get
                Return ResourceManager.GetString("xDensityHistory.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xGuageAccessView_Tag() As String
            Get
                Return ResourceManager.GetString("xGuageAccessView.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xGuageAccessView_Text() As String
            Get
                Return ResourceManager.GetString("xGuageAccessView.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xHotBackStatus_Tag() As String
            Get
                Return ResourceManager.GetString("xHotBackStatus.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xHotBackStatus_Text() As String
            Get
                Return ResourceManager.GetString("xHotBackStatus.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xLabMaxTank_Text() As String
            Get
                Return ResourceManager.GetString("xLabMaxTank.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xLabProduct_Text() As String
            Get
                Return ResourceManager.GetString("xLabProduct.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xLPAnalyzer_Tag() As String
            Get
                Return ResourceManager.GetString("xLPAnalyzer.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xLPAnalyzer_Text() As String
            Get
                Return ResourceManager.GetString("xLPAnalyzer.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuAlert_Tag() As String
            Get
                Return ResourceManager.GetString("xMenuAlert.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuAlert_Text() As String
            Get
                Return ResourceManager.GetString("xMenuAlert.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuAlertFilter_Tag() As String
            Get
                Return ResourceManager.GetString("xMenuAlertFilter.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuAlertFilter_Text() As String
            Get
                Return ResourceManager.GetString("xMenuAlertFilter.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuAlertView_Tag() As String
            Get
                Return ResourceManager.GetString("xMenuAlertView.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuAlertView_Text() As String
            Get
                Return ResourceManager.GetString("xMenuAlertView.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuAnalyzeView_Tag() As String
            Get
                Return ResourceManager.GetString("xMenuAnalyzeView.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuAnalyzeView_Text() As String
            Get
                Return ResourceManager.GetString("xMenuAnalyzeView.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuGaugeAccess_Tag() As String
            Get
                Return ResourceManager.GetString("xMenuGaugeAccess.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuGaugeAccess_Text() As String
            Get
                Return ResourceManager.GetString("xMenuGaugeAccess.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuHand_Size() As System.Drawing.Size
            Get
                Dim sz As System.Drawing.Size = CType(ResourceManager.GetObject("xMenuHand.Size", resourceCulture),System.Drawing.Size)
                If (sz.IsEmpty) Then
                    Return New System.Drawing.Size()
                Else
                    Return sz
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuHand_Text() As String
            Get
                Return ResourceManager.GetString("xMenuHand.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuItemTMMeterConfig_Tag() As String
            Get
                Return ResourceManager.GetString("xMenuItemTMMeterConfig.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuItemTMMeterConfig_Text() As String
            Get
                Return ResourceManager.GetString("xMenuItemTMMeterConfig.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuSelectProduct_Size() As System.Drawing.Size
            Get
                Dim sz As System.Drawing.Size = CType(ResourceManager.GetObject("xMenuSelectProduct.Size", resourceCulture),System.Drawing.Size)
                If (sz.IsEmpty) Then
                    Return New System.Drawing.Size()
                Else
                    Return sz
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuSelectProduct_Text() As String
            Get
                Return ResourceManager.GetString("xMenuSelectProduct.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuStripTank_Size() As System.Drawing.Size
            Get
                Dim sz As System.Drawing.Size = CType(ResourceManager.GetObject("xMenuStripTank.Size", resourceCulture),System.Drawing.Size)
                If (sz.IsEmpty) Then
                    Return New System.Drawing.Size()
                Else
                    Return sz
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuStripTank_TrayLocation() As System.Drawing.Point
            Get
                Dim pt As System.Drawing.Point = CType(ResourceManager.GetObject("xMenuStripTank.TrayLocation", resourceCulture),System.Drawing.Point)
                If (pt.IsEmpty) Then
                    Return New System.Drawing.Point()
                Else
                    Return pt
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuTableView_Tag() As String
            Get
                Return ResourceManager.GetString("xMenuTableView.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuTableView_Text() As String
            Get
                Return ResourceManager.GetString("xMenuTableView.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuTankCalcator_Size() As System.Drawing.Size
            Get
                Dim sz As System.Drawing.Size = CType(ResourceManager.GetObject("xMenuTankCalcator.Size", resourceCulture),System.Drawing.Size)
                If (sz.IsEmpty) Then
                    Return New System.Drawing.Size()
                Else
                    Return sz
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuTankCalcator_Text() As String
            Get
                Return ResourceManager.GetString("xMenuTankCalcator.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuTankMonitorCom_Tag() As String
            Get
                Return ResourceManager.GetString("xMenuTankMonitorCom.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuTankMonitorCom_Text() As String
            Get
                Return ResourceManager.GetString("xMenuTankMonitorCom.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuTankStatus_Size() As System.Drawing.Size
            Get
                Dim sz As System.Drawing.Size = CType(ResourceManager.GetObject("xMenuTankStatus.Size", resourceCulture),System.Drawing.Size)
                If (sz.IsEmpty) Then
                    Return New System.Drawing.Size()
                Else
                    Return sz
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuTankStatus_Text() As String
            Get
                Return ResourceManager.GetString("xMenuTankStatus.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuTankStatusAuto_Size() As System.Drawing.Size
            Get
                Dim sz As System.Drawing.Size = CType(ResourceManager.GetObject("xMenuTankStatusAuto.Size", resourceCulture),System.Drawing.Size)
                If (sz.IsEmpty) Then
                    Return New System.Drawing.Size()
                Else
                    Return sz
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuTankStatusAuto_Text() As String
            Get
                Return ResourceManager.GetString("xMenuTankStatusAuto.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuTankStatusInput_Size() As System.Drawing.Size
            Get
                Dim sz As System.Drawing.Size = CType(ResourceManager.GetObject("xMenuTankStatusInput.Size", resourceCulture),System.Drawing.Size)
                If (sz.IsEmpty) Then
                    Return New System.Drawing.Size()
                Else
                    Return sz
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuTankStatusInput_Text() As String
            Get
                Return ResourceManager.GetString("xMenuTankStatusInput.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuTankStatusNormal_Size() As System.Drawing.Size
            Get
                Dim sz As System.Drawing.Size = CType(ResourceManager.GetObject("xMenuTankStatusNormal.Size", resourceCulture),System.Drawing.Size)
                If (sz.IsEmpty) Then
                    Return New System.Drawing.Size()
                Else
                    Return sz
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuTankStatusNormal_Text() As String
            Get
                Return ResourceManager.GetString("xMenuTankStatusNormal.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuTankStatusOutput_Size() As System.Drawing.Size
            Get
                Dim sz As System.Drawing.Size = CType(ResourceManager.GetObject("xMenuTankStatusOutput.Size", resourceCulture),System.Drawing.Size)
                If (sz.IsEmpty) Then
                    Return New System.Drawing.Size()
                Else
                    Return sz
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuTankStatusOutput_Text() As String
            Get
                Return ResourceManager.GetString("xMenuTankStatusOutput.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuTankTask_Tag() As String
            Get
                Return ResourceManager.GetString("xMenuTankTask.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMenuTankTask_Text() As String
            Get
                Return ResourceManager.GetString("xMenuTankTask.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMergeContainerAccess_Location() As System.Drawing.Point
            Get
                Dim pt As System.Drawing.Point = CType(ResourceManager.GetObject("xMergeContainerAccess.Location", resourceCulture),System.Drawing.Point)
                If (pt.IsEmpty) Then
                    Return New System.Drawing.Point()
                Else
                    Return pt
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xMergeContainerAccess_RibbonTabText() As String
            Get
                Return ResourceManager.GetString("xMergeContainerAccess.RibbonTabText", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMergeContainerAccess_Size() As System.Drawing.Size
            Get
                Dim sz As System.Drawing.Size = CType(ResourceManager.GetObject("xMergeContainerAccess.Size", resourceCulture),System.Drawing.Size)
                If (sz.IsEmpty) Then
                    Return New System.Drawing.Size()
                Else
                    Return sz
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xMergeContainerAccess_TabIndex() As Integer
            Get
                Return CType(ResourceManager.GetObject("xMergeContainerAccess.TabIndex", resourceCulture),Integer)
            End Get
        End Property

        Friend Shared ReadOnly Property xMergeContainerAccess_Visible() As Boolean
            Get
                Return CType(ResourceManager.GetObject("xMergeContainerAccess.Visible", resourceCulture),Boolean)
            End Get
        End Property

        Friend Shared ReadOnly Property xMergeContainerConfig_Location() As System.Drawing.Point
            Get
                Dim pt As System.Drawing.Point = CType(ResourceManager.GetObject("xMergeContainerConfig.Location", resourceCulture),System.Drawing.Point)
                If (pt.IsEmpty) Then
                    Return New System.Drawing.Point()
                Else
                    Return pt
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xMergeContainerConfig_RibbonTabText() As String
            Get
                Return ResourceManager.GetString("xMergeContainerConfig.RibbonTabText", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMergeContainerConfig_Size() As System.Drawing.Size
            Get
                Dim sz As System.Drawing.Size = CType(ResourceManager.GetObject("xMergeContainerConfig.Size", resourceCulture),System.Drawing.Size)
                If (sz.IsEmpty) Then
                    Return New System.Drawing.Size()
                Else
                    Return sz
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xMergeContainerConfig_TabIndex() As Integer
            Get
                Return CType(ResourceManager.GetObject("xMergeContainerConfig.TabIndex", resourceCulture),Integer)
            End Get
        End Property

        Friend Shared ReadOnly Property xMergeContainerConfig_Visible() As Boolean
            Get
                Return CType(ResourceManager.GetObject("xMergeContainerConfig.Visible", resourceCulture),Boolean)
            End Get
        End Property

        Friend Shared ReadOnly Property xMergeContainerReport_Location() As System.Drawing.Point
            Get
                Dim pt As System.Drawing.Point = CType(ResourceManager.GetObject("xMergeContainerReport.Location", resourceCulture),System.Drawing.Point)
                If (pt.IsEmpty) Then
                    Return New System.Drawing.Point()
                Else
                    Return pt
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xMergeContainerReport_RibbonTabText() As String
            Get
                Return ResourceManager.GetString("xMergeContainerReport.RibbonTabText", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMergeContainerReport_Size() As System.Drawing.Size
            Get
                Dim sz As System.Drawing.Size = CType(ResourceManager.GetObject("xMergeContainerReport.Size", resourceCulture),System.Drawing.Size)
                If (sz.IsEmpty) Then
                    Return New System.Drawing.Size()
                Else
                    Return sz
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xMergeContainerReport_TabIndex() As Integer
            Get
                Return CType(ResourceManager.GetObject("xMergeContainerReport.TabIndex", resourceCulture),Integer)
            End Get
        End Property

        Friend Shared ReadOnly Property xMergeContainerReport_Visible() As Boolean
            Get
                Return CType(ResourceManager.GetObject("xMergeContainerReport.Visible", resourceCulture),Boolean)
            End Get
        End Property

        Friend Shared ReadOnly Property xMergeContainerView_Location() As System.Drawing.Point
            Get
                Dim pt As System.Drawing.Point = CType(ResourceManager.GetObject("xMergeContainerView.Location", resourceCulture),System.Drawing.Point)
                If (pt.IsEmpty) Then
                    Return New System.Drawing.Point()
                Else
                    Return pt
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xMergeContainerView_RibbonTabText() As String
            Get
                Return ResourceManager.GetString("xMergeContainerView.RibbonTabText", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMergeContainerView_Size() As System.Drawing.Size
            Get
                Dim sz As System.Drawing.Size = CType(ResourceManager.GetObject("xMergeContainerView.Size", resourceCulture),System.Drawing.Size)
                If (sz.IsEmpty) Then
                    Return New System.Drawing.Size()
                Else
                    Return sz
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xMergeContainerView_TabIndex() As Integer
            Get
                Return CType(ResourceManager.GetObject("xMergeContainerView.TabIndex", resourceCulture),Integer)
            End Get
        End Property

        Friend Shared ReadOnly Property xMergeContainerView_Visible() As Boolean
            Get
                Return CType(ResourceManager.GetObject("xMergeContainerView.Visible", resourceCulture),Boolean)
            End Get
        End Property

        Friend Shared ReadOnly Property xMultiPressView_Tag() As String
            Get
                Return ResourceManager.GetString("xMultiPressView.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMultiPressView_Text() As String
            Get
                Return ResourceManager.GetString("xMultiPressView.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMultiProfile_Tag() As String
            Get
                Return ResourceManager.GetString("xMultiProfile.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xMultiProfile_Text() As String
            Get
                Return ResourceManager.GetString("xMultiProfile.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xProduct_Location() As System.Drawing.Point
            Get
                Dim pt As System.Drawing.Point = CType(ResourceManager.GetObject("xProduct.Location", resourceCulture),System.Drawing.Point)
                If (pt.IsEmpty) Then
                    Return New System.Drawing.Point()
                Else
                    Return pt
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xProduct_Size() As System.Drawing.Size
            Get
                Dim sz As System.Drawing.Size = CType(ResourceManager.GetObject("xProduct.Size", resourceCulture),System.Drawing.Size)
                If (sz.IsEmpty) Then
                    Return New System.Drawing.Size()
                Else
                    Return sz
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xProduct_TabIndex() As Integer
            Get
                Return CType(ResourceManager.GetObject("xProduct.TabIndex", resourceCulture),Integer)
            End Get
        End Property

        Friend Shared ReadOnly Property xProduct_WatermarkText() As String
            Get
                Return ResourceManager.GetString("xProduct.WatermarkText", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xRibbonBarTask_AutoScroll() As Boolean
            Get
                Return CType(ResourceManager.GetObject("xRibbonBarTask.AutoScroll", resourceCulture),Boolean)
            End Get
        End Property

        Friend Shared ReadOnly Property xRibbonBarTask_Dock() As System.Windows.Forms.DockStyle
            Get
                Return CType(ResourceManager.GetObject("xRibbonBarTask.Dock", resourceCulture),System.Windows.Forms.DockStyle)
            End Get
        End Property

        Friend Shared ReadOnly Property xRibbonBarTask_Location() As System.Drawing.Point
            Get
                Dim pt As System.Drawing.Point = CType(ResourceManager.GetObject("xRibbonBarTask.Location", resourceCulture),System.Drawing.Point)
                If (pt.IsEmpty) Then
                    Return New System.Drawing.Point()
                Else
                    Return pt
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xRibbonBarTask_Size() As System.Drawing.Size
            Get
                Dim sz As System.Drawing.Size = CType(ResourceManager.GetObject("xRibbonBarTask.Size", resourceCulture),System.Drawing.Size)
                If (sz.IsEmpty) Then
                    Return New System.Drawing.Size()
                Else
                    Return sz
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xRibbonBarTask_TabIndex() As Integer
            Get
                Return CType(ResourceManager.GetObject("xRibbonBarTask.TabIndex", resourceCulture),Integer)
            End Get
        End Property

        Friend Shared ReadOnly Property xRibbonBarTask_Text() As String
            Get
                Return ResourceManager.GetString("xRibbonBarTask.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xStatusCheckTimer_TrayLocation() As System.Drawing.Point
            Get
                Dim pt As System.Drawing.Point = CType(ResourceManager.GetObject("xStatusCheckTimer.TrayLocation", resourceCulture),System.Drawing.Point)
                If (pt.IsEmpty) Then
                    Return New System.Drawing.Point()
                Else
                    Return pt
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xStripMenuGaugeAccess_Size() As System.Drawing.Size
            Get
                Dim sz As System.Drawing.Size = CType(ResourceManager.GetObject("xStripMenuGaugeAccess.Size", resourceCulture),System.Drawing.Size)
                If (sz.IsEmpty) Then
                    Return New System.Drawing.Size()
                Else
                    Return sz
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xStripMenuGaugeAccess_Text() As String
            Get
                Return ResourceManager.GetString("xStripMenuGaugeAccess.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xStripMenuTankParameter_Size() As System.Drawing.Size
            Get
                Dim sz As System.Drawing.Size = CType(ResourceManager.GetObject("xStripMenuTankParameter.Size", resourceCulture),System.Drawing.Size)
                If (sz.IsEmpty) Then
                    Return New System.Drawing.Size()
                Else
                    Return sz
                End If
            End Get
        End Property

        Friend Shared ReadOnly Property xStripMenuTankParameter_Text() As String
            Get
                Return ResourceManager.GetString("xStripMenuTankParameter.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTankHistoryView_Tag() As String
            Get
                Return ResourceManager.GetString("xTankHistoryView.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTankHistoryView_Text() As String
            Get
                Return ResourceManager.GetString("xTankHistoryView.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTankStatus_Text() As String
            Get
                Return ResourceManager.GetString("xTankStatus.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMFlowView_Tag() As String
            Get
                Return ResourceManager.GetString("xTMFlowView.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMFlowView_Text() As String
            Get
                Return ResourceManager.GetString("xTMFlowView.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMHistoryView_Tag() As String
            Get
                Return ResourceManager.GetString("xTMHistoryView.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMHistoryView_Text() As String
            Get
                Return ResourceManager.GetString("xTMHistoryView.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMLableStatus_Tag() As String
            Get
                Return ResourceManager.GetString("xTMLableStatus.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMLableStatus_Text() As String
            Get
                Return ResourceManager.GetString("xTMLableStatus.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMMenuAlertPause_Tag() As String
            Get
                Return ResourceManager.GetString("xTMMenuAlertPause.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMMenuAlertPause_Text() As String
            Get
                Return ResourceManager.GetString("xTMMenuAlertPause.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMMenuAlertSearch_Tag() As String
            Get
                Return ResourceManager.GetString("xTMMenuAlertSearch.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMMenuAlertSearch_Text() As String
            Get
                Return ResourceManager.GetString("xTMMenuAlertSearch.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMMenuAlertStart_Tag() As String
            Get
                Return ResourceManager.GetString("xTMMenuAlertStart.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMMenuAlertStart_Text() As String
            Get
                Return ResourceManager.GetString("xTMMenuAlertStart.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMMenuGroupTankReport_Tag() As String
            Get
                Return ResourceManager.GetString("xTMMenuGroupTankReport.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMMenuGroupTankReport_Text() As String
            Get
                Return ResourceManager.GetString("xTMMenuGroupTankReport.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMMenuMultiView_Tag() As String
            Get
                Return ResourceManager.GetString("xTMMenuMultiView.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMMenuMultiView_Text() As String
            Get
                Return ResourceManager.GetString("xTMMenuMultiView.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMMenuProductTaskReport_Tag() As String
            Get
                Return ResourceManager.GetString("xTMMenuProductTaskReport.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMMenuProductTaskReport_Text() As String
            Get
                Return ResourceManager.GetString("xTMMenuProductTaskReport.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMMenuRestart_Tag() As String
            Get
                Return ResourceManager.GetString("xTMMenuRestart.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMMenuRestart_Text() As String
            Get
                Return ResourceManager.GetString("xTMMenuRestart.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMMenuSingleView_Tag() As String
            Get
                Return ResourceManager.GetString("xTMMenuSingleView.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMMenuSingleView_Text() As String
            Get
                Return ResourceManager.GetString("xTMMenuSingleView.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMMenuSinglTankReport_Tag() As String
            Get
                Return ResourceManager.GetString("xTMMenuSinglTankReport.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMMenuSinglTankReport_Text() As String
            Get
                Return ResourceManager.GetString("xTMMenuSinglTankReport.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMMenuTankCalculator_Tag() As String
            Get
                Return ResourceManager.GetString("xTMMenuTankCalculator.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMMenuTankCalculator_Text() As String
            Get
                Return ResourceManager.GetString("xTMMenuTankCalculator.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMMenuTankParameter_Tag() As String
            Get
                Return ResourceManager.GetString("xTMMenuTankParameter.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMMenuTankParameter_Text() As String
            Get
                Return ResourceManager.GetString("xTMMenuTankParameter.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMMenuTankRunTime_Tag() As String
            Get
                Return ResourceManager.GetString("xTMMenuTankRunTime.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMMenuTankRunTime_Text() As String
            Get
                Return ResourceManager.GetString("xTMMenuTankRunTime.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMMenuTimer_Tag() As String
            Get
                Return ResourceManager.GetString("xTMMenuTimer.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMMenuTimer_Text() As String
            Get
                Return ResourceManager.GetString("xTMMenuTimer.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMOptions_Tag() As String
            Get
                Return ResourceManager.GetString("xTMOptions.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xTMOptions_Text() As String
            Get
                Return ResourceManager.GetString("xTMOptions.Text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xViewShellTem_Tag() As String
            Get
                Return ResourceManager.GetString("xViewShellTem.Tag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property xViewShellTem_Text() As String
            Get
                Return ResourceManager.GetString("xViewShellTem.Text", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
