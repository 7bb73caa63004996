' Lets the user pick a tank and one of its gauges. Gauges come first from getEnrafGaugeList and
' are narrowed to the chosen tank's gauges on each tank change. The handlers act only while
' mLoaded is True, and loadData does not set it, so they stay idle until setObject or a caller
' sets it. setObject turns them off while it reloads and selects the tank and gauge, so those
' selections neither refilter the gauges nor raise changed.
Imports Lorvinix.ShareModuleV200

Public Class UCGaugeSelectNoGroup
    Implements Entity.IFormPart
    Public Event changed As System.EventHandler Implements Entity.IFormPart.changed

    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean Implements Entity.IFormPart.checkReady
        Try
            Return True
        Catch ex As Exception
            If pThrowException Then Throw ex
            Return False
        End Try
    End Function

    Public Sub loadData() Implements Entity.IFormPart.loadData
        loadTank()
        Dim pGaugeDA As New TM_Gauge_ConfigDA(False)

        Dim pGaugeList = pGaugeDA.getEnrafGaugeList
        If Not pGaugeList Is Nothing Then
            ' ValueMember and DisplayMember are set before DataSource so the binding uses them. A
            ' Nothing list leaves the previous items in place.
            xGaugeList.ValueMember = "mGID"
            xGaugeList.DisplayMember = "fGaugeName"
            xGaugeList.DataSource = pGaugeList
        End If
    End Sub

    Private _LoadProxy As New TMLoadProxy
    Private Sub loadTank()
        _LoadProxy.loadTank(DalnoLix.Contracts.Base.StatusEnum.使用中, xCmbTank)
    End Sub

    Public Sub setObject(ByVal pTankName As String, ByVal pGaugeAddress As Integer)
        mLoaded = False
        loadData()
        xCmbTank.SelectedIndex = xCmbTank.FindStringExact(pTankName)
        ' FindStringExact matches against the displayed fGaugeName, so the address is found only
        ' when a gauge name equals its digits; for example, 12 matches a gauge named "12".
        xGaugeList.SelectedIndex = xGaugeList.FindStringExact(pGaugeAddress.ToString)
        mLoaded = True
    End Sub

    Public ReadOnly Property mTankName() As String
        Get
            If xCmbTank.SelectedItem Is Nothing Then Return String.Empty
            Return CType(xCmbTank.SelectedItem, Lorvinix.ShareModule.ValueObject(Of Guid)).mText
        End Get
    End Property

    Public ReadOnly Property mGaugeAddress() As Integer
        Get
            ' Returning Nothing from an Integer property yields 0 when no gauge is selected.
            If xGaugeList.SelectedItem Is Nothing Then Return Nothing
            Return CType(xGaugeList.SelectedItem, Entity.TM_Gauge_Config).fMeterAddress
        End Get
    End Property

    Public ReadOnly Property mGaugeGID() As Guid
        Get
            ' Here Nothing becomes Guid.Empty.
            If xGaugeList.SelectedItem Is Nothing Then Return Nothing
            Return CType(xGaugeList.SelectedItem, Entity.TM_Gauge_Config).fGID
        End Get
    End Property
    Private _Loaded As Boolean = False
    Public Property mLoaded() As Boolean Implements Entity.IFormPart.mLoaded
        Get
            Return _Loaded
        End Get
        Set(ByVal value As Boolean)
            _Loaded = value
        End Set
    End Property

    Private Sub xCmbTank_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCmbTank.SelectedIndexChanged
        If mLoaded = False Then Exit Sub
        If xCmbTank.SelectedItem Is Nothing Then Exit Sub
        ' SelectedValue is cast to Guid, which throws if the tank items carry a value of another
        ' type.
        Dim pTankGID As Guid = CType(xCmbTank.SelectedValue, Guid)
        Dim pGaugeDA As New TM_Gauge_ConfigDA(False)
        Dim pGaugeList = pGaugeDA.getEnrafGaugeListByTank(pTankGID)
        If Not pGaugeList Is Nothing Then
            xGaugeList.ValueMember = "mGID"
            xGaugeList.DisplayMember = "fGaugeName"
            xGaugeList.DataSource = pGaugeList
        End If
        ' The new tank's first gauge is selected before changed is raised, so listeners see a
        ' gauge already chosen whenever the tank has one.
        If xGaugeList.Items.Count > 0 Then xGaugeList.SelectedIndex = 0
        RaiseEvent changed(sender, e)

    End Sub

    Private Sub xGaugeList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xGaugeList.SelectedIndexChanged
        If mLoaded = False Then Exit Sub
        RaiseEvent changed(sender, e)

    End Sub

    Private Sub GaugeSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If Me.DesignMode Then
            xCmbTank.Items.Add("设计")
            xGaugeList.Items.Add("0")
        End If
    End Sub

    Public Sub saveData(ByVal pSaveToStorage As Boolean) Implements Entity.IFormPart.saveData

    End Sub
End Class
