' Extends IBaseCommander with initForm, which takes an IMDIForm and returns SuccessFailResult.
Imports Lorvinix.ShareModule
Imports DalnoLix.Contracts.Main
Public Interface IModuleCommander
    Inherits IBaseCommander

    Function initForm(ByVal pMDI As IMDIForm) As SuccessFailResult


End Interface
