Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  一个强类型的资源类，用于查找本地化的字符串等。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  返回此类使用的缓存 ResourceManager 实例。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DalnoLix.TankMonitor.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  使用此强类型资源类，为所有资源查找
        '''  重写当前线程的 CurrentUICulture 属性。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property ImgAdd() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ImgAdd", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property ImgAlert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ImgAlert", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property ImgCopyAdd() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ImgCopyAdd", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property ImgDelete() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ImgDelete", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property ImgModify() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ImgModify", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ProjectKey() As String
            Get
                Return ResourceManager.GetString("ProjectKey", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ProjectName() As String
            Get
                Return ResourceManager.GetString("ProjectName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property r_FloatArrow_Left1_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("r_FloatArrow_Left1_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property r_FloatArrow_Left2_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("r_FloatArrow_Left2_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property r_FloatArrow_Left3_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("r_FloatArrow_Left3_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property r_FloatArrow_Right1_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("r_FloatArrow_Right1_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property r_FloatArrow_Right2_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("r_FloatArrow_Right2_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property r_FloatArrow_Right3_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("r_FloatArrow_Right3_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rAlert_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rAlert_16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rAlert_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rAlert_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rAlert_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rAlert_32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rAlert_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rAlert_48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rAlertConfig_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rAlertConfig_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rAlertFilter_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rAlertFilter_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rAlertSearch_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rAlertSearch_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rAlertView_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rAlertView_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rArrow_48px_Input() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rArrow_48px_Input", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rArrow_48px_Output() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rArrow_48px_Output", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rCancel_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rCancel_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rClose() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rClose", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rCommunication_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rCommunication_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property rCrudeOil_60A() As String
            Get
                Return ResourceManager.GetString("rCrudeOil_60A", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rDelete_16px() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rDelete_16px", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rGauge_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rGauge_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rGaugeAccess_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rGaugeAccess_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rImgAdd_32_32_0() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rImgAdd_32_32_0", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rImgCancel_16_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rImgCancel_16_16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rImgDele_32_32_0() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rImgDele_32_32_0", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rImgExit32_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rImgExit32_32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rImgImport() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rImgImport", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rImgOK_24_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rImgOK_24_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rImgRemoveAll() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rImgRemoveAll", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rImgSave() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rImgSave", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rImgSave_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rImgSave_32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rIn_48_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rIn_48_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rLock_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rLock_32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rLock_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rLock_48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rNothing() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rNothing", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rOK_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rOK_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rOut_48_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rOut_48_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rRang_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rRang_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rRealConfig_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rRealConfig_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rRealConfig_241() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rRealConfig_241", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property rRightDefine() As String
            Get
                Return ResourceManager.GetString("rRightDefine", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rSave_32_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rSave_32_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property rsCheckSetManualValue() As String
            Get
                Return ResourceManager.GetString("rsCheckSetManualValue", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsCheckSystemOK() As String
            Get
                Return ResourceManager.GetString("rsCheckSystemOK", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property RSearch_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RSearch_32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rSetup_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rSetup_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property rsFMTempAlertConfig_InfoText() As String
            Get
                Return ResourceManager.GetString("rsFMTempAlertConfig_InfoText", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsFMTempAlertConfig_LabText1() As String
            Get
                Return ResourceManager.GetString("rsFMTempAlertConfig_LabText1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsGaugeDisableManualValue() As String
            Get
                Return ResourceManager.GetString("rsGaugeDisableManualValue", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsLogGaugeInputManualData() As String
            Get
                Return ResourceManager.GetString("rsLogGaugeInputManualData", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsLogTankInputManualData() As String
            Get
                Return ResourceManager.GetString("rsLogTankInputManualData", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rSmallTankBall_258_178() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rSmallTankBall_258_178", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rSmallTankFuDing_258_178() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rSmallTankFuDing_258_178", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rSmallTankGongDing_258_178() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rSmallTankGongDing_258_178", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rSmallTankWo_258_178() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rSmallTankWo_258_178", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property rsNotAuthenticated() As String
            Get
                Return ResourceManager.GetString("rsNotAuthenticated", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsNotServer() As String
            Get
                Return ResourceManager.GetString("rsNotServer", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsTankDisableManualValue() As String
            Get
                Return ResourceManager.GetString("rsTankDisableManualValue", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rTank_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rTank_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rTankBall_465_320() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rTankBall_465_320", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rTankCalc_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rTankCalc_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rTankFuDing_465_320() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rTankFuDing_465_320", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rTankGongDing_465_320() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rTankGongDing_465_320", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rTankGroup_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rTankGroup_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rTankWo_465_320() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rTankWo_465_320", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rTask_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rTask_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rTimerConfig_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rTimerConfig_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property rUnableCalcBStandardDensityLosted() As String
            Get
                Return ResourceManager.GetString("rUnableCalcBStandardDensityLosted", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rUnableCalcBStandardDensityOutRange() As String
            Get
                Return ResourceManager.GetString("rUnableCalcBStandardDensityOutRange", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rUnableCalcBTemperatureLosted() As String
            Get
                Return ResourceManager.GetString("rUnableCalcBTemperatureLosted", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property rView() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rView", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property sNotMeasureZone() As String
            Get
                Return ResourceManager.GetString("sNotMeasureZone", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property TableView() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TableView", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property TrendView() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TrendView", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
