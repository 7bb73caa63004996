' Lets the user pick a tank group and then a tank from two combo boxes, both filled through
' TMLoadProxy. On load the group list is filled, and each group change reloads the tank list for
' that group, with index 0 meaning all groups. When mHideTank is set, only the group combo is
' shown, and a group change raises SelectedIndexChange and changed itself. Otherwise both events
' come from the tank combo. In design mode the combos get placeholder text and no data is loaded.
Imports Lorvinix.ShareModuleV200

Public Class TankSelect
    Inherits UserControl

    Public Event SelectedIndexChange As System.EventHandler

    Private _HideTank As Boolean = False
    Public Property mHideTank As Boolean
        Get
            Return _HideTank
        End Get
        Set(ByVal value As Boolean)
            _HideTank = value
            ' Hiding the tank combo also changes how group changes are reported, as the group
            ' combo handler shows.
            Label2.Visible = Not value
            xCmbTank.Visible = Not value
        End Set
    End Property

    Public Property mTankName As String
        Get
            If xCmbTank.SelectedItem Is Nothing Then Return String.Empty
            Return CType(xCmbTank.SelectedItem, Entity.Config_Tank).fTankName
        End Get
        Set(ByVal value As String)
            ' A name that is not in the list makes FindStringExact return -1, which clears the
            ' selection.
            xCmbTank.SelectedIndex = xCmbTank.FindStringExact(value)
        End Set
    End Property

    Public Property mTankGID As Guid
        Get
            If xCmbTank.SelectedItem Is Nothing Then Return Guid.Empty
            Return CType(xCmbTank.SelectedItem, Entity.Config_Tank).fGID
        End Get
        Set(ByVal value As Guid)
            xCmbTank.SelectedValue = value
        End Set
    End Property

    Public ReadOnly Property mTankGroupName As String
        Get
            If Me.DesignMode Then Return ""
            ' Falls back to "全部" both when all groups are selected and when the lookup finds no
            ' name.
            If mTankGroupGID.Equals(Guid.Empty) Then Return "全部"
            Dim pGroupName = MyHub.mModuleMain.mTankFarm.mTankGroup.getGroupNameByGroupGID(mTankGroupGID)
            If String.IsNullOrEmpty(pGroupName) Then Return "全部"
            Return pGroupName
        End Get
    End Property

    Public Property mTankGroupGID As System.Guid
        Get
            If xCmbTankGroup.SelectedItem Is Nothing Then Return Guid.Empty
            ' Index 0 is the all-groups entry, so it maps to Guid.Empty, the same as an empty
            ' selection.
            If xCmbTankGroup.SelectedIndex = 0 Then Return Guid.Empty
            Return CType(xCmbTankGroup.SelectedItem, Lorvinix.ShareModule.ValueObject(Of Guid)).mValue
        End Get
        Set(ByVal value As System.Guid)
            For Each p As Lorvinix.ShareModule.ValueObject In xCmbTank.Items
                If CType(p.theValue, Guid) = value Then
                    xCmbTank.SelectedItem = p
                End If
            Next
        End Set
    End Property

    Private Sub TankSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If Me.DesignMode Then
            xCmbTankGroup.Items.Add("全部")
            xCmbTank.Items.Add("全部")
            Exit Sub
        End If
        loadData()
    End Sub

    Private _LoadProxy As New TMLoadProxy
    Private Sub loadTankGroup()
        _LoadProxy.loadTankGroup(xCmbTankGroup, True)
    End Sub

    Private Sub loadTank()
        ' With no group selected (-1), neither branch runs and the tank list keeps its current
        ' items.
        If xCmbTankGroup.SelectedIndex = 0 Then
            _LoadProxy.loadTankByGroup(Guid.Empty, xCmbTank)
        ElseIf xCmbTankGroup.SelectedIndex > 0 Then
            _LoadProxy.loadTankByGroup(mTankGroupGID, xCmbTank)
        End If
    End Sub

    Private Sub xCmbTankGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCmbTankGroup.SelectedIndexChanged
        ' With the tank combo visible, a group change only reloads the tanks, and listeners are
        ' notified only through the tank combo's own handler.
        If mHideTank = False Then
            loadTank()
        Else
            RaiseEvent SelectedIndexChange(Me, e)
            RaiseEvent changed(sender, e)
        End If
    End Sub

    Private Sub xCmbTank_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xCmbTank.SelectedIndexChanged
        ' Both events are raised for every tank change; changed passes the combo as sender, while
        ' SelectedIndexChange passes this control.
        RaiseEvent SelectedIndexChange(Me, e)
        RaiseEvent changed(sender, e)
    End Sub

    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)

    End Sub

    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean
        Try
            Return True
        Catch ex As Exception
            If pThrowException Then Throw ex
            Return False
        End Try
    End Function

    Public Sub loadData()
        loadTankGroup()
        ' mLoaded is set once the group list is filled, and the tank list is filled later by the
        ' group selection handler.
        mLoaded = True
        checkControl(Me, False)
    End Sub
    Private _Loaded As Boolean = False
    Public Property mLoaded() As Boolean
        Get
            Return _Loaded
        End Get
        Set(ByVal value As Boolean)
            _Loaded = value
        End Set
    End Property

    Public Sub saveData(ByVal pSaveToStorage As Boolean)

    End Sub

    Public Event changed As System.EventHandler
End Class
