' Host-side adapters for a System.AddIn pipeline. They let host objects for products, tank
' history, the tank farm and right management cross the isolation boundary as contracts, and let
' incoming product and tank-config contracts be used as host views. Each ViewToContract class
' derives from ContractBase, holds one host view and forwards every contract member to it. Each
' ContractToView class holds one contract plus a ContractHandle and forwards view members back to
' that contract. The static exchange classes pick between the two: Nothing stays Nothing, a
' same-AppDomain instance of the exact opposite adapter type is unwrapped to the object it holds,
' and anything else is wrapped anew. The tank farm adapter passes such converters as delegates, so
' lists and single results are adapted element by element as they cross.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Runtime.Remoting
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.Contract
Imports DalnoLix.HostView
Imports System.AddIn.Contract
Imports System.AddIn.Pipeline
Imports Lorvinix.ShareModuleV200
Imports DevComponents.DotNetBar
Imports System.Windows.Forms

''' <summary>
''' 产品实体对象的Host端适配器，将内部数据转化为出口契约；用于HostView主动调用
''' </summary>
Public Class ProductViewToContractHostAdapter
    Inherits ContractBase
    Implements IProductContract

    ''' <summary>
    ''' The host-side product object; every contract property reads and writes it directly, so a
    ''' change made through the contract lands on this instance and the adapter keeps no state of
    ''' its own.
    ''' </summary>
    Dim _view As IProductEntity

    ''' <summary>
    ''' Stores pView as given; ProductHostExchange.viewToContractAdapter returns Nothing before
    ''' reaching here, so a Nothing view can only come from other callers and would make every
    ''' property throw NullReferenceException on first use.
    ''' </summary>
    Public Sub New(ByVal pView As IProductEntity)
        _view = pView
    End Sub

    ''' <summary>
    ''' Lets ProductHostExchange.contractToViewAdapter hand back the original view when this adapter
    ''' returns to the host in the same AppDomain, instead of stacking a
    ''' ProductContractToViewHostAdapter on top of it.
    ''' </summary>
    Friend Function getSourceView() As IProductEntity
        Return _view
    End Function

    ''' <summary>
    ''' The contract carries fMol as Double while the view holds Decimal: reading widens the Decimal
    ''' to Double, and writing narrows the Double back to Decimal, which throws OverflowException
    ''' for NaN, infinity or values beyond the Decimal range. fTR below goes through the same two
    ''' conversions.
    ''' </summary>
    Public Property fMol As Double Implements IProductContract.fMol
        Get
            Return _view.fMol
        End Get
        Set(value As Double)
            _view.fMol = value
        End Set
    End Property

    Public Property fProductGID As Guid Implements IProductContract.fProductGID
        Get
            Return _view.fProductGID
        End Get
        Set(value As Guid)
            _view.fProductGID = value
        End Set
    End Property

    Public Property fProductIndex As Integer Implements IProductContract.fProductIndex
        Get
            Return _view.fProductIndex
        End Get
        Set(value As Integer)
            _view.fProductIndex = value
        End Set
    End Property

    Public Property fShowColor As String Implements IProductContract.fShowColor
        Get
            Return _view.fShowColor
        End Get
        Set(value As String)
            _view.fShowColor = value
        End Set
    End Property

    Public Property fTR As Double Implements IProductContract.fTR
        Get
            Return _view.fTR
        End Get
        Set(value As Double)
            _view.fTR = value
        End Set
    End Property

    Public Property fUseMolCalcVapour As Boolean Implements IProductContract.fUseMolCalcVapour
        Get
            Return _view.fUseMolCalcVapour
        End Get
        Set(value As Boolean)
            _view.fUseMolCalcVapour = value
        End Set
    End Property

    Public Property GoodsDescibe As String Implements IProductContract.GoodsDescibe
        Get
            Return _view.GoodsDescibe
        End Get
        Set(value As String)
            _view.GoodsDescibe = value
        End Set
    End Property

    Public Property GoodsID As String Implements IProductContract.GoodsID
        Get
            Return _view.GoodsID
        End Get
        Set(value As String)
            _view.GoodsID = value
        End Set
    End Property

    Public Property GoodsSmallKind As String Implements IProductContract.GoodsSmallKind
        Get
            Return _view.GoodsSmallKind
        End Get
        Set(value As String)
            _view.GoodsSmallKind = value
        End Set
    End Property

    Public Property GoodsStandard As String Implements IProductContract.GoodsStandard
        Get
            Return _view.GoodsStandard
        End Get
        Set(value As String)
            _view.GoodsStandard = value
        End Set
    End Property

    ''' <summary>
    ''' The contract exposes GoodsType as Integer while the view uses EnumProductClass; the setter
    ''' converts without any range check, so a value such as 99 is stored as-is even if no enum
    ''' member has that value.
    ''' </summary>
    Public Property GoodsType As Integer Implements IProductContract.GoodsType
        Get
            Return _view.GoodsType
        End Get
        Set(value As Integer)
            _view.GoodsType = value
        End Set
    End Property

    ''' <summary>
    ''' Same Integer-to-enum crossing as GoodsType, here against the view's StatusEnum.
    ''' </summary>
    Public Property State As Integer Implements IProductContract.State
        Get
            Return _view.State
        End Get
        Set(value As Integer)
            _view.State = value
        End Set
    End Property
