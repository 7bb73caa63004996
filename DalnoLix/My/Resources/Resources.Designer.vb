Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  一个强类型的资源类，用于查找本地化的字符串等。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  返回此类使用的缓存的 ResourceManager。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DalnoLix.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  使用此强类型资源类，为所有资源查找
        '''  重写当前线程的 CurrentUICulture 属性。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property Alarm_Config_2015_08_01() As String
            Get
                Return ResourceManager.GetString("Alarm_Config_2015_08_01", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property Alarm_Config_2015_2_1() As String
            Get
                Return ResourceManager.GetString("Alarm_Config_2015_2_1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property ArcDepartments_Drop() As String
            Get
                Return ResourceManager.GetString("ArcDepartments_Drop", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property ArcGoodsInfos_AddExtend_2015_12_19() As String
            Get
                Return ResourceManager.GetString("ArcGoodsInfos_AddExtend_2015_12_19", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property Base_Tank_2015_08_01() As String
            Get
                Return ResourceManager.GetString("Base_Tank_2015_08_01", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property Base_Tank_2015_1_18() As String
            Get
                Return ResourceManager.GetString("Base_Tank_2015_1_18", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property Base_Tank_2015_11_5() As String
            Get
                Return ResourceManager.GetString("Base_Tank_2015_11_5", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property bg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bg", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property button1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("button1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property button2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("button2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property ClockworkOrange_001() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ClockworkOrange_001", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property Config_Communication_2015_12_10() As String
            Get
                Return ResourceManager.GetString("Config_Communication_2015_12_10", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property Config_OPCClientConnectInfo_Create_2015_12_18() As String
            Get
                Return ResourceManager.GetString("Config_OPCClientConnectInfo_Create_2015_12_18", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property IcoAlert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("IcoAlert", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property IcoPlayAlertSound() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("IcoPlayAlertSound", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property ImgAdd() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ImgAdd", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property ImgButton_canle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ImgButton_canle", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property ImgButton_ok() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ImgButton_ok", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property ImgClose() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ImgClose", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property ImgDelete() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ImgDelete", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property ImgLogin_bg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ImgLogin_bg", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property ImgModify() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ImgModify", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property ImgRight() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ImgRight", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property ImgSelect() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ImgSelect", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property ImgTankBall() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ImgTankBall", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property ImgTankBallBig() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ImgTankBallBig", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property ImgTankFuDing() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ImgTankFuDing", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property ImgTankFuDingBig() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ImgTankFuDingBig", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property ImgTankGongDing() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ImgTankGongDing", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property ImgTankGongDingBig() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ImgTankGongDingBig", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property ImgTankWo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ImgTankWo", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property ImgTankWoBig() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ImgTankWoBig", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rAD2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rAD2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rAD3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rAD3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rAdd_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rAdd_24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rDataAlert_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rDataAlert_24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rDele_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rDele_24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rhand_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rhand_24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rModify_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rModify_24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rQuestion_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rQuestion_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rQuestion_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rQuestion_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 &lt;html&gt;&lt;body&gt;系统时间同步有误，请检查系统时间。&lt;br/&gt;
        '''      Date：{0}。&lt;br/&gt;
        '''    &lt;/body&gt;&lt;/html&gt; 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property rsAllLog() As String
            Get
                Return ResourceManager.GetString("rsAllLog", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rSave() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rSave", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 正在加载:{0} 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property rsBeginLoad() As String
            Get
                Return ResourceManager.GetString("rsBeginLoad", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 第{0}页/共{1}页 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property rsPageFormat() As String
            Get
                Return ResourceManager.GetString("rsPageFormat", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rTimeout_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rTimeout_24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property TM_Config_Rang_Create_2014_12() As String
            Get
                Return ResourceManager.GetString("TM_Config_Rang_Create_2014_12", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property TM_Gauge_Config_2015_08_01() As String
            Get
                Return ResourceManager.GetString("TM_Gauge_Config_2015_08_01", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property TM_Gauge_Config_2015_11_5() As String
            Get
                Return ResourceManager.GetString("TM_Gauge_Config_2015_11_5", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property TM_Gauge_Config_AddOpc_2015_12_14() As String
            Get
                Return ResourceManager.GetString("TM_Gauge_Config_AddOpc_2015_12_14", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property TM_Gauge_Data_2015_1_12() As String
            Get
                Return ResourceManager.GetString("TM_Gauge_Data_2015_1_12", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property TM_Gauge_Data_2015_11_6() As String
            Get
                Return ResourceManager.GetString("TM_Gauge_Data_2015_11_6", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property TM_Gauge_Data_History_2015_1_12() As String
            Get
                Return ResourceManager.GetString("TM_Gauge_Data_History_2015_1_12", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property TM_Gauge_Data_History_AddInnerExtend_2016_2_18() As String
            Get
                Return ResourceManager.GetString("TM_Gauge_Data_History_AddInnerExtend_2016_2_18", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property TM_Gauge_LTD_Data_2015_1_12() As String
            Get
                Return ResourceManager.GetString("TM_Gauge_LTD_Data_2015_1_12", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property TM_Gauge_LTD_Data_2015_11_6() As String
            Get
                Return ResourceManager.GetString("TM_Gauge_LTD_Data_2015_11_6", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property TM_Gauge_Plus_Data_2015_1_12() As String
            Get
                Return ResourceManager.GetString("TM_Gauge_Plus_Data_2015_1_12", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property TM_Gauge_Plus_Data_2015_11_6() As String
            Get
                Return ResourceManager.GetString("TM_Gauge_Plus_Data_2015_11_6", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property TM_Tank_Data_2014_12() As String
            Get
                Return ResourceManager.GetString("TM_Tank_Data_2014_12", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property TM_Tank_Data_2015_11_13() As String
            Get
                Return ResourceManager.GetString("TM_Tank_Data_2015_11_13", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property TM_Tank_Data_2015_11_6() As String
            Get
                Return ResourceManager.GetString("TM_Tank_Data_2015_11_6", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property TM_Tank_Data_History_2014_12() As String
            Get
                Return ResourceManager.GetString("TM_Tank_Data_History_2014_12", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property TM_Tank_Data_History_2015_11_13() As String
            Get
                Return ResourceManager.GetString("TM_Tank_Data_History_2015_11_13", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property TM_Tank_Data_History_AddInnerExtend_2016_2_17() As String
            Get
                Return ResourceManager.GetString("TM_Tank_Data_History_AddInnerExtend_2016_2_17", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property TM_Tank_Data_ShortHistory_2014_12() As String
            Get
                Return ResourceManager.GetString("TM_Tank_Data_ShortHistory_2014_12", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property TM_Tank_Data_ShortHistory_2015_11_13() As String
            Get
                Return ResourceManager.GetString("TM_Tank_Data_ShortHistory_2015_11_13", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property TM_Tank_Data_ShortHistory_AddInnerExtend_2016_2_17() As String
            Get
                Return ResourceManager.GetString("TM_Tank_Data_ShortHistory_AddInnerExtend_2016_2_17", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property TM_Tank_Data_Snape_2014_12() As String
            Get
                Return ResourceManager.GetString("TM_Tank_Data_Snape_2014_12", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property TM_Tank_Data_Snape_AddInnerExtend_2016_2_17() As String
            Get
                Return ResourceManager.GetString("TM_Tank_Data_Snape_AddInnerExtend_2016_2_17", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property UpdateDBVersion() As String
            Get
                Return ResourceManager.GetString("UpdateDBVersion", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.String 类型的本地化字符串。
        '''</summary>
        Friend ReadOnly Property userRule() As String
            Get
                Return ResourceManager.GetString("userRule", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
