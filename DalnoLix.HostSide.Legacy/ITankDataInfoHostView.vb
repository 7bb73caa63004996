' Exposes one tank's latest measured and computed readings as read-only getters, from levels,
' temperatures, densities and pressures through volumes, available room and product, weights, run
' state and the time of the reading.
Imports DalnoLix.ShareModuleV104
    ''' <summary>
    ''' Interface for host to display
    ''' </summary>
Public Interface ITankDataInfoHostView

    'Gauge Value
    Function getTankGID() As System.Guid
    Function getTankName() As String
    Function getProductName() As String
    Function getProductIndex() As Integer

    Function getLevel() As Decimal
    Function getWaterLevel() As Decimal

    Function getTemperature() As Decimal
    Function getObsTemperature() As Decimal

    Function getObsDensity() As Decimal
    Function getRefDensity() As Decimal
    Function getP1() As Decimal
    Function getP2() As Decimal
    Function getP3() As Decimal
    Function getTOV() As Decimal

    ''' <summary>
    ''' Volumes and factors share the Decimal type of the raw readings above.
    ''' </summary>
    Function getWaterVolume() As Decimal
    Function getGOV() As Decimal
    Function getVCF() As Decimal
    Function getGSV() As Decimal
    Function getNSV() As Decimal
    Function getTGSV() As Decimal

    Function getAvaiableRoom() As Decimal
    Function getAvaiableProduct() As Decimal

    Function getWeightInAir() As Decimal
    Function getWeightInVacuo() As Decimal

    Function getRunStatus() As EnumTankWorkState

    ''' <summary>
    ''' The update time lets callers judge how fresh the other values are.
    ''' </summary>
    Function getUpdateTime() As DateTime

End Interface
