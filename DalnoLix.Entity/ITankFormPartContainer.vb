' Container counterpart of ITankFormPart: it shares the tank GUID and the IMMSControl base, and
' checkControl governs child display using a change flag.
Option Explicit On
Option Strict On
Option Infer On

''' <summary>
''' 窗体控件容器接口</summary>
Public Interface ITankFormPartContainer
    Inherits IMMSControl

#Region "属性"
    Property mTankGID As Guid
#End Region

#Region "方法"
    ''' <summary>
    ''' 控制下属控件显示</summary>
    Sub checkControl(sender As Object, pIsChange As Boolean)
#End Region

End Interface