End Class


''' <summary>
''' 产品实体对象的Host端适配器，将出口契约转化为Host端视图
''' </summary>
Public Class ProductContractToViewHostAdapter
    Implements IProductEntity

    ''' <summary>
    ''' The contract being viewed; it can be a proxy to an object in another AppDomain, so each
    ''' property access below can be a cross-boundary call.
    ''' </summary>
    Dim _contract As IProductContract

    ''' <summary>
    ''' Never read after construction; it exists so that the ContractHandle holds a lifetime token
    ''' on _contract, keeping the contract from being released while this view adapter is alive.
    ''' </summary>
    Dim _handle As ContractHandle


    ''' <summary>
    ''' The handle is created as soon as _contract is set, so the token is held before any property
    ''' is used; ProductHostExchange returns Nothing for a Nothing contract before this constructor
    ''' is reached.
    ''' </summary>
    Public Sub New(ByVal pContract As IProductContract)
        _contract = pContract
        _handle = New ContractHandle(_contract)
    End Sub

    ''' <summary>
    ''' Returns the wrapped contract so ProductHostExchange.viewToContractAdapter can unwrap this
    ''' adapter rather than wrap it again in a ProductViewToContractHostAdapter.
    ''' </summary>
    Friend Function getSourceContract() As IProductContract
        Return _contract
    End Function


    ''' <summary>
    ''' Mirror of the Double/Decimal split. Getting converts the contract's Double to Decimal, which
    ''' throws OverflowException for NaN, infinity or out-of-range values. Setting widens Decimal to
    ''' Double, so a value with more significant digits than a Double keeps comes back rounded on
    ''' the next read.
    ''' </summary>
    Public Property fMol As Decimal Implements IProductEntity.fMol
        Get
            Return _contract.fMol
        End Get
        Set(value As Decimal)
            _contract.fMol = value
        End Set
    End Property

    Public Property fProductGID As Guid Implements IProductEntity.fProductGID
        Get
            Return _contract.fProductGID
        End Get
        Set(value As Guid)
            _contract.fProductGID = value
        End Set
    End Property

    Public Property fProductIndex As Integer Implements IProductEntity.fProductIndex
        Get
            Return _contract.fProductIndex
        End Get
        Set(value As Integer)
            _contract.fProductIndex = value
        End Set
    End Property

    Public Property fShowColor As String Implements IProductEntity.fShowColor
        Get
            Return _contract.fShowColor
        End Get
        Set(value As String)
            _contract.fShowColor = value
        End Set
    End Property

    ''' <summary>
    ''' Same Decimal-over-Double crossing as fMol, with the same overflow and rounding behaviour.
    ''' </summary>
    Public Property fTR As Decimal Implements IProductEntity.fTR
        Get
            Return _contract.fTR
        End Get
        Set(value As Decimal)
            _contract.fTR = value
        End Set
    End Property

    Public Property fUseMolCalcVapour As Boolean Implements IProductEntity.fUseMolCalcVapour
        Get
            Return _contract.fUseMolCalcVapour
        End Get
        Set(value As Boolean)
            _contract.fUseMolCalcVapour = value
        End Set
    End Property

    Public Property GoodsDescibe As String Implements IProductEntity.GoodsDescibe
        Get
            Return _contract.GoodsDescibe
        End Get
        Set(value As String)
            _contract.GoodsDescibe = value
        End Set
    End Property

    Public Property GoodsID As String Implements IProductEntity.GoodsID
        Get
            Return _contract.GoodsID
        End Get
        Set(value As String)
            _contract.GoodsID = value
        End Set
    End Property

    Public Property GoodsSmallKind As String Implements IProductEntity.GoodsSmallKind
        Get
            Return _contract.GoodsSmallKind
        End Get
        Set(value As String)
            _contract.GoodsSmallKind = value
        End Set
    End Property

    Public Property GoodsStandard As String Implements IProductEntity.GoodsStandard
        Get
            Return _contract.GoodsStandard
        End Get
        Set(value As String)
            _contract.GoodsStandard = value
        End Set
    End Property

    ''' <summary>
    ''' 产品大类
    ''' </summary>
    Public Property GoodsType As EnumProductClass Implements IProductEntity.GoodsType
        Get
            ' The contract stores an Integer; it is converted to EnumProductClass without checking
            ' that a member with that value exists, and the setter passes the enum's numeric value
            ' back.
            Return _contract.GoodsType
        End Get
        Set(value As EnumProductClass)
            _contract.GoodsType = value
        End Set
    End Property

    Public Property State As StatusEnum Implements IProductEntity.State
        Get
            ' Same Integer/enum crossing as GoodsType, using StatusEnum.
            Return _contract.State
        End Get
        Set(value As StatusEnum)
            _contract.State = value
        End Set
    End Property
