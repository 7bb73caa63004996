' Entity for one row of TM_Tank_Correction that adds a month value to what ETTankCorrection holds;
' each constructor passes its arguments to the base class.
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Entity

<DBTableAttribute("TM_Tank_Correction")> Public Class ETDensityCorrection
    Inherits ETTankCorrection

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Held only on this object; the constructors leave it at 0.
    ''' </summary>
    Private _pMonth As Integer
    Public Property pMonth() As Integer
        Get
            Return _pMonth
        End Get
        Set(value As Integer)
            _pMonth = value
        End Set
    End Property

    Public Sub New(ByVal pTankGID As Guid)
        MyBase.New(pTankGID)
    End Sub
    Public Sub New(ByVal pTankGID As Guid, ByVal pHeight As Double)
        ' Without a correction type, the height-only constructor defaults it to "fHIMSDensity".
        Me.New(pTankGID, "fHIMSDensity", pHeight)
    End Sub
    Public Sub New(ByVal pTankGID As Guid, ByVal pCorrectionType As String)
        MyBase.New(pTankGID, pCorrectionType)
    End Sub
    Public Sub New(ByVal pTankGID As Guid, ByVal pCorrectionType As String, ByVal pHeight As Double)
        MyBase.New(pTankGID, pCorrectionType, pHeight)
    End Sub

End Class
