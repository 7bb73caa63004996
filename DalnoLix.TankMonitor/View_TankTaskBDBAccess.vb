''' <summary>
''' Reads View_TankTaskB rows from SQL Server over the connection string held by MyHub.mBase, and
''' getEmptyData hands out blank records.
''' </summary>
Public Class View_TankTaskBDBAccess
    Inherits Lorvinix.DBProxy.DBArmor.DbArmorBase(Of Entity.View_TankTaskB)

    Public Overrides Function getEmptyData(Optional pCreaterType As Object = Nothing) As Entity.View_TankTaskB
        Return New Entity.View_TankTaskB
    End Function

    Public Sub New()
        MyBase.New(Lorvinix.DBProxy.SupportDb.SqlServer, MyHub.mBase.connectionString)
    End Sub

    ''' <summary>
    ''' Conditions build up on the shared mDBAgent, so clearCondition must run first or filters from
    ''' an earlier query would remain; a row qualifies when its fBeginTime lies between the two
    ''' bounds and its fEndSubGID is not empty.
    ''' </summary>
    Public Function loadGroup(fGroupGID As Guid, pBeginTime As DateTime, pEndTime As DateTime) As List(Of Entity.View_TankTaskB)
        With mDBAgent
            .clearCondition()
            .addBetweenCondition3("fBeginTime", pBeginTime, pEndTime)

            ' fGroupGID有效，那么就加上分组条件
            If (Not fGroupGID.Equals(Guid.Empty)) Then
                ' fTankGID is limited to the result of getSqlByGroupGID, and the relation accessor
                ' is disposed as soon as that condition is added; an empty group id skips this
                ' filter, so all tanks are included.
                Using tRelationDb As New TankGroupRelationDBAccess
                    .addDBCondition2("fTankGID", Lorvinix.DBProxy.CompareType.In, tRelationDb.getSqlByGroupGID(fGroupGID))
                End Using
            End If

            .addCondition("fEndSubGID", Lorvinix.DBProxy.CompareType.NotEqual, Guid.Empty)
            Return mFunctions.getListByOuterCondition()
        End With
    End Function

End Class
