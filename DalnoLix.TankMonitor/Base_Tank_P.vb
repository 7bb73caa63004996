' Holds one row of the Base_Tank_P table: a height and its volume for the tank identified by
' fTankGID, shaped like Base_Tank_H. Base_Tank_PDA keys these rows on fTankGID and fHeight
' together.
Imports Lorvinix.DBProxy.DBFacade
Public Class Base_Tank_P
    Inherits EntityBase
    Private _fVolume As Double
    Public Property fVolume() As Double
        Get
            Return Me._fVolume
        End Get
        Set(ByVal value As Double)
            Me._fVolume = value
        End Set
    End Property
    Private _fHeight As Double
    Public Property fHeight() As Double
        Get
            Return Me._fHeight
        End Get
        Set(ByVal value As Double)
            Me._fHeight = value
        End Set
    End Property
    Private _fTankGID As System.Guid
    Public Property fTankGID() As System.Guid
        Get
            Return Me._fTankGID
        End Get
        Set(ByVal value As System.Guid)
            Me._fTankGID = value
        End Set
    End Property
End Class