End Class


''' <summary>
''' 产品实体对象类型转换器
''' </summary>
Public Class ProductHostExchange

    ''' <summary>
    ''' 内部对象转换为出口对象的方法
    ''' </summary>
    Friend Shared Function contractToViewAdapter(ByVal pContract As IProductContract) As IProductEntity

        ' Nothing maps to Nothing in both directions, so an absent product stays absent instead of
        ' becoming an adapter around a null.
        If (pContract Is Nothing) Then
            Return Nothing
        ElseIf Not RemotingServices.IsObjectOutOfAppDomain(pContract) AndAlso pContract.GetType.Equals(GetType(ProductViewToContractHostAdapter)) Then
            ' A contract that is really a local ProductViewToContractHostAdapter was built on this
            ' side from a host view; returning that view avoids a view-over-contract-over-view
            ' chain. The AppDomain test keeps the cast and unwrap to real local instances, and the
            ' exact-type Equals means a subclass of the adapter is wrapped rather than unwrapped.
            Return DirectCast(pContract, ProductViewToContractHostAdapter).getSourceView()
        Else
            ' Any other contract, such as one from another AppDomain, gets a fresh view adapter,
            ' so two calls with the same contract yield two distinct adapter objects.
            Return New ProductContractToViewHostAdapter(pContract)
        End If

    End Function

    ''' <summary>
    ''' 出口对象转换为内部对象的方法
    ''' </summary>
    Friend Shared Function viewToContractAdapter(ByVal pView As IProductEntity) As IProductContract

        ' Same three-way choice as contractToViewAdapter, in the opposite direction: Nothing gives
        ' Nothing, a local ProductContractToViewHostAdapter is unwrapped to its original contract,
        ' and any other view is wrapped.
        If (pView Is Nothing) Then
            Return Nothing
        ElseIf Not RemotingServices.IsObjectOutOfAppDomain(pView) AndAlso pView.GetType.Equals(GetType(ProductContractToViewHostAdapter)) Then
            Return DirectCast(pView, ProductContractToViewHostAdapter).getSourceContract()
        Else
            ' A new ProductViewToContractHostAdapter is created per call; identity of the returned
            ' contract is not preserved across calls for the same view.
            Return New ProductViewToContractHostAdapter(pView)
        End If

    End Function

End Class

''' <summary>
''' Exposes a host tank history record as ITankHistoryContract by forwarding each property to the
''' held view; most measurement values are Nullable(Of Decimal) and pass through unchanged, Nothing
''' included.
''' </summary>
Public Class TankHistoryViewToContractHostAdapter
    Inherits ContractBase
    Implements ITankHistoryContract

    ''' <summary>
    ''' The wrapped history record; all reads and writes go straight to it.
    ''' </summary>
    Dim _view As ITankHistoryHostView

    Public Sub New(ByVal pView As ITankHistoryHostView)
        _view = pView
    End Sub

    ''' <summary>
    ''' Returns the original view so a converter can unwrap this adapter when it comes back into the
    ''' host in the same AppDomain.
    ''' </summary>
    Friend Function getSourceView() As ITankHistoryHostView
        Return _view
    End Function

    Public Property fAppGID As Guid Implements ITankHistoryContract.fAppGID
        Get
            Return _view.fAppGID
        End Get
        Set(value As Guid)
            _view.fAppGID = value
        End Set
    End Property

    Public Property fGTOV As Nullable(Of Decimal) Implements ITankHistoryContract.fGTOV
        Get
            Return _view.fGTOV
        End Get
        Set(value As Nullable(Of Decimal))
            _view.fGTOV = value
        End Set
    End Property

    Public Property fHYCorrectionVol As Nullable(Of Decimal) Implements ITankHistoryContract.fHYCorrectionVol
        Get
            Return _view.fHYCorrectionVol
        End Get
        Set(value As Nullable(Of Decimal))
            _view.fHYCorrectionVol = value
        End Set
    End Property

    Public Property fMoistrue As Nullable(Of Decimal) Implements ITankHistoryContract.fMoistrue
        Get
            Return _view.fMoistrue
        End Get
        Set(value As Nullable(Of Decimal))
            _view.fMoistrue = value
        End Set
    End Property

    ''' <summary>
    ''' A plain Date rather than a nullable value, so unlike most fields here it cannot signal a
    ''' missing reading; Nothing assigned to it becomes the default Date. mUpdateTime behaves the
    ''' same way.
    ''' </summary>
    Public Property fSaveTime As Date Implements ITankHistoryContract.fSaveTime
        Get
            Return _view.fSaveTime
        End Get
        Set(value As Date)
            _view.fSaveTime = value
        End Set
    End Property

    Public Property fSaveType As Integer Implements ITankHistoryContract.fSaveType
        Get
            Return _view.fSaveType
        End Get
        Set(value As Integer)
            _view.fSaveType = value
        End Set
    End Property

    Public Property fTambient As Nullable(Of Decimal) Implements ITankHistoryContract.fTambient
        Get
            Return _view.fTambient
        End Get
        Set(value As Nullable(Of Decimal))
            _view.fTambient = value
        End Set
    End Property

    Public Property fUserData1 As String Implements ITankHistoryContract.fUserData1
        Get
            Return _view.fUserData1
        End Get
        Set(value As String)
            _view.fUserData1 = value
        End Set
    End Property

    Public Property fUserData2 As String Implements ITankHistoryContract.fUserData2
        Get
            Return _view.fUserData2
        End Get
        Set(value As String)
            _view.fUserData2 = value
        End Set
    End Property

    Public Property fUserData3 As String Implements ITankHistoryContract.fUserData3
        Get
            Return _view.fUserData3
        End Get
        Set(value As String)
            _view.fUserData3 = value
        End Set
    End Property

    Public Property fVapourTem As Nullable(Of Decimal) Implements ITankHistoryContract.fVapourTem
        Get
            Return _view.fVapourTem
        End Get
        Set(value As Nullable(Of Decimal))
            _view.fVapourTem = value
        End Set
    End Property

    Public Property mAvaiableProduct As Nullable(Of Decimal) Implements ITankHistoryContract.mAvaiableProduct
        Get
            Return _view.mAvaiableProduct
        End Get
        Set(value As Nullable(Of Decimal))
            _view.mAvaiableProduct = value
        End Set
    End Property

    Public Property mAvaiableRoom As Nullable(Of Decimal) Implements ITankHistoryContract.mAvaiableRoom
        Get
            Return _view.mAvaiableRoom
        End Get
        Set(value As Nullable(Of Decimal))
            _view.mAvaiableRoom = value
        End Set
    End Property

    ''' <summary>
    ''' The contract's mGOV maps to the view's fGOV, not to a member named mGOV; renaming either
    ''' side must keep this pairing.
    ''' </summary>
    Public Property mGOV As Nullable(Of Decimal) Implements ITankHistoryContract.mGOV
        Get
            Return _view.fGOV
        End Get
        Set(value As Nullable(Of Decimal))
            _view.fGOV = value
        End Set
    End Property

    ''' <summary>
    ''' Likewise, the contract's mGSV reads and writes the view's fGSV.
    ''' </summary>
    Public Property mGSV As Nullable(Of Decimal) Implements ITankHistoryContract.mGSV
        Get
            Return _view.fGSV
        End Get
        Set(value As Nullable(Of Decimal))
            _view.fGSV = value
        End Set
    End Property

    Public Property mLevel As Nullable(Of Decimal) Implements ITankHistoryContract.mLevel
        Get
            Return _view.mLevel
        End Get
        Set(value As Nullable(Of Decimal))
            _view.mLevel = value
        End Set
    End Property

    Public Property mNSV As Nullable(Of Decimal) Implements ITankHistoryContract.mNSV
        Get
            Return _view.mNSV
        End Get
        Set(value As Nullable(Of Decimal))
            _view.mNSV = value
        End Set
    End Property

    Public Property mObsDensity As Nullable(Of Decimal) Implements ITankHistoryContract.mObsDensity
        Get
            Return _view.mObsDensity
        End Get
        Set(value As Nullable(Of Decimal))
            _view.mObsDensity = value
        End Set
    End Property


    Public Property mObsTemperature As Nullable(Of Decimal) Implements ITankHistoryContract.mObsTemperature
        Get
            Return _view.mObsTemperature
        End Get
        Set(value As Nullable(Of Decimal))
            _view.mObsTemperature = value
        End Set
    End Property

    Public Property mP1 As Nullable(Of Decimal) Implements ITankHistoryContract.mP1
        Get
            Return _view.mP1
        End Get
        Set(value As Nullable(Of Decimal))
            _view.mP1 = value
        End Set
    End Property

    Public Property mP2 As Nullable(Of Decimal) Implements ITankHistoryContract.mP2
        Get
            Return _view.mP2
        End Get
        Set(value As Nullable(Of Decimal))
            _view.mP2 = value
        End Set
    End Property

    Public Property mP3 As Nullable(Of Decimal) Implements ITankHistoryContract.mP3
        Get
            Return _view.mP3
        End Get
        Set(value As Nullable(Of Decimal))
            _view.mP3 = value
        End Set
    End Property

    ''' <summary>
    ''' mProductIndex and mRunStatus are plain Integers on both sides, so they cross with no
    ''' conversion.
    ''' </summary>
    Public Property mProductIndex As Integer Implements ITankHistoryContract.mProductIndex
        Get
            Return _view.mProductIndex
        End Get
        Set(value As Integer)
            _view.mProductIndex = value
        End Set
    End Property

    Public Property mProductName As String Implements ITankHistoryContract.mProductName
        Get
            Return _view.mProductName
        End Get
        Set(value As String)
            _view.mProductName = value
        End Set
    End Property

    Public Property mRefDensity As Nullable(Of Decimal) Implements ITankHistoryContract.mRefDensity
        Get
            Return _view.mRefDensity
        End Get
        Set(value As Nullable(Of Decimal))
            _view.mRefDensity = value
        End Set
    End Property

    Public Property mRunStatus As Integer Implements ITankHistoryContract.mRunStatus
        Get
            Return _view.mRunStatus
        End Get
        Set(value As Integer)
            _view.mRunStatus = value
        End Set
    End Property


    Public Property mTankGID As Guid Implements ITankHistoryContract.mTankGID
        Get
            Return _view.mTankGID
        End Get
        Set(value As Guid)
            _view.mTankGID = value
        End Set
    End Property

    Public Property mTankName As String Implements ITankHistoryContract.mTankName
        Get
            Return _view.mTankName
        End Get
        Set(value As String)
            _view.mTankName = value
        End Set
    End Property

    Public Property mTemperature As Nullable(Of Decimal) Implements ITankHistoryContract.mTemperature
        Get
            Return _view.mTemperature
        End Get
        Set(value As Nullable(Of Decimal))
            _view.mTemperature = value
        End Set
    End Property

    Public Property mTGSV As Nullable(Of Decimal) Implements ITankHistoryContract.mTGSV
        Get
            Return _view.mTGSV
        End Get
        Set(value As Nullable(Of Decimal))
            _view.mTGSV = value
        End Set
    End Property

    Public Property mTOV As Nullable(Of Decimal) Implements ITankHistoryContract.mTOV
        Get
            Return _view.mTOV
        End Get
        Set(value As Nullable(Of Decimal))
            _view.mTOV = value
        End Set
    End Property

    Public Property mUpdateTime As Date Implements ITankHistoryContract.mUpdateTime
        Get
            Return _view.mUpdateTime
        End Get
        Set(value As Date)
            _view.mUpdateTime = value
        End Set
    End Property

    Public Property mVCF As Nullable(Of Decimal) Implements ITankHistoryContract.mVCF
        Get
            Return _view.mVCF
        End Get
        Set(value As Nullable(Of Decimal))
            _view.mVCF = value
        End Set
    End Property

    Public Property mWaterLevel As Nullable(Of Decimal) Implements ITankHistoryContract.mWaterLevel
        Get
            Return _view.mWaterLevel
        End Get
        Set(value As Nullable(Of Decimal))
            _view.mWaterLevel = value
        End Set
    End Property

    Public Property mWaterVolume As Nullable(Of Decimal) Implements ITankHistoryContract.mWaterVolume
        Get
            Return _view.mWaterVolume
        End Get
        Set(value As Nullable(Of Decimal))
            _view.mWaterVolume = value
        End Set
    End Property

    Public Property mWeightInAir As Nullable(Of Decimal) Implements ITankHistoryContract.mWeightInAir
        Get
            Return _view.mWeightInAir
        End Get
        Set(value As Nullable(Of Decimal))
            _view.mWeightInAir = value
        End Set
    End Property

    Public Property mWeightInVacuo As Nullable(Of Decimal) Implements ITankHistoryContract.mWeightInVacuo
        Get
            Return _view.mWeightInVacuo
        End Get
        Set(value As Nullable(Of Decimal))
            _view.mWeightInVacuo = value
        End Set
    End Property
End Class


''' <summary>
''' 罐组Host端视图类型转Host端契约类型的适配器
''' </summary>
Public Class HostTankFarmViewToContractHostAdapter
    Inherits ContractBase
    Implements IHostTankFarmContract

    ''' <summary>
    ''' The host tank farm service; every contract call is forwarded to it, and results are
    ''' converted to contract types on the way out.
    ''' </summary>
    Dim _view As IHostTankFarmHostView

    ''' <summary>
    ''' Stores pView as given; every member dereferences it, so it must not be Nothing.
    ''' </summary>
    Public Sub New(ByVal pView As IHostTankFarmHostView)
        _view = pView
    End Sub

    ''' <summary>
    ''' Returns the wrapped tank farm view for code that unwraps this adapter when it is handed back
    ''' within the host's AppDomain.
    ''' </summary>
    Friend Function getSourceView() As IHostTankFarmHostView
        Return _view
    End Function

#Region " 共用数据 "
    ''' <summary>
    ''' Returns a list contract over the view's tank data list. Items read through it are converted
    ''' with viewToContractAdapter, and items written back into it are converted with
    ''' contractToViewAdapter, so both sides see their own element type.
    ''' </summary>
    Public Function getTankDataList() As System.AddIn.Contract.IListContract(Of DalnoLix.Contract.ITankDataInfoContract) Implements IHostTankFarmContract.getTankDataList
        Return CollectionAdapters.ToIListContract(Of ITankDataInfoHostView, ITankDataInfoContract)(_view.getTankDataList(), _
                                                                                                 AddressOf TankDataInfoHostExchange.viewToContractAdapter, _
                                                                                                 AddressOf TankDataInfoHostExchange.contractToViewAdapter)

    End Function

    ''' <summary>
    ''' Same list adaptation for tank configurations, using TankConfigInfoHostAdapter below. A
    ''' config contract handed back that was built here from a host view is unwrapped to that view,
    ''' not double-wrapped.
    ''' </summary>
    Public Function getTankConfigList() As System.AddIn.Contract.IListContract(Of DalnoLix.Contract.ITankConfigInfoContract) Implements IHostTankFarmContract.getTankConfigList
        Return CollectionAdapters.ToIListContract(Of ITankConfigInfoHostView, ITankConfigInfoContract)(_view.getTankConfigList(), _
                                                                                                 AddressOf TankConfigInfoHostAdapter.viewToContractAdapter, _
                                                                                                 AddressOf TankConfigInfoHostAdapter.contractToViewAdapter)
    End Function

    ''' <summary>
    ''' Same pattern for tank info via TankInfoHostAdapter; the converter spelled
    ''' contractToviewAdapter differs only in letter case, which VB treats as the same name.
    ''' </summary>
    Public Function getTankInfoList() As System.AddIn.Contract.IListContract(Of DalnoLix.Contract.ITankInfoContract) Implements IHostTankFarmContract.getTankInfoList
        Return CollectionAdapters.ToIListContract(Of ITankInfoHostView, ITankInfoContract)(_view.getTankInfoList(), _
                                                                                                 AddressOf TankInfoHostAdapter.viewToContractAdapter, _
                                                                                                 AddressOf TankInfoHostAdapter.contractToviewAdapter)
    End Function

    ''' <summary>
    ''' The view's lookup result goes through TankInfoHostAdapter.viewToContractAdapter, so the
    ''' add-in receives an ITankInfoContract rather than the host view itself.
    ''' </summary>
    Public Function getTankInfoByGID(pObjectGID As System.Guid) As DalnoLix.Contract.ITankInfoContract Implements IHostTankFarmContract.getTankInfoByGID
        Return TankInfoHostAdapter.viewToContractAdapter(_view.getTankInfoByGID(pObjectGID))
    End Function

    ''' <summary>
    ''' Same conversion as getTankInfoByGID, applied to the view's getNewTankByGID result.
    ''' </summary>
    Public Function getNewTankByGID(pObjectGID As System.Guid) As DalnoLix.Contract.ITankInfoContract Implements IHostTankFarmContract.getNewTankByGID
        Return TankInfoHostAdapter.viewToContractAdapter(_view.getNewTankByGID(pObjectGID))
    End Function

