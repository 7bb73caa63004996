Option Strict On
Option Explicit On

Imports System

' The LNG module's resources (My.Resources): strings, images and its rights, read from Resources.resx.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("DalnoLix.TankMonitor.LNG.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property GongDing_465x320_NoneBackground() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GongDing_465x320_NoneBackground", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rAlert_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rAlert_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rIn_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rIn_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rIn_48_2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rIn_48_2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rOut_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rOut_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rOut_48_2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rOut_48_2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property r_FloatArrow_Left1_24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("r_FloatArrow_Left1_24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property r_FloatArrow_Left2_24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("r_FloatArrow_Left2_24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property r_FloatArrow_Left3_24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("r_FloatArrow_Left3_24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property r_FloatArrow_Right1_24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("r_FloatArrow_Right1_24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property r_FloatArrow_Right2_24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("r_FloatArrow_Right2_24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property r_FloatArrow_Right3_24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("r_FloatArrow_Right3_24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ProjectName() As String
            Get
                Return ResourceManager.GetString("ProjectName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rNeedLoginToAccess() As String
            Get
                Return ResourceManager.GetString("rNeedLoginToAccess", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rsConfrimWhenHaveChanged() As String
            Get
                Return ResourceManager.GetString("rsConfrimWhenHaveChanged", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rsHeightCannotRepeat() As String
            Get
                Return ResourceManager.GetString("rsHeightCannotRepeat", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rsImportVolumeTableException() As String
            Get
                Return ResourceManager.GetString("rsImportVolumeTableException", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rsSaveVolumeTableError() As String
            Get
                Return ResourceManager.GetString("rsSaveVolumeTableError", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rsSaveVolumetable() As String
            Get
                Return ResourceManager.GetString("rsSaveVolumetable", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rsSaveVolumetableComplete() As String
            Get
                Return ResourceManager.GetString("rsSaveVolumetableComplete", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rAddGaugeFmt3() As String
            Get
                Return ResourceManager.GetString("rAddGaugeFmt3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rAlarmGauge() As String
            Get
                Return ResourceManager.GetString("rAlarmGauge", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rLTDGauge() As String
            Get
                Return ResourceManager.GetString("rLTDGauge", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rCommConfigInvalid() As String
            Get
                Return ResourceManager.GetString("rCommConfigInvalid", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rUnableCreateCommProtocolObject() As String
            Get
                Return ResourceManager.GetString("rUnableCreateCommProtocolObject", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rCommNotSupportProtocolFmt2() As String
            Get
                Return ResourceManager.GetString("rCommNotSupportProtocolFmt2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rErrAddGauge() As String
            Get
                Return ResourceManager.GetString("rErrAddGauge", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rErrCreateCommProtocol() As String
            Get
                Return ResourceManager.GetString("rErrCreateCommProtocol", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rNeedConfigCommModule() As String
            Get
                Return ResourceManager.GetString("rNeedConfigCommModule", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rNotSupportCommMedia() As String
            Get
                Return ResourceManager.GetString("rNotSupportCommMedia", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rNotSupportGPUUsingUDP() As String
            Get
                Return ResourceManager.GetString("rNotSupportGPUUsingUDP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rsConfirmTryAgain() As String
            Get
                Return ResourceManager.GetString("rsConfirmTryAgain", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rsEmptyOrSpace() As String
            Get
                Return ResourceManager.GetString("rsEmptyOrSpace", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rsFail() As String
            Get
                Return ResourceManager.GetString("rsFail", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rsRestart() As String
            Get
                Return ResourceManager.GetString("rsRestart", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rRightDefine() As String
            Get
                Return ResourceManager.GetString("rRightDefine", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rLTDProfileTemperatureDeviation() As String
            Get
                Return ResourceManager.GetString("rLTDProfileTemperatureDeviation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rLTDProfileDensityDeviation() As String
            Get
                Return ResourceManager.GetString("rLTDProfileDensityDeviation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rNoLTDGauge() As String
            Get
                Return ResourceManager.GetString("rNoLTDGauge", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rLTDDeviceCommands() As String
            Get
                Return ResourceManager.GetString("rLTDDeviceCommands", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rLTDRaiseProbe() As String
            Get
                Return ResourceManager.GetString("rLTDRaiseProbe", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rLTDLowerProbe() As String
            Get
                Return ResourceManager.GetString("rLTDLowerProbe", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rLTDStopProbe() As String
            Get
                Return ResourceManager.GetString("rLTDStopProbe", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rLTDAutoMode() As String
            Get
                Return ResourceManager.GetString("rLTDAutoMode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rLTDCalibrateMode() As String
            Get
                Return ResourceManager.GetString("rLTDCalibrateMode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rLTDManualMode() As String
            Get
                Return ResourceManager.GetString("rLTDManualMode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rLTDReadProfile() As String
            Get
                Return ResourceManager.GetString("rLTDReadProfile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rLTDTopScan() As String
            Get
                Return ResourceManager.GetString("rLTDTopScan", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rClose() As String
            Get
                Return ResourceManager.GetString("rClose", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rsConfirmContinue() As String
            Get
                Return ResourceManager.GetString("rsConfirmContinue", resourceCulture)
            End Get
        End Property

    End Module
End Namespace
