' Obsolete-marked run contract on ILoadable. It matches IRunControl2 member for member, except
' that run returns nothing.
Option Explicit On
Option Strict On
Option Infer On
Imports Lorvinix.ShareModule

<Obsolete("No longer use")>
Public Interface IRunControl
    Inherits ILoadable

#Region "加载"
#End Region

    Sub bindEvent()
    Sub breakEvent()
    Sub run()
    Property mHalt As Boolean
    Sub disposeMe()
End Interface
