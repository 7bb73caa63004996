Imports System.Windows.Forms
Imports DalnoLix.Contracts.Base

''' <summary>
''' Interface for host main ui
''' </summary>
Public Interface IHostMainUI
    ''' <summary>
    ''' Xu ly su kien ma host cua main ui can xu ly
    ''' Mac dinh, v.du nhung o co the dien giai tuy host
    ''' Su kien dung cho menu chuyen tu lorvinix sang phan mem lien ket
    ''' </summary>
    Event eCommandHandle(ByVal pKeyName As String, ByVal pCommandName As String, ByVal pCommandParameter As String)
    ''' <summary>
    ''' add extend ui defind of host application
    ''' </summary>
    Function addExtendUIDefind(ByVal pUIDefind As String) As Lorvinix.Contracts.Share.ISuccessFailResult
    ''' <summary>
    ''' update item of RibbonBarMergeContainer from external class
    ''' </summary>
    Sub updateControl(ByVal pKeyName As String, ByVal pControlName As String, ByVal pValue As String)

    ''' <summary>
    ''' raise control click set by updateControl();
    ''' </summary>
    Sub raiseControlClick(ByVal pKeyName As String, ByVal pControlName As String, ByVal pValue As String)

End Interface
