' Reads tank configuration rows from SQL Server through the DbArmorBase layer, either every row or
' only rows with one status, both ordered by fTankIndex. Each query first clears the order and the
' conditions on the shared mDBAgent, so filters from earlier calls on the instance do not carry
' over.
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Public Class Base_TankDBAccess
    Inherits DbArmorBase(Of Config_Tank)
    Public Overrides Function getEmptyData(Optional ByVal pCreaterType As Object = Nothing) As Config_Tank
        Return New Config_Tank
    End Function
    Sub New()
        MyBase.New(SupportDb.SqlServer, MyHub.mBase.connectionString)
    End Sub
    Sub New(ByVal pSearchLink As Boolean)
        ' Also passes pSearchLink and every extend module from MyHub.mBase to the base class.
        MyBase.New(SupportDb.SqlServer, MyHub.mBase.connectionString, pSearchLink, MyHub.mBase.getAllExtendModule())
    End Sub
    ''' <summary>
    ''' Clears the order and the conditions, so conditions left on this instance by an earlier
    ''' call no longer apply.
    ''' </summary>
    Public Function loadByOrder() As List(Of Config_Tank)
        mDBAgent.clearOrder()
        mDBAgent.clearCondition()
        mDBAgent.addOrder("fTankIndex", True)
        Return mFunctions.getAllList("")
    End Function
    Public Function loadByState(ByVal pState As StatusEnum) As List(Of Config_Tank)
        mDBAgent.clearOrder()
        mDBAgent.clearCondition()
        ' Only rows whose fStatus equals pState are returned.
        mDBAgent.addCondition2("fStatus", CompareType.Equal, pState, "状态")
        mDBAgent.addOrder("fTankIndex", True)
        Return mFunctions.getAllList("")
    End Function
End Class
