Option Strict On
Option Explicit On

Imports System

' The tank-config strings of the LNG module (My.Resources.RSTankConfig), read from RSTankConfig.resx.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module RSTankConfig

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("DalnoLix.TankMonitor.LNG.RSTankConfig", GetType(RSTankConfig).Assembly)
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

        Friend ReadOnly Property rsConfigVolumeTableFailedPre() As String
            Get
                Return ResourceManager.GetString("rsConfigVolumeTableFailedPre", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rsExcelNotInstall() As String
            Get
                Return ResourceManager.GetString("rsExcelNotInstall", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rsExcelRunException() As String
            Get
                Return ResourceManager.GetString("rsExcelRunException", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rsGaugeHaveBeenCreated() As String
            Get
                Return ResourceManager.GetString("rsGaugeHaveBeenCreated", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rsImportVolumeTable() As String
            Get
                Return ResourceManager.GetString("rsImportVolumeTable", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rsImportVolumeTableComplete() As String
            Get
                Return ResourceManager.GetString("rsImportVolumeTableComplete", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rsNeedSelectTankForCreateGauge() As String
            Get
                Return ResourceManager.GetString("rsNeedSelectTankForCreateGauge", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rsNeedSelectedTank() As String
            Get
                Return ResourceManager.GetString("rsNeedSelectedTank", resourceCulture)
            End Get
        End Property

    End Module
End Namespace
