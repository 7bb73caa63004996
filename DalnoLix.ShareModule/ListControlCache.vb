' Wraps a combo box whose items are loaded through DAListCache by a class key and a name key, with
' an optional caption and an edit button. Loading starts from Load or from
' setConnectionStringAndAutoLoad through run, and nothing loads until a connection string is set.
' When mClassControl names a sibling control, run waits and subscribes to that control instead,
' and that control's text then becomes the class key on each change, so one instance can follow
' another. The mLoaded flag keeps the combo's own events from raising changed while data binds;
' loadData raises it once itself. The edit button opens a manager dialog, collects its log entries
' and reloads.
Imports System.ComponentModel
Imports Lorvinix.ShareModule
Public Class ListControlCache
    ''' <summary>
    ''' Class key for the list query; it starts as this literal and is replaced by the linked
    ''' control's text whenever that control changes.
    ''' </summary>
    Private m_cacheClass As String = "ListControlCache"
    Public Event changed(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event eConfigChanged(sender As Object, e As EventArgs)

    Private _ConnectionString As String
    ''' <summary>
    ''' Log entries are appended from each successful edit dialog; nothing in this class removes
    ''' them, so the list only grows.
    ''' </summary>
    Private _LogInfoList As New List(Of Lorvinix.ShareModule.TwoParameter(Of DalnoLix.Contracts.Base.EMLogType, String))

    Public Function getLogInfoList() As SuccessFailResult(Of List(Of Lorvinix.ShareModule.TwoParameter(Of DalnoLix.Contracts.Base.EMLogType, String)))
        ' An empty list yields the do-nothing result, so a caller can tell that there are no
        ' entries apart from a success.
        If _LogInfoList Is Nothing OrElse _LogInfoList.Count = 0 Then
            Return SuccessFailResult(Of List(Of TwoParameter(Of Contracts.Base.EMLogType, String))).mDoNothingResult
        End If
        Return SuccessFailResult(Of List(Of TwoParameter(Of Contracts.Base.EMLogType, String))).createSuccessResult(_LogInfoList)
    End Function

    Public Property mCacheTitle As String
    Private _HideEditButton As Boolean = False
    Private _showCaption As Boolean = False

    Public Function setConnectionStringAndAutoLoad(ByVal pConnectionString As String) As SuccessFailResult
        ' The string is stored before run, because run returns the do-nothing result while it is
        ' Nothing.
        _ConnectionString = pConnectionString
        Return run()
    End Function

    Public Property mDropDownStype As System.Windows.Forms.ComboBoxStyle
        Get
            Return cmbList.DropDownStyle
        End Get
        Set(ByVal value As Windows.Forms.ComboBoxStyle)
            cmbList.DropDownStyle = value
        End Set
    End Property

    Public Property mHideEditButton As Boolean
        Get
            Return _HideEditButton
        End Get
        Set(value As Boolean)
            _HideEditButton = value
            xEdit.Visible = Not _HideEditButton
        End Set
    End Property

    Public Property mShowCaption As Boolean
        Get
            Return _showCaption
        End Get
        Set(ByVal value As Boolean)
            _showCaption = value
            ' The title text is copied only when the caption is made visible; a later change to
            ' mCacheTitle is not shown until this setter or Load runs again.
            xTitle.Visible = _showCaption
            If xTitle.Visible = True Then
                xTitle.Text = mCacheTitle
            End If
        End Set
    End Property

    <Browsable(False)> Public Property mCacheClass As String
        Get
            Return m_cacheClass
        End Get
        Set(ByVal value As String)
            m_cacheClass = value
        End Set
    End Property

    ''' <summary>
    ''' Name of a sibling control in the same Parent whose text supplies the class key; run resolves
    ''' it by name each time it is called.
    ''' </summary>
    Public Property mClassControl As String
        Get
            Return _ClassControlName
        End Get
        Set(ByVal value As String)
            _ClassControlName = value
        End Set
    End Property

    Private m_cacheName As String = "CacheName"
    <Description("The name of the current list, which cannot be duplicated with other options")>
    Public Property mCacheName As String
        Get
            Return m_cacheName
        End Get
        Set(ByVal value As String)
            m_cacheName = value
        End Set
    End Property

    Public Property comboxBackColor As Color
        Get
            Return cmbList.BackColor
        End Get
        Set(ByVal value As Color)
            cmbList.BackColor = value
        End Set
    End Property

    Public Property comboxForeColor As Color
        Get
            Return cmbList.ForeColor
        End Get
        Set(ByVal value As Color)
            cmbList.ForeColor = value
        End Set
    End Property

    Public ReadOnly Property listControl As Windows.Forms.ComboBox
        Get
            Return cmbList
        End Get
    End Property

    Public Overrides Property Text As String
        Get
            Return cmbList.Text
        End Get
        Set(ByVal value As String)
            ' FindString matches the first item that starts with the value, ignoring case, and
            ' gives -1 on no match, which clears the selection; e.g. "ab" selects "abc" if it is
            ' the first such item.
            Dim tmpindex = cmbList.FindString(value)
            cmbList.SelectedIndex = tmpindex
        End Set
    End Property

    Private _ClassControl As System.Windows.Forms.Control
    Private _ClassControlName As String
    ''' <summary>
    ''' False while loadData rebinds, so the index and text events fired by the binding raise no
    ''' changed; it becomes True only after loadData's own single raise.
    ''' </summary>
    Public mLoaded As Boolean

    Private Sub ListControlCache_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed

    End Sub

    Private Sub ListControlCache_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        xEdit.Visible = Not mHideEditButton
        xTitle.Visible = _showCaption
        If xTitle.Visible = True Then
            xTitle.Text = mCacheTitle
        End If
        If DesignMode Then Exit Sub

        run()
    End Sub

    Public Function run() As SuccessFailResult
        ' Without a connection string no query can run, so the do-nothing result is returned and
        ' no handlers are attached.
        If _ConnectionString Is Nothing Then
            Return SuccessFailResult.mDoNothingResult
        End If
        If String.IsNullOrEmpty(_ClassControlName) Then
            loadData()
        Else
            ' The sibling is looked up by name among the parent's controls; with no Parent it counts
            ' as not found. If it is found, nothing loads now and loading waits for that control to
            ' change; a repeated run keeps one handler.
            _ClassControl = If(Me.Parent Is Nothing, Nothing, Me.Parent.Controls(_ClassControlName))
            If _ClassControl Is Nothing Then
                loadData()
            Else
                ' Another ListControlCache signals through its changed event, a ComboBox through
                ' SelectedIndexChanged, and any other control through both Click and TextChanged.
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
        ' Success is returned also when loading was left to the linked control's next change.
        Return SuccessFailResult.mSuccessResult
    End Function

    Private Sub classControl_Changed(ByVal sender As Object, ByVal e As EventArgs)
        ' The linked control's current text becomes the class key before the reload, e.g. a linked
        ' combo showing "Pumps" makes the query use "Pumps" as the class.
        m_cacheClass = _ClassControl.Text
        loadData()
    End Sub

    Private Sub cmbList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbList.SelectedIndexChanged
        If Me.mLoaded Then
            RaiseEvent changed(Me, System.EventArgs.Empty)
        End If
    End Sub

    Private Sub cmbList_TextChanged(sender As Object, e As EventArgs) Handles cmbList.TextChanged
        If Me.mLoaded Then
            RaiseEvent changed(Me, System.EventArgs.Empty)
        End If
    End Sub

    Public Sub checkControl(ByVal sender As System.Object, ByVal pIsChange As Boolean)
    End Sub

    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean
        Try
            Return True
        Catch ex As Exception
            If pThrowException Then
                Throw ex
            End If
            Return False
        End Try

    End Function

    Public Sub loadData()
        If DesignMode() Then
            Exit Sub
        End If
        mLoaded = False
        ' The proxy is disposed once the data source is assigned; the list it returned stays bound
        ' to the combo.
        Using oDBProxy As New DAListCache(_ConnectionString)
            ' Value and display both read the strValue member, so Text and SelectedValue carry the
            ' same string.
            cmbList.ValueMember = "strValue"
            cmbList.DisplayMember = "strValue"
            cmbList.DataSource = oDBProxy.getNormalList(mCacheClass, mCacheName)
        End Using
        ' One changed event per load, so listeners, including a ListControlCache linked to this
        ' one, reload once rather than once per binding event.
        RaiseEvent changed(Me, System.EventArgs.Empty)
        mLoaded = True
    End Sub

    Public Sub saveData(ByVal pSaveToStorage As Boolean)
    End Sub

    Protected ReadOnly Property DesignMode As Boolean
        Get
            Return False
        End Get
    End Property

    Private Sub xEdit_Click(sender As Object, e As EventArgs) Handles xEdit.Click
        ' The dialog gets the same keys, title and connection string, so it edits the list this
        ' control shows.
        Dim oMaster As New FMListControlCacheManager
        oMaster.cacheClass = Me.mCacheClass
        oMaster.cacheName = Me.mCacheName
        oMaster.mCacheTitle = Me.mCacheTitle
        oMaster.mConnectionString = Me._ConnectionString
        oMaster.ShowDialog()
        Dim oResult = oMaster.getLogInfoList()
        ' Entries are appended and eConfigChanged raised only when the dialog reports success; the
        ' reload below runs either way so edits appear in the combo.
        If oResult.mResult = Lorvinix.Contracts.Share.EMSuccessFail.resultSuccess Then
            _LogInfoList.AddRange(oResult.mValue)
            RaiseEvent eConfigChanged(Me, EventArgs.Empty)
        End If
        oResult = Nothing

        oMaster.Dispose()
        loadData()
    End Sub

End Class
