' Lets host code and add-in pipeline contracts exchange tank data, including objects that live in
' another application domain. TankTaskDataHostExchange chooses the direction of each conversion.
' If it recognises a local adapter, it unwraps it; otherwise it wraps the object in a new adapter.
' TankSnapeDataContractToViewHostAdapter shows a contract to host code as a view, and
' TankSnapeDataViewToContractHostAdapter shows a host view to the add-in side as a contract. Both
' forward property gets and sets straight to the object they wrap and keep no copy of the data,
' except gross weight on the view side. Each also exposes the object it wraps through a Friend
' getter, so a converter can unwrap it again.
Imports DalnoLix.Contract

''' <summary>
''' Holds only Shared converters, and the two functions undo each other. A local view sent through
''' viewToContractAdapter and then back through contractToViewAdapter comes out as the same object,
''' not as a second wrapper.
''' </summary>
Public Class TankTaskDataHostExchange

    ''' <summary>
    ''' Nothing maps to Nothing. Example: wrapping view V with viewToContractAdapter gives a
    ''' TankTaskDataViewToContractHostAdapter A, and passing A here returns V itself, so round trips
    ''' never stack adapters. Any other contract gets a fresh TankTaskDataContractToViewHostAdapter,
    ''' including one reached from another application domain.
    ''' </summary>
    Friend Shared Function contractToViewAdapter(ByVal pContract As ITankTaskDataContract) As ITankTaskDataHostView
        If pContract Is Nothing Then
            Return Nothing
        ElseIf (Not System.Runtime.Remoting.RemotingServices.IsObjectOutOfAppDomain(pContract)) AndAlso pContract.GetType.Equals(GetType(TankTaskDataViewToContractHostAdapter)) Then
            Return CType(pContract, TankTaskDataViewToContractHostAdapter).getSourceView()
        Else
            Return New TankTaskDataContractToViewHostAdapter(pContract)
        End If
    End Function

    ''' <summary>
    ''' Mirrors contractToViewAdapter. Nothing maps to Nothing, and a local
    ''' TankTaskDataContractToViewHostAdapter gives back the contract it was built over. Any other
    ''' view, remote or local, is wrapped in a new TankTaskDataViewToContractHostAdapter.
    ''' </summary>
    Friend Shared Function viewToContractAdapter(ByVal pView As ITankTaskDataHostView) As ITankTaskDataContract
        If pView Is Nothing Then
            Return Nothing
        ElseIf (Not System.Runtime.Remoting.RemotingServices.IsObjectOutOfAppDomain(pView)) AndAlso pView.GetType.Equals(GetType(TankTaskDataContractToViewHostAdapter)) Then
            Return CType(pView, TankTaskDataContractToViewHostAdapter).getSourceContract()
        Else
            Return New TankTaskDataViewToContractHostAdapter(pView)
        End If
    End Function

End Class

