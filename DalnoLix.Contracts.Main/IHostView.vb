' Gives access to a host's basic services, main UI and unit manager.
Imports DalnoLix.Contracts.Base

Public Interface IHostView
    ReadOnly Property mHostBasics() As IHostBasics
    ReadOnly Property mMainUI() As IHostMainUI


    Function getUnitManager() As DalnoLix.Contracts.Base.IUnitManager
End Interface
