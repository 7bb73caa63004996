''' <summary>
''' 窗体部件（用户控件）：载入、检查、保存，改变时通知容器
''' </summary>
Public Interface IFormPart
    Inherits IMMSControl

    Event eChanged As System.EventHandler

    ''' <summary>
    ''' 根据当前数据设置控件状态
    ''' </summary>
    Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)
End Interface
