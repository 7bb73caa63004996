' Data access for tank snapshot rows held in one table. clearHistory(pTime) deletes every row
' saved strictly before pTime, using the clear-history command timeout. save returns at once for a
' null or empty list.
Imports DalnoLix.Entity
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.ShareModuleV200
Public Class TankSnapeDBAccess
    Inherits DbArmorBase(Of TankSnapeData)
    Implements IHistoryClear

    Sub New()
        MyBase.New(SupportDb.sqlServer, mBase.connectionString)
    End Sub

    Public Overrides Function getEmptyData(Optional pCreaterType As Object = Nothing) As TankSnapeData
        Return New TankSnapeData
    End Function

    Public Sub save(pDataList As List(Of TankSnapeData))
        If pDataList Is Nothing Then Return
        If pDataList.Count = 0 Then Return
    End Sub

    ''' <summary>
    ''' Rows saved exactly at pTime are kept, since the condition is a strict less-than on
    ''' fSaveTime.
    ''' </summary>
    Sub clearHistory(pTime As DateTime) Implements IHistoryClear.clearHistory
        With mDBAgent
            .mCommandTimeout = mBase.mGlobalProperty.mClearHistoryCommandTimeout
            .clearCondition()
            .addConditionB2("fSaveTime", CompareType.Small, pTime, LogicType.And, "")
            .delete()
        End With
    End Sub

    Public Sub clearHistory() Implements IHistoryClear.clearHistory
    End Sub
End Class
