' Declares permission handling: setting whether WinForms controls or DotNetBar ButtonItems are
' enabled, checking a right key, and adding a module's right definitions from an XML string.
Imports Lorvinix.ShareModuleV200
Imports System.Windows.Forms
Imports DevComponents.DotNetBar

Public Interface IRightManager

    ''' <summary>
    ''' 控件名称及说明.如果为空，对应说明与是自动获取的
    ''' </summary>
    ''' <param name="pControl"></param>
    ''' <remarks></remarks>
    Sub setControlEnable(ByVal pControl As Control, Optional ByVal pIgnoreEnableState As Boolean = False)
    Sub setControlEnable(ByVal pControl As ButtonItem, Optional ByVal pIgnoreEnableState As Boolean = False)

    Function checkPurview(ByVal pRightKey As String) As Boolean

    Function addModulRightDefine(ByVal pXMLString As String, ByVal pModuleName As String) As SuccessFailResult

End Interface
