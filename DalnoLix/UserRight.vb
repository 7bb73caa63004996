' Decides whether the current user holds a named right, and enables, disables or hides WinForms
' and DotNetBar items to match. A right is an XML element found by ID whose value attribute must
' be "1". Users who are not logged in are judged by a shared default document. That document is
' loaded from resources and extended by each module's ApplicationRight block. init loads a
' logged-in user's department rights into _XmlDocList, and UserRule.run calls it on every login,
' logout and guest creation. checkPurview is the single decision point the other methods go
' through. initDefaultRightDefine must run before addModulRightDefine, checkPurview or init, since
' all of them read mDefaultRightDefine.
Option Strict Off
Option Explicit On
Imports DevComponents.DotNetBar

''' <summary>
''' mDefaultRightDefine is shared by every instance. Module blocks appended to it are therefore seen
''' by all later guest checks.
''' </summary>
Public Class UserRight
    Implements IArm
    Implements Global.IRightManager
    'Default user rule define.
    Public Shared mDefaultRightDefine As Xml.XmlDocument
    ''' <summary>
    ''' Right documents for the logged-in user; checkPurview grants a key if any one of them grants
    ''' it.
    ''' </summary>
    Private _XmlDocList As New List(Of Xml.XmlDocument)
    Protected _initOK As Boolean = False
    Private _userGroupTable As New List(Of Department)

    ''' <summary>
    ''' The UserRule that owns this object. Its identity picks the path checkPurview takes, and
    ''' Dispose disposes it.
    ''' </summary>
    Private myUser As UserRule

    Public Shared Sub initDefaultRightDefine()
        mDefaultRightDefine = New Xml.XmlDocument()
        ' Loading replaces any previous default document and drops module blocks appended to it.
        ' Call this once, before any addModulRightDefine.
        mDefaultRightDefine.LoadXml(My.Resources.userRule)
    End Sub

    Public Shared Sub addModulRightDefine(ByVal pXMLString As String, ByVal pModuleName As String)
        Dim myNewXmlDoc As New Xml.XmlDocument
        ' Malformed module XML throws here, before the default document is touched.
        myNewXmlDoc.LoadXml(pXMLString)
        ' Only the first ApplicationRight under RightRoot is taken.
        Dim myRightElement As Xml.XmlNode = myNewXmlDoc.SelectSingleNode("/RightRoot/ApplicationRight")
        If myRightElement Is Nothing Then
            Throw New Exception(pModuleName & "的用户权限定义文件丢失，无法初始化。")
        End If
        Dim defaultRightRoot As Xml.XmlNode = mDefaultRightDefine.SelectSingleNode("/RightRoot")
        If defaultRightRoot Is Nothing Then
            Throw New Exception("全局权限节点数据错误，无法执行权限初始化。")
        End If
        ' The append goes through InnerXml, which reparses the root's whole content as text, so
        ' the merged markup must stay well-formed.
        defaultRightRoot.InnerXml &= myRightElement.OuterXml
    End Sub

    Public Sub New(theUser As UserRule)
        myUser = theUser
    End Sub

#Region "IArm"
    Public Sub addGID(pList As List(Of Guid))
        ' No group GIDs are added when the group table is empty.
        If _userGroupTable Is Nothing OrElse _userGroupTable.Count = 0 Then
            Return
        End If
        For Each myD As Department In _userGroupTable
            pList.Add(myD.fGID)
        Next
    End Sub

