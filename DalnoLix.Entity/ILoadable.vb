' A settable loaded flag, inherited by IRunControl and IRunControl2.
Option Explicit On
Option Strict On
Option Infer On
''' <summary>
''' 可加载</summary>
Public Interface ILoadable
    Property mLoaded As Boolean
End Interface
