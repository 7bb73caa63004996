' Writes and purges shell-temperature history through the DbArmorBase machinery. saveHistory
' stamps a batch of configuration rows with a save time and inserts them as history rows in one
' submit. The two clearHistory overloads remove history either up to a cut-off time or all at
' once, each using the global clear-history command timeout.
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.Linq
Imports System.Linq
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity

Public Class DAShellTemperatureHistory
    Inherits DbArmorBase(Of ETShellTemperatureValue)
    Implements IHistoryClear

    Public Overrides Function getEmptyData(Optional pCreaterType As Object = Nothing) As ETShellTemperatureValue
        Return New ETShellTemperatureValue()
    End Function

    Public Sub New()
        MyBase.New(Lorvinix.DBProxy.SupportDb.sqlServer, MyHub.mBase.connectionString)
    End Sub

    Public Function saveHistory(pList As List(Of ETConfigShellTemperature)) As SuccessFailResult
        ' A null or empty batch returns the do-nothing result and never reaches the database.
        If pList Is Nothing OrElse pList.Count <= 0 Then Return SuccessFailResult.mDoNothingResult

        ' The list holds the caller's own objects, so the save-time stamp below also changes the
        ' items in pList.
        Dim ls As New List(Of ETShellTemperatureValue)(pList.ToArray)
        ls.ForEach(Sub(p)
                       ' DateTime.Now is read once per item, so items in one batch can get
                       ' slightly different save times.
                       p.fSaveTime = DateTime.Now
                   End Sub)
        Return Me.insertAllAndSubmit(ls).toSuccessFailResult
    End Function


    Public Sub clearHistory(pTime As DateTime) Implements IHistoryClear.clearHistory
        ' Under the "clearHistory" condition on fSaveTime, the delete removes rows saved at or
        ' before pTime.
        mCondition.fSaveTime = pTime

        Try
            Me.mDBAgent.mCommandTimeout = MyHub.mBase.mGlobalProperty.mClearHistoryCommandTimeout
            Me.mFunctions.deleteByCondition("clearHistory")
        Catch ex As Exception
            ' Errors are logged and swallowed, so the caller gets no sign that the delete failed.
            MyHub.mBase.mDebugLog.writerError(Me, ex)
        End Try
    End Sub

    Public Sub clearHistory() Implements IHistoryClear.clearHistory
        Me.mDBAgent.mCommandTimeout = MyHub.mBase.mGlobalProperty.mClearHistoryCommandTimeout
        ' Empties the whole table and has no error handling, so failures reach the caller.
        mDBAgent.TruncateTable(Me.mTableName)
    End Sub
End Class
