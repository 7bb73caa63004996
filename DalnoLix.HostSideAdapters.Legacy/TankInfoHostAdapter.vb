' Wraps a host-side tank data view as ITankInfoContract so it can be passed to add-ins through the
' System.AddIn pipeline. TankInfoHostAdapter.viewToContractAdapter is the entry point: it maps
' Nothing to Nothing and otherwise builds a TankInfoViewToContractHostAdapter around the view.
' That adapter derives from ContractBase, which supplies the IContract lifetime handling. It
' answers each contract getter by calling the same-named method on the wrapped view at call time,
' so callers get the view's current values rather than a snapshot.
Option Strict On
Imports System.AddIn.Pipeline
Imports DalnoLix.Contract
Imports DalnoLixHostView
Imports Lorvinix.ShareModuleV103
Imports DalnoLix.ShareModuleV104

Public Class TankInfoHostAdapter
    ''' <summary>
    ''' Use this rather than the constructor when the view may be Nothing, because the constructor
    ''' stores whatever it gets and a Nothing view would fail only at the first getter call.
    ''' </summary>
    Friend Shared Function viewToContractAdapter(pView As ITankInfoHostView) As ITankInfoContract
        If pView Is Nothing Then
            Return Nothing
        Else
            Return New TankInfoViewToContractHostAdapter(pView)
        End If
    End Function
    Friend Shared Function contractToviewAdapter(pView As ITankInfoContract) As ITankInfoHostView
        Return Nothing
    End Function
