' Lifecycle contracts for disposable components: soldier types pair an init step with a run or
' start step and expose a read-only halt flag, while arm types offer only init.
Namespace ILifecycle
Public Interface ISoldier
    Inherits IDisposable
    Function init() As HandleResult
    Function run() As HandleResult
    ReadOnly Property mHalt() As Boolean
End Interface

''' <summary>
''' Same shape as ISoldier, but both steps return SuccessFailResult and the second step is named
''' start.
''' </summary>
Public Interface ISoldier2
    Inherits IDisposable
    Function init() As SuccessFailResult
    Function start() As SuccessFailResult
    ReadOnly Property mHalt() As Boolean
End Interface

Public Interface ICaptain
    Inherits ISoldier
    Function restart() As SuccessFailResult
    Function suspend() As SuccessFailResult
    Function comeback() As SuccessFailResult

    Sub disposeForRestart()
    Sub halt()
End Interface

Public Interface IArm
    Inherits IDisposable
    Function init() As HandleResult
End Interface

Public Interface IArm2
    Inherits IDisposable
    Function init() As SuccessFailResult
End Interface
End Namespace