''' <summary>
''' Its members come from ITankSnapeDataHostView and from the history and tank-info host views that
''' interface inherits. The class can only implement those members because it implements that
''' interface. Most members are Private interface implementations, reachable only through the view
''' interfaces. fUserData1 to fUserData3 and fTambient are Public and can also be used on the class
''' itself.
''' </summary>
Public Class TankSnapeDataContractToViewHostAdapter
    Implements ITankSnapeDataHostView

    ''' <summary>
    ''' The wrapped contract. Every property except fGrossWeight reads or writes it on each access,
    ''' so nothing is cached here. A value set through the view is on the contract as soon as the
    ''' setter returns.
    ''' </summary>
    Private _contract As ITankSnapeDataContract
    ''' <summary>
    ''' Lifetime handle for the contract. It is kept in a field so its lifetime token stays held
    ''' while this adapter is alive; that keeps the add-in side object from being released while
    ''' host code still uses the view.
    ''' </summary>
    Private _handle As System.AddIn.Pipeline.ContractHandle

    ''' <summary>
    ''' Lets a converter hand back the original contract instead of wrapping this adapter inside
    ''' another one.
    ''' </summary>
    Friend Function getSourceContract() As ITankSnapeDataContract
        Return _contract
    End Function

    ''' <summary>
    ''' The handle is created here, immediately after the contract is stored, so the token is held
    ''' from the moment the view exists. Getters that run later depend on that.
    ''' </summary>
    Public Sub New(ByVal pContract As ITankSnapeDataContract)
        _contract = pContract
        _handle = New System.AddIn.Pipeline.ContractHandle(_contract)
    End Sub

#Region "ITankSnapeDataView"
    ''' <summary>
    ''' Read-only: host code can read the contract's current status message through the view but
    ''' cannot change it.
    ''' </summary>
    Private ReadOnly Property fLevelStatusMessage As String Implements ITankSnapeDataHostView.fLevelStatusMessage
        Get
            Return _contract.fLevelStatusMessage
        End Get
    End Property

    ''' <summary>
    ''' fMainGID, fManualEntry, fSnapeGID and fTankGID are reachable on the snapshot contract type
    ''' itself, so they need no cast. The history and tank-info members below do need one.
    ''' </summary>
    Private Property fMainGID As Guid Implements ITankSnapeDataHostView.fMainGID
        Get
            Return _contract.fMainGID
        End Get
        Set(value As Guid)
            _contract.fMainGID = value
        End Set
    End Property

    Private Property fManualEntry As Boolean Implements ITankSnapeDataHostView.fManualEntry
        Get
            Return _contract.fManualEntry
        End Get
        Set(value As Boolean)
            _contract.fManualEntry = value
        End Set
    End Property

    Private Property fSnapeGID As Guid Implements ITankSnapeDataHostView.fSnapeGID
        Get
            Return _contract.fSnapeGID
        End Get
        Set(value As Guid)
            _contract.fSnapeGID = value
        End Set
    End Property

    Private Property fTankGID As Guid Implements ITankSnapeDataHostView.fTankGID
        Get
            Return _contract.fTankGID
        End Get
        Set(value As Guid)
            _contract.fTankGID = value
        End Set
    End Property
#End Region

#Region "ITankHistoryView"
    ''' <summary>
    ''' History members cast the contract to ITankHistoryContract on every access. The object behind
    ''' _contract must therefore also implement that interface; if it does not, each access throws
    ''' InvalidCastException.
    ''' </summary>
    Private Property ITankHistoryHostView_fAppGID As System.Guid Implements DalnoLix.HostSide.ITankHistoryHostView.fAppGID
        Get
            Return DirectCast(_contract, ITankHistoryContract).fAppGID
        End Get
        Set(value As System.Guid)
            DirectCast(_contract, ITankHistoryContract).fAppGID = value
        End Set
    End Property

    ''' <summary>
    ''' The value is handed over as is in both directions. Any conversion between EMHistorySaveType
    ''' and the type the contract declares happens implicitly in the return and in the assignment.
    ''' </summary>
    Private Property ITankHistoryHostView_fSaveType As EMHistorySaveType Implements DalnoLix.HostSide.ITankHistoryHostView.fSaveType
        Get
            Return DirectCast(_contract, ITankHistoryContract).fSaveType
        End Get
        Set(value As EMHistorySaveType)
            DirectCast(_contract, ITankHistoryContract).fSaveType = value
        End Set
    End Property

    Private Property ITankHistoryHostView_fSaveTime As Date Implements DalnoLix.HostSide.ITankHistoryHostView.fSaveTime
        Get
            Return DirectCast(_contract, ITankHistoryContract).fSaveTime
        End Get
        Set(value As Date)
            DirectCast(_contract, ITankHistoryContract).fSaveTime = value
        End Set
    End Property
#End Region

