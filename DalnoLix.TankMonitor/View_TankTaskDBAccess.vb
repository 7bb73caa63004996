' Loads View_TankTask rows from SQL Server for one tank over a time span.
Imports Lorvinix.DBProxy
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201
Public Class View_TankTaskDBAccess : Inherits DbArmorBase(Of View_TankTask)


    Public Overrides Function getEmptyData(Optional pCreaterType As Object = Nothing) As View_TankTask
        Return New View_TankTask
    End Function

    Public Sub New()
        MyBase.New(SupportDb.sqlServer, MyHub.mBase.connectionString)

    End Sub

    Public Function loadOneTank(fTankGID As Guid, pBeginTime As DateTime, pEndTime As DateTime) As List(Of View_TankTask)
        clearCondition()
        ' Conditions are a matching fTankGID, an fBeginTime between the two times and a non-empty
        ' fEndSubGID. Rows are ordered by fBeginTime with the True sort flag, the reverse of the
        ' flag in getNotEndList.
        Me.mDBAgent.addConditionB2("fTankGID", CompareType.Equal, fTankGID)
        Me.mDBAgent.addBetweenCondition3("fBeginTime", pBeginTime, pEndTime)
        Me.mDBAgent.addCondition2("fEndSubGID", CompareType.NotEqual, Guid.Empty, "结束GID")
        Me.mDBAgent.addOrder("fBeginTime", True)
        Return mFunctions.getListByOuterCondition()
    End Function

End Class