End Class
Public Class TankInfoViewToContractHostAdapter
    Inherits ContractBase
    Implements ITankInfoContract

    ''' <summary>
    ''' Set once in the constructor and never replaced, so every getter reads from the same view for
    ''' the adapter's lifetime.
    ''' </summary>
    Private _view As ITankInfoHostView
    Public Sub New(pView As ITankInfoHostView)
        ' Initialises ContractBase, which tracks the lifetime tokens the add-in side acquires on
        ' this contract.
        MyBase.New()
        _view = pView
    End Sub
    Public Function getAvaiableProduct() As Decimal Implements ITankInfoContract.getAvaiableProduct
        ' Decimal values are returned exactly as the view gives them, with no rounding or unit
        ' conversion in this adapter, so precision and units are the view's.
        Return _view.getAvaiableProduct
    End Function

    Public Function getAvaiableRoom() As Decimal Implements ITankInfoContract.getAvaiableRoom
        Return _view.getAvaiableRoom
    End Function

    Public Function getGOV() As Decimal Implements ITankInfoContract.getGOV
        Return _view.getGOV
    End Function

    Public Function getGSV() As Decimal Implements ITankInfoContract.getGSV
        Return _view.getGSV
    End Function

    Public Function getLevel() As Decimal Implements ITankInfoContract.getLevel
        Return _view.getLevel
    End Function

    Public Function getNSV() As Decimal Implements ITankInfoContract.getNSV
        Return _view.getNSV
    End Function

    Public Function getObsDensity() As Decimal Implements ITankInfoContract.getObsDensity
        Return _view.getObsDensity
    End Function

    Public Function getObsTemperature() As Decimal Implements ITankInfoContract.getObsTemperature
        Return _view.getObsTemperature
    End Function

    Public Function getP1() As Decimal Implements ITankInfoContract.getP1
        Return _view.getP1
    End Function

    Public Function getP2() As Decimal Implements ITankInfoContract.getP2
        Return _view.getP2
    End Function

    Public Function getP3() As Decimal Implements ITankInfoContract.getP3
        Return _view.getP3
    End Function

    ''' <summary>
    ''' Index and name are read from the view by separate calls, and nothing here checks that they
    ''' describe the same product.
    ''' </summary>
    Public Function getProductIndex() As Integer Implements ITankInfoContract.getProductIndex
        Return _view.getProductIndex
    End Function

    Public Function getProductName() As String Implements ITankInfoContract.getProductName
        Return _view.getProductName
    End Function

    Public Function getRefDensity() As Decimal Implements ITankInfoContract.getRefDensity
        Return _view.getRefDensity
    End Function

    ''' <summary>
    ''' The enum value is passed through unchanged, so the view and the contract must share the same
    ''' EnumTankWorkState type.
    ''' </summary>
    Public Function getRunStatus() As EnumTankWorkState Implements ITankInfoContract.getRunStatus
        Return _view.getRunStatus
    End Function

    Public Function getTemperature() As Decimal Implements ITankInfoContract.getTemperature
        Return _view.getTemperature
    End Function

    Public Function getTGSV() As Decimal Implements ITankInfoContract.getTGSV
        Return _view.getTGSV
    End Function

    Public Function getTOV() As Decimal Implements ITankInfoContract.getTOV
        Return _view.getTOV
    End Function

    ''' <summary>
    ''' The Date is whatever the view reports, and no time zone conversion is applied here.
    ''' </summary>
    Public Function getUpdateTime() As Date Implements ITankInfoContract.getUpdateTime
        Return _view.getUpdateTime
    End Function

    Public Function getVCF() As Decimal Implements ITankInfoContract.getVCF
        Return _view.getVCF
    End Function

    Public Function getWaterLevel() As Decimal Implements ITankInfoContract.getWaterLevel
        Return _view.getWaterLevel
    End Function

    Public Function getWaterVolume() As Decimal Implements ITankInfoContract.getWaterVolume
        Return _view.getWaterVolume
    End Function

    Public Function getWeightInAir() As Decimal Implements ITankInfoContract.getWeightInAir
        Return _view.getWeightInAir
    End Function

    Public Function getWeightInVacuo() As Decimal Implements ITankInfoContract.getWeightInVacuo
        Return _view.getWeightInVacuo
    End Function
    ''' <summary>
    ''' Friend and not on the contract, so only host-side code in this assembly can recover the
    ''' wrapped view. Returning ITankInfoHostView as ITankDataInfoHostView compiles under Option
    ''' Strict On, so the former must derive from the latter.
    ''' </summary>
    Friend Function getSourceView() As ITankDataInfoHostView
        Return _view
    End Function

    ''' <summary>
    ''' The height and volume limits that follow are forwarded one by one, and no relation between
    ''' them, such as low below high, is enforced here.
    ''' </summary>
    Public Function getHeightAll() As Decimal Implements ITankInfoContract.getHeightAll
        Return _view.getHeightAll
    End Function

    Public Function getHeightHSafe() As Decimal Implements ITankInfoContract.getHeightHSafe
        Return _view.getHeightHSafe
    End Function

    Public Function getHeightLSafe() As Decimal Implements ITankInfoContract.getHeightLSafe
        Return _view.getHeightLSafe
    End Function

    Public Function getVolumeAll() As Decimal Implements ITankInfoContract.getVolumeAll
        Return _view.getVolumeAll
    End Function

    Public Function getVolumeHSafe() As Decimal Implements ITankInfoContract.getVolumeHSafe
        Return _view.getVolumeHSafe
    End Function

    Public Function getVolumeLSafe() As Decimal Implements ITankInfoContract.getVolumeLSafe
        Return _view.getVolumeLSafe
    End Function

    Public Function getVolumeZeroLevel() As Decimal Implements ITankInfoContract.getVolumeZeroLevel
        Return _view.getVolumeZeroLevel
    End Function

    Public Function getTankName() As String Implements ITankInfoContract.getTankName
        Return _view.getTankName
    End Function

    ''' <summary>
    ''' Guid is a value type, so the caller receives its own copy of the identifier.
    ''' </summary>
    Public Function getTankGID() As Guid Implements ITankInfoContract.getTankGID
        Return _view.getTankGID
    End Function

    Public Function getVolumeTableVersion() As String Implements ITankInfoContract.getVolumeTableVersion
        Return _view.getVolumeTableVersion
    End Function

    Public Function getMeasureType() As String Implements ITankInfoContract.getMeasureType
        Return _view.getMeasureType
    End Function

    Public Function getTankIndex() As Integer Implements ITankInfoContract.getTankIndex
        Return _view.getTankIndex
    End Function
End Class
