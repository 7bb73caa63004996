Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Entity

''' <summary>
''' The alarm rows (Alarm_Data): the module keeps the active ones in memory (AlertBase) and writes
''' them back through this access; the search form pages through them.
''' </summary>
Public Class DataAlarmDA
    Inherits DbArmorBase(Of DataAlarm)

    Public Sub New()
        MyBase.New(SupportDb.sqlServer, mBase.connectionString)
    End Sub

    Public Sub New(ByVal pConnection As IDbConnection)
        MyBase.New(SupportDb.sqlServer, pConnection)
    End Sub

    Public Overrides Function getEmptyData(Optional ByVal pCreaterType As Object = Nothing) As DataAlarm
        Return New DataAlarm
    End Function

    ''' <summary>
    ''' The number of alarms of each day (fAlertTime the day, mRowCount the number), oldest first.
    ''' </summary>
    Public Function getHistoryStatistics() As List(Of DataAlarm)
        mDBAgent.clearCondition()
        mDBAgent.clearOrder()
        Dim vList As List(Of DataAlarm) = mFunctions.getListByOuterCondition()
        If vList Is Nothing Then Return New List(Of DataAlarm)
        Return vList.GroupBy(Function(p) p.fAlertTime.Date).OrderBy(Function(g) g.Key).
            Select(Function(g) New DataAlarm With {.fAlertTime = g.Key, .mRowCount = g.Count}).ToList
    End Function
End Class

''' <summary>
''' The alarm definitions (Alarm_Config): limits, waves and sounds of the tanks' values.
''' </summary>
Public Class Base_AlarmDBAccess
    Inherits DbArmorBase(Of Base_Alarm)

    Public Sub New()
        MyBase.New(SupportDb.sqlServer, mBase.connectionString)
    End Sub

    Public Overrides Function getEmptyData(Optional ByVal pCreaterType As Object = Nothing) As Base_Alarm
        Return New Base_Alarm
    End Function

    ''' <summary>
    ''' All alarm definitions of the module (the whole table).
    ''' </summary>
    Public Function getModuleAlert() As List(Of Base_Alarm)
        mDBAgent.clearCondition()
        mDBAgent.clearOrder()
        Dim vList As List(Of Base_Alarm) = mFunctions.getListByOuterCondition()
        If vList Is Nothing Then Return New List(Of Base_Alarm)
        Return vList
    End Function
End Class

''' <summary>
''' The alarm filters (Config_AlertFilter): which alarm kinds are not raised for a tank or group.
''' </summary>
Public Class Alert_FilterDBAccess
    Inherits DbArmorBase(Of Config_AlertFilter)

    Public Sub New()
        MyBase.New(SupportDb.sqlServer, mBase.connectionString)
    End Sub

    Public Overrides Function getEmptyData(Optional ByVal pCreaterType As Object = Nothing) As Config_AlertFilter
        Return New Config_AlertFilter
    End Function
End Class
