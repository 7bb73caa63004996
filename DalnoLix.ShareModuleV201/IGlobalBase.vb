''' <summary>
''' global instance collection
''' </summary>
''' <remarks></remarks>
Public Interface IGlobalBase


    ''' <summary>
    ''' This exposes the shared unit manager and the application settings proxy.
    ''' </summary>
    Function getUnitManager() As IUnitManager


    Function getAppSetting() As IAppConfigProxy

End Interface
