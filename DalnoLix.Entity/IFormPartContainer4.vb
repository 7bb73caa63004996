Option Explicit On
Option Strict On
Option Infer On
''' <summary>
''' 窗体控件容器接口</summary>
Public Interface IFormPartContainer4
    Inherits IFormPart4

#Region "事件"
    ''' <summary>
    ''' 子控件值改变</summary>
    Sub childrenChanged(sender As Object, e As EventArgs)
#End Region

#Region "方法"
    ''' <summary>
    ''' 控制下属控件显示</summary>
    Sub checkControl(sender As Object, pIsChange As Boolean)
#End Region

End Interface
