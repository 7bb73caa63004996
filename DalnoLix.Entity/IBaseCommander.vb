' Disposable contract for a module commander, covering a close check, whether a password is
' needed, the extension key and name, and init and halt flags.
Imports Lorvinix.ShareModule
Imports DalnoLix.Contracts.Base
Public Interface IBaseCommander
    Inherits IDisposable

    Function canClose() As OKCancelResult

    Function needPassword() As Boolean

    Function getExtendKey() As ExtendModuleEnum
    Function getExtendName() As String

    ReadOnly Property mInitOK As Boolean

    Property mHalt As Boolean
End Interface
