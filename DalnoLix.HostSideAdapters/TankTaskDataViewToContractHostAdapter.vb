' Wraps a host task view so it can be handed across the add-in boundary as an
' ITankTaskDataContract. Each contract property forwards straight to the stored view, so the view
' stays the one copy of the data and nothing is cached here. The contract's Integer fields map to
' the view's StatusEnum and EMTankTask. The two snapshot properties go through
' TankSnapeDataHostExchange, converting in the opposite direction on write from the one used on
' read. TankTaskDataContractToViewHostAdapter does the reverse wrapping, and each adapter exposes
' the object it wraps through a Friend accessor.
Imports System.AddIn.Pipeline

''' <summary>
''' Contract-side wrapper that lets a host task view travel to add-ins. ContractBase supplies
''' the IContract lifetime handling the pipeline needs. Every property reads and writes the
''' wrapped view directly, so changes made by the add-in land on the host object at once.
''' </summary>
Public Class TankTaskDataViewToContractHostAdapter
    Inherits ContractBase
    Implements DalnoLix.Contract.ITankTaskDataContract
    ''' <summary>
    ''' The only state this class has. It is set in the constructor and never replaced, and every
    ''' member below dereferences it, so all reads and writes of this contract act on one host
    ''' object.
    ''' </summary>
    Private _view As ITankTaskDataHostView
    ''' <summary>
    ''' pView is stored unchecked and must not be Nothing, or every member call throws a
    ''' NullReferenceException.
    ''' </summary>
    Public Sub New(ByVal pView As ITankTaskDataHostView)
        ' Unlike the view-side adapter, no ContractHandle is taken here. This object is the
        ' contract being handed out rather than a client of one, and its lifetime token handling
        ' comes from ContractBase.
        _view = pView
    End Sub
    ''' <summary>
    ''' Returns the wrapped view unchanged, so a host caller can reach its own object without
    ''' going through this contract.
    ''' </summary>
    Friend Function getSourceView() As ITankTaskDataHostView
        Return _view
    End Function

    'implement interface
    Public Property fAppGID As System.Guid Implements DalnoLix.Contract.ITankTaskDataContract.fAppGID
        Get
            ' Each read goes to the view at call time. No value is copied into this adapter, so
            ' two reads of the same property can differ if host code changes the view in between.
            Return _view.fAppGID
        End Get
        Set(ByVal value As System.Guid)
            ' Setters do no validation and raise no notification. The value is assigned to the
            ' view, and whatever rules the view has are the only ones applied.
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
            ' Boolean flags are forwarded as they are. This adapter does not tie fAutoBegin,
            ' fAutoEnd and fAutoTask to each other in any way.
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
            ' String properties carry Nothing and empty strings through unchanged, with no
            ' trimming or length check.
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
            ' Date values pass unchanged, with no Kind or time-zone adjustment, so the add-in sees
            ' the same ticks the host stored.
            _view.fBeginTime = value
        End Set
    End Property
    ''' <summary>
    ''' The nullable amount crosses as is, so Nothing stays Nothing.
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
            ' Guid fields are value types, so a read always returns a Guid. Unlike fRemindGID,
            ' there is no Nothing case here.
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
    ''' <summary>
    ''' Nothing passes through unchanged in both directions.
    ''' </summary>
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
            ' The change fields are stored values. Reading one does not derive it from the begin
            ' and end snapshots; it returns whatever was last written to the view.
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
            ' Nothing means there is no value and is kept as Nothing in both directions.
            Return _view.fRemindGID
        End Get
        Set(value As Guid?)
            _view.fRemindGID = value
        End Set
    End Property
    ''' <summary>
    ''' On the contract side the status is an Integer. Reading widens StatusEnum to Integer.
    ''' Writing converts the Integer back implicitly, which needs Option Strict Off, and does
    ''' not check that the number is a defined StatusEnum member.
    ''' </summary>
    Public Property fStatus As Integer Implements Contract.ITankTaskDataContract.fStatus
        Get
            ' Example: if the view holds a StatusEnum with underlying value 3, the add-in reads 3.
            ' An undefined value already in the view is also returned as its number.
            Return _view.fStatus
        End Get
        Set(value As Integer)
            ' Example: writing 42 stores a StatusEnum whose value is 42 even if no member has it,
            ' and the next read here gives 42 back.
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
            ' The password string is forwarded as is in both directions. This adapter adds no
            ' masking or hashing.
            _view.fTaskPassword = value
        End Set
    End Property
    ''' <summary>
    ''' Same mapping as fStatus, here between Integer and EMTankTask. Any integer is accepted on
    ''' write and stored as an enum value even if no member has it.
    ''' </summary>
    Public Property fTaskType As Integer Implements Contract.ITankTaskDataContract.fTaskType
        Get
            ' Reading widens EMTankTask to its underlying Integer, the same way fStatus does.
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
            ' No check ties fTotalMassChange to the other change fields. Any Decimal is stored,
            ' negative values included.
            Return _view.fTotalMassChange
        End Get
        Set(value As Decimal)
            _view.fTotalMassChange = value
        End Set
    End Property
    Public Property fUserData1 As String Implements Contract.ITankTaskDataContract.fUserData1
        Get
            ' The three user data slots are free strings that this adapter never reads or
            ' interprets.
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
    ''' This mirrors the view-side adapter. On read the host snapshot view is wrapped as a
    ''' contract. On write an incoming snapshot contract is turned back into a view before it is
    ''' stored.
    ''' </summary>
    Public Property mBeginSnapeData As Contract.ITankSnapeDataContract Implements Contract.ITankTaskDataContract.mBeginSnapeData
        Get
            ' The conversion runs on every read. The returned contract therefore reflects the
            ' snapshot view the host holds at that moment, not one captured earlier.
            Return TankSnapeDataHostExchange.viewToContractAdapter(_view.mBeginSnapeData)
        End Get
        Set(value As Contract.ITankSnapeDataContract)
            ' The view stores the converted view, not the incoming contract, so host code reading
            ' mBeginSnapeData never handles a contract type.
            _view.mBeginSnapeData = TankSnapeDataHostExchange.contractToViewAdapter(value)
        End Set
    End Property
    ''' <summary>
    ''' Same conversions as mBeginSnapeData, applied to the end snapshot.
    ''' </summary>
    Public Property mEndSnapeData As Contract.ITankSnapeDataContract Implements Contract.ITankTaskDataContract.mEndSnapeData
        Get
            ' Converted on every read, like the begin snapshot.
            Return TankSnapeDataHostExchange.viewToContractAdapter(_view.mEndSnapeData)
        End Get
        Set(value As Contract.ITankSnapeDataContract)
            ' The incoming contract is converted back into a view before it reaches the host
            ' object.
            _view.mEndSnapeData = TankSnapeDataHostExchange.contractToViewAdapter(value)
        End Set
    End Property
    Public Property fBookCode As String Implements Contract.ITankTaskDataContract.fBookCode
        Get
            ' Forwarded as a plain string like the other text fields. No link to fBookAmount or
            ' fBookByFieldType is enforced here.
            Return _view.fBookCode
        End Get
        Set(value As String)
            _view.fBookCode = value
        End Set
    End Property
End Class
