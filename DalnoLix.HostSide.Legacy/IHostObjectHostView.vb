Imports Lorvinix.ShareModuleV103
Imports DalnoLix.ShareModuleV104
Imports System.Data.Common

''' <summary> HostObject</summary>
''' <remarks> pass into Add-in control</remarks>
Public Interface IHostObjectHostView

    ''' <summary>Get MDIFORM interface reference</summary>
    Function getMDIForm() As IMDIForm

    Function getUserManager() As IUserManager

    ''' <summary>
    ''' Entry point for the tank data, config and combined info lists.
    ''' </summary>
    Function getHostTankFarm() As IHostTankFarmHostView

    ''' <summary>Save Config to Database</summary>
    Function saveConfig(ByVal pKeyGID As System.Guid, ByVal pConfigName As String, ByVal pConfigJSON As String) As SuccessFailResult

    ''' <summary>
    ''' The property is always returned as a string; callers convert it to the type they need.
    ''' </summary>
    Function getGlobalProperty(ByVal pPropertyName As String) As String

    ''' <summary>Update the value in control</summary>
    ''' <remarks>
    ''' If the add-in modifies the variable of dalnolix, it can not update the UI value with DalnoLix value in the message loop, because UI value is
    ''' in a different thread with add-in, it can only invoke microsoft event dispatch propcess, add-in use this function to let host execute
    ''' the ui set actions
    ''' </remarks>
    Sub updateControl(ByVal pKeyName As String, ByVal pControlName As String, ByVal pValue As String)

    ''' <summary>Provide Db Connection</summary>
    ''' <remarks>Add-in Control should not create any DBConnection, should call this interface, so only one Session(one Transaction) will be create for one Operation. Opertion Transaction will auto commit when Operation closed (ReadOnly operation maybe no change, commit will spund some time and restart assignment)</remarks>
    Function getConnection() As DbConnection

    ''' <param name="pSourceInfo">As Syntax.SubName(I): Com.DalnoLix.ModuleName.ClassName.MethodName(Ln/Op) since Namespace exists to eliminate Name confuse, SubName is split by . Ln means line number start Op means SessionOperation key</param>
    Sub saveDebugLog(ByVal pSender As Object, ByVal exp As System.Exception, ByVal pSourceInfo As String)
    ''' <summary>
    ''' Same as above but takes plain text instead of an exception; pSourceInfo keeps the same
    ''' format.
    ''' </summary>
    Sub saveDebugLog(ByVal pSender As Object, ByVal pInfo As String, ByVal pSourceInfo As String)
    Function isHalt() As Boolean

    ''' <summary>
    ''' User and system logs have identical signatures, so swapping the two calls still
    ''' compiles; pick the right target.
    ''' </summary>
    Sub addUserLog(ByVal pType As Integer, ByVal pModule As Integer, ByVal pLogTitle As String)
    Sub addSystemLog(ByVal pType As Integer, ByVal pModule As Integer, ByVal pLogTitle As String)

    ''' <summary>
    ''' pClassGID ties the message to a class; the overload below omits it. pAutoCloseSecond
    ''' defaults to 30 when omitted.
    ''' </summary>
    Sub addMessage(ByVal pMessage As String, ByVal pClassGID As Guid, ByVal pType As Integer, ByVal pShowType As Integer, Optional ByVal pAutoCloseSecond As Integer = 30)
    Sub addMessage(ByVal pMessage As String, ByVal pType As Integer, ByVal pShowType As Integer, Optional ByVal pAutoCloseSecond As Integer = 30)

    ''' <summary>
    ''' Box messages take no show type and also auto-close after 30 seconds by default.
    ''' </summary>
    Sub addBoxMessage(ByVal pMessage As String, ByVal pType As Integer, Optional ByVal pAutoCloseSecond As Integer = 30)

End Interface
