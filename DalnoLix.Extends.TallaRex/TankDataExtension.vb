Imports System.Runtime.CompilerServices

''' <summary>
''' The tank's unavailable product that the plug-in sends (Data_insertOilBaseRealStock.VOLUMN) and
''' the tank data (DalnoLix.TankMonitor TankData) do not hold: the part of the liquid volume (TOV) that the available
''' product (fAvaiableProduct, as the tank calculator sets it) leaves, in the tank data's volume unit.
''' </summary>
Public Module TankDataExtension
    <Extension()>
    Public Function fDisableProduct(pData As DalnoLix.TankMonitor.TankData) As Decimal
        Return pData.fTOV.GetValueOrDefault(0D) - pData.fAvaiableProduct.GetValueOrDefault(0D)
    End Function
End Module
