''' <summary>
''' 步兵
''' </summary>
Public Interface ISoldier
    Inherits IDisposable

#Region "method"
    ''' <summary>
    ''' 初始化工作
    ''' </summary>
    Function init() As Boolean

    ''' <summary>
    ''' 单线程轮询
    ''' </summary>
    Function run() As Boolean
#End Region 'method

#Region "property"
    ''' <summary>
    ''' This can be set by callers as well as by the implementer, so any holder of the interface
    ''' can set the halt flag.
    ''' </summary>
    Property mHalt() As Boolean

    ReadOnly Property mInitOK() As Boolean

#End Region 'property


End Interface
