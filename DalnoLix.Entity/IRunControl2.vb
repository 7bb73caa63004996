' Matches IRunControl member for member without the Obsolete mark, and run returns a
' SuccessFailResult.
Option Explicit On
Option Strict On
Option Infer On
Imports Lorvinix.ShareModule

Public Interface IRunControl2
    Inherits ILoadable

#Region "加载"
#End Region

    Sub bindEvent()
    Sub breakEvent()
    Function run() As SuccessFailResult
    Property mHalt As Boolean
    Sub disposeMe()
End Interface
