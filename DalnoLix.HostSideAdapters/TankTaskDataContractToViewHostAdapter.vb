''' <summary>
''' Presents a task-data contract as a host-side view, so host code can read and write task fields
''' directly. Each scalar property gets from and sets straight on the wrapped contract and caches
''' nothing, so every change is visible on the contract at once. The two snapshot properties are
''' different: they go through TankSnapeDataHostExchange, converting contract to view on read and
''' view to contract on write. The constructor also creates a ContractHandle on the contract, which
''' holds a lifetime token on it for as long as the handle lives.
''' </summary>
Public Class TankTaskDataContractToViewHostAdapter
    Implements ITankTaskDataHostView

    ''' <summary>
    ''' This is the only store behind the view. It is assigned once in New and never replaced, so
    ''' each adapter instance stands for exactly one contract.
    ''' </summary>
    Private _contract As DalnoLix.Contract.ITankTaskDataContract
    ''' <summary>
    ''' Kept as a field so the handle, and the lifetime token it acquired on _contract, live as long
    ''' as this adapter. If the handle were only a local in New, it could be collected and the token
    ''' released while the view is still in use.
    ''' </summary>
    Private _handle As System.AddIn.Pipeline.ContractHandle     'local handle,  not available for contract 

    ''' <summary>
    ''' Returns the same contract object passed to New, unwrapped. It is Friend, so only this
    ''' assembly can get back from the view to its contract.
    ''' </summary>
    Friend Function getSourceContract() As DalnoLix.Contract.ITankTaskDataContract
        Return _contract
    End Function
    Public Sub New(ByVal pContract As DalnoLix.Contract.ITankTaskDataContract)
        _contract = pContract
        ' Creating the handle acquires the lifetime token immediately. A Nothing contract
        ' therefore fails here in the constructor, not later on the first property access.
        _handle = New System.AddIn.Pipeline.ContractHandle(_contract)
    End Sub 'New 

    ''' <summary>
    ''' Like every scalar property in this class, both accessors forward to the contract with no
    ''' validation or conversion. Any rule on allowed values is therefore enforced by the contract's
    ''' implementation, not here.
    ''' </summary>
    Public Property fAppGID As Global.System.Guid Implements ITankTaskDataHostView.fAppGID
        Get
            Return _contract.fAppGID
        End Get
        Set(ByVal value As Global.System.Guid)
            _contract.fAppGID = value
        End Set
    End Property
    Public Property fAutoBegin As Boolean Implements ITankTaskDataHostView.fAutoBegin
        Get
            Return _contract.fAutoBegin
        End Get
        Set(value As Boolean)
            _contract.fAutoBegin = value
        End Set
    End Property
    Public Property fAutoEnd As Boolean Implements ITankTaskDataHostView.fAutoEnd
        Get
            Return _contract.fAutoEnd
        End Get
        Set(value As Boolean)
            _contract.fAutoEnd = value
        End Set
    End Property
    Public Property fAutoTask As Boolean Implements ITankTaskDataHostView.fAutoTask
        Get
            Return _contract.fAutoTask
        End Get
        Set(value As Boolean)
            _contract.fAutoTask = value
        End Set
    End Property
    Public Property fBeginOperator As String Implements ITankTaskDataHostView.fBeginOperator
        Get
            Return _contract.fBeginOperator
        End Get
        Set(value As String)
            _contract.fBeginOperator = value
        End Set
    End Property
    Public Property fBeginSubGID As System.Guid Implements ITankTaskDataHostView.fBeginSubGID
        Get
            Return _contract.fBeginSubGID
        End Get
        Set(value As System.Guid)
            _contract.fBeginSubGID = value
        End Set
    End Property
    ''' <summary>
    ''' fBeginTime is a plain Date, while fEndTime further down is Date?, so only the end time can
    ''' be absent. A Nothing end time is forwarded to the contract unchanged.
    ''' </summary>
    Public Property fBeginTime As Date Implements ITankTaskDataHostView.fBeginTime
        Get
            Return _contract.fBeginTime
        End Get
        Set(value As Date)
            _contract.fBeginTime = value
        End Set
    End Property
    ''' <summary>
    ''' Nullable, so Nothing is passed through to the contract as-is. The Decimal change fields
    ''' below cannot hold Nothing and always carry a number.
    ''' </summary>
    Public Property fBookAmount As Decimal? Implements ITankTaskDataHostView.fBookAmount
        Get
            Return _contract.fBookAmount
        End Get
        Set(value As Decimal?)
            _contract.fBookAmount = value
        End Set
    End Property
    Public Property fBookByFieldType As String Implements ITankTaskDataHostView.fBookByFieldType
        Get
            Return _contract.fBookByFieldType
        End Get
        Set(value As String)
            _contract.fBookByFieldType = value
        End Set
    End Property
    Public Property fContextGID As System.Guid Implements ITankTaskDataHostView.fContextGID
        Get
            Return _contract.fContextGID
        End Get
        Set(value As System.Guid)
            _contract.fContextGID = value
        End Set
    End Property
    Public Property fContextTank As String Implements ITankTaskDataHostView.fContextTank
        Get
            Return _contract.fContextTank
        End Get
        Set(value As String)
            _contract.fContextTank = value
        End Set
    End Property
    Public Property fEndOperator As String Implements ITankTaskDataHostView.fEndOperator
        Get
            Return _contract.fEndOperator
        End Get
        Set(value As String)
            _contract.fEndOperator = value
        End Set
    End Property
    Public Property fEndSubGID As System.Guid Implements ITankTaskDataHostView.fEndSubGID
        Get
            Return _contract.fEndSubGID
        End Get
        Set(value As System.Guid)
            _contract.fEndSubGID = value
        End Set
    End Property
    Public Property fEndTime As Date? Implements ITankTaskDataHostView.fEndTime
        Get
            Return _contract.fEndTime
        End Get
        Set(value As Date?)
            _contract.fEndTime = value
        End Set
    End Property
    Public Property fGID As System.Guid Implements ITankTaskDataHostView.fGID
        Get
            Return _contract.fGID
        End Get
        Set(value As System.Guid)
            _contract.fGID = value
        End Set
    End Property
    ''' <summary>
    ''' This and the other Change fields are stored and returned exactly as given. The adapter does
    ''' no arithmetic on them and does not derive them from the snapshots.
    ''' </summary>
    Public Property fGOVChange As Decimal Implements ITankTaskDataHostView.fGOVChange
        Get
            Return _contract.fGOVChange
        End Get
        Set(value As Decimal)
            _contract.fGOVChange = value
        End Set
    End Property
    Public Property fGSVChange As Decimal Implements ITankTaskDataHostView.fGSVChange
        Get
            Return _contract.fGSVChange
        End Get
        Set(value As Decimal)
            _contract.fGSVChange = value
        End Set
    End Property
    Public Property fLevelChange As Decimal Implements ITankTaskDataHostView.fLevelChange
        Get
            Return _contract.fLevelChange
        End Get
        Set(value As Decimal)
            _contract.fLevelChange = value
        End Set
    End Property
    Public Property fMassInAirChange As Decimal Implements ITankTaskDataHostView.fMassInAirChange
        Get
            Return _contract.fMassInAirChange
        End Get
        Set(value As Decimal)
            _contract.fMassInAirChange = value
        End Set
    End Property
    Public Property fNSVChange As Decimal Implements ITankTaskDataHostView.fNSVChange
        Get
            Return _contract.fNSVChange
        End Get
        Set(value As Decimal)
            _contract.fNSVChange = value
        End Set
    End Property
    Public Property fproductDensityChange As Decimal Implements ITankTaskDataHostView.fproductDensityChange
        Get
            Return _contract.fproductDensityChange
        End Get
        Set(value As Decimal)
            _contract.fproductDensityChange = value
        End Set
    End Property
    Public Property fProductName As String Implements ITankTaskDataHostView.fProductName
        Get
            Return _contract.fProductName
        End Get
        Set(value As String)
            _contract.fProductName = value
        End Set
    End Property
    Public Property fProductTemChange As Decimal Implements ITankTaskDataHostView.fProductTemChange
        Get
            Return _contract.fProductTemChange
        End Get
        Set(value As Decimal)
            _contract.fProductTemChange = value
        End Set
    End Property
    Public Property fRemark As String Implements ITankTaskDataHostView.fRemark
        Get
            Return _contract.fRemark
        End Get
        Set(value As String)
            _contract.fRemark = value
        End Set
    End Property
    ''' <summary>
    ''' Nullable Guid, so Nothing and Guid.Empty are distinct values here, and both are forwarded
    ''' without change.
    ''' </summary>
    Public Property fRemindGID As System.Guid? Implements ITankTaskDataHostView.fRemindGID
        Get
            Return _contract.fRemindGID
        End Get
        Set(value As System.Guid?)
            _contract.fRemindGID = value
        End Set
    End Property
    ''' <summary>
    ''' Enum values are forwarded without a range check. A numeric value outside StatusEnum's
    ''' defined members reaches the contract as it is.
    ''' </summary>
    Public Property fStatus As StatusEnum Implements ITankTaskDataHostView.fStatus
        Get
            Return _contract.fStatus
        End Get
        Set(value As StatusEnum)
            _contract.fStatus = value
        End Set
    End Property
    Public Property fTankGID As System.Guid Implements ITankTaskDataHostView.fTankGID
        Get
            Return _contract.fTankGID
        End Get
        Set(value As System.Guid)
            _contract.fTankGID = value
        End Set
    End Property
    Public Property fTankName As String Implements ITankTaskDataHostView.fTankName
        Get
            Return _contract.fTankName
        End Get
        Set(value As String)
            _contract.fTankName = value
        End Set
    End Property
    Public Property fTaskObject As String Implements ITankTaskDataHostView.fTaskObject
        Get
            Return _contract.fTaskObject
        End Get
        Set(value As String)
            _contract.fTaskObject = value
        End Set
    End Property
    Public Property fTaskPassword As String Implements ITankTaskDataHostView.fTaskPassword
        Get
            Return _contract.fTaskPassword
        End Get
        Set(value As String)
            _contract.fTaskPassword = value
        End Set
    End Property
    ''' <summary>
    ''' The same applies to EMTankTask: the value is not checked against the enum's defined members
    ''' before it is stored.
    ''' </summary>
    Public Property fTaskType As EMTankTask Implements ITankTaskDataHostView.fTaskType
        Get
            Return _contract.fTaskType
        End Get
        Set(value As EMTankTask)
            _contract.fTaskType = value
        End Set
    End Property
    Public Property fTaskUserType As String Implements ITankTaskDataHostView.fTaskUserType
        Get
            Return _contract.fTaskUserType
        End Get
        Set(value As String)
            _contract.fTaskUserType = value
        End Set
    End Property
    Public Property fTGSVChange As Decimal Implements ITankTaskDataHostView.fTGSVChange
        Get
            Return _contract.fTGSVChange
        End Get
        Set(value As Decimal)
            _contract.fTGSVChange = value
        End Set
    End Property
    Public Property fTotalMassChange As Decimal Implements ITankTaskDataHostView.fTotalMassChange
        Get
            Return _contract.fTotalMassChange
        End Get
        Set(value As Decimal)
            _contract.fTotalMassChange = value
        End Set
    End Property
    ''' <summary>
    ''' fUserData1 through fUserData3 are forwarded independently, and the adapter imposes no format
    ''' on them.
    ''' </summary>
    Public Property fUserData1 As String Implements ITankTaskDataHostView.fUserData1
        Get
            Return _contract.fUserData1
        End Get
        Set(value As String)
            _contract.fUserData1 = value
        End Set
    End Property
    Public Property fUserData2 As String Implements ITankTaskDataHostView.fUserData2
        Get
            Return _contract.fUserData2
        End Get
        Set(value As String)
            _contract.fUserData2 = value
        End Set
    End Property
    Public Property fUserData3 As String Implements ITankTaskDataHostView.fUserData3
        Get
            Return _contract.fUserData3
        End Get
        Set(value As String)
            _contract.fUserData3 = value
        End Set
    End Property
    Public Property fWaste As Decimal Implements ITankTaskDataHostView.fWaste
        Get
            Return _contract.fWaste
        End Get
        Set(value As Decimal)
            _contract.fWaste = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike the scalar fields, the snapshot is not handed over directly. Each get passes the
    ''' contract's snapshot through TankSnapeDataHostExchange.contractToViewAdapter, so the caller
    ''' receives whatever that helper returns at the time of the read, not a view stored by this
    ''' adapter.
    ''' </summary>
    Public Property mBeginSnapeData As ITankSnapeDataHostView Implements ITankTaskDataHostView.mBeginSnapeData
        Get
            Return TankSnapeDataHostExchange.contractToViewAdapter(_contract.mBeginSnapeData)
        End Get
        Set(value As ITankSnapeDataHostView)
            ' The view must be turned back into a snapshot contract before it is stored, because
            ' the contract property accepts only contract types.
            _contract.mBeginSnapeData = TankSnapeDataHostExchange.viewToContractAdapter(value)
        End Set
    End Property
    ''' <summary>
    ''' Uses the same conversion pair as mBeginSnapeData, applied to the end snapshot. Setting one
    ''' snapshot never affects the other.
    ''' </summary>
    Public Property mEndSnapeData As ITankSnapeDataHostView Implements ITankTaskDataHostView.mEndSnapeData
        Get
            Return TankSnapeDataHostExchange.contractToViewAdapter(_contract.mEndSnapeData)
        End Get
        Set(value As ITankSnapeDataHostView)
            _contract.mEndSnapeData = TankSnapeDataHostExchange.viewToContractAdapter(value)
        End Set
    End Property
    ''' <summary>
    ''' Declared after the snapshot properties, but forwarded directly like the other string fields.
    ''' </summary>
    Public Property fBookCode As String Implements ITankTaskDataHostView.fBookCode
        Get
            Return _contract.fBookCode
        End Get
        Set(value As String)
            _contract.fBookCode = value
        End Set
    End Property
End Class
