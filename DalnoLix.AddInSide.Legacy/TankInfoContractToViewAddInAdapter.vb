' Wraps a host-supplied ITankInfoContract so code inside the add-in can read one tank's live
' measurements and its configuration through the ITankInfoAddInView view type. Each getter
' forwards a single call to the wrapped contract and returns the result without conversion,
' caching or checks, so every read reaches the contract at call time. The constructor stores the
' contract and, when one is given, ties the contract's lifetime to this object through a
' ContractHandle. getSourceContract hands the raw contract back to other code in the same
' assembly.
Imports System.AddIn.Pipeline
Imports System.AddIn.Contract
Imports DalnoLix.AddView
Imports System.AddIn
Imports DalnoLix.Contract

''' <summary>
''' 把主程序需要注入到AddIn内部的接口 经过这个类转化
''' 然后传入到AddIn中
''' </summary>
Public Class TankInfoContractToViewAddInAdapter
    Inherits ContractBase
    Implements DalnoLix.AddView.ITankInfoAddInView

    ''' <summary>
    ''' The contract that every getter reads from; it is set once in the constructor and never
    ''' replaced, so all values come from this one contract.
    ''' </summary>
    Private _contract As ITankInfoContract
    ''' <summary>
    ''' Held only to keep the contract's lifetime token alive while this adapter is reachable; it is
    ''' never read, but without the field the handle could be collected and would release the
    ''' contract.
    ''' </summary>
    Private _handle As ContractHandle

    Public Sub New(ByVal pContract As ITankInfoContract)
        _contract = pContract
        ' With Nothing, no handle is made and the field stays Nothing; each getter below would
        ' then dereference Nothing, so a live contract is a precondition for any read.
        If Not _contract Is Nothing Then
            _handle = New ContractHandle(_contract)
        End If
    End Sub

    ''' <summary>
    ''' From here on, values such as level, densities and volumes pass through unchanged; this
    ''' adapter does no rounding, unit handling or range checking.
    ''' </summary>
    Public Function getLevel() As Decimal Implements DalnoLix.AddView.ITankDataInfoAddInView.getLevel
        Return _contract.getLevel()
    End Function

    Public Function getObsDensity() As Decimal Implements DalnoLix.AddView.ITankDataInfoAddInView.getObsDensity
        Return _contract.getObsDensity()
    End Function

    Public Function getObsTemperature() As Decimal Implements DalnoLix.AddView.ITankDataInfoAddInView.getObsTemperature
        Return _contract.getObsTemperature()
    End Function

    Public Function getP1() As Decimal Implements DalnoLix.AddView.ITankDataInfoAddInView.getP1
        Return _contract.getP1()
    End Function

    Public Function getP2() As Decimal Implements DalnoLix.AddView.ITankDataInfoAddInView.getP2
        Return _contract.getP2()
    End Function

    Public Function getP3() As Decimal Implements DalnoLix.AddView.ITankDataInfoAddInView.getP3
        Return _contract.getP3()
    End Function

    Public Function getProductName() As String Implements DalnoLix.AddView.ITankDataInfoAddInView.getProductName
        Return _contract.getProductName()
    End Function

    Public Function getRefDensity() As Decimal Implements DalnoLix.AddView.ITankDataInfoAddInView.getRefDensity
        Return _contract.getRefDensity()
    End Function

    Public Function getTemperature() As Decimal Implements DalnoLix.AddView.ITankDataInfoAddInView.getTemperature
        Return _contract.getTemperature()
    End Function

    Public Function getWaterLevel() As Decimal Implements DalnoLix.AddView.ITankDataInfoAddInView.getWaterLevel
        Return _contract.getWaterLevel()
    End Function
    Public Function getTankName() As String Implements DalnoLix.AddView.ITankDataInfoAddInView.getTankName
        Return _contract.getTankName()
    End Function
    ''' <summary>
    ''' Friend access limits unwrapping to this assembly. The contract is returned typed as the
    ''' data-only contract, so a caller sees only its data members unless it casts.
    ''' </summary>
    Friend Function getSourceContract() As ITankDataInfoContract
        Return _contract
    End Function

    Public Function getTankGID() As System.Guid Implements DalnoLix.AddView.ITankDataInfoAddInView.getTankGID
        Return _contract.getTankGID()
    End Function

    Public Function getProductIndex() As Integer Implements DalnoLix.AddView.ITankDataInfoAddInView.getProductIndex
        Return _contract.getProductIndex()
    End Function

    Public Function getTOV() As Decimal Implements DalnoLix.AddView.ITankDataInfoAddInView.getTOV
        Return _contract.getTOV()
    End Function

    Public Function getGOV() As Decimal Implements DalnoLix.AddView.ITankDataInfoAddInView.getGOV
        Return _contract.getGOV()
    End Function

    Public Function getGSV() As Decimal Implements DalnoLix.AddView.ITankDataInfoAddInView.getGSV
        Return _contract.getGSV()
    End Function

    Public Function getNSV() As Decimal Implements DalnoLix.AddView.ITankDataInfoAddInView.getNSV
        Return _contract.getNSV()
    End Function

    Public Function getTGSV() As System.Decimal Implements DalnoLix.AddView.ITankDataInfoAddInView.getTGSV
        Return _contract.getTGSV()
    End Function
    Public Function getWaterVolume() As Decimal Implements DalnoLix.AddView.ITankDataInfoAddInView.getWaterVolume
        Return _contract.getWaterVolume()
    End Function

    Public Function getVCF() As Decimal Implements DalnoLix.AddView.ITankDataInfoAddInView.getVCF
        Return _contract.getVCF()
    End Function

    Public Function getWeightInAir() As Decimal Implements DalnoLix.AddView.ITankDataInfoAddInView.getWeightInAir
        Return _contract.getWeightInAir()
    End Function

    Public Function getWeightInVacuo() As Decimal Implements DalnoLix.AddView.ITankDataInfoAddInView.getWeightInVacuo
        Return _contract.getWeightInVacuo()
    End Function

    Public Function getAvaiableRoom() As Decimal Implements DalnoLix.AddView.ITankDataInfoAddInView.getAvaiableRoom
        Return _contract.getAvaiableRoom()
    End Function

    Public Function getAvaiableProduct() As Decimal Implements DalnoLix.AddView.ITankDataInfoAddInView.getAvaiableProduct
        Return _contract.getAvaiableProduct()
    End Function

    ''' <summary>
    ''' The enum type comes from the shared module and is returned as is, so the add-in side and the
    ''' contract side must both use the same EnumTankWorkState definition.
    ''' </summary>
    Public Function getRunStatus() As DalnoLix.ShareModuleV104.EnumTankWorkState Implements DalnoLix.AddView.ITankDataInfoAddInView.getRunStatus
        Return _contract.getRunStatus()
    End Function

    ''' <summary>
    ''' The timestamp is whatever the contract reports, and nothing here compares it with the local
    ''' clock, so a caller that wants to detect stale readings must check it itself.
    ''' </summary>
    Public Function getUpdateTime() As Date Implements DalnoLix.AddView.ITankDataInfoAddInView.getUpdateTime
        Return _contract.getUpdateTime()
    End Function

    ''' <summary>
    ''' Members from here implement the configuration part of the view (heights, volumes, table
    ''' version, measure type, tank index) and forward to the same contract in the same way as the
    ''' live-data getters.
    ''' </summary>
    Public Function getHeightAll() As Decimal Implements DalnoLix.AddView.ITankConfigInfoAddInView.getHeightAll
        Return _contract.getHeightAll()
    End Function

    Public Function getHeightHSafe() As Decimal Implements DalnoLix.AddView.ITankConfigInfoAddInView.getHeightHSafe
        Return _contract.getHeightHSafe()
    End Function

    Public Function getHeightLSafe() As Decimal Implements DalnoLix.AddView.ITankConfigInfoAddInView.getHeightLSafe
        Return _contract.getHeightLSafe()
    End Function

    Public Function getVolumeAll() As Decimal Implements DalnoLix.AddView.ITankConfigInfoAddInView.getVolumeAll
        Return _contract.getVolumeAll()
    End Function

    Public Function getVolumeHSafe() As Decimal Implements DalnoLix.AddView.ITankConfigInfoAddInView.getVolumeHSafe
        Return _contract.getVolumeHSafe()
    End Function

    Public Function getVolumeLSafe() As Decimal Implements DalnoLix.AddView.ITankConfigInfoAddInView.getVolumeLSafe
        Return _contract.getVolumeLSafe()
    End Function

    Public Function getVolumeZeroLevel() As Decimal Implements DalnoLix.AddView.ITankConfigInfoAddInView.getVolumeZeroLevel
        Return _contract.getVolumeZeroLevel()
    End Function

    ''' <summary>
    ''' The version and measure type arrive as strings and are returned untouched, with no parsing
    ''' or validation.
    ''' </summary>
    Public Function getVolumeTableVersion() As String Implements DalnoLix.AddView.ITankConfigInfoAddInView.getVolumeTableVersion
        Return _contract.getVolumeTableVersion()
    End Function

    Public Function getMeasureType() As String Implements DalnoLix.AddView.ITankConfigInfoAddInView.getMeasureType
        Return _contract.getMeasureType()
    End Function

    Public Function getTankIndex() As Integer Implements DalnoLix.AddView.ITankConfigInfoAddInView.getTankIndex
        Return _contract.getTankIndex()
    End Function

End Class
