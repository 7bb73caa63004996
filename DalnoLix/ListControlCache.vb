' A user control that wraps a combo box whose items come from a list table, filtered by a category
' (cacheClass) and a name (cacheName). On Load, if a source control name is set and that control
' is found among the parent's controls, the control subscribes to the source's change events. Each
' change copies the source's text into the category and reloads the list. With no source name, or
' none found, the list loads once with its own category. loadData clears mLoaded during the fill,
' raises changed once, then sets mLoaded so the combo box's own events can raise changed again.
Imports System.Data.SqlClient
Imports Newtonsoft.Json.Linq
Imports System.ComponentModel

Public Class ListControlCache : Implements IFormPart
    ''' <summary>
    ''' Default category, used until a source control's text overwrites this field.
    ''' </summary>
    Private m_cacheClass As String = "ListControlCache"

    ''' <summary>
    ''' Private, so the category only changes through classControl_Changed writing the field
    ''' directly.
    ''' </summary>
    Private Property cacheClass() As String
        Get
            Return m_cacheClass
        End Get
        Set(ByVal value As String)
            m_cacheClass = value
        End Set
    End Property

    ''' <summary>
    ''' Name of a sibling control to follow; it is read only in Load, so it must be set before the
    ''' control loads.
    ''' </summary>
    Public Property mClassControl() As String
        Get
            Return _ClassControlName
        End Get
        Set(ByVal value As String)
            _ClassControlName = value
        End Set
    End Property

    ''' <summary>
    ''' Second filter key, passed both to FillByControl and to the manager dialog.
    ''' </summary>
    Public Property cacheName() As String = "设计"
    ''' <summary>
    ''' 下拉框的背景色
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property comboxBackColor As Color
        Get
            Return cmbList.BackColor
        End Get
        Set(value As Color)
            cmbList.BackColor = value
        End Set
    End Property
    ''' <summary>
    ''' 下拉框的前景色
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property comboxForeColor As Color
        Get
            Return cmbList.ForeColor
        End Get
        Set(value As Color)
            cmbList.ForeColor = value
        End Set
    End Property
    ''' <summary>
    ''' 暴露给外部的List
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property listControl As ComboBox
        Get
            Return cmbList
        End Get
    End Property
    ''' <summary>
    ''' 改写Text属性，先判断
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Property Text As String
        Get
            Return cmbList.Text
        End Get
        Set(ByVal value As String)
            ' A value that is in no item is kept as typed text (the stored value of a record).
            cmbList.Text = value
        End Set
    End Property

    Private Sub ListControlCache_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

    End Sub


    Private Sub ListControlCache_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not Me.DesignMode Then
            If Not String.IsNullOrEmpty(_ClassControlName) Then
                ' The parent's control collection is searched by name; if nothing matches, the
                ' result is Nothing and the list loads with the default category.
                _ClassControl = Parent.Controls(_ClassControlName)
                If _ClassControl Is Nothing Then
                    loadData()
                Else
                    ' When a source control is found, the list is not filled here; it fills on the
                    ' source's first change.
                    If TypeOf _ClassControl Is ListControlCache Then
                        ' Chaining to another ListControlCache means a reload there raises its
                        ' changed event and so reloads this list too, giving cascading lists.
                        AddHandler DirectCast(_ClassControl, ListControlCache).changed, AddressOf classControl_Changed
                    Else
                        If TypeOf _ClassControl Is ComboBox Then
                            AddHandler DirectCast(_ClassControl, ComboBox).SelectedIndexChanged, AddressOf classControl_Changed
                        Else
                            ' For other control types, either a click or a text change reloads the
                            ' list.
                            AddHandler _ClassControl.Click, AddressOf classControl_Changed
                            AddHandler _ClassControl.TextChanged, AddressOf classControl_Changed
                        End If

                    End If
                End If
            Else
                ' Without a source control the list loads once with its own category.
                loadData()
            End If
        End If
    End Sub

    Private Sub llabModify_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llabModify.LinkClicked
        Dim mForm As New ListControlCacheManager
        mForm.cacheClass = cacheClass
        mForm.cacheName = cacheName
        mForm.globalObject = MyHub.mBase
        ' The dialog is modal, so the loadData call after it closes picks up any edits made in it.
        mForm.ShowDialog()
        mForm.Dispose()
        loadData()
    End Sub

#Region "下拉框的数据来源由classControl的值决定"
    ''' <summary>
    ''' 依赖清单，当Control改变时，Combox跟着改变，搜索
    ''' </summary>
    ''' <remarks></remarks>
    Private _ClassControl As Control

    Private _ClassControlName As String

    Private Sub classControl_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The source's visible text becomes the category; for example, if the source shows "A",
        ' the next fill asks for rows with category "A".
        m_cacheClass = _ClassControl.Text
        loadData()
    End Sub
#End Region

#Region "ComboBox发起改变时引发外部的事情"
    Public Event changed As System.EventHandler Implements IFormPart.changed

    Private Sub cmbList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbList.SelectedIndexChanged
        ' mLoaded is False during loadData, so selection changes caused by the refill do not raise
        ' changed a second time.
        If mLoaded Then
            RaiseEvent changed(Me, EventArgs.Empty)
        End If
    End Sub

    Private Sub cmbList_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbList.TextChanged
        If mLoaded Then
            RaiseEvent changed(Me, EventArgs.Empty)
        End If
    End Sub


#End Region

#Region "IFormPart 成员"
    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)

    End Sub

    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean Implements IMMSControl.checkReady
        Try
            ' Nothing in the Try can throw, so this always returns True.
            Return True
        Catch ex As Exception
            If pThrowException Then
                Throw ex
            Else
                Return False
            End If
        End Try
    End Function

    Public Sub loadData() Implements IMMSControl.loadData
        If Not Me.DesignMode Then
            mLoaded = False
            ' The connection is taken from the hub on every call, so each fill uses the hub's
            ' current connection.
            TabListTableAdapter.Connection = MyHub.mBase.connection
            TabListTableAdapter.FillByControl(WinHelper.tabList, cacheClass, cacheName)
            ' Raised while mLoaded is still False, so each load raises changed only from this
            ' line.
            RaiseEvent changed(Me, EventArgs.Empty)
            mLoaded = True
        End If
    End Sub
    Public Property mLoaded As Boolean = False Implements ILoadable.mLoaded

    Public Sub saveData(ByVal pSaveToStorage As Boolean) Implements IMMSControl.saveData
    End Sub

    ''' <summary>
    ''' Checks three things in order: the license manager's design-time mode, whether the process is
    ''' named DEVENV, and then the base DesignMode. Load and loadData both depend on this to skip
    ''' database work in the designer.
    ''' </summary>
    Protected ReadOnly Property DesignMode() As Boolean
        Get
            If (System.ComponentModel.LicenseManager.UsageMode = System.ComponentModel.LicenseUsageMode.Designtime) Then
                Return True
            ElseIf (Process.GetCurrentProcess().ProcessName.Equals("DEVENV", StringComparison.OrdinalIgnoreCase)) Then
                Return True
            Else
                Return MyBase.DesignMode
            End If
        End Get
    End Property

#End Region

End Class
