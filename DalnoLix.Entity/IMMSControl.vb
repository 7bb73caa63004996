' Defines a contract for a loadable, disposable control that reports whether its data is ready,
' loads that data, and saves it, with a flag saying whether to write to storage.
Option Explicit On
Option Strict On
Option Infer On
Public Interface IMMSControl
    Inherits ILoadable
    Inherits IDisposable
#Region "校验"

    ''' <summary>
    ''' 检查控件数据是否准备好</summary>
    Function checkReady(Optional pThrowException As Boolean = False) As Boolean

#End Region

#Region "加载"
    ''' <summary>
    ''' 加载数据</summary>
    Sub loadData()
#End Region

#Region "保存"
    ''' <summary>
    ''' 保存数据</summary>
    Sub saveData(pSaveToStorage As Boolean)
#End Region

End Interface