#Region "ITankDataInfoView"
    ''' <summary>
    ''' Tank-info members follow the same pattern with ITankDataInfoContract. Because the cast is
    ''' repeated per access, a contract lacking that interface fails at the first tank-info read or
    ''' write, not when the adapter is constructed.
    ''' </summary>
    Private Property mTankGID As System.Guid Implements DalnoLix.HostSide.ITankDataInfoHostView.mTankGID
        Get
            Return DirectCast(_contract, ITankDataInfoContract).mTankGID
        End Get
        Set(value As System.Guid)
            DirectCast(_contract, ITankDataInfoContract).mTankGID = value
        End Set
    End Property
    Private Property mTankName As String Implements DalnoLix.HostSide.ITankDataInfoHostView.mTankName
        Get
            Return DirectCast(_contract, ITankDataInfoContract).mTankName
        End Get
        Set(value As String)
            DirectCast(_contract, ITankDataInfoContract).mTankName = value
        End Set
    End Property

    Private Property mProductName As String Implements DalnoLix.HostSide.ITankDataInfoHostView.mProductName
        Get
            Return DirectCast(_contract, ITankDataInfoContract).mProductName
        End Get
        Set(value As String)
            DirectCast(_contract, ITankDataInfoContract).mProductName = value
        End Set
    End Property

    Private Property mProductIndex As Integer Implements DalnoLix.HostSide.ITankDataInfoHostView.mProductIndex
        Get
            Return DirectCast(_contract, ITankDataInfoContract).mProductIndex
        End Get
        Set(value As Integer)
            DirectCast(_contract, ITankDataInfoContract).mProductIndex = value
        End Set
    End Property
    ''' <summary>
    ''' Measurements are Decimal?, so a reading that was never taken travels as Nothing rather than
    ''' zero. The adapter passes that Nothing on without substituting any default.
    ''' </summary>
    Private Property mLevel As Decimal? Implements DalnoLix.HostSide.ITankDataInfoHostView.mLevel
        Get
            Return DirectCast(_contract, ITankDataInfoContract).mLevel
        End Get
        Set(value As Decimal?)
            DirectCast(_contract, ITankDataInfoContract).mLevel = value
        End Set
    End Property

    Private Property mWaterLevel As Decimal? Implements DalnoLix.HostSide.ITankDataInfoHostView.mWaterLevel
        Get
            Return DirectCast(_contract, ITankDataInfoContract).mWaterLevel
        End Get
        Set(value As Decimal?)
            DirectCast(_contract, ITankDataInfoContract).mWaterLevel = value
        End Set
    End Property

    Private Property mTemperature As Decimal? Implements DalnoLix.HostSide.ITankDataInfoHostView.mTemperature
        Get
            Return DirectCast(_contract, ITankDataInfoContract).mTemperature
        End Get
        Set(value As Decimal?)
            DirectCast(_contract, ITankDataInfoContract).mTemperature = value
        End Set
    End Property

    Private Property mObsTemperature As Decimal? Implements DalnoLix.HostSide.ITankDataInfoHostView.mObsTemperature
        Get
            Return DirectCast(_contract, ITankDataInfoContract).mObsTemperature
        End Get
        Set(value As Decimal?)
            DirectCast(_contract, ITankDataInfoContract).mObsTemperature = value
        End Set
    End Property

    Private Property mObsDensity As Decimal? Implements DalnoLix.HostSide.ITankDataInfoHostView.mObsDensity
        Get
            Return DirectCast(_contract, ITankDataInfoContract).mObsDensity
        End Get
        Set(value As Decimal?)
            DirectCast(_contract, ITankDataInfoContract).mObsDensity = value
        End Set
    End Property
    Private Property mRefDensity As Decimal? Implements DalnoLix.HostSide.ITankDataInfoHostView.mRefDensity
        Get
            Return DirectCast(_contract, ITankDataInfoContract).mRefDensity
        End Get
        Set(value As Decimal?)
            DirectCast(_contract, ITankDataInfoContract).mRefDensity = value
        End Set
    End Property

    ''' <summary>
    ''' mP1, mP2 and mP3 are plain pass-throughs like the readings around them. No value is checked
    ''' or rounded on the way.
    ''' </summary>
    Private Property mP1 As Decimal? Implements DalnoLix.HostSide.ITankDataInfoHostView.mP1
        Get
            Return DirectCast(_contract, ITankDataInfoContract).mP1
        End Get
        Set(value As Decimal?)
            DirectCast(_contract, ITankDataInfoContract).mP1 = value
        End Set
    End Property

    Private Property mP2 As Decimal? Implements DalnoLix.HostSide.ITankDataInfoHostView.mP2
        Get
            Return DirectCast(_contract, ITankDataInfoContract).mP2
        End Get
        Set(value As Decimal?)
            DirectCast(_contract, ITankDataInfoContract).mP2 = value
        End Set
    End Property

    Private Property mP3 As Decimal? Implements DalnoLix.HostSide.ITankDataInfoHostView.mP3
        Get
            Return DirectCast(_contract, ITankDataInfoContract).mP3
        End Get
        Set(value As Decimal?)
            DirectCast(_contract, ITankDataInfoContract).mP3 = value
        End Set
    End Property
    Private Property fVapourTem As Decimal? Implements DalnoLix.HostSide.ITankDataInfoHostView.fVapourTem
        Get
            Return DirectCast(_contract, ITankDataInfoContract).fVapourTem
        End Get
        Set(value As Decimal?)
            DirectCast(_contract, ITankDataInfoContract).fVapourTem = value
        End Set
    End Property
    Private Property fMoistrue As Decimal? Implements DalnoLix.HostSide.ITankDataInfoHostView.fMoistrue
        Get
            Return DirectCast(_contract, ITankDataInfoContract).fMoistrue
        End Get
        Set(value As Decimal?)
            DirectCast(_contract, ITankDataInfoContract).fMoistrue = value
        End Set
    End Property
    Private Property fGTOV As Decimal? Implements DalnoLix.HostSide.ITankDataInfoHostView.fGTOV
        Get
            Return DirectCast(_contract, ITankDataInfoContract).fGTOV
        End Get
        Set(value As Decimal?)
            DirectCast(_contract, ITankDataInfoContract).fGTOV = value
        End Set
    End Property
    Private Property fHYCorrectionVol As Decimal? Implements DalnoLix.HostSide.ITankDataInfoHostView.fHYCorrectionVol
        Get
            Return DirectCast(_contract, ITankDataInfoContract).fHYCorrectionVol
        End Get
        Set(value As Decimal?)
            DirectCast(_contract, ITankDataInfoContract).fHYCorrectionVol = value
        End Set
    End Property

    Private Property mTOV As Decimal? Implements DalnoLix.HostSide.ITankDataInfoHostView.mTOV
        Get
            Return DirectCast(_contract, ITankDataInfoContract).mTOV
        End Get
        Set(value As Decimal?)
            DirectCast(_contract, ITankDataInfoContract).mTOV = value
        End Set
    End Property

    Private Property mWaterVolume As Decimal? Implements DalnoLix.HostSide.ITankDataInfoHostView.mWaterVolume
        Get
            Return DirectCast(_contract, ITankDataInfoContract).mWaterVolume
        End Get
        Set(value As Decimal?)
            DirectCast(_contract, ITankDataInfoContract).mWaterVolume = value
        End Set
    End Property

    ''' <summary>
    ''' The view member is named fGOV, while the contract member is mGOV. This Implements clause
    ''' joins the two names, so renaming either side means changing this clause or the forwarded
    ''' member here.
    ''' </summary>
    Private Property mGOV As Decimal? Implements DalnoLix.HostSide.ITankDataInfoHostView.fGOV
        Get
            Return DirectCast(_contract, ITankDataInfoContract).mGOV
        End Get
        Set(value As Decimal?)
            DirectCast(_contract, ITankDataInfoContract).mGOV = value
        End Set
    End Property

    Private Property mVCF As Decimal? Implements DalnoLix.HostSide.ITankDataInfoHostView.mVCF
        Get
            Return DirectCast(_contract, ITankDataInfoContract).mVCF
        End Get
        Set(value As Decimal?)
            DirectCast(_contract, ITankDataInfoContract).mVCF = value
        End Set
    End Property

    ''' <summary>
    ''' Same name crossing as GOV: the view's fGSV is backed by the contract's mGSV.
    ''' </summary>
    Private Property mGSV As Decimal? Implements DalnoLix.HostSide.ITankDataInfoHostView.fGSV
        Get
            Return DirectCast(_contract, ITankDataInfoContract).mGSV
        End Get
        Set(value As Decimal?)
            DirectCast(_contract, ITankDataInfoContract).mGSV = value
        End Set
    End Property

    Private Property mNSV As Decimal? Implements DalnoLix.HostSide.ITankDataInfoHostView.mNSV
        Get
            Return DirectCast(_contract, ITankDataInfoContract).mNSV
        End Get
        Set(value As Decimal?)
            DirectCast(_contract, ITankDataInfoContract).mNSV = value
        End Set
    End Property

    Private Property mTGSV As Decimal? Implements DalnoLix.HostSide.ITankDataInfoHostView.mTGSV
        Get
            Return DirectCast(_contract, ITankDataInfoContract).mTGSV
        End Get
        Set(value As Decimal?)
            DirectCast(_contract, ITankDataInfoContract).mTGSV = value
        End Set
    End Property

    Private Property mAvaiableRoom As Decimal? Implements DalnoLix.HostSide.ITankDataInfoHostView.mAvaiableRoom
        Get
            Return DirectCast(_contract, ITankDataInfoContract).mAvaiableRoom
        End Get
        Set(value As Decimal?)
            DirectCast(_contract, ITankDataInfoContract).mAvaiableRoom = value
        End Set
    End Property

    Private Property mAvaiableProduct As Decimal? Implements DalnoLix.HostSide.ITankDataInfoHostView.mAvaiableProduct
        Get
            Return DirectCast(_contract, ITankDataInfoContract).mAvaiableProduct
        End Get
        Set(value As Decimal?)
            DirectCast(_contract, ITankDataInfoContract).mAvaiableProduct = value
        End Set
    End Property

    Private Property mWeightInAir As Decimal? Implements DalnoLix.HostSide.ITankDataInfoHostView.mWeightInAir
        Get
            Return DirectCast(_contract, ITankDataInfoContract).mWeightInAir
        End Get
        Set(value As Decimal?)
            DirectCast(_contract, ITankDataInfoContract).mWeightInAir = value
        End Set
    End Property
    Private Property mWeightInVacuo As Decimal? Implements DalnoLix.HostSide.ITankDataInfoHostView.mWeightInVacuo
        Get
            Return DirectCast(_contract, ITankDataInfoContract).mWeightInVacuo
        End Get
        Set(value As Decimal?)
            DirectCast(_contract, ITankDataInfoContract).mWeightInVacuo = value
        End Set
    End Property

    ''' <summary>
    ''' Run status is typed EnumTankWorkState on the view. Whatever the contract holds is passed
    ''' through without a range check, so a number that names no defined member still comes back
    ''' typed as that enum.
    ''' </summary>
    Private Property ITankDataInfoHostView_mRunStatus As EnumTankWorkState Implements DalnoLix.HostSide.ITankDataInfoHostView.mRunStatus
        Get
            Return DirectCast(_contract, ITankDataInfoContract).mRunStatus
        End Get
        Set(value As EnumTankWorkState)
            DirectCast(_contract, ITankDataInfoContract).mRunStatus = value
        End Set
    End Property
    Private Property ITankDataInfoHostView_mUpdateTime As Date Implements DalnoLix.HostSide.ITankDataInfoHostView.mUpdateTime
        Get
            Return DirectCast(_contract, ITankDataInfoContract).mUpdateTime
        End Get
        Set(value As Date)
            DirectCast(_contract, ITankDataInfoContract).mUpdateTime = value
        End Set
    End Property

    ''' <summary>
    ''' 附加可写数据1
    ''' </summary>
    Public Property fUserData1 As String Implements DalnoLix.HostSide.ITankDataInfoHostView.fUserData1
        Get
            ' The three user-data strings are forwarded by reference exactly as the contract holds
            ' them, so a Nothing value stays Nothing on both sides.
            Return DirectCast(_contract, ITankDataInfoContract).fUserData1
        End Get
        Set(value As String)
            DirectCast(_contract, ITankDataInfoContract).fUserData1 = value
        End Set
    End Property
    ''' <summary>
    ''' 附加可写数据2
    ''' </summary>
    Public Property fUserData2 As String Implements DalnoLix.HostSide.ITankDataInfoHostView.fUserData2
        Get
            Return DirectCast(_contract, ITankDataInfoContract).fUserData2
        End Get
        Set(value As String)
            DirectCast(_contract, ITankDataInfoContract).fUserData2 = value
        End Set
    End Property
    ''' <summary>
    ''' 附加可写数据3
    ''' </summary>
    Public Property fUserData3 As String Implements DalnoLix.HostSide.ITankDataInfoHostView.fUserData3
        Get
            Return DirectCast(_contract, ITankDataInfoContract).fUserData3
        End Get
        Set(value As String)
            DirectCast(_contract, ITankDataInfoContract).fUserData3 = value
        End Set
    End Property

    ''' <summary>
    ''' Declared with no access modifier, which makes it Public like the user-data properties above.
    ''' </summary>
    Property fTambient As Decimal? Implements DalnoLix.HostSide.ITankDataInfoHostView.fTambient
        Get
            Return DirectCast(_contract, ITankDataInfoContract).fTambient
        End Get
        Set(value As Decimal?)
            DirectCast(_contract, ITankDataInfoContract).fTambient = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' The contract's Clone returns Object, and the result is converted straight to
    ''' ITankSnapeDataHostView with no adapter put around it. The clone the contract produces must
    ''' therefore itself implement the host view interface, or the conversion throws
    ''' InvalidCastException.
    ''' </summary>
    Private Function cloneSnapeData() As ITankSnapeDataHostView Implements ITankSnapeDataHostView.cloneSnapeData
        Return _contract.Clone()
    End Function
    ''' <summary>
    ''' The contract carries no gross weight and no level status: the weight stays with this view,
    ''' and the level counts as a common reading.
    ''' </summary>
    Private Property fGrossWeight As Decimal? Implements DalnoLix.HostSide.ITankDataInfoHostView.fGrossWeight
    ''' <summary>
    ''' The result depends on neither fLevelStatusMessage nor any other contract value. Every call
    ''' on every instance gives the same status.
    ''' </summary>
    Private Function getLevelStatus() As EMDataStatus Implements DalnoLix.HostSide.ITankDataInfoHostView.getLevelStatus
        Return EMDataStatus.commonStatus
    End Function
