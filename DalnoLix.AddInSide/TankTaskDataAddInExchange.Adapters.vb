' Carries tank task records across the System.AddIn isolation boundary on the add-in side,
' translating both ways between the contract interface that crosses the boundary and the view
' interface that add-in code works with. TankTaskDataContractToViewAddInAdapter wraps an incoming
' contract and presents it as a view. TankTaskDataViewToContractAddInAdapter wraps an add-in's
' view object and presents it as a contract that can be handed back out. Neither class stores task
' values of its own: every property get and set is forwarded to the wrapped object at the moment
' of the call, so both ends see the same state. The begin and end snapshot properties go through
' TankSnapeDataAddInExchange so nested snapshots are wrapped too, and the two enum-typed fields
' travel as plain Integer values on the contract side.
Imports System.AddIn.Pipeline
Imports DalnoLix.AddView
Imports DalnoLix.Contract

''' <summary>
''' Presents a contract received from the other side of the boundary as an ITankTaskDataAddInView,
''' so add-in code reads and writes task fields without touching the contract. Besides the
''' pass-through properties, it adds read-only shortcuts that reach into the begin or end snapshot
''' held by the contract.
''' </summary>
Public Class TankTaskDataContractToViewAddInAdapter
    'AddInView--Contract---HostAdapter---HostView
    Inherits ContractBase
    Implements DalnoLix.AddView.ITankTaskDataAddInView
    ''' <summary>
    ''' The contract every property forwards to. It is set once in the constructor and never
    ''' replaced, so an adapter always talks to the same object.
    ''' </summary>
    Private _contract As ITankTaskDataContract
    ''' <summary>
    ''' Holds a ContractHandle on the wrapped contract for as long as this adapter is alive. The
    ''' handle takes a lifetime token on the contract and keeps it until the handle is disposed or
    ''' finalized. Shadows hides any inherited member of the same name, so this class reads this
    ''' field.
    ''' </summary>
    Private Shadows _handle As ContractHandle
    ''' <summary>
    ''' Takes the contract to wrap and keeps a reference to it; no copy of its values is made.
    ''' </summary>
    Public Sub New(ByVal pContract As ITankTaskDataContract)
        _contract = pContract
        ' The handle is created at construction rather than on first use, so the lifetime token is
        ' in place before any property can reach the contract.
        _handle = New ContractHandle(_contract)
    End Sub
    ''' <summary>
    ''' Returns the exact contract passed to the constructor. Because it is Friend, only code in
    ''' this assembly can use it to get the underlying contract back from an object it holds as this
    ''' adapter.
    ''' </summary>
    Friend Function getSourceContract() As ITankTaskDataContract
        Return _contract
    End Function
    ''' <summary>
    ''' Each scalar property from here down reads and writes the contract member of the same name
    ''' with no caching or checks. A value set here is visible at once through the contract, and
    ''' every get asks the contract again instead of using a stored copy.
    ''' </summary>
    Public Property fAppGID As Guid Implements ITankTaskDataAddInView.fAppGID
        Get
            Return _contract.fAppGID
        End Get
        Set(value As Guid)
            _contract.fAppGID = value
        End Set
    End Property
    Public Property fAutoBegin As Boolean Implements ITankTaskDataAddInView.fAutoBegin
        Get
            Return _contract.fAutoBegin
        End Get
        Set(value As Boolean)
            _contract.fAutoBegin = value
        End Set
    End Property
    Public Property fAutoEnd As Boolean Implements ITankTaskDataAddInView.fAutoEnd
        Get
            Return _contract.fAutoEnd
        End Get
        Set(value As Boolean)
            _contract.fAutoEnd = value
        End Set
    End Property
    Public Property fAutoTask As Boolean Implements ITankTaskDataAddInView.fAutoTask
        Get
            Return _contract.fAutoTask
        End Get
        Set(value As Boolean)
            _contract.fAutoTask = value
        End Set
    End Property
    Public Property fBeginOperator As String Implements ITankTaskDataAddInView.fBeginOperator
        Get
            Return _contract.fBeginOperator
        End Get
        Set(value As String)
            _contract.fBeginOperator = value
        End Set
    End Property
    Public Property fBeginSubGID As Guid Implements ITankTaskDataAddInView.fBeginSubGID
        Get
            Return _contract.fBeginSubGID
        End Get
        Set(value As Guid)
            _contract.fBeginSubGID = value
        End Set
    End Property
    Public Property fBeginTime As Date Implements ITankTaskDataAddInView.fBeginTime
        Get
            Return _contract.fBeginTime
        End Get
        Set(value As Date)
            _contract.fBeginTime = value
        End Set
    End Property
    ''' <summary>
    ''' The nullable Decimal passes straight through, so Nothing on the contract stays Nothing in
    ''' the view rather than becoming zero.
    ''' </summary>
    Public Property fBookAmount As Decimal? Implements ITankTaskDataAddInView.fBookAmount
        Get
            Return _contract.fBookAmount
        End Get
        Set(value As Decimal?)
            _contract.fBookAmount = value
        End Set
    End Property
    Public Property fBookByFieldType As String Implements ITankTaskDataAddInView.fBookByFieldType
        Get
            Return _contract.fBookByFieldType
        End Get
        Set(value As String)
            _contract.fBookByFieldType = value
        End Set
    End Property
    Public Property fContextGID As Guid Implements ITankTaskDataAddInView.fContextGID
        Get
            Return _contract.fContextGID
        End Get
        Set(value As Guid)
            _contract.fContextGID = value
        End Set
    End Property
    Public Property fContextTank As String Implements ITankTaskDataAddInView.fContextTank
        Get
            Return _contract.fContextTank
        End Get
        Set(value As String)
            _contract.fContextTank = value
        End Set
    End Property
    Public Property fEndOperator As String Implements ITankTaskDataAddInView.fEndOperator
        Get
            Return _contract.fEndOperator
        End Get
        Set(value As String)
            _contract.fEndOperator = value
        End Set
    End Property
    Public Property fEndSubGID As Guid Implements ITankTaskDataAddInView.fEndSubGID
        Get
            Return _contract.fEndSubGID
        End Get
        Set(value As Guid)
            _contract.fEndSubGID = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike fBeginTime, the end time is nullable, so Nothing flows through unchanged. Callers
    ''' should test HasValue before reading Value.
    ''' </summary>
    Public Property fEndTime As Date? Implements ITankTaskDataAddInView.fEndTime
        Get
            Return _contract.fEndTime
        End Get
        Set(value As Date?)
            _contract.fEndTime = value
        End Set
    End Property
    Public Property fGID As Guid Implements ITankTaskDataAddInView.fGID
        Get
            Return _contract.fGID
        End Get
        Set(value As Guid)
            _contract.fGID = value
        End Set
    End Property
    Public Property fGOVChange As Decimal Implements ITankTaskDataAddInView.fGOVChange
        Get
            Return _contract.fGOVChange
        End Get
        Set(value As Decimal)
            _contract.fGOVChange = value
        End Set
    End Property
    Public Property fGSVChange As Decimal Implements ITankTaskDataAddInView.fGSVChange
        Get
            Return _contract.fGSVChange
        End Get
        Set(value As Decimal)
            _contract.fGSVChange = value
        End Set
    End Property
    Public Property fLevelChange As Decimal Implements ITankTaskDataAddInView.fLevelChange
        Get
            Return _contract.fLevelChange
        End Get
        Set(value As Decimal)
            _contract.fLevelChange = value
        End Set
    End Property
    Public Property fMassInAirChange As Decimal Implements ITankTaskDataAddInView.fMassInAirChange
        Get
            Return _contract.fMassInAirChange
        End Get
        Set(value As Decimal)
            _contract.fMassInAirChange = value
        End Set
    End Property
    Public Property fNSVChange As Decimal Implements ITankTaskDataAddInView.fNSVChange
        Get
            Return _contract.fNSVChange
        End Get
        Set(value As Decimal)
            _contract.fNSVChange = value
        End Set
    End Property
    Public Property fproductDensityChange As Decimal Implements ITankTaskDataAddInView.fproductDensityChange
        Get
            Return _contract.fproductDensityChange
        End Get
        Set(value As Decimal)
            _contract.fproductDensityChange = value
        End Set
    End Property
    Public Property fProductName As String Implements ITankTaskDataAddInView.fProductName
        Get
            Return _contract.fProductName
        End Get
        Set(value As String)
            _contract.fProductName = value
        End Set
    End Property
    Public Property fProductTemChange As Decimal Implements ITankTaskDataAddInView.fProductTemChange
        Get
            Return _contract.fProductTemChange
        End Get
        Set(value As Decimal)
            _contract.fProductTemChange = value
        End Set
    End Property
    Public Property fRemark As String Implements ITankTaskDataAddInView.fRemark
        Get
            Return _contract.fRemark
        End Get
        Set(value As String)
            _contract.fRemark = value
        End Set
    End Property
    ''' <summary>
    ''' The nullable Guid passes through as is, so an absent value arrives as Nothing, not as
    ''' Guid.Empty.
    ''' </summary>
    Public Property fRemindGID As Guid? Implements ITankTaskDataAddInView.fRemindGID
        Get
            Return _contract.fRemindGID
        End Get
        Set(value As Guid?)
            _contract.fRemindGID = value
        End Set
    End Property
    ''' <summary>
    ''' The view exposes StatusEnum while the contract carries an Integer, so the value crosses as
    ''' its underlying number.
    ''' </summary>
    Public Property fStatus As StatusEnum Implements ITankTaskDataAddInView.fStatus
        Get
            ' The Integer from the contract becomes a StatusEnum without any range check. A
            ' contract value of 2 becomes StatusEnum with underlying value 2. A value such as 99
            ' that names no defined member still converts and is returned as StatusEnum 99.
            Return _contract.fStatus
        End Get
        Set(value As StatusEnum)
            ' Writing stores the enum's number on the contract, so a round trip through both
            ' adapters keeps the number exactly.
            _contract.fStatus = value
        End Set
    End Property
    Public Property fTankGID As Guid Implements ITankTaskDataAddInView.fTankGID
        Get
            Return _contract.fTankGID
        End Get
        Set(value As Guid)
            _contract.fTankGID = value
        End Set
    End Property
    Public Property fTankName As String Implements ITankTaskDataAddInView.fTankName
        Get
            Return _contract.fTankName
        End Get
        Set(value As String)
            _contract.fTankName = value
        End Set
    End Property
    Public Property fTaskObject As String Implements ITankTaskDataAddInView.fTaskObject
        Get
            Return _contract.fTaskObject
        End Get
        Set(value As String)
            _contract.fTaskObject = value
        End Set
    End Property
    ''' <summary>
    ''' Forwarded as plain text in both directions. This adapter neither hides nor transforms it.
    ''' </summary>
    Public Property fTaskPassword As String Implements ITankTaskDataAddInView.fTaskPassword
        Get
            Return _contract.fTaskPassword
        End Get
        Set(value As String)
            _contract.fTaskPassword = value
        End Set
    End Property
    ''' <summary>
    ''' Same Integer-to-enum crossing as fStatus, here for EMTankTask. Undefined numbers pass
    ''' through unchanged in both directions.
    ''' </summary>
    Public Property fTaskType As EMTankTask Implements ITankTaskDataAddInView.fTaskType
        Get
            Return _contract.fTaskType
        End Get
        Set(value As EMTankTask)
            _contract.fTaskType = value
        End Set
    End Property
    Public Property fTaskUserType As String Implements ITankTaskDataAddInView.fTaskUserType
        Get
            Return _contract.fTaskUserType
        End Get
        Set(value As String)
            _contract.fTaskUserType = value
        End Set
    End Property
    Public Property fTGSVChange As Decimal Implements ITankTaskDataAddInView.fTGSVChange
        Get
            Return _contract.fTGSVChange
        End Get
        Set(value As Decimal)
            _contract.fTGSVChange = value
        End Set
    End Property
    Public Property fTotalMassChange As Decimal Implements ITankTaskDataAddInView.fTotalMassChange
        Get
            Return _contract.fTotalMassChange
        End Get
        Set(value As Decimal)
            _contract.fTotalMassChange = value
        End Set
    End Property
    Public Property fUserData1 As String Implements ITankTaskDataAddInView.fUserData1
        Get
            Return _contract.fUserData1
        End Get
        Set(value As String)
            _contract.fUserData1 = value
        End Set
    End Property
    Public Property fUserData2 As String Implements ITankTaskDataAddInView.fUserData2
        Get
            Return _contract.fUserData2
        End Get
        Set(value As String)
            _contract.fUserData2 = value
        End Set
    End Property
    Public Property fUserData3 As String Implements ITankTaskDataAddInView.fUserData3
        Get
            Return _contract.fUserData3
        End Get
        Set(value As String)
            _contract.fUserData3 = value
        End Set
    End Property

    Public Property fWaste As Decimal Implements ITankTaskDataAddInView.fWaste
        Get
            Return _contract.fWaste
        End Get
        Set(value As Decimal)
            _contract.fWaste = value
        End Set
    End Property

    ''' <summary>
    ''' Snapshots are objects that need adapting themselves, so this property never hands the add-in
    ''' the raw snapshot contract.
    ''' </summary>
    Public Property mBeginSnapeData As ITankSnapeDataAddInView Implements ITankTaskDataAddInView.mBeginSnapeData
        Get
            ' Each get fetches the snapshot from the contract and passes it to
            ' TankSnapeDataAddInExchange.contractToViewAdapter, so the add-in receives an
            ' ITankSnapeDataAddInView.
            Return TankSnapeDataAddInExchange.contractToViewAdapter(_contract.mBeginSnapeData)
        End Get
        Set(value As ITankSnapeDataAddInView)
            ' The setter goes the other way: it converts the add-in's snapshot view into a
            ' contract before storing it. This way the contract only holds contract-typed
            ' snapshots.
            _contract.mBeginSnapeData = TankSnapeDataAddInExchange.viewToContractAdapter(value)
        End Set
    End Property

    ''' <summary>
    ''' Mirrors mBeginSnapeData for the end snapshot. The unsuffixed read-only shortcuts further
    ''' down read from this snapshot.
    ''' </summary>
    Public Property mEndSnapeData As ITankSnapeDataAddInView Implements ITankTaskDataAddInView.mEndSnapeData
        Get
            Return TankSnapeDataAddInExchange.contractToViewAdapter(_contract.mEndSnapeData)
        End Get
        Set(value As ITankSnapeDataAddInView)
            _contract.mEndSnapeData = TankSnapeDataAddInExchange.viewToContractAdapter(value)
        End Set
    End Property


    Public Property fBookCode As String Implements ITankTaskDataAddInView.fBookCode
        Get
            Return _contract.fBookCode
        End Get
        Set(value As String)
            _contract.fBookCode = value
        End Set
    End Property


    ''' <summary>
    ''' Read-only shortcuts start here. Each reads one field of the end snapshot through the
    ''' contract's mEndSnapeData directly, not through the adapted view the property above returns.
    ''' None has a setter, so changing these values means editing or replacing the snapshot itself.
    ''' </summary>
    Public ReadOnly Property mLevel As Decimal? Implements ITankTaskDataAddInView.mLevel
        Get
            ' The snapshot is fetched again on every read, so the value reflects the contract's
            ' current end snapshot. If mEndSnapeData is Nothing, this member access raises
            ' NullReferenceException, so the end snapshot must be set before any of these
            ' shortcuts is read.
            Return _contract.mEndSnapeData.mLevel
        End Get
    End Property

    Public ReadOnly Property mTemperature As Decimal? Implements ITankTaskDataAddInView.mTemperature
        Get
            Return _contract.mEndSnapeData.mTemperature
        End Get
    End Property


    Public ReadOnly Property fVapourTem As Decimal? Implements ITankTaskDataAddInView.fVapourTem
        Get
            Return _contract.mEndSnapeData.fVapourTem
        End Get
    End Property

    Public ReadOnly Property mRefDensity As Decimal? Implements ITankTaskDataAddInView.mRefDensity
        Get
            Return _contract.mEndSnapeData.mRefDensity
        End Get
    End Property

    Public ReadOnly Property fMoistrue As Decimal? Implements ITankTaskDataAddInView.fMoistrue
        Get
            Return _contract.mEndSnapeData.fMoistrue
        End Get
    End Property

    Public ReadOnly Property mVCF As Decimal? Implements ITankTaskDataAddInView.mVCF
        Get
            Return _contract.mEndSnapeData.mVCF
        End Get
    End Property

    Public ReadOnly Property fHYCorrectionVol As Decimal? Implements ITankTaskDataAddInView.fHYCorrectionVol
        Get
            Return _contract.mEndSnapeData.fHYCorrectionVol
        End Get
    End Property

    Public ReadOnly Property fGTOV As Decimal? Implements ITankTaskDataAddInView.fGTOV
        Get
            Return _contract.mEndSnapeData.fGTOV
        End Get
    End Property

    Public ReadOnly Property mTOV As Decimal? Implements ITankTaskDataAddInView.mTOV
        Get
            Return _contract.mEndSnapeData.mTOV
        End Get
    End Property

    Public ReadOnly Property mWaterVolume As Decimal? Implements ITankTaskDataAddInView.mWaterVolume
        Get
            Return _contract.mEndSnapeData.mWaterVolume
        End Get
    End Property


    Public ReadOnly Property mWeightInAir As Decimal? Implements ITankTaskDataAddInView.mWeightInAir
        Get
            Return _contract.mEndSnapeData.mWeightInAir
        End Get
    End Property

    Public ReadOnly Property mWeightInVacuo As Decimal? Implements ITankTaskDataAddInView.mWeightInVacuo
        Get
            Return _contract.mEndSnapeData.mWeightInVacuo
        End Get
    End Property

    ''' <summary>
    ''' From here the Before shortcuts read the begin snapshot instead, so mLevelBefore and mLevel
    ''' give the same field from the begin and end snapshots. These need mBeginSnapeData to be set
    ''' in the same way. Only six of the twelve Decimal end-snapshot shortcuts have a Before
    ''' counterpart.
    ''' </summary>
    Public ReadOnly Property mLevelBefore As Decimal? Implements ITankTaskDataAddInView.mLevelBefore
        Get
            Return _contract.mBeginSnapeData.mLevel
        End Get
    End Property

    Public ReadOnly Property mTemperatureBefore As Decimal? Implements ITankTaskDataAddInView.mTemperatureBefore
        Get
            Return _contract.mBeginSnapeData.mTemperature
        End Get
    End Property


    Public ReadOnly Property mRefDensityBefore As Decimal? Implements ITankTaskDataAddInView.mRefDensityBefore
        Get
            Return _contract.mBeginSnapeData.mRefDensity
        End Get
    End Property

    Public ReadOnly Property mVCFBefore As Decimal? Implements ITankTaskDataAddInView.mVCFBefore
        Get
            Return _contract.mBeginSnapeData.mVCF
        End Get
    End Property

    Public ReadOnly Property mTOVBefore As Decimal? Implements ITankTaskDataAddInView.mTOVBefore
        Get
            Return _contract.mBeginSnapeData.mTOV
        End Get
    End Property

    Public ReadOnly Property mWeightInAirBefore As Decimal? Implements ITankTaskDataAddInView.mWeightInAirBefore
        Get
            Return _contract.mBeginSnapeData.mWeightInAir
        End Get
    End Property

    ''' <summary>
    ''' Boolean rather than nullable: the flag is copied as is from the begin snapshot's
    ''' fManualEntry, with the same need for the begin snapshot to be present.
    ''' </summary>
    Public ReadOnly Property fManualEntryBefore As Boolean Implements ITankTaskDataAddInView.fManualEntryBefore
        Get
            Return _contract.mBeginSnapeData.fManualEntry
        End Get
    End Property

    ''' <summary>
    ''' Named After instead of unsuffixed, but like the unsuffixed shortcuts it reads the end
    ''' snapshot.
    ''' </summary>
    Public ReadOnly Property fManualEntryAfter As Boolean Implements ITankTaskDataAddInView.fManualEntryAfter
        Get
            Return _contract.mEndSnapeData.fManualEntry
        End Get
    End Property
End Class


''' <summary>
''' Works in the opposite direction: wraps an object that implements the add-in view and exposes it
''' as an ITankTaskDataContract, so add-in-side data can be passed back across the boundary. Unlike
''' its counterpart, it holds no ContractHandle and has none of the snapshot shortcuts; it
''' implements only the stored fields and the two snapshots.
''' </summary>
Public Class TankTaskDataViewToContractAddInAdapter
    'AddInView--Contract---HostAdapter---HostView
    Inherits ContractBase
    Implements ITankTaskDataContract
    ''' <summary>
    ''' The wrapped view. Every contract member reads or writes it directly, so changes made through
    ''' the contract land on the add-in's own object.
    ''' </summary>
    Private _view As ITankTaskDataAddInView

    ''' <summary>
    ''' Keeps a reference to the view without checking it for Nothing.
    ''' </summary>
    Public Sub New(pView As ITankTaskDataAddInView)
        _view = pView
    End Sub

    ''' <summary>
    ''' Friend counterpart of getSourceContract: returns the very view given to the constructor, for
    ''' code in this assembly that needs the add-in object behind a contract.
    ''' </summary>
    Friend Function getSourceView() As ITankTaskDataAddInView
        Return _view
    End Function
    ''' <summary>
    ''' As in the other adapter, scalar members forward one-to-one with no caching, so the contract
    ''' reflects the view's values at the moment they are read.
    ''' </summary>
    Public Property fAppGID As Guid Implements ITankTaskDataContract.fAppGID
        Get
            Return _view.fAppGID
        End Get
        Set(value As Guid)
            _view.fAppGID = value
        End Set
    End Property

    Public Property fAutoBegin As Boolean Implements Contract.ITankTaskDataContract.fAutoBegin
        Get
            Return _view.fAutoBegin
        End Get
        Set(value As Boolean)
            _view.fAutoBegin = value
        End Set
    End Property

    Public Property fAutoEnd As Boolean Implements Contract.ITankTaskDataContract.fAutoEnd
        Get
            Return _view.fAutoEnd
        End Get
        Set(value As Boolean)
            _view.fAutoEnd = value
        End Set
    End Property

    Public Property fAutoTask As Boolean Implements Contract.ITankTaskDataContract.fAutoTask
        Get
            Return _view.fAutoTask
        End Get
        Set(value As Boolean)
            _view.fAutoTask = value
        End Set
    End Property

    Public Property fBeginOperator As String Implements Contract.ITankTaskDataContract.fBeginOperator
        Get
            Return _view.fBeginOperator
        End Get
        Set(value As String)
            _view.fBeginOperator = value
        End Set
    End Property

    Public Property fBeginSubGID As Guid Implements Contract.ITankTaskDataContract.fBeginSubGID
        Get
            Return _view.fBeginSubGID
        End Get
        Set(value As Guid)
            _view.fBeginSubGID = value
        End Set
    End Property

    Public Property fBeginTime As Date Implements Contract.ITankTaskDataContract.fBeginTime
        Get
            Return _view.fBeginTime
        End Get
        Set(value As Date)
            _view.fBeginTime = value
        End Set
    End Property

    ''' <summary>
    ''' Nullable values keep their Nothing when handed to the contract side, rather than becoming
    ''' zero.
    ''' </summary>
    Public Property fBookAmount As Decimal? Implements Contract.ITankTaskDataContract.fBookAmount
        Get
            Return _view.fBookAmount
        End Get
        Set(value As Decimal?)
            _view.fBookAmount = value
        End Set
    End Property

    Public Property fBookByFieldType As String Implements Contract.ITankTaskDataContract.fBookByFieldType
        Get
            Return _view.fBookByFieldType
        End Get
        Set(value As String)
            _view.fBookByFieldType = value
        End Set
    End Property

    Public Property fContextGID As Guid Implements Contract.ITankTaskDataContract.fContextGID
        Get
            Return _view.fContextGID
        End Get
        Set(value As Guid)
            _view.fContextGID = value
        End Set
    End Property

    Public Property fContextTank As String Implements Contract.ITankTaskDataContract.fContextTank
        Get
            Return _view.fContextTank
        End Get
        Set(value As String)
            _view.fContextTank = value
        End Set
    End Property

    Public Property fEndOperator As String Implements Contract.ITankTaskDataContract.fEndOperator
        Get
            Return _view.fEndOperator
        End Get
        Set(value As String)
            _view.fEndOperator = value
        End Set
    End Property

    Public Property fEndSubGID As Guid Implements Contract.ITankTaskDataContract.fEndSubGID
        Get
            Return _view.fEndSubGID
        End Get
        Set(value As Guid)
            _view.fEndSubGID = value
        End Set
    End Property

    Public Property fEndTime As Date? Implements Contract.ITankTaskDataContract.fEndTime
        Get
            Return _view.fEndTime
        End Get
        Set(value As Date?)
            _view.fEndTime = value
        End Set
    End Property

    Public Property fGID As Guid Implements Contract.ITankTaskDataContract.fGID
        Get
            Return _view.fGID
        End Get
        Set(value As Guid)
            _view.fGID = value
        End Set
    End Property

    Public Property fGOVChange As Decimal Implements Contract.ITankTaskDataContract.fGOVChange
        Get
            Return _view.fGOVChange
        End Get
        Set(value As Decimal)
            _view.fGOVChange = value
        End Set
    End Property

    Public Property fGSVChange As Decimal Implements Contract.ITankTaskDataContract.fGSVChange
        Get
            Return _view.fGSVChange
        End Get
        Set(value As Decimal)
            _view.fGSVChange = value
        End Set
    End Property

    Public Property fLevelChange As Decimal Implements Contract.ITankTaskDataContract.fLevelChange
        Get
            Return _view.fLevelChange
        End Get
        Set(value As Decimal)
            _view.fLevelChange = value
        End Set
    End Property

    Public Property fMassInAirChange As Decimal Implements Contract.ITankTaskDataContract.fMassInAirChange
        Get
            Return _view.fMassInAirChange
        End Get
        Set(value As Decimal)
            _view.fMassInAirChange = value
        End Set
    End Property

    Public Property fNSVChange As Decimal Implements Contract.ITankTaskDataContract.fNSVChange
        Get
            Return _view.fNSVChange
        End Get
        Set(value As Decimal)
            _view.fNSVChange = value
        End Set
    End Property

    Public Property fproductDensityChange As Decimal Implements Contract.ITankTaskDataContract.fproductDensityChange
        Get
            Return _view.fproductDensityChange
        End Get
        Set(value As Decimal)
            _view.fproductDensityChange = value
        End Set
    End Property

    Public Property fProductName As String Implements Contract.ITankTaskDataContract.fProductName
        Get
            Return _view.fProductName
        End Get
        Set(value As String)
            _view.fProductName = value
        End Set
    End Property

    Public Property fProductTemChange As Decimal Implements Contract.ITankTaskDataContract.fProductTemChange
        Get
            Return _view.fProductTemChange
        End Get
        Set(value As Decimal)
            _view.fProductTemChange = value
        End Set
    End Property

    Public Property fRemark As String Implements Contract.ITankTaskDataContract.fRemark
        Get
            Return _view.fRemark
        End Get
        Set(value As String)
            _view.fRemark = value
        End Set
    End Property

    Public Property fRemindGID As Guid? Implements Contract.ITankTaskDataContract.fRemindGID
        Get
            Return _view.fRemindGID
        End Get
        Set(value As Guid?)
            _view.fRemindGID = value
        End Set
    End Property

    ''' <summary>
    ''' The contract side types status as Integer, so the getter converts the view's StatusEnum to
    ''' its number.
    ''' </summary>
    Public Property fStatus As Integer Implements Contract.ITankTaskDataContract.fStatus
        Get
            Return _view.fStatus
        End Get
        Set(value As Integer)
            ' Setting converts the incoming Integer back to StatusEnum with no check that the
            ' number names a defined member. Whatever number the caller supplies is stored on the
            ' view as is.
            _view.fStatus = value
        End Set
    End Property

    Public Property fTankGID As Guid Implements Contract.ITankTaskDataContract.fTankGID
        Get
            Return _view.fTankGID
        End Get
        Set(value As Guid)
            _view.fTankGID = value
        End Set
    End Property

    Public Property fTankName As String Implements Contract.ITankTaskDataContract.fTankName
        Get
            Return _view.fTankName
        End Get
        Set(value As String)
            _view.fTankName = value
        End Set
    End Property

    Public Property fTaskObject As String Implements Contract.ITankTaskDataContract.fTaskObject
        Get
            Return _view.fTaskObject
        End Get
        Set(value As String)
            _view.fTaskObject = value
        End Set
    End Property

    Public Property fTaskPassword As String Implements Contract.ITankTaskDataContract.fTaskPassword
        Get
            Return _view.fTaskPassword
        End Get
        Set(value As String)
            _view.fTaskPassword = value
        End Set
    End Property

    ''' <summary>
    ''' Same Integer and enum crossing as fStatus, for EMTankTask. For example, 3 from the contract
    ''' is stored on the view as EMTankTask with underlying value 3 and read back as 3.
    ''' </summary>
    Public Property fTaskType As Integer Implements Contract.ITankTaskDataContract.fTaskType
        Get
            Return _view.fTaskType
        End Get
        Set(value As Integer)
            _view.fTaskType = value
        End Set
    End Property

    Public Property fTaskUserType As String Implements Contract.ITankTaskDataContract.fTaskUserType
        Get
            Return _view.fTaskUserType
        End Get
        Set(value As String)
            _view.fTaskUserType = value
        End Set
    End Property

    Public Property fTGSVChange As Decimal Implements Contract.ITankTaskDataContract.fTGSVChange
        Get
            Return _view.fTGSVChange
        End Get
        Set(value As Decimal)
            _view.fTGSVChange = value
        End Set
    End Property

    Public Property fTotalMassChange As Decimal Implements Contract.ITankTaskDataContract.fTotalMassChange
        Get
            Return _view.fTotalMassChange
        End Get
        Set(value As Decimal)
            _view.fTotalMassChange = value
        End Set
    End Property

    Public Property fUserData1 As String Implements Contract.ITankTaskDataContract.fUserData1
        Get
            Return _view.fUserData1
        End Get
        Set(value As String)
            _view.fUserData1 = value
        End Set
    End Property

    Public Property fUserData2 As String Implements Contract.ITankTaskDataContract.fUserData2
        Get
            Return _view.fUserData2
        End Get
        Set(value As String)
            _view.fUserData2 = value
        End Set
    End Property

    Public Property fUserData3 As String Implements Contract.ITankTaskDataContract.fUserData3
        Get
            Return _view.fUserData3
        End Get
        Set(value As String)
            _view.fUserData3 = value
        End Set
    End Property

    Public Property fWaste As Decimal Implements Contract.ITankTaskDataContract.fWaste
        Get
            Return _view.fWaste
        End Get
        Set(value As Decimal)
            _view.fWaste = value
        End Set
    End Property

    ''' <summary>
    ''' Snapshots are adapted in the reverse direction from the other class: on get, the view's
    ''' snapshot is wrapped into a contract by viewToContractAdapter.
    ''' </summary>
    Public Property mBeginSnapeData As ITankSnapeDataContract Implements Contract.ITankTaskDataContract.mBeginSnapeData
        Get
            Return TankSnapeDataAddInExchange.viewToContractAdapter(_view.mBeginSnapeData)
        End Get
        Set(value As ITankSnapeDataContract)
            ' Incoming snapshot contracts are turned into views before being stored on the add-in
            ' object, so the view holds only view-typed snapshots.
            _view.mBeginSnapeData = TankSnapeDataAddInExchange.contractToViewAdapter(value)
        End Set
    End Property

    ''' <summary>
    ''' Same pair of conversions as mBeginSnapeData, applied to the end snapshot.
    ''' </summary>
    Public Property mEndSnapeData As ITankSnapeDataContract Implements Contract.ITankTaskDataContract.mEndSnapeData
        Get
            Return TankSnapeDataAddInExchange.viewToContractAdapter(_view.mEndSnapeData)
        End Get
        Set(value As ITankSnapeDataContract)
            _view.mEndSnapeData = TankSnapeDataAddInExchange.contractToViewAdapter(value)
        End Set
    End Property


    Public Property fBookCode As String Implements ITankTaskDataContract.fBookCode
        Get
            Return _view.fBookCode
        End Get
        Set(value As String)
            _view.fBookCode = value
        End Set
    End Property
End Class