#End Region

#Region " 保存历史数据 "

    ''' <summary>
    ''' Forwards the save request unchanged; the Guid and strings are serializable values, so they
    ''' need no adapter to cross the boundary.
    ''' </summary>
    Public Sub saveHistoryDataForApp(pAppGID As System.Guid, pUserData1 As String, pUserData2 As String, pUserData3 As String) Implements IHostTankFarmContract.saveHistoryDataForApp
        _view.saveHistoryDataForApp(pAppGID, pUserData1, pUserData2, pUserData3)
    End Sub

#End Region

#Region " 历史数据 "

    Public Function getHistoryList(pAppGID As System.Guid, pTankGIDList As System.Collections.Generic.List(Of System.Guid), pBeginTime As Date, pEndTime As Date) As SuccessFailResult(Of System.AddIn.Contract.IListContract(Of DalnoLix.Contract.ITankHistoryContract)) Implements IHostTankFarmContract.getHistoryList
        ' The view returns a result object whose mValue holds the matching history records for the
        ' app, tanks and time range.
        Dim historylist = _view.getHistoryList(pAppGID, pTankGIDList, pBeginTime, pEndTime)

        ' The view's result is turned into the contract's SuccessFailResult type by its own
        ' toSuccessFailResult, with the adapted list as the new value. mValue is wrapped into a
        ' list contract, converted per element through the TankHistoryHostExchange delegates,
        ' before that call runs, whatever outcome the view reported.
        Return historylist.toSuccessFailResult(Of IListContract(Of ITankHistoryContract))(CollectionAdapters.ToIListContract(Of ITankHistoryHostView, ITankHistoryContract)(historylist.mValue, _
                                                                                                                    AddressOf TankHistoryHostExchange.viewToContractAdapter, _
                                                                                                                    AddressOf TankHistoryHostExchange.contractToViewAdapter))
    End Function

