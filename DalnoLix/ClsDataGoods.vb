' Plain data holder for one goods line: ids, a serial number, a remark, four quantities (original,
' current, sent and planned) plus temperature and density. Every property reads and writes its own
' private field with no checks, so nothing ties the quantities to each other and callers may set
' them in any order. A new instance has Nothing in its string fields and zero in its numeric ones,
' since the constructor adds no values of its own.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Public Class ClsDataGoods
    
#Region "  属性信息"

    Private m_sTheGoodsID As String
    ''' <summary>
    ''' Decimal rather than Double, so quantities keep exact decimal digits when added or
    ''' subtracted.
    ''' </summary>
    Private m_nOriginalNum As Decimal
    Private m_nCurrentNum As Decimal
    Private m_nSendNum As Decimal
    Private m_nPlanNum As Decimal
    Private m_sRemark As String
    Private m_sProviderID As String
    Private m_sGoodsID As String
    Private m_sn As String
    Private m_id As Integer
    ''' <summary>
    ''' Temperature and density are stored exactly as given, with no range check.
    ''' </summary>
    Private m_nTemperature As Decimal
    Private m_nDensity As Decimal
    Public Property Temperature() As Decimal
        Get
            Return m_nTemperature
        End Get
        Set(ByVal Value As Decimal)
            m_nTemperature = Value
        End Set
    End Property
    Public Property Density() As Decimal
        Get
            Return m_nDensity
        End Get
        Set(ByVal Value As Decimal)
            m_nDensity = Value
        End Set
    End Property
    Public Property sn() As String
        Get
            Return m_sn
        End Get
        Set(ByVal Value As String)
            m_sn = Value
        End Set
    End Property
    Public Property id() As Integer
        Get
            Return m_id
        End Get
        Set(ByVal Value As Integer)
            m_id = Value
        End Set
    End Property
    Public Property GoodsID() As String
        Get
            Return m_sGoodsID
        End Get
        Set(ByVal Value As String)
            m_sGoodsID = Value
        End Set
    End Property

    Public Property ProviderID As String
        Get
            Return m_sProviderID
        End Get
        Set(ByVal value As String)
            m_sProviderID = value
        End Set
    End Property

    ''' <summary>
    ''' Stored apart from GoodsID; setting one never changes the other.
    ''' </summary>
    Public Property TheGoodsID() As String
        Get
            Return m_sTheGoodsID
        End Get
        Set(ByVal Value As String)
            m_sTheGoodsID = Value
        End Set
    End Property
    Public Property OriginalNum() As Decimal
        Get
            Return m_nOriginalNum
        End Get
        Set(ByVal Value As Decimal)
            m_nOriginalNum = Value
        End Set
    End Property

    Public Property CurrentNum() As Decimal
        Get
            Return m_nCurrentNum
        End Get
        Set(ByVal Value As Decimal)
            m_nCurrentNum = Value
        End Set
    End Property
    Public Property SendNum() As Decimal
        Get
            Return m_nSendNum
        End Get
        Set(ByVal Value As Decimal)
            m_nSendNum = Value
        End Set
    End Property

    Public Property planNum() As Decimal
        Get
            Return m_nPlanNum
        End Get
        Set(ByVal Value As Decimal)
            m_nPlanNum = Value
        End Set
    End Property

    Public Property remark() As String
        Get
            Return m_sRemark
        End Get
        Set(ByVal Value As String)
            m_sRemark = Value
        End Set
    End Property
#End Region

    Private Sub Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' Calls the base constructor and then the empty initializer, so any setup later placed in
    ''' Class_Initialize_Renamed would run on every construction.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

End Class
