' Contract for permission checks: enabling controls according to rights, testing a right key, and
' registering a module's rights from an XML string.
Imports DalnoLix.Contracts.Main
Imports Lorvinix.ShareModule

Public Interface IRightManager

    Sub setControlEnable(ByVal pControl As Control, Optional ByVal pIgnoreEnableState As Boolean = False)

    Function checkPurview(ByVal pRightKey As String) As Boolean

    Function addModulRightDefine(ByVal pXMLString As String, pModuleName As String) As SuccessFailResult

End Interface