#End Region

End Class


''' <summary>
''' Exposes the host's right manager as IRightManagerContract; every member forwards to the held
''' IRightManager and returns its result as is.
''' </summary>
Public Class RightManagerViewToContractHostAdapter
    Inherits ContractBase
    Implements IRightManagerContract

    ''' <summary>
    ''' The host right manager that answers every permission query and control update.
    ''' </summary>
    Dim _view As IRightManager

    Public Sub New(ByVal pView As IRightManager)
        _view = pView
    End Sub

    Friend Function getSourceView() As IRightManager
        Return _view
    End Function

#Region " 权限相关 "

    ''' <summary>
    ''' The XML string and module name go to the view untouched; the SuccessFailResult it returns is
    ''' the same type on both sides, so nothing is wrapped.
    ''' </summary>
    Public Function addModulRightDefine(pXMLString As String, pModuleName As String) As SuccessFailResult Implements IRightManagerContract.addModulRightDefine
        Return _view.addModulRightDefine(pXMLString, pModuleName)
    End Function

    ''' <summary>
    ''' Returns the view's decision for pRightKey directly, with no caching here.
    ''' </summary>
    Public Function checkPurview(pRightKey As String) As Boolean Implements IRightManagerContract.checkPurview
        Return _view.checkPurview(pRightKey)
    End Function

    ''' <summary>
    ''' Two overloads share one contract member: this one takes a DotNetBar ButtonItem, the next a
    ''' Windows Forms Control, and VB chooses by the argument's compile-time type. The control
    ''' object itself is handed over, and pIgnoreEnableState is always passed explicitly, so the
    ''' view's own default for it never applies.
    ''' </summary>
    Public Sub setControlEnable(pControl As DevComponents.DotNetBar.ButtonItem, Optional pIgnoreEnableState As Boolean = False) Implements IRightManagerContract.setControlEnable
        _view.setControlEnable(pControl, pIgnoreEnableState)
    End Sub

    Public Sub setControlEnable(pControl As System.Windows.Forms.Control, Optional pIgnoreEnableState As Boolean = False) Implements IRightManagerContract.setControlEnable
        _view.setControlEnable(pControl, pIgnoreEnableState)
    End Sub


