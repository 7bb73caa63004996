' Defines the saved-history form of a tank reading. TankHistoryData extends TankData, and its
' DBTable attribute ties it to the TM_Tank_Data_History table. It re-declares the status strings
' and reading-time properties with backing fields of its own, so each one carries DBField and
' property-grid attributes here. A row is built from a live TankData by cloneFromTankData, which
' copies values with copyTo and then stamps fSaveTime with the local time, or duplicated by Clone.
' Its own fSaveTime, fSaveType and fAppGID are exposed through ITankHistoryHostView and, like
' fTankGID, send change notifications; the plain overrides do not.
Imports System.ComponentModel
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.Entity

''' <summary>
''' DBProxy ties each property below that carries a DBField attribute to a column of this table.
''' Because these members are Overrides, a read or write made through a TankData reference still
''' reaches the getter, setter and field declared in this class.
''' </summary>
<Lorvinix.DBProxy.DBArmor.DBTable("TM_Tank_Data_History")> _
Public Class TankHistoryData
    Inherits TankData
    Implements DalnoLix.HostSide.ITankHistoryHostView

    ''' <summary>
    ''' Backing field of fSaveType. It is Protected, so a subclass can read or write it directly,
    ''' and a direct write skips the equality check and the change events in the property setter.
    ''' </summary>
    Protected _fSaveType As EMHistorySaveType

    ''' <summary>
    ''' The status strings for each reading follow. Each setter stores the value as given, with no
    ''' null or length check and no change notification, so a binding that listens for property
    ''' changes is not told when one of these is assigned. Browsable(False) hides a member from a
    ''' PropertyGrid; DisplayName and Category only label and group it there.
    ''' </summary>
    <DisplayName("修正量的状态")>
    <Browsable(False)>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fMassCorrectionStatus As String
        Get
            Return _fMassCorrectionStatus
        End Get
        Set(ByVal value As String)
            _fMassCorrectionStatus = value
        End Set
    End Property
    ''' <summary>
    ''' Each override keeps its own private field, so the value lives in the TankHistoryData part of
    ''' the object, and base-class code can reach it only through the property.
    ''' </summary>
    Private _fMassCorrectionStatus As String

    ''' <summary>
    ''' Grouped under the correction category in a property grid, together with the VCF, DCF and
    ''' float-tray statuses and the DCF and VCF times further down.
    ''' </summary>
    <DisplayName("罐壁温度校正状态")>
    <Category("修正")>
    <Lorvinix.DBProxy.DBArmor.DBField(500)>
    Public Overrides Property fCTShStatus As String
        Get
            Return _fCTShStatus
        End Get
        Set(ByVal value As String)
            _fCTShStatus = value
        End Set
    End Property
    Private _fCTShStatus As String

    <DisplayName("体积修正系数VCF状态")>
    <Category("修正")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fVCFStatus As String
        Get
            Return _fVCFStatus
        End Get
        Set(ByVal value As String)
            _fVCFStatus = value
        End Set
    End Property
    Private _fVCFStatus As String

	''' <summary>
	''' fDCFStatus, like fMassCorrectionStatus, is hidden from the property grid while its
	''' neighbours in the same category stay visible; only the Browsable attribute differs between
	''' them.
	''' </summary>
	<DisplayName("密度修正系数DCF状态")>
	<Category("修正")>
	<Browsable(False)>
	<Lorvinix.DBProxy.DBArmor.DBField(500)>
	Public Overrides Property fDCFStatus As String
		Get
			Return _fDCFStatus
		End Get
		Set(ByVal value As String)
			_fDCFStatus = value
		End Set
	End Property
	Private _fDCFStatus As String

    <DisplayName("浮盘换算体积状态")>
    <Category("修正")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fFloatTrayVolumeStatus As String
        Get
            Return _fFloatTrayVolumeStatus
        End Get
        Set(ByVal value As String)
            _fFloatTrayVolumeStatus = value
        End Set
    End Property
    Private _fFloatTrayVolumeStatus As String

    <DisplayName("浮盘换算重量状态")>
    <Category("修正")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fFloatTrayMassStatus As String
        Get
            Return _fFloatTrayMassStatus
        End Get
        Set(ByVal value As String)
            _fFloatTrayMassStatus = value
        End Set
    End Property
    Private _fFloatTrayMassStatus As String

	''' <summary>
	''' fGaugeStatus has no Category attribute, so a property grid files it under its default
	''' category rather than beside the other statuses.
	''' </summary>
	<DisplayName("仪表状态")>
	<Browsable(False)>
	<Lorvinix.DBProxy.DBArmor.DBField(500)>
	Public Overrides Property fGaugeStatus As String
		Get
			Return _fGaugeStatus
		End Get
		Set(ByVal value As String)
			_fGaugeStatus = value
		End Set
	End Property
	Private _fGaugeStatus As String

    <DisplayName("液位状态")>
    <Category("基础数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fLevelStatus As String
        Get
            Return _fLevelStatus
        End Get
        Set(ByVal value As String)
            _fLevelStatus = value
        End Set
    End Property
    Private _fLevelStatus As String

    <DisplayName("水位状态")>
    <Category("基础数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fWaterStatus As String
        Get
            Return _fWaterStatus
        End Get
        Set(ByVal value As String)
            _fWaterStatus = value
        End Set
    End Property
    Private _fWaterStatus As String

	''' <summary>
	''' The label here is the moisture text without a status suffix, unlike its neighbours. The
	''' misspelt name, like fVapourToLiquidVolumnStatus further down, has to stay as it is, because
	''' Overrides requires the exact name of the base member.
	''' </summary>
	<DisplayName("水份")>
	<Category("基础数据")>
	<Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
	Public Overrides Property fMoistrueStatus As String
		Get
			Return _fMoistrueStatus
		End Get
		Set(ByVal value As String)
			_fMoistrueStatus = value
		End Set
	End Property
	Private _fMoistrueStatus As String

    <DisplayName("水体积状态")>
    <Category("体积计算数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fWaterVolumeStatus As String
        Get
            Return _fWaterVolumeStatus
        End Get
        Set(ByVal value As String)
            _fWaterVolumeStatus = value
        End Set
    End Property
    Private _fWaterVolumeStatus As String

    <DisplayName("产品温度状态")>
    <Category("基础数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fTemperatureStatus As String
        Get
            Return _fTemperatureStatus
        End Get
        Set(ByVal value As String)
            _fTemperatureStatus = value
        End Set
    End Property
    Private _fTemperatureStatus As String

    <DisplayName("气相温度状态")>
    <Category("基础数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fVapourTempStatus As String
        Get
            Return _fVapourTempStatus
        End Get
        Set(ByVal value As String)
            _fVapourTempStatus = value
        End Set
    End Property
    Private _fVapourTempStatus As String

	''' <summary>
	''' Both vapour-mass statuses sit in the weight-calculation category but are hidden from the
	''' grid, while the two weight statuses in the same category further down stay visible.
	''' </summary>
	<DisplayName("空气中气相重量状态")>
	<Category("重量计算数据")>
	<Browsable(False)>
	<Lorvinix.DBProxy.DBArmor.DBField(500)>
	Public Overrides Property fVapourMassInAirStatus As String
		Get
			Return _fVapourMassInAirStatus
		End Get
		Set(ByVal value As String)
			_fVapourMassInAirStatus = value
		End Set
	End Property
	Private _fVapourMassInAirStatus As String

	<DisplayName("真空中气相重量状态")>
	<Category("重量计算数据")>
	<Browsable(False)>
	<Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
	Public Overrides Property fVapourMassStatus As String
		Get
			Return _fVapourMassStatus
		End Get
		Set(ByVal value As String)
			_fVapourMassStatus = value
		End Set
	End Property
	Private _fVapourMassStatus As String

    <DisplayName("罐测量密度状态")>
    <Category("基础数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fMeasureDensityStatus As String
        Get
            Return _fMeasureDensityStatus
        End Get
        Set(ByVal value As String)
            _fMeasureDensityStatus = value
        End Set
    End Property
    Private _fMeasureDensityStatus As String

    <DisplayName("视密度状态")>
    <Category("基础数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fObsDensityStatus As String
        Get
            Return _fObsDensityStatus
        End Get
        Set(ByVal value As String)
            _fObsDensityStatus = value
        End Set
    End Property
    Private _fObsDensityStatus As String

    <DisplayName("标准密度状态")>
    <Category("基础数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fRefDensityStatus As String
        Get
            Return _fRefDensityStatus
        End Get
        Set(ByVal value As String)
            _fRefDensityStatus = value
        End Set
    End Property
    Private _fRefDensityStatus As String

    ''' <summary>
    ''' The TOV, GOV, GTOV, GSV, NSV and TGSV statuses share the volume-calculation category. Each
    ''' is a separate column, and assigning one never changes another.
    ''' </summary>
    <DisplayName("TOV状态")>
    <Category("体积计算数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fTOVStatus As String
        Get
            Return _fTOVStatus
        End Get
        Set(ByVal value As String)
            _fTOVStatus = value
        End Set
    End Property
    Private _fTOVStatus As String

    <DisplayName("GOV状态")>
    <Category("体积计算数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fGOVStatus As String
        Get
            Return _fGOVStatus
        End Get
        Set(ByVal value As String)
            _fGOVStatus = value
        End Set
    End Property
    Private _fGOVStatus As String

    <DisplayName("GTOV状态")>
    <Category("体积计算数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fGTOVStatus As String
        Get
            Return _fGTOVStatus
        End Get
        Set(ByVal value As String)
            _fGTOVStatus = value
        End Set
    End Property
    Private _fGTOVStatus As String

    <DisplayName("GSV状态")>
    <Category("体积计算数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fGSVStatus As String
        Get
            Return _fGSVStatus
        End Get
        Set(ByVal value As String)
            _fGSVStatus = value
        End Set
    End Property
    Private _fGSVStatus As String

    <DisplayName("NSV状态")>
    <Category("体积计算数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fNSVStatus As String
        Get
            Return _fNSVStatus
        End Get
        Set(ByVal value As String)
            _fNSVStatus = value
        End Set
    End Property
    Private _fNSVStatus As String

    <DisplayName("TGSV状态")>
    <Category("体积计算数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fTGSVStatus As String
        Get
            Return _fTGSVStatus
        End Get
        Set(ByVal value As String)
            _fTGSVStatus = value
        End Set
    End Property
    Private _fTGSVStatus As String

    <DisplayName("空气中重量状态")>
    <Category("重量计算数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fWeightInAirStatus As String
        Get
            Return _fWeightInAirStatus
        End Get
        Set(ByVal value As String)
            _fWeightInAirStatus = value
        End Set
    End Property
    Private _fWeightInAirStatus As String

    <DisplayName("真空中重量状态")>
    <Category("重量计算数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fTotalWeightStatus As String
        Get
            Return _fTotalWeightStatus
        End Get
        Set(ByVal value As String)
            _fTotalWeightStatus = value
        End Set
    End Property
    Private _fTotalWeightStatus As String

    <DisplayName("罐底压力状态")>
    <Category("基础数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fP1Status As String
        Get
            Return _fP1Status
        End Get
        Set(ByVal value As String)
            _fP1Status = value
        End Set
    End Property
    Private _fP1Status As String

    <DisplayName("P2状态")>
    <Category("基础数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fP2Status As String
        Get
            Return _fP2Status
        End Get
        Set(ByVal value As String)
            _fP2Status = value
        End Set
    End Property
    Private _fP2Status As String

    <DisplayName("气相压力状态")>
    <Category("基础数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fVapourPresStatus As String
        Get
            Return _fVapourPresStatus
        End Get
        Set(ByVal value As String)
            _fVapourPresStatus = value
        End Set
    End Property
    Private _fVapourPresStatus As String

    <DisplayName("气相转液相体积状态")>
    <Category("体积计算数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fVapourToLiquidVolumnStatus As String
        Get
            Return _fVapourToLiquidVolumnStatus
        End Get
        Set(ByVal value As String)
            _fVapourToLiquidVolumnStatus = value
        End Set
    End Property
    Private _fVapourToLiquidVolumnStatus As String

    <DisplayName("静压修正体积状态")>
    <Category("体积计算数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fHYCorrectionVolStatus As String
        Get
            Return _fHYCorrectionVolStatus
        End Get
        Set(ByVal value As String)
            _fHYCorrectionVolStatus = value
        End Set
    End Property
    Private _fHYCorrectionVolStatus As String

    ''' <summary>
    ''' From here down to fMYStatus every status carries Browsable(False), so none of them appears
    ''' in a property grid, yet each one still has its DBField(500) attribute and so remains a
    ''' mapped column.
    ''' </summary>
    <DisplayName("可用产品状态")>
    <Category("基础数据")>
    <Browsable(False)>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fAvaiableProductStatus As String
        Get
            Return _fAvaiableProductStatus
        End Get
        Set(ByVal value As String)
            _fAvaiableProductStatus = value
        End Set
    End Property
    Private _fAvaiableProductStatus As String

    <DisplayName("可用容量状态")>
    <Category("基础数据")>
    <Browsable(False)>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fAvaiableRoomStatus As String
        Get
            Return _fAvaiableRoomStatus
        End Get
        Set(ByVal value As String)
            _fAvaiableRoomStatus = value
        End Set
    End Property
    Private _fAvaiableRoomStatus As String

    <DisplayName("环境温度状态")>
    <Category("基础数据")>
    <Browsable(False)>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fTambientTempStatus As String
        Get
            Return _fTambientTempStatus
        End Get
        Set(ByVal value As String)
            _fTambientTempStatus = value
        End Set
    End Property
    Private _fTambientTempStatus As String

	<DisplayName("体积流速状态")>
	<Category("基础数据")>
	<Browsable(False)>
	<Lorvinix.DBProxy.DBArmor.DBField(500)>
	Public Overrides Property fVolumeFlowStatus As String
		Get
			Return _fVolumeFlowStatus
		End Get
		Set(ByVal value As String)
			_fVolumeFlowStatus = value
		End Set
	End Property
	Private _fVolumeFlowStatus As String

	<DisplayName("液位流速状态")>
	<Category("基础数据")>
	<Browsable(False)>
	<Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
	Public Overrides Property fLevelFlowStatus As String
		Get
			Return _fLevelFlowStatus
		End Get
		Set(ByVal value As String)
			_fLevelFlowStatus = value
		End Set
	End Property
	Private _fLevelFlowStatus As String

	<DisplayName("重量流速状态")>
	<Category("基础数据")>
	<Browsable(False)>
	<Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
	Public Overrides Property fWeightFlowStatus As String
		Get
			Return _fWeightFlowStatus
		End Get
		Set(ByVal value As String)
			_fWeightFlowStatus = value
		End Set
	End Property
	Private _fWeightFlowStatus As String

    <DisplayName("浮子状态")>
    <Category("基础数据")>
    <Browsable(False)>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fDobberStatus As String
        Get
            Return _fDobberStatus
        End Get
        Set(ByVal value As String)
            _fDobberStatus = value
        End Set
    End Property
    Private _fDobberStatus As String

    <DisplayName("视温度状态")>
    <Category("基础数据")>
    <Browsable(False)>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fObsTemperatureStatus As String
        Get
            Return _fObsTemperatureStatus
        End Get
        Set(ByVal value As String)
            _fObsTemperatureStatus = value
        End Set
    End Property
    Private _fObsTemperatureStatus As String

    <DisplayName("罐壁温度状态")>
    <Category("基础数据")>
    <Browsable(False)>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fTrefShellStatus As String
        Get
            Return _fTrefShellStatus
        End Get
        Set(ByVal value As String)
            _fTrefShellStatus = value
        End Set
    End Property
    Private _fTrefShellStatus As String

    <DisplayName("HIMS密度状态")>
    <Category("基础数据")>
    <Browsable(False)>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fHIMSDensityStatus As String
        Get
            Return _fHIMSDensityStatus
        End Get
        Set(ByVal value As String)
            _fHIMSDensityStatus = value
        End Set
    End Property
    Private _fHIMSDensityStatus As String

    <DisplayName("伺服密度状态")>
    <Category("基础数据")>
    <Browsable(False)>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fServoDensityStatus As String
        Get
            Return _fServoDensityStatus
        End Get
        Set(ByVal value As String)
            _fServoDensityStatus = value
        End Set
    End Property
    Private _fServoDensityStatus As String

    <DisplayName("热膨胀系数状态")>
    <Category("基础数据")>
    <Browsable(False)>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fTCStatus As String
        Get
            Return _fTCStatus
        End Get
        Set(ByVal value As String)
            _fTCStatus = value
        End Set
    End Property
    Private _fTCStatus As String

    ''' <summary>
    ''' fTimeToFillEmptyStatus is the only member filed under the flow category; the volume, level
    ''' and weight flow statuses above sit under basic data instead.
    ''' </summary>
    <DisplayName("作业剩余预测时间状态")>
    <Category("流速")>
    <Browsable(False)>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fTimeToFillEmptyStatus As String
        Get
            Return _fTimeToFillEmptyStatus
        End Get
        Set(ByVal value As String)
            _fTimeToFillEmptyStatus = value
        End Set
    End Property
    Private _fTimeToFillEmptyStatus As String

    <DisplayName("标准温度状态")>
    <Category("基础数据")>
    <Browsable(False)>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fTrefStatus As String
        Get
            Return _fTrefStatus
        End Get
        Set(ByVal value As String)
            _fTrefStatus = value
        End Set
    End Property
    Private _fTrefStatus As String

    <DisplayName("P7状态")>
    <Category("基础数据")>
    <Browsable(False)>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fP7Status As String
        Get
            Return _fP7Status
        End Get
        Set(ByVal value As String)
            _fP7Status = value
        End Set
    End Property
    Private _fP7Status As String

    <DisplayName("CE状态")>
    <Category("基础数据")>
    <Browsable(False)>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fCEStatus As String
        Get
            Return _fCEStatus
        End Get
        Set(ByVal value As String)
            _fCEStatus = value
        End Set
    End Property
    Private _fCEStatus As String

    <DisplayName("MY状态")>
    <Category("基础数据")>
    <Browsable(False)>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute(500)>
    Public Overrides Property fMYStatus As String
        Get
            Return _fMYStatus
        End Get
        Set(ByVal value As String)
            _fMYStatus = value
        End Set
    End Property
    Private _fMYStatus As String

    ''' <summary>
    ''' The reading times follow. Nullable(Of Date) lets a row hold Nothing where no time was
    ''' recorded for a reading. Like the status strings, these setters store the value without any
    ''' notification.
    ''' </summary>
    <DisplayName("密度修正系数(DCF)时间")>
    <Category("修正")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute>
    Public Overrides Property fDCFTime As System.Nullable(Of Date)
        Get
            Return _fDCFTime
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _fDCFTime = value
        End Set
    End Property
    Private _fDCFTime As System.Nullable(Of Date)

    <DisplayName("体积修正系数(VCF)时间")>
    <Category("修正")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute>
    Public Overrides Property fVCFTime As System.Nullable(Of Date)
        Get
            Return _fVCFTime
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _fVCFTime = value
        End Set
    End Property
    Private _fVCFTime As System.Nullable(Of Date)

    ''' <summary>
    ''' fWaterLevelTime, fTemperatureTime and fLevelTime are the only times that also carry
    ''' ExportData, each marked with the emString kind and an OPC tag name: WaterLevelTime,
    ''' ProductTemperatureTime and LevelTime. The string passed to the DBField attribute here, and
    ''' on fLevelTime, repeats the property's own name, while the other times pass no argument.
    ''' </summary>
    <DisplayName("水位采集时间")>
    <Category("基础数据")>
    <DalnoLix.Entity.ExportData("水位采集时间", DalnoLix.Entity.EMExportDataAttribute.emString, mOPCTagName:="WaterLevelTime")>
    <Lorvinix.DBProxy.DBArmor.DBField("fWaterLevelTime")>
    Public Overrides Property fWaterLevelTime As System.Nullable(Of Date)
        Get
            Return _fWaterLevelTime
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _fWaterLevelTime = value
        End Set
    End Property
    Private _fWaterLevelTime As System.Nullable(Of Date)

    <DisplayName("HIMS密度时间")>
    <Category("基础数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute>
    Public Overrides Property fHIMSDensityTime As System.Nullable(Of Date)
        Get
            Return _fHIMSDensityTime
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _fHIMSDensityTime = value
        End Set
    End Property
    Private _fHIMSDensityTime As System.Nullable(Of Date)

    <DisplayName("测量密度时间")>
    <Category("基础数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute>
    Public Overrides Property fMeasureDensityTime As System.Nullable(Of Date)
        Get
            Return _fMeasureDensityTime
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _fMeasureDensityTime = value
        End Set
    End Property
    Private _fMeasureDensityTime As System.Nullable(Of Date)

    <DisplayName("标准密度时间")>
    <Category("基础数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute>
    Public Overrides Property fRefDensityTime As System.Nullable(Of Date)
        Get
            Return _fRefDensityTime
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _fRefDensityTime = value
        End Set
    End Property
    Private _fRefDensityTime As System.Nullable(Of Date)

    <DisplayName("罐底压力更新时间")>
    <Category("基础数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute>
    Public Overrides Property fP1Time As System.Nullable(Of Date)
        Get
            Return _fP1Time
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _fP1Time = value
        End Set
    End Property
    Private _fP1Time As System.Nullable(Of Date)

	<DisplayName("P2更新时间")>
	<Category("基础数据")>
	<Lorvinix.DBProxy.DBArmor.DBFieldAttribute>
	Public Overrides Property fP2Time As System.Nullable(Of Date)
		Get
			Return _fP2Time
		End Get
		Set(ByVal value As System.Nullable(Of Date))
			_fP2Time = value
		End Set
	End Property
	Private _fP2Time As System.Nullable(Of Date)

    ''' <summary>
    ''' The label names the vapour-pressure time while the member is fP3Time; the name must stay as
    ''' declared for the override to match the base property.
    ''' </summary>
    <DisplayName("气相压力时间")>
    <Category("基础数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute>
    Public Overrides Property fP3Time As System.Nullable(Of Date)
		Get
            Return _fP3Time
		End Get
        Set(ByVal value As System.Nullable(Of Date))
			_fP3Time = value
		End Set
	End Property
    Private _fP3Time As System.Nullable(Of Date)

    <DisplayName("视温度时间")>
    <Category("基础数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute>
    Public Overrides Property fObsTemperatureTime As System.Nullable(Of Date)
        Get
            Return _fObsTemperatureTime
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _fObsTemperatureTime = value
        End Set
    End Property
    Private _fObsTemperatureTime As System.Nullable(Of Date)

    <DisplayName("罐壁温度时间")>
    <Category("基础数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute>
    Public Overrides Property fTrefShellTime As System.Nullable(Of Date)
        Get
            Return _fTrefShellTime
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _fTrefShellTime = value
        End Set
    End Property
    Private _fTrefShellTime As System.Nullable(Of Date)

    <DisplayName("产品温度采集时间")>
    <Category("基础数据")>
    <DalnoLix.Entity.ExportData("产品温度采集时间", DalnoLix.Entity.EMExportDataAttribute.emString, mOPCTagName:="ProductTemperatureTime")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute>
    Public Overrides Property fTemperatureTime As System.Nullable(Of Date)
        Get
            Return _fTemperatureTime
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _fTemperatureTime = value
        End Set
    End Property
    Private _fTemperatureTime As System.Nullable(Of Date)

    <DisplayName("环境温度时间")>
    <Category("基础数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute>
    Public Overrides Property fTambientTime As System.Nullable(Of Date)
        Get
            Return _fTambientTime
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _fTambientTime = value
        End Set
    End Property
    Private _fTambientTime As System.Nullable(Of Date)

    <DisplayName("气相温度时间")>
    <Category("基础数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute>
    Public Overrides Property fVapourTempTime As System.Nullable(Of Date)
        Get
            Return _fVapourTempTime
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _fVapourTempTime = value
        End Set
    End Property
    Private _fVapourTempTime As System.Nullable(Of Date)

    <DisplayName("液位采集时间")>
    <Category("基础数据")>
    <DalnoLix.Entity.ExportData("液位采集时间", DalnoLix.Entity.EMExportDataAttribute.emString, mOPCTagName:="LevelTime")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute("fLevelTime")>
    Public Overrides Property fLevelTime As System.Nullable(Of Date)
        Get
            Return _fLevelTime
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _fLevelTime = value
        End Set
    End Property
    Private _fLevelTime As System.Nullable(Of Date)

    <DisplayName("伺服测量时间")>
    <Category("基础数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute>
    Public Overrides Property fServoMeasureTime As System.Nullable(Of Date)
        Get
            Return _fServoMeasureTime
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _fServoMeasureTime = value
        End Set
    End Property
    Private _fServoMeasureTime As System.Nullable(Of Date)

    <DisplayName("视密度时间")>
    <Category("基础数据")>
    <Lorvinix.DBProxy.DBArmor.DBFieldAttribute>
    Public Overrides Property fObsDensityTime As System.Nullable(Of Date)
        Get
            Return _fObsDensityTime
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _fObsDensityTime = value
        End Set
    End Property
    Private _fObsDensityTime As System.Nullable(Of Date)

    ''' <summary>
    ''' Unlike the overrides above, the setter writes the inherited _fTankGID field and calls
    ''' sendPropertyChanging and sendPropertyChanged. It does this on every assignment, even when
    ''' the Guid is unchanged. The DBStatistics attribute tags the column with
    ''' EMSelectStatistics.GROUP and the name StatisticsTo for DBProxy's statistics selection.
    ''' </summary>
    <DisplayName("Tank关联GID")>
    <Browsable(False)>
	<Lorvinix.DBProxy.DBArmor.DBFieldAttribute()>
	<Lorvinix.DBProxy.DBArmor.DBStatisticsAttribute(Lorvinix.DBProxy.EMSelectStatistics.GROUP, "StatisticsTo")>
	Public Overrides Property fTankGID As Guid
		Get
			Return _fTankGID
		End Get
		Set(ByVal value As Guid)
			' Changing is sent before the field is written and Changed after it, so a handler of
			' the first notice that reads the property still gets the old value.
			Me.sendPropertyChanging()
			_fTankGID = value
			Me.sendPropertyChanged("fTankGID")
		End Set
	End Property
	''' <summary>
	''' The save time of this history row. cloneFromTankData fills it with Date.Now. The DB field
	''' attribute is given again here: an override does not carry its base property's attribute.
	''' </summary>
	<Lorvinix.DBProxy.DBArmor.DBFieldAttribute()>
	Public Overrides Property fSaveTime() As DateTime Implements DalnoLix.HostSide.ITankHistoryHostView.fSaveTime
		Get
			Return _fSaveTime
		End Get
		Set(ByVal value As DateTime)
			' The Equals guard means that assigning the same instant again sends no notifications.
			' DateTime.Equals compares ticks only, so a value with equal ticks but a different
			' Kind counts as equal, and its Kind is then not stored.
			If Not _fSaveTime.Equals(value) Then
				Me.sendPropertyChanging()
				_fSaveTime = value
				Me.sendPropertyChanged("fSaveTime")
			End If
        End Set
    End Property

	''' <summary>
	''' Holds the row's EMHistorySaveType. cloneFromTankData does not assign it itself; unless
	''' copyTo or the caller does, it keeps the enum's zero value.
	''' </summary>
	<Lorvinix.DBProxy.DBArmor.DBFieldAttribute()>
	Public Overridable Property fSaveType As EMHistorySaveType Implements DalnoLix.HostSide.ITankHistoryHostView.fSaveType
		Get
			Return _fSaveType
		End Get
		Set(ByVal value As EMHistorySaveType)
			' Enum Equals compares the underlying values, so reassigning the current save type
			' sends no events and leaves the field as it was.
			If Not _fSaveType.Equals(value) Then
				Me.sendPropertyChanging()
				_fSaveType = value
				Me.sendPropertyChanged("fSaveType")
			End If
		End Set
	End Property
    ''' <summary>
    ''' Backing field of fAppGID, Protected like _fSaveType. A Guid field that is never set holds
    ''' Guid.Empty.
    ''' </summary>
    Protected _AppGID As Guid
	<Lorvinix.DBProxy.DBArmor.DBFieldAttribute()>
	Public Overridable Property fAppGID As Guid Implements DalnoLix.HostSide.ITankHistoryHostView.fAppGID
		Get
			Return _AppGID
		End Get
		Set(ByVal value As Guid)
			' As with fSaveType, only a different Guid is stored and announced; Guid equality
			' compares all sixteen bytes by value.
			If Not _AppGID.Equals(value) Then
				Me.sendPropertyChanging()
				_AppGID = value
				Me.sendPropertyChanged("fAppGID")
			End If
		End Set
	End Property

    ''' <summary>
    ''' Builds a history row from a live reading. The copy runs first and the stamp second, so the
    ''' new fSaveTime replaces any save time that copyTo brought over. Date.Now gives the local
    ''' clock time, with Kind Local.
    ''' </summary>
    Public Shared Function cloneFromTankData(ByVal pTankData As TankData) As TankHistoryData
        Dim lTankHisData As New TankHistoryData
        ' Calling copyTo on a Nothing pTankData throws a NullReferenceException, so no row is
        ' returned for a missing reading. The True argument is passed to copyTo as given.
        pTankData.copyTo(lTankHisData, True)
        lTankHisData.fSaveTime = Date.Now
        Return lTankHisData
    End Function
    ''' <summary>
    ''' Duplicates this history row into a new TankHistoryData, using the copyTo overload that takes
    ''' a Type and passing this class. Unlike cloneFromTankData, it does not restamp fSaveTime, so
    ''' the copy keeps whatever save time copyTo carries over. The override returns Object, so
    ''' callers must cast the result back.
    ''' </summary>
    Public Overrides Function Clone() As Object
		Dim lThis As New TankHistoryData
		Me.copyTo(lThis, GetType(TankHistoryData))
		Return lThis
	End Function

	''' <summary>
	''' Both cloneFromTankData and Clone create their rows through this parameterless constructor,
	''' so every instance they return has its base built with the argument False.
	''' </summary>
	Public Sub New()
		MyBase.New(False)
	End Sub
End Class
