' Maps one saved density reading of a gauge to the TM_Tank_DensityHistory table, keyed by save
' time. The per-point servo density items are kept as the entity's extension list. The default
' items property gives indexed access to that list.
Imports System.Data.Common
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.DBProxy.SQLHelper
Imports Newtonsoft.Json

''' <summary>
'''History_Density
''' </summary>
<DBTable("TM_Tank_DensityHistory", "")>
Partial Public Class History_Tank_Density
    Inherits DBArmor.EntityFixedNameExtendAbleBase(Of List(Of ServoDensityItem))

    Public Sub New()

    End Sub

    <DBKey(), DBField()> Public Property fSaveTime As DateTime

    <DBField()> Public Property fGaugeGID As Guid

    <DBField()> Public Property fLevel As Double

    <DBField()> Public Property fTem As Double

    <DBField()> Public Property fServoAvg As Double?

    <DBField()> Public Property fHims As Double?

    <DBField()> Public Property fMeasureDensity As Decimal?

    <DBField()> Public Property fObsDensity As Decimal?

    <DBField()> Public Property fObsTem As Decimal?

    <DBField()> Public Property fRefDensity As Decimal?

    <DBField()> Public Property fP1 As Double?

    <DBField()> Public Property fP7 As Decimal?

    <DBField()> Public Property fSaveFlag As EMDensityHistorySaveFlag

    ''' <summary>
    ''' Returns Nothing when no extension list is loaded. Otherwise, an index outside the list
    ''' throws from the List indexer.
    ''' </summary>
    Default Public ReadOnly Property items(pIndex As Integer) As ServoDensityItem
        Get
            If mInnerExtend Is Nothing Then Return Nothing
            Return mInnerExtend(pIndex)
        End Get
    End Property

End Class
