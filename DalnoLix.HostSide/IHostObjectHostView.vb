' Defines the services the host offers an add-in, which receives it through
' IAddInMainHostView.addInInit: forms, users, tank farm, products, tasks, connections, role and
' halt checks, config saving, control updates, logging and messages.
Imports DalnoLix.Contracts.Main
Imports DalnoLix.Contracts.Base
Imports DalnoLix.Contracts.TankMonitor
Imports Lorvinix.ShareModule

Public Interface IHostObjectHostView

    Function getMDIForm() As IMDIForm
    Function isDalnoLixMaster() As Boolean
    Function isDBServer() As Boolean
    Function getUserManager() As IUserManager
    Function getHostTankFarm() As IHostTankFarmHostView
    Function getProductList() As IList(Of IProductEntity)
    Function getGlobalProperty(pPropertyName As String) As String
    Function getTankTaskManager() As ITankTaskManager

    ''' <summary>
    ''' Config is stored under a Guid key plus a name, with its content as a JSON string.
    ''' </summary>
    Function saveConfig(pKeyGID As Guid, pConfigName As String, pConfigJSON As String) As SuccessFailResult

    Sub updateControl(pKeyName As String, pControlName As String, pValue As String)
    Function getConnectioProvider() As IConnectionProvider
    ''' <summary>
    ''' The two overloads let a caller log either an exception or free text, each tagged with a
    ''' sender and source description.
    ''' </summary>
    Sub saveDebugLog(pSender As Object, exp As Exception, pSourceInfo As String)
    Sub saveDebugLog(pSender As Object, pInfo As String, pSourceInfo As String)
    Function isHalt() As Boolean
    ''' <summary>
    ''' This overload takes type and module as plain integers; the next takes enums plus user and
    ''' old and new values.
    ''' </summary>
    Sub addUserLog(pType As Integer, pModule As Integer, pLogTitle As String)
    Sub addUserLog(pType As EMLogType, pModule As ExtendModuleEnum, pLogTitle As String, pAccessUser As String, pOldValue As String, pNewValue As String)
    Sub addSystemLog(pType As Integer, pModule As Integer, pLogTitle As String)
    ''' <summary>
    ''' When the auto-close time is omitted, it defaults to 30 seconds; this overload also takes a
    ''' class Guid.
    ''' </summary>
    Sub addMessage(pMessage As String, pClassGID As Guid, pType As Integer, pShowType As Integer, Optional pAutoCloseSecond As Integer = 30)
    Sub addMessage(pMessage As String, pType As Integer, pShowType As Integer, Optional pAutoCloseSecond As Integer = 30)
    Sub addBoxMessage(pMessage As String, pType As Integer, Optional pAutoCloseSecond As Integer = 30)

End Interface