End Class

''' <summary>
''' Shows a host view to the add-in side as ITankSnapeDataContract. Inheriting ContractBase supplies
''' the IContract behaviour the pipeline needs to pass this object across the boundary, such as
''' lifetime tokens and contract queries.
''' </summary>
Public Class TankSnapeDataViewToContractHostAdapter
    Inherits System.AddIn.Pipeline.ContractBase
    Implements ITankSnapeDataContract
    ''' <summary>
    ''' The wrapped host view. Every contract member reads or writes it directly, so the view is the
    ''' only store of the data.
    ''' </summary>
    Private _view As ITankSnapeDataHostView

    ''' <summary>
    ''' Counterpart of getSourceContract on the other adapter. It lets a converter hand back the
    ''' original view instead of wrapping this contract again.
    ''' </summary>
    Friend Function getSourceView() As ITankSnapeDataHostView
        Return _view
    End Function
    ''' <summary>
    ''' Only stores the view and makes no null check, so a Nothing view surfaces as
    ''' NullReferenceException on the first member access. This object's lifetime as a contract is
    ''' governed by the tokens ContractBase tracks, so no separate handle is taken here.
    ''' </summary>
    Public Sub New(ByVal pView As ITankSnapeDataHostView)
        _view = pView
    End Sub

#Region "ITankSnapeDataContract"
    ''' <summary>
    ''' History members cast _view to ITankHistoryHostView. ITankSnapeDataHostView inherits that
    ''' interface, so the cast is a plain reference conversion and cannot fail while _view is set.
    ''' </summary>
    Public Property fAppGID As Guid Implements ITankSnapeDataContract.fAppGID
        Get
            Return CType(_view, ITankHistoryHostView).fAppGID
        End Get
        Set(value As Guid)
            CType(_view, ITankHistoryHostView).fAppGID = value
        End Set
    End Property
    ''' <summary>
    ''' Tank-info members cast to ITankDataInfoHostView in the same way. The snapshot view also
    ''' inherits this interface, so the cast always succeeds for a non-null view.
    ''' </summary>
    Public Property fGTOV As System.Nullable(Of Decimal) Implements ITankSnapeDataContract.fGTOV
        Get
            Return CType(_view, ITankDataInfoHostView).fGTOV
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            CType(_view, ITankDataInfoHostView).fGTOV = value
        End Set
    End Property

    Public Property fHYCorrectionVol As System.Nullable(Of Decimal) Implements ITankSnapeDataContract.fHYCorrectionVol
        Get
            Return CType(_view, ITankDataInfoHostView).fHYCorrectionVol
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            CType(_view, ITankDataInfoHostView).fHYCorrectionVol = value
        End Set
    End Property

    ''' <summary>
    ''' Read-only on the contract as on the view; the add-in side sees the view's current message
    ''' and has no way to change it.
    ''' </summary>
    ReadOnly Property fLevelStatusMessage As String Implements ITankSnapeDataContract.fLevelStatusMessage
        Get
            Return _view.fLevelStatusMessage
        End Get
    End Property

    ''' <summary>
    ''' fMainGID, fManualEntry, fSnapeGID and fTankGID are declared on the snapshot view itself and
    ''' need no cast.
    ''' </summary>
    Public Property fMainGID As Guid Implements ITankSnapeDataContract.fMainGID
        Get
            Return _view.fMainGID
        End Get
        Set(value As Guid)
            _view.fMainGID = value
        End Set
    End Property

    Public Property fManualEntry As Boolean Implements ITankSnapeDataContract.fManualEntry
        Get
            Return _view.fManualEntry
        End Get
        Set(value As Boolean)
            _view.fManualEntry = value
        End Set
    End Property

    Public Property fMoistrue As System.Nullable(Of Decimal) Implements ITankSnapeDataContract.fMoistrue
        Get
            Return CType(_view, ITankDataInfoHostView).fMoistrue
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            CType(_view, ITankDataInfoHostView).fMoistrue = value
        End Set
    End Property

    Public Property fSaveTime As Date Implements ITankSnapeDataContract.fSaveTime
        Get
            Return CType(_view, ITankHistoryHostView).fSaveTime
        End Get
        Set(value As Date)
            CType(_view, ITankHistoryHostView).fSaveTime = value
        End Set
    End Property

    ''' <summary>
    ''' The contract carries save type as Integer, while the view uses EMHistorySaveType. The getter
    ''' turns the enum into its number. The setter turns the number back into the enum without
    ''' checking that it names a defined member.
    ''' </summary>
    Public Property fSaveType As Integer Implements ITankSnapeDataContract.fSaveType
        Get
            Return CType(_view, ITankHistoryHostView).fSaveType
        End Get
        Set(value As Integer)
            CType(_view, ITankHistoryHostView).fSaveType = value
        End Set
    End Property

    Public Property fSnapeGID As Guid Implements ITankSnapeDataContract.fSnapeGID
        Get
            Return _view.fSnapeGID
        End Get
        Set(value As Guid)
            _view.fSnapeGID = value
        End Set
    End Property

    Property fTankGID As Guid Implements ITankSnapeDataContract.fTankGID
        Get
            Return _view.fTankGID
        End Get
        Set(value As Guid)
            _view.fTankGID = value
        End Set
    End Property


    Public Property fVapourTem As System.Nullable(Of Decimal) Implements ITankSnapeDataContract.fVapourTem
        Get
            Return CType(_view, ITankDataInfoHostView).fVapourTem
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            CType(_view, ITankDataInfoHostView).fVapourTem = value
        End Set
    End Property

    Public Property mAvaiableProduct As System.Nullable(Of Decimal) Implements ITankSnapeDataContract.mAvaiableProduct
        Get
            Return CType(_view, ITankDataInfoHostView).mAvaiableProduct
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            CType(_view, ITankDataInfoHostView).mAvaiableProduct = value
        End Set
    End Property

    Public Property mAvaiableRoom As System.Nullable(Of Decimal) Implements ITankSnapeDataContract.mAvaiableRoom
        Get
            Return CType(_view, ITankDataInfoHostView).mAvaiableRoom
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            CType(_view, ITankDataInfoHostView).mAvaiableRoom = value
        End Set
    End Property

    ''' <summary>
    ''' Contract mGOV reads and writes view fGOV. This is the reverse of the name crossing in the
    ''' contract-to-view adapter; both places must change together if either name changes.
    ''' </summary>
    Public Property mGOV As System.Nullable(Of Decimal) Implements ITankSnapeDataContract.mGOV
        Get
            Return CType(_view, ITankDataInfoHostView).fGOV
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            CType(_view, ITankDataInfoHostView).fGOV = value
        End Set
    End Property

    ''' <summary>
    ''' Contract mGSV maps onto view fGSV, matching the crossing on the other adapter.
    ''' </summary>
    Public Property mGSV As System.Nullable(Of Decimal) Implements ITankSnapeDataContract.mGSV
        Get
            Return CType(_view, ITankDataInfoHostView).fGSV
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            CType(_view, ITankDataInfoHostView).fGSV = value
        End Set
    End Property

    Public Property mLevel As System.Nullable(Of Decimal) Implements ITankSnapeDataContract.mLevel
        Get
            Return CType(_view, ITankDataInfoHostView).mLevel
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            CType(_view, ITankDataInfoHostView).mLevel = value
        End Set
    End Property

    Public Property mNSV As System.Nullable(Of Decimal) Implements ITankSnapeDataContract.mNSV
        Get
            Return CType(_view, ITankDataInfoHostView).mNSV
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            CType(_view, ITankDataInfoHostView).mNSV = value
        End Set
    End Property

    Public Property mObsDensity As System.Nullable(Of Decimal) Implements ITankSnapeDataContract.mObsDensity
        Get
            Return CType(_view, ITankDataInfoHostView).mObsDensity
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            CType(_view, ITankDataInfoHostView).mObsDensity = value
        End Set
    End Property

    Public Property mObsTemperature As System.Nullable(Of Decimal) Implements ITankSnapeDataContract.mObsTemperature
        Get
            Return CType(_view, ITankDataInfoHostView).mObsTemperature
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            CType(_view, ITankDataInfoHostView).mObsTemperature = value
        End Set
    End Property

    Public Property mP1 As System.Nullable(Of Decimal) Implements ITankSnapeDataContract.mP1
        Get
            Return CType(_view, ITankDataInfoHostView).mP1
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            CType(_view, ITankDataInfoHostView).mP1 = value
        End Set
    End Property

    Public Property mP2 As System.Nullable(Of Decimal) Implements ITankSnapeDataContract.mP2
        Get
            Return CType(_view, ITankDataInfoHostView).mP2
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            CType(_view, ITankDataInfoHostView).mP2 = value
        End Set
    End Property

    Public Property mP3 As System.Nullable(Of Decimal) Implements ITankSnapeDataContract.mP3
        Get
            Return CType(_view, ITankDataInfoHostView).mP3
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            CType(_view, ITankDataInfoHostView).mP3 = value
        End Set
    End Property

    ''' <summary>
    ''' Product index is a plain Integer on both sides and passes through with no conversion.
    ''' </summary>
    Public Property mProductIndex As Integer Implements ITankSnapeDataContract.mProductIndex
        Get
            Return CType(_view, ITankDataInfoHostView).mProductIndex
        End Get
        Set(value As Integer)
            CType(_view, ITankDataInfoHostView).mProductIndex = value
        End Set
    End Property

    Public Property mProductName As String Implements ITankSnapeDataContract.mProductName
        Get
            Return CType(_view, ITankDataInfoHostView).mProductName
        End Get
        Set(value As String)
            CType(_view, ITankDataInfoHostView).mProductName = value
        End Set
    End Property

    Public Property mRefDensity As System.Nullable(Of Decimal) Implements ITankSnapeDataContract.mRefDensity
        Get
            Return CType(_view, ITankDataInfoHostView).mRefDensity
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            CType(_view, ITankDataInfoHostView).mRefDensity = value
        End Set
    End Property

    ''' <summary>
    ''' Run status also crosses as Integer. The view's EnumTankWorkState becomes its number on get,
    ''' and any number set here becomes that enum without a range check.
    ''' </summary>
    Public Property mRunStatus As Integer Implements ITankSnapeDataContract.mRunStatus
        Get
            Return CType(_view, ITankDataInfoHostView).mRunStatus
        End Get
        Set(value As Integer)
            CType(_view, ITankDataInfoHostView).mRunStatus = value
        End Set
    End Property

    Property mTankGID As Guid Implements ITankSnapeDataContract.mTankGID
        Get
            Return CType(_view, ITankDataInfoHostView).mTankGID
        End Get
        Set(value As Guid)
            CType(_view, ITankDataInfoHostView).mTankGID = value
        End Set
    End Property

    Public Property mTankName As String Implements ITankSnapeDataContract.mTankName
        Get
            Return CType(_view, ITankDataInfoHostView).mTankName
        End Get
        Set(value As String)
            CType(_view, ITankDataInfoHostView).mTankName = value
        End Set
    End Property

    Property mTemperature As System.Nullable(Of Decimal) Implements ITankSnapeDataContract.mTemperature
        Get
            Return CType(_view, ITankDataInfoHostView).mTemperature
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            CType(_view, ITankDataInfoHostView).mTemperature = value
        End Set
    End Property

    Public Property mTGSV As System.Nullable(Of Decimal) Implements ITankSnapeDataContract.mTGSV
        Get
            Return CType(_view, ITankDataInfoHostView).mTGSV
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            CType(_view, ITankDataInfoHostView).mTGSV = value
        End Set
    End Property

    Public Property mTOV As System.Nullable(Of Decimal) Implements ITankSnapeDataContract.mTOV
        Get
            Return CType(_view, ITankDataInfoHostView).mTOV
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            CType(_view, ITankDataInfoHostView).mTOV = value
        End Set
    End Property

    ''' <summary>
    ''' The update time is a Date on both sides, so it is copied as a value with no conversion.
    ''' </summary>
    Public Property mUpdateTime As Date Implements ITankSnapeDataContract.mUpdateTime
        Get
            Return CType(_view, ITankDataInfoHostView).mUpdateTime
        End Get
        Set(value As Date)
            CType(_view, ITankDataInfoHostView).mUpdateTime = value
        End Set
    End Property

    Public Property mVCF As System.Nullable(Of Decimal) Implements ITankSnapeDataContract.mVCF
        Get
            Return CType(_view, ITankDataInfoHostView).mVCF
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            CType(_view, ITankDataInfoHostView).mVCF = value
        End Set
    End Property

    Public Property mWaterLevel As System.Nullable(Of Decimal) Implements ITankSnapeDataContract.mWaterLevel
        Get
            Return CType(_view, ITankDataInfoHostView).mWaterLevel
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            CType(_view, ITankDataInfoHostView).mWaterLevel = value
        End Set
    End Property

    Public Property mWaterVolume As System.Nullable(Of Decimal) Implements ITankSnapeDataContract.mWaterVolume
        Get
            Return CType(_view, ITankDataInfoHostView).mWaterVolume
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            CType(_view, ITankDataInfoHostView).mWaterVolume = value
        End Set
    End Property

    Public Property mWeightInAir As System.Nullable(Of Decimal) Implements ITankSnapeDataContract.mWeightInAir
        Get
            Return CType(_view, ITankDataInfoHostView).mWeightInAir
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            CType(_view, ITankDataInfoHostView).mWeightInAir = value
        End Set
    End Property

    Public Property mWeightInVacuo As System.Nullable(Of Decimal) Implements ITankSnapeDataContract.mWeightInVacuo
        Get
            Return CType(_view, ITankDataInfoHostView).mWeightInVacuo
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            CType(_view, ITankDataInfoHostView).mWeightInVacuo = value
        End Set
    End Property


    ''' <summary>
    ''' 附加可写数据1
    ''' </summary>
    Public Property fUserData1 As String Implements ITankSnapeDataContract.fUserData1
        Get
            ' User data is forwarded as the string reference the view holds, so Nothing stays
            ' Nothing in both directions.
            Return CType(_view, ITankDataInfoHostView).fUserData1
        End Get
        Set(value As String)
            CType(_view, ITankDataInfoHostView).fUserData1 = value
        End Set
    End Property
    ''' <summary>
    ''' 附加可写数据2
    ''' </summary>
    Public Property fUserData2 As String Implements ITankSnapeDataContract.fUserData2
        Get
            Return CType(_view, ITankDataInfoHostView).fUserData2
        End Get
        Set(value As String)
            CType(_view, ITankDataInfoHostView).fUserData2 = value
        End Set
    End Property
    ''' <summary>
    ''' 附加可写数据3
    ''' </summary>
    Public Property fUserData3 As String Implements ITankSnapeDataContract.fUserData3
        Get
            Return CType(_view, ITankDataInfoHostView).fUserData3
        End Get
        Set(value As String)
            CType(_view, ITankDataInfoHostView).fUserData3 = value
        End Set
    End Property
    ''' <summary>
    ''' Declared with no access modifier, so it is Public, like mTankGID, mTemperature and fTankGID
    ''' above.
    ''' </summary>
    Property fTambient As System.Nullable(Of Decimal) Implements ITankSnapeDataContract.fTambient
        Get
            Return CType(_view, ITankDataInfoHostView).fTambient
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            CType(_view, ITankDataInfoHostView).fTambient = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Returns whatever the view's cloneSnapeData produces as the contract's Object result, without
    ''' wrapping it in a new adapter. The add-in side therefore receives the view's clone object
    ''' directly.
    ''' </summary>
    Public Function Clone() As Object Implements ITankSnapeDataContract.Clone
        Return _view.cloneSnapeData()
    End Function
End Class
