''' <summary>
''' 编程时配合Mana的功能用来进行模块初始化的，对紧密依赖于ModulManager中ObjectFactory的编程很有用
''' </summary>
''' <remarks>不进行这样的设定，在设计调用时，ObjectFactory.ObjectList总不易为空，
'''不知道在运行时开始Mana的模块时，各个窗体对象，类对象是否已经进行没每个模块的初始化的工作，
'''确定是否已经处于默认的可用状态.
'''
''' </remarks>
Public Interface IArm
    Inherits IDisposable
    ''' <summary>
    ''' true表示初始化成功，false表示失败
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function init() As Boolean

End Interface
