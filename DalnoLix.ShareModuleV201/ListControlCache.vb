' A user control that wraps the combo box cmbList, a caption label xTitle and an edit button
' xEdit. It fills the combo box from DAListCache.getNormalList using the list's class and name.
' Loading starts from run, which the Load handler and setConnectionStringAndAutoLoad call; nothing
' loads until a connection string is set. When mClassControl names a sibling control, run
' subscribes to it instead, and each change there copies its Text into the cache class and
' reloads, so several of these controls can be chained. The edit button opens a manager dialog,
' keeps its log entries and reloads the list.
Imports DevComponents.DotNetBar.Metro
Imports Lorvinix.ShareModuleV200

Public Class ListControlCache

    Private m_cacheClass As String = "ListControlCache"

    Public Event changed(ByVal sender As Object, ByVal e As EventArgs)
    Public Event eConfigChanged(ByVal sender As Object, ByVal e As EventArgs)

    Private _ConnectionString As String

    ''' <summary>
    ''' Log entries from every successful edit dialog accumulate here; nothing shown clears them.
    ''' </summary>
    Private _LogInfoList As New List(Of TwoParameter(Of EMLogType, String))
    Public Function getLogInfoList() As SuccessFailResult(Of List(Of TwoParameter(Of EMLogType, String)))
        ' An empty list reports do-nothing rather than success with an empty value.
        If _LogInfoList Is Nothing OrElse _LogInfoList.Count = 0 Then
            Return SuccessFailResult(Of List(Of TwoParameter(Of EMLogType, String))).mDoNothingResult
        Else
            Return SuccessFailResult(Of List(Of TwoParameter(Of EMLogType, String))).createSuccessResult(_LogInfoList)
        End If
    End Function

    Private _mCacheTitle As String

    Public Property mCacheTitle() As String
        Get
            Return _mCacheTitle
        End Get
        Set(ByVal value As String)
            _mCacheTitle = value
        End Set
    End Property


    Public Function setConnectionStringAndAutoLoad(ByVal pConnectionString As String) As SuccessFailResult
        _ConnectionString = pConnectionString
        ' Loads or subscribes right away, and returns do-nothing if the string passed is Nothing.
        Return run()
    End Function

    Public Property mDropDownStype() As ComboBoxStyle
        Get
            Return cmbList.DropDownStyle
        End Get
        Set(ByVal value As ComboBoxStyle)
            cmbList.DropDownStyle = value
        End Set
    End Property

    Private _HideEditButton As Boolean = False

    Public Property mHideEditButton() As Boolean
        Get
            Return _HideEditButton
        End Get
        Set(ByVal value As Boolean)
            _HideEditButton = value
            ' Load applies the same visibility again, so a value set before the control loads
            ' still holds.
            xEdit.Visible = Not _HideEditButton
        End Set
    End Property

    Private _showCaption As Boolean = False

    Public Property mShowCaption() As Boolean
        Get
            Return _showCaption
        End Get
        Set(ByVal value As Boolean)
            _showCaption = value
            xTitle.Visible = _showCaption
            If xTitle.Visible Then
                ' The caption text is copied only here and on Load, so a later change to
                ' mCacheTitle shows only after one of them runs again.
                xTitle.Text = mCacheTitle
            End If
        End Set

    End Property

    <System.ComponentModel.Browsable(False)>
    Public Property mCacheClass() As String
        Get
            Return m_cacheClass
        End Get
        Set(ByVal value As String)
            m_cacheClass = value
        End Set
    End Property


    ''' <summary>
    ''' 绑定到同Parent下的的另一控件，同样的重写代码，改为互相绑定，但因为提供了ClassControl,会冲掉此重写
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private _ClassControlName As String
    Public Property mClassControl() As String
        Get
            Return _ClassControlName
        End Get
        Set(ByVal value As String)
            _ClassControlName = value
        End Set
    End Property

    Private _ClassControl As Control

    <System.ComponentModel.Description("当前列表的名称，不能与其他选项重复")>
    Public Property mCacheName() As String

        Get
            Return m_cacheName
        End Get
        Set(ByVal value As String)
            m_cacheName = value
        End Set
    End Property

    Private m_cacheName As String = "CacheName"


    Public Property comboxBackColor() As Color
        Get
            Return cmbList.BackColor
        End Get
        Set(ByVal value As Color)
            cmbList.BackColor = value
        End Set
    End Property

    Public Property comboxForeColor() As Color
        Get
            Return cmbList.ForeColor
        End Get
        Set(ByVal value As Color)
            cmbList.ForeColor = value
        End Set
    End Property

    Public ReadOnly Property listControl() As ComboBox
        Get
            Return cmbList
        End Get
    End Property

    Public Overrides Property Text() As String
        Get
            Return cmbList.Text
        End Get
        Set(ByVal value As String)
            ' FindString is a case-insensitive prefix search that returns -1 when no item matches,
            ' which clears the selection. Example: with items Apple and Banana, setting Text to ba
            ' selects index 1.
            Dim i = cmbList.FindString(value)
            Me.cmbList.SelectedIndex = i
        End Set
    End Property


    Private Sub ListControlCache_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
    End Sub

    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。


    End Sub

    Public mLoaded As Boolean


    ''' <summary>
    ''' 读取类别和列表内容
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ListControlCache_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        xEdit.Visible = Not mHideEditButton
        xTitle.Visible = _showCaption
        If xTitle.Visible Then
            xTitle.Text = mCacheTitle
        End If
        ' DesignMode here always returns False, so the Load handler always calls run.
        If Not DesignMode Then
            run()
        End If
    End Sub

    Public Function run() As SuccessFailResult
        ' Without a connection string nothing loads or subscribes, so
        ' setConnectionStringAndAutoLoad is the way to load a control whose Load has already run.
        If _ConnectionString Is Nothing Then
            Return SuccessFailResult.mDoNothingResult
        End If
        ' With no class control name, the list loads with the current mCacheClass.
        If String.IsNullOrEmpty(_ClassControlName) Then
            loadData()
        Else
            ' Found by Name in Parent.Controls; with no Parent it counts as not found. If it is found,
            ' nothing loads until that control fires; a repeated call to run keeps one handler.
            _ClassControl = If(Me.Parent Is Nothing, Nothing, Me.Parent.Controls.Item(_ClassControlName))
            If _ClassControl Is Nothing Then
                loadData()
            Else
                ' Another cache control is followed through its changed event and a combo box
                ' through its selection. Any other control is followed through both Click and
                ' TextChanged, each of which reloads the list.
                If TypeOf _ClassControl Is ListControlCache Then
                    RemoveHandler CType(_ClassControl, ListControlCache).changed, AddressOf classControl_Changed
                    AddHandler CType(_ClassControl, ListControlCache).changed, AddressOf classControl_Changed
                ElseIf TypeOf _ClassControl Is ComboBox Then
                    RemoveHandler CType(_ClassControl, ComboBox).SelectedIndexChanged, AddressOf classControl_Changed
                    AddHandler CType(_ClassControl, ComboBox).SelectedIndexChanged, AddressOf classControl_Changed
                Else
                    RemoveHandler _ClassControl.Click, AddressOf classControl_Changed
                    RemoveHandler _ClassControl.TextChanged, AddressOf classControl_Changed
                    AddHandler _ClassControl.Click, AddressOf classControl_Changed
                    AddHandler _ClassControl.TextChanged, AddressOf classControl_Changed
                End If
            End If
        End If
        Return SuccessFailResult.mSuccessResult
    End Function


    Private Sub classControl_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The followed control's Text replaces the cache class, overwriting any value set through
        ' mCacheClass, before the reload.
        m_cacheClass = _ClassControl.Text
        loadData()
    End Sub

    Private Sub cmbList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbList.SelectedIndexChanged
        ' mLoaded is False while loadData binds the data source, so the selection and text changes
        ' caused by binding do not each raise changed; loadData raises it once at the end instead.
        If mLoaded Then
            RaiseEvent changed(Me, EventArgs.Empty)
        End If
    End Sub

    Private Sub cmbList_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbList.TextChanged
        If mLoaded Then
            RaiseEvent changed(Me, EventArgs.Empty)
        End If
    End Sub

    Public Sub checkControl(sender As Object, pIsChange As Boolean)

    End Sub

    Public Function checkReady(Optional pThrowException As Boolean = False) As Boolean
        Try

            Return True
        Catch ex As Exception
            If pThrowException Then
                Throw ex
            Else
                Return False
            End If
        End Try
    End Function


    ''' <summary>
    ''' 根据控件内选项不同，读取相应的类别
    ''' </summary>
    ''' <remarks>不作缓存</remarks>
    Sub loadData()
        If DesignMode Then
            Return
        End If
        ' If the query throws, mLoaded stays False, and user selections stop raising changed until
        ' a later load succeeds.
        mLoaded = False
        ' The data-access object is disposed after the query, while the returned list stays bound
        ' to the combo box.
        Using mTDB = New DAListCache(_ConnectionString)
            ' Both members are set before DataSource so the binding uses the strValue column from
            ' the start.
            cmbList.ValueMember = "strValue"
            cmbList.DisplayMember = "strValue"
            Me.cmbList.DataSource = mTDB.getNormalList(mCacheClass, mCacheName)
        End Using
        ' Raised while mLoaded is still False, so a control that follows this one reloads once per
        ' load.
        RaiseEvent changed(Me, EventArgs.Empty)
        mLoaded = True
    End Sub


    ''' <summary>
    ''' 保存列表到数据库
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub saveData(pSaveToStorage As Boolean)
    End Sub

    Protected ReadOnly Property DesignMode As Boolean
        Get
            Return False
        End Get
    End Property

    Private Sub xEdit_Click(sender As Object, e As EventArgs) Handles xEdit.Click
        Dim mFrom = New FMListControlCacheManager With {
            .cacheClass = mCacheClass, .cacheName = mCacheName, .mCacheTitle = mCacheTitle, .mConnectionString = _ConnectionString
        }
        ' ShowDialog blocks until the manager form closes, so the logs read next come from the
        ' finished dialog.
        mFrom.ShowDialog()
        Dim mLogResult = mFrom.getLogInfoList()
        ' Only a success result is appended and reported through eConfigChanged.
        If mLogResult.mResult = EMSuccessFail.success Then
            _LogInfoList.AddRange(mLogResult.mValue)
            RaiseEvent eConfigChanged(Me, EventArgs.Empty)
        End If
        mLogResult = Nothing
        mFrom.Dispose()


        ' Reload after the dialog so changes made there show in the list.
        loadData()
    End Sub
End Class
