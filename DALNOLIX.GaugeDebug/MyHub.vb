''' <summary>
''' 程序的全局对象：配置、主窗体、通讯协议
''' </summary>
Public Module MyHub
    ''' <summary>
    ''' mConfig exists from module load; mMainForm and mProtocol stay Nothing until assigned.
    ''' </summary>
    Public mConfig As New Config_App
    Public mMainForm As FrmMain
    Public mProtocol As ProtocolEnraf
End Module