#End Region

End Class

''' <summary>
''' 罐配置信息对象类型转换器
''' </summary>
Public Class TankConfigInfoHostAdapter
#Region "转换器"

    ''' <summary>
    ''' 内部对象转换为出口对象的方法
    ''' </summary>
    Friend Shared Function contractToViewAdapter(ByVal pContract As ITankConfigInfoContract) As ITankConfigInfoHostView

        ' Nothing maps to Nothing so an absent configuration stays absent on the host side.
        If (pContract Is Nothing) Then
            Return Nothing
        ElseIf Not RemotingServices.IsObjectOutOfAppDomain(pContract) AndAlso pContract.GetType.Equals(GetType(TankConfigInfoViewToContractHostAdapter)) Then
            ' A contract that is a local TankConfigInfoViewToContractHostAdapter came from a host
            ' view, so that view is returned instead of a second wrapper; the AppDomain check
            ' limits this to real in-domain instances of exactly that type.
            Return DirectCast(pContract, TankConfigInfoViewToContractHostAdapter).getSourceView()
        Else
            ' Any other contract, including one from another AppDomain, gets a new
            ' TankConfigInfoContractToViewHostAdapter on each call.
            Return New TankConfigInfoContractToViewHostAdapter(pContract)
        End If

    End Function

    ''' <summary>
    ''' 出口对象转换为内部对象的方法
    ''' </summary>
    Friend Shared Function viewToContractAdapter(ByVal pView As ITankConfigInfoHostView) As ITankConfigInfoContract

        ' Same null rule as contractToViewAdapter: a Nothing view yields a Nothing contract.
        If (pView Is Nothing) Then
            Return Nothing
        ElseIf Not RemotingServices.IsObjectOutOfAppDomain(pView) AndAlso pView.GetType.Equals(GetType(TankConfigInfoContractToViewHostAdapter)) Then
            ' A local TankConfigInfoContractToViewHostAdapter already wraps a contract, so that
            ' contract is returned rather than wrapping the view a second time.
            Return DirectCast(pView, TankConfigInfoContractToViewHostAdapter).getSourceContract()
        Else
            ' Any other view is wrapped in a new TankConfigInfoViewToContractHostAdapter, which
            ' the getTankConfigList list contract uses for each item it hands out.
            Return New TankConfigInfoViewToContractHostAdapter(pView)
        End If

    End Function

#End Region

End Class
