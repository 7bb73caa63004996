''' <summary>
''' 容器类，编译时连载入 FMain窗体上
''' </summary>
Public Interface IFormPartContainer
    Inherits IMMSControl

    ''' <summary>
    '''确保子库存项修改后可以进行保存
    ''' </summary>
    ''' <param name="pIsChange">是否已经修改</param>
    Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)
End Interface
