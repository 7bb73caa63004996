Imports System.AddIn
Imports DalnoLix.AddView
Imports Newtonsoft.Json

Namespace DalnoLix

    ''' <summary>
    ''' The add-in's entry, found and created by the host through the pipeline. The host calls
    ''' getAddInKey and exportConfig (the add-in's stored settings), addInInit with the host object,
    ''' addInStart, then commandHandle for each click on the ribbon built from getMainFormPartDefine.
    ''' </summary>
    <AddIn("TellaRen", Version:="1.0.0.0", Publisher:="DalnoLix", Description:="罐量计算、作业记录与报表")>
    Public Class AddInMain
        Implements IAddInMainAddInView

        ''' <summary>
        ''' The host object handed over in addInInit.
        ''' </summary>
        Public Property mHost As IHostObjectAddInView

        Private WithEvents _RecordTimer As Timer
        Private _LastRecordKey As String

        Public Function getAddInKey() As TwoParameter(Of Guid, String) Implements IAddInMainAddInView.getAddInKey
            Return New TwoParameter(Of Guid, String)(AddInConfig.myKeyGID, AddInConfig.myClassName)
        End Function

        ''' <summary>
        ''' The settings the host keeps under getAddInKey, as JSON; they become MyHub.mConfig.
        ''' </summary>
        Public Function exportConfig(pConfigJSON As String) As SuccessFailResult Implements IAddInMainAddInView.exportConfig
            Try
                Dim tConfig As AddInConfig = Nothing
                If Not String.IsNullOrEmpty(pConfigJSON) Then tConfig = JsonConvert.DeserializeObject(Of AddInConfig)(pConfigJSON)
                If tConfig Is Nothing Then tConfig = New AddInConfig
                tConfig.mOwnerGID = AddInConfig.myKeyGID
                tConfig.mClassName = AddInConfig.myClassName
                MyHub.mConfig = tConfig
                Return SuccessFailResult.mSuccessResult
            Catch ex As Exception
                Return SuccessFailResult.createFailResult(ex.Message)
            End Try
        End Function

        Public Function getConfigValueOrDefault(pConfigName As String, pDefaultValue As String) As String Implements IAddInMainAddInView.getConfigValueOrDefault
            If MyHub.mConfig Is Nothing Then Return pDefaultValue
            Return MyHub.mConfig.getValueOrDefault(pConfigName, pDefaultValue)
        End Function

        ''' <summary>
        ''' Needs the settings from exportConfig; loads the user task types from the host's database.
        ''' </summary>
        Public Function addInInit(pHost As IHostObjectAddInView) As SuccessFailResult Implements IAddInMainAddInView.addInInit
            If MyHub.mConfig Is Nothing Then Return SuccessFailResult.createFailResult("插件配置未导入（exportConfig）")
            mHost = pHost
            MyHub.mMain = Me
            Try
                MyHub.mConfig.mUserTaskConfig = New UserTaskConfig(True)
                Return SuccessFailResult.mSuccessResult
            Catch ex As Exception
                Return SuccessFailResult.createFailResult(ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' Starts recording the tanks' history every two hours (keys "yyyyMMddHH" at even hours),
        ''' which the shift report FMRecordReport reads.
        ''' </summary>
        Public Function addInStart() As SuccessFailResult Implements IAddInMainAddInView.addInStart
            _RecordTimer = New Timer With {.Interval = 60 * 1000}
            _RecordTimer.Start()
            Return SuccessFailResult.mSuccessResult
        End Function

        Private Sub _RecordTimer_Tick(sender As Object, e As EventArgs) Handles _RecordTimer.Tick
            Dim tNow As Date = Now
            If tNow.Hour Mod 2 <> 0 Then Exit Sub
            Dim tKey As String = tNow.ToString("yyyyMMddHH")
            If tKey = _LastRecordKey Then Exit Sub
            Try
                mHost.getHostTankFarm().saveHistoryDataForApp(MyHub.mConfig.mOwnerGID, tKey, "", "")
                _LastRecordKey = tKey
            Catch ex As Exception
                mHost.saveDebugLog(Me, ex, "AddInMain.recordHistory")
            End Try
        End Sub

        Public Function getMainFormPartDefine() As String Implements IAddInMainAddInView.getMainFormPartDefine
            Using tForm As New FMAddInMain
                Return tForm.getMainFormPartDefine()
            End Using
        End Function

        ''' <summary>
        ''' The command is the ribbon button's Tag (…TankCalc, …ReportsA-E, …Config) or its name
        ''' (XTANKCALC, XREPORTSA-E, xAddInConfig); both end the same way.
        ''' </summary>
        Public Sub commandHandle(pCommandName As String, pCommandParameter As String) Implements IAddInMainAddInView.commandHandle
            If String.IsNullOrEmpty(pCommandName) Then Exit Sub
            Dim tCommand As String = pCommandName.ToUpperInvariant()
            If tCommand.EndsWith("TANKCALC") Then
                Call New FMCalc().Show()
            ElseIf tCommand.EndsWith("REPORTSA") Then
                Call New FMStoreReport().Show()
            ElseIf tCommand.EndsWith("REPORTSB") Then
                Call New FMTaskReport().Show()
            ElseIf tCommand.EndsWith("REPORTSC") Then
                Call New FMRecordReport With {.mBeginHour = FMRecordReport.EMBeginHour.twentyTwoHour}.Show()
            ElseIf tCommand.EndsWith("REPORTSD") Then
                Call New FMRecordReport With {.mBeginHour = FMRecordReport.EMBeginHour.sixHour}.Show()
            ElseIf tCommand.EndsWith("REPORTSE") Then
                Call New FMRecordReport With {.mBeginHour = FMRecordReport.EMBeginHour.fourteenHour}.Show()
            ElseIf tCommand.EndsWith("CONFIG") Then
                Call New FMConfig().Show()
            End If
        End Sub

        Public Function canClose() As OKCancelResult Implements IAddInMainAddInView.canClose
            Return OKCancelResult.mOKResult
        End Function

        Public Sub disposeMe() Implements IAddInMainAddInView.disposeMe
            If _RecordTimer IsNot Nothing Then _RecordTimer.Stop()
            _RecordTimer = Nothing
            MyHub.disposeMe()
        End Sub
    End Class

End Namespace

''' <summary>
''' The add-in's settings, stored by the host under (myKeyGID, myClassName); the user task types
''' are stored beside them under "UserTaskConfig".
''' </summary>
<JsonObject(MemberSerialization.OptIn)>
Public Class AddInConfig
    Inherits AppDataStorageDictionaryConfig

    Public Shared ReadOnly myKeyGID As New Guid("6f1d2c4e-8b3a-4f57-9c21-5d7e0a9b4c13")
    Public Const myClassName As String = "AddInConfig"

    Public Property mUserTaskConfig As UserTaskConfig

    Public Overloads Function save(pConnectionString As String) As SuccessFailResult
        Return saveToDB(Of AddInConfig)(pConnectionString)
    End Function
End Class
