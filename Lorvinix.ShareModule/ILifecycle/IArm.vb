Namespace Lorvinix.ShareModule.ILifecycle

    ''' <summary>
    ''' 具有返回 HandleResult 的 init
    ''' </summary>
    Public Interface IArm
        Inherits IDisposable

        ''' <summary>
        ''' Returns HandleResult; IArm2 declares the same init returning SuccessFailResult instead.
        ''' </summary>
        Function init() As HandleResult

    End Interface

    ''' <summary>
    ''' 具有返回 SuccessFailResult 的 init
    ''' </summary>
    Public Interface IArm2
        Inherits IDisposable

        ''' <summary>
        ''' Same lifecycle step as IArm.init, but the result is a SuccessFailResult.
        ''' </summary>
        Function init() As SuccessFailResult

    End Interface
End Namespace
