' Holds one provider record mapped to the ArcProviders table and exposed through IProductOwner,
' where each auto-property backs the interface member of the same meaning. Instances sort by
' ProviderID, copy shallowly, and show ProviderName wherever a display string or a key/text pair
' is needed.
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Contracts.Base
Imports DalnoLix.Contracts.DataEntity
<DBTable("ArcProviders", True)>
Public Class ETProductOwner
    Inherits EntityBase
    Implements IProductOwner
    Implements IComparable(Of ETProductOwner)
    Implements ICloneable
    ''' <summary>
    ''' ProviderID is the identity used both for ordering in CompareTo and as the getKey result, so
    ''' two records with the same ID compare as equal.
    ''' </summary>
    Public Property ProviderID As String Implements IProductOwner.ProviderID
    Public Property ProviderName As String Implements IProductOwner.ProviderName
    Public Property Providershortname As String Implements IProductOwner.ProviderShortName
    Public Property Address As String Implements IProductOwner.Address
    Public Property Bankaccount As String Implements IProductOwner.Bankaccount
    Public Property Bankname As String Implements IProductOwner.Bankname
    Public Property Businessregid As String Implements IProductOwner.Businessregid
    Public Property Contactperson As String Implements IProductOwner.Contactperson
    Public Property Email As String Implements IProductOwner.Email
    Public Property fBeginTime As Date Implements IProductOwner.fBeginTime
    Public Property fEndTime As Date Implements IProductOwner.fEndTime
    Public Property fRight As String Implements IProductOwner.fRight
    Public Property Operatetime As Date Implements IProductOwner.Operatetime
    Public Property Operatorid As String Implements IProductOwner.Operatorid
    Public Property OtherContactMode As String Implements IProductOwner.OtherContactMode
    Public Property Password As String Implements IProductOwner.Password
    Public Property Postcode As String Implements IProductOwner.Postcode
    Public Property Remark As String Implements IProductOwner.Remark
    Public Property State As StatusEnum Implements IProductOwner.State

    '税号
    Public Property Taxid As String Implements IProductOwner.Taxid

    '税号登记
    Public Property Taxregid As String Implements IProductOwner.Taxregid

    '电话号码
    Public Property Telno As String Implements IProductOwner.Telno

    Public Function CompareTo(other As ETProductOwner) As Integer Implements IComparable(Of ETProductOwner).CompareTo
        ' String.CompareTo is culture-sensitive; a Nothing ProviderID on this instance throws, a
        ' Nothing ProviderID on other sorts before any text, and a Nothing other throws.
        Return ProviderID.CompareTo(other.ProviderID)
    End Function

    Public Function Clone() As Object Implements ICloneable.Clone
        ' MemberwiseClone makes a shallow copy that also includes fields inherited from
        ' EntityBase; the members declared here are strings, dates and an enum.
        Return MemberwiseClone()
    End Function
    Public Overrides Function ToString() As String
        Return ProviderName
    End Function
#Region "IKeyText"
    ''' <summary>
    ''' getKey and getText pair ProviderID with ProviderName, and getText matches ToString, so lists
    ''' and key/text consumers display the same name.
    ''' </summary>
    Public Overrides Function getKey() As String
        Return ProviderID
    End Function
    Public Overrides Function getText() As String
        Return ProviderName
    End Function
#End Region

End Class
