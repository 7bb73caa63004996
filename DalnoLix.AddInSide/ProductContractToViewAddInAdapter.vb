' Presents a host product contract to add-in code as a product view. Every property reads or
' writes straight through to the contract, so the view keeps no copies and each change lands on
' the host-side object at once.
Imports DalnoLix.AddView
Imports DalnoLix.Contract
''' <summary>
''' 注册到插件的契约-现在是物料
''' </summary>
''' <remarks></remarks>
Public Class ProductContractToViewAddInAdapter
    Inherits System.AddIn.Pipeline.ContractBase
    Implements IProductAddInView
    Private _contract As IProductContract
    ''' <summary>
    ''' Lifetime token for the contract; left unset when the constructor receives Nothing.
    ''' </summary>
    Private _handle As System.AddIn.Pipeline.ContractHandle

    Public Sub New(ByVal pContract As IProductContract)
        _contract = pContract
        ' A null contract is accepted here, but every property reads _contract directly, so
        ' property access needs a non-null contract.
        If Not _contract Is Nothing Then _handle = New System.AddIn.Pipeline.ContractHandle(_contract)
    End Sub

    Public Property fMol As Double Implements IProductAddInView.fMol
        Get
            ' Nothing is cached: each get is a fresh call on the contract, so two reads may differ
            ' if the host changed the value in between.
            Return _contract.fMol
        End Get
        Set(ByVal value As Double)
            _contract.fMol = value
        End Set
    End Property

    Public Property fProductGID As Guid Implements IProductAddInView.fProductGID
        Get
            Return _contract.fProductGID
        End Get
        Set(ByVal value As Guid)
            ' Changing the identifier through the view changes it on the contract itself, and any
            ' other view over the same contract then sees the new value.
            _contract.fProductGID = value
        End Set
    End Property

    Public Property fProductIndex As Integer Implements IProductAddInView.fProductIndex
        Get
            Return _contract.fProductIndex
        End Get
        Set(ByVal value As Integer)
            _contract.fProductIndex = value
        End Set
    End Property

    Public Property fShowColor As String Implements IProductAddInView.fShowColor
        Get
            Return _contract.fShowColor
        End Get
        Set(ByVal value As String)
            _contract.fShowColor = value
        End Set
    End Property

    Public Property fTR As Double Implements IProductAddInView.fTR
        Get
            Return _contract.fTR
        End Get
        Set(ByVal value As Double)
            _contract.fTR = value
        End Set
    End Property

    Public Property fUseMolCalcVapour As Boolean Implements IProductAddInView.fUseMolCalcVapour
        Get
            Return _contract.fUseMolCalcVapour
        End Get
        Set(ByVal value As Boolean)
            _contract.fUseMolCalcVapour = value
        End Set
    End Property

    Public Property GoodsDescibe As String Implements IProductAddInView.GoodsDescibe
        Get
            Return _contract.GoodsDescibe
        End Get
        Set(ByVal value As String)
            _contract.GoodsDescibe = value
        End Set
    End Property

    ''' <summary>
    ''' Text properties are passed as given, including Nothing or empty strings; any checking is
    ''' left to the contract.
    ''' </summary>
    Public Property GoodsID As String Implements IProductAddInView.GoodsID
        Get
            Return _contract.GoodsID
        End Get
        Set(ByVal value As String)
            _contract.GoodsID = value
        End Set
    End Property

    Public Property GoodsSmallKind As String Implements IProductAddInView.GoodsSmallKind
        Get
            Return _contract.GoodsSmallKind
        End Get
        Set(ByVal value As String)
            _contract.GoodsSmallKind = value
        End Set
    End Property

    Public Property GoodsStandard As String Implements IProductAddInView.GoodsStandard
        Get
            Return _contract.GoodsStandard
        End Get
        Set(ByVal value As String)
            _contract.GoodsStandard = value
        End Set
    End Property

    ''' <summary>
    ''' The enum value passes through unchanged in both directions, because view and contract use
    ''' the same enum type and no mapping happens here.
    ''' </summary>
    Public Property GoodsType As EnumProductClass Implements IProductAddInView.GoodsType
        Get
            Return _contract.GoodsType
        End Get
        Set(ByVal value As EnumProductClass)
            _contract.GoodsType = value
        End Set
    End Property

    ''' <summary>
    ''' State is forwarded like the other properties; the adapter keeps no status of its own.
    ''' </summary>
    Public Property State As StatusEnum Implements IProductAddInView.State
        Get
            Return _contract.State
        End Get
        Set(ByVal value As StatusEnum)
            _contract.State = value
        End Set
    End Property


End Class