#End Region
    ''' <summary>
    ''' 根据本用户的权限情况，决定是否禁用pcontrol。pControl本身的可用性将影响判断的结果。
    ''' </summary>
    ''' <param name="pControl">要设置可用性的窗体控件</param>
    ''' <param name="pIgnoreEnableState">是否忽略pControl本身的可用性。True：pControl原本的可用性中途是enable，乃将以付本用户之权限判断。</param>
    ''' <remarks></remarks>
    <Obsolete("请使用disableIfNoRight代替")>
    Public Sub setControlEnable(pControl As Windows.Forms.Control, Optional pIgnoreEnableState As Boolean = False) Implements Global.IRightManager.setControlEnable
        ' With pIgnoreEnableState False, the result is the old Enabled AND the right, so this can
        ' only turn a control off. With True, the right alone decides, so it can also turn one on.
        ' Tag must hold the right key, because Tag.ToString is called on it.
        If pIgnoreEnableState Then
            pControl.Enabled = checkPurview(pControl.Tag.ToString)
        Else
            pControl.Enabled = pControl.Enabled AndAlso checkPurview(pControl.Tag.ToString)
        End If
        pControl.Refresh()
    End Sub
    ''' <summary>
    ''' 根据本用户的权限情况，决定是否禁用pcontrol。pControl本身的可用性将影响判断的结果。
    ''' </summary>
    ''' <param name="pControl">要设置可用性的窗体控件</param>
    ''' <param name="pIgnoreEnableState">是否忽略pControl本身的可用性。True：pControl原本的可用性中途是enable，乃将以付本用户之权限判断。</param>
    ''' <remarks></remarks>
    <Obsolete("请使用disableIfNoRight代替")>
    Public Sub setControlEnable(pControl As Windows.Forms.ToolStripItem, Optional pIgnoreEnableState As Boolean = False)
        ' Same rule as the Control overload; Invalidate asks the item to repaint.
        If pIgnoreEnableState Then
            pControl.Enabled = checkPurview(pControl.Tag.ToString)
        Else
            pControl.Enabled = pControl.Enabled AndAlso checkPurview(pControl.Tag.ToString)
        End If
        pControl.Invalidate()
    End Sub
    ''' <summary>
    ''' 根据本用户的权限情况，决定是否禁用pcontrol。pControl本身的可用性将影响判断的结果。
    ''' </summary>
    ''' <param name="pControl">要设置可用性的窗体控件</param>
    ''' <param name="pIgnoreEnableState">是否忽略pControl本身的可用性。True：pControl原本的可用性中途是enable，乃将以付本用户之权限判断。</param>
    ''' <remarks></remarks>
    <Obsolete("请使用disableIfNoRight代替")>
    Public Sub setControlEnable(pControl As Global.DevComponents.DotNetBar.ButtonItem, Optional pIgnoreEnableState As Boolean = False) Implements Global.IRightManager.setControlEnable
        ' Same rule as the Control overload, for DotNetBar button items.
        If pIgnoreEnableState Then
            pControl.Enabled = checkPurview(pControl.Tag.ToString)
        Else
            pControl.Enabled = pControl.Enabled AndAlso checkPurview(pControl.Tag.ToString)
        End If
        pControl.Refresh()
    End Sub

    ''' <summary>
    ''' 检查该用户某个权限值是否为1，权限不够则返回false。
    ''' </summary>
    ''' <param name="pRightKey">需要检查的漏洞名
    ''' </param>
    ''' <returns>返回false：权限不够；chickPurview=True,权限符合</returns>
    ''' <remarks></remarks>
    Public Function checkPurviewWR(ByVal pRightKey As String) As Lorvinix.Contracts.Share.IYesNoResult Implements Global.IRightManager.checkPurviewWR
        ' Wraps checkPurview's Boolean in the shared yes/no result objects for IRightManager
        ' callers.
        Return If(checkPurview(pRightKey), YesNoResult.mYes, YesNoResult.mNo)
    End Function

    ''' <summary>
    ''' Interface form of addModulRightDefine. Any exception, including the missing-node ones, comes
    ''' back as a failure result instead of propagating.
    ''' </summary>
    Private Function addModulRightDefineResult(ByVal pXMLString As String, ByVal pModuleName As String) As Lorvinix.Contracts.Share.ISuccessFailResult Implements Global.IRightManager.addModulRightDefine
        Try
            addModulRightDefine(pXMLString, pModuleName)
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createResultByException(ex)
        End Try
    End Function

    Public Function checkPurview(ByVal pRightKey As String) As Boolean Implements Global.IRightManager.checkPurview
        ' A Nothing key is never granted.
        If pRightKey Is Nothing Then Return False
        ' Reading Identity on the owner builds a guest if no user data exists yet. Logged-in users
        ' pass every check when the global mNeedCheckRight flag is off.
        If myUser.Identity.IsAuthenticated Then
            If Not MyHub.mBase.mGlobalProperty.mNeedCheckRight Then
                Return True
            End If
        Else
            '没有登陆，要判断时直接判断默认权限。
            Dim tag As Xml.XmlElement = mDefaultRightDefine.GetElementById(pRightKey)
            If tag Is Nothing Then
                Return False
            End If
            ' The matched element needs a value attribute; any text other than "1" denies.
            Return If(tag.Attributes("value").Value = "1", True, False)
        End If
        
        ' Reached only for logged-in users while right checking is on.
        If myUser.mSuperUser Then
            Return True
        End If
        ' An empty list, for example after a department right document failed to parse in init,
        ' denies every key.
        If _XmlDocList.Count = 0 Then Return False

        Dim myTag As Xml.XmlElement
        ' Documents are tried in order, and a "0" does not stop the search. If the first document
        ' says "0" for a key and the second says "1", the result is True.
        For Each myXmlDoc As Xml.XmlDocument In _XmlDocList
            myTag = myXmlDoc.GetElementById(pRightKey)
            If myTag Is Nothing Then Continue For
            If myTag.Attributes("value").Value = "1" Then
                Return True
            End If
        Next
        Return False
    End Function

    <Obsolete("由于新版系统不再使用菜单，此项不再使用")>
    Public Sub setMenuRight(ByVal pItemList As Windows.Forms.ToolStripItemCollection)
        ' Walks a menu tree recursively. Convert.ToString turns a Nothing Tag into an empty
        ' string, so untagged items keep their state while their submenus are still visited. Items
        ' that are not ToolStripMenuItem are skipped together with any children.
        Dim myKey As String = String.Empty, myMenuStrip As Windows.Forms.ToolStripMenuItem
        For Each myMenu As Windows.Forms.ToolStripItem In pItemList
            myKey = Convert.ToString(myMenu.Tag)
            If TypeOf (myMenu) Is Windows.Forms.ToolStripMenuItem Then
                myMenuStrip = DirectCast(myMenu, Windows.Forms.ToolStripMenuItem)
                If myKey.Length > 0 Then
                    myMenu.Enabled = checkPurview(myKey)
                End If
                If myMenuStrip.DropDownItems.Count > 0 Then
                    setMenuRight(myMenuStrip.DropDownItems)
                End If
            End If
        Next
    End Sub

    <Obsolete("此项不再使用")>
    Public Sub setToolButtonRight(ByVal pItemList As Windows.Forms.ToolStripItemCollection)
        ' Unlike setMenuRight, this hides rather than disables, looks only at ToolStripButton
        ' items and does not recurse.
        Dim myKey As String = String.Empty, myButton As Windows.Forms.ToolStripButton
        For Each myMenu As Windows.Forms.ToolStripItem In pItemList
            myKey = Convert.ToString(myMenu.Tag)
            If TypeOf (myMenu) Is Windows.Forms.ToolStripButton Then
                myButton = DirectCast(myMenu, Windows.Forms.ToolStripButton)
                If myKey.Length > 0 Then
                    myMenu.Visible = checkPurview(myKey)
                End If
            End If
        Next
    End Sub

    Public Function init() As Boolean Implements IArm.init
        ' A super user returns at once and keeps whatever _XmlDocList held; checkPurview grants
        ' super users before reaching the list. For everyone else, the list is cleared first so a
        ' previous user's rights do not carry over.
        If myUser.mSuperUser Then Return True
        '加进组的设备定义，再增加用户的权限定义
        _XmlDocList.Clear()

        If myUser.Identity.IsAuthenticated Then
            Dim tmp As Department
            Using myDep As New DepartmentDA
                ' The user's deptCode is matched against the department name, and that
                ' department's fRight text is its right document.
                myDep.mCondition.fDeptName = myUser.deptCode
                
                tmp = myDep.mFunctions.getOneByUnique("")
            End Using

            If tmp IsNot Nothing AndAlso Not String.IsNullOrEmpty(tmp.fRight) Then
                Dim myDP As New Xml.XmlDocument
                Try
                    myDP.LoadXml(tmp.fRight)
                    _XmlDocList.Add(myDP)
                Catch e As Exception
                    ' A malformed right document is logged and dropped. The list then stays empty,
                    ' so checkPurview denies every key for this user while right checking is on.
                    MyHub.mBase.mDebugLog.writerError("UserRule.UserRight.init.LoadRight", e)

                End Try
            End If
        Else
            _XmlDocList.Add(mDefaultRightDefine)
        End If

    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            ' Set before releasing members. Disposing myUser disposes the owning UserRule, which
            ' disposes this object again, and the early flag makes that inner call do nothing.
            Me.disposedValue = True
            If disposing Then
                If _userGroupTable IsNot Nothing Then
                    _userGroupTable.Clear()
                End If

                If _XmlDocList IsNot Nothing Then
                    _XmlDocList.Clear()
                End If
                If myUser IsNot Nothing Then
                    myUser.Dispose()
                End If
            End If

            _userGroupTable = Nothing
            _XmlDocList = Nothing
            myUser = Nothing
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
#End Region
End Class
