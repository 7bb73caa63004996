' Contract for permission handling. It enables or disables Windows Forms controls and DotNetBar
' ButtonItems by right, tests a right key, and registers a module's right definitions from an XML
' string.
Imports DevComponents.DotNetBar
Imports System.Windows.Forms
Imports Lorvinix.ShareModuleV103

''' <summary>
''' 定义权限的管理接口
''' </summary>
''' <remarks></remarks>
Public Interface IRightManager
    ''' <summary>
    ''' 设定这个控件的状态，如果没有权限的话这个控件会被禁用
    ''' </summary>
    ''' <param name="pControl">需要处理的控件</param>
    ''' <param name="pIgnoreEnableState">是否忽略控件当前的状态，如果忽略的话，直接根据权限来进行设定</param>
    ''' <remarks></remarks>
    Sub setControlEnable(ByVal pControl As Control, Optional ByVal pIgnoreEnableState As Boolean = False)
    ''' <summary>
    ''' Same rule for ButtonItem, which is not a Windows Forms Control.
    ''' </summary>
    Sub setControlEnable(ByVal pControl As ButtonItem, Optional ByVal pIgnoreEnableState As Boolean = False)
    Function checkPurview(ByVal pRightKey As String) As Boolean

    Function addModulRightDefine(ByVal pXMLString As String, ByVal pModuleName As String) As SuccessFailResult
End Interface
