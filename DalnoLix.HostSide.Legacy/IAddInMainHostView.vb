Imports Lorvinix.ShareModuleV103
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV104

''' <summary>Define interface for Add-in controls, Mainform package need to implements this interface to communicate with main program</summary>
Public Interface IAddInMainHostView

    ''' <summary>Return the string which contains the main form/part(for add-in) define, this is an XML format string</summary>
    ''' <remarks>This XML data will read by Mainform package to add a main tab or side menu interface</remarks>
    Function getMainFormPartDefine() As String

    ''' <summary>Callback when clicked on main tab or side menu</summary>
    Sub commandHandle(ByVal pCommandName As String, ByVal pCommandParameter As String)

    ''' <summary>The add-in should provide a unique AddInGID and Unique split AddInName, in order to id main tab</summary>
    Function getAddInKey() As TwoParameter(Of System.Guid, String)

    ''' <summary>Get the Alarm Manager to manage alarms</summary>
    Function getAlarmManager() As IAlarmManagerHostView

    ''' <summary>Get the add-in configuration infomation from host</summary>
    Function exportConfig(pConfigJSON As String) As SuccessFailResult

    ''' <summary>Get the configuration string </summary>
    Function getConfigValueOrDefault(ByVal pConfigName As String, ByVal pDefaultValue As String) As String

    ''' <summary>Initialize the add-in with DalnoLix Host passed</summary>
    Function addInInit(ByVal pHost As IHostObjectHostView) As SuccessFailResult

    ''' <summary>Start add-in and execute</summary>
    Function addInStart() As SuccessFailResult

    ''' <summary>Ask addin if it can close or get ready for close?</summary>
    Function canClose() As OKCancelResult

    ''' <summary>Release resource and get ready to destroy, release all resource even if reference held by mainform</summary>
    Sub disposeMe()

End Interface
