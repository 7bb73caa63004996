' Fills Windows Forms list controls with lookup data for the tank monitor, through one shared
' instance. Tank groups, tanks by group and gauges come from data-access objects that are opened
' for a single query. Time types, task types, statuses and gauge types come from TMEnumProvider,
' and those enum loaders display "text" and use "theValue" as the value. Most loaders return at
' once on a null control. The status loaders add items directly, so their two-argument overloads
' can prepend an "all" entry afterwards.
Imports DalnoLix.Entity
Imports DalnoLix.Base
Imports DalnoLix.HostView
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.ShareModuleV200

Public Class TMLoadProxy
    Inherits DBLoadProxy

    ''' <summary>
    ''' Single shared instance returned by mOne; it stays Nothing until the first read.
    ''' </summary>
    Private Shared _One As TMLoadProxy

    Public Shared ReadOnly Property mOne() As TMLoadProxy
        Get
            ' Created lazily on first access, so every later read of mOne returns the same object.
            If _One Is Nothing Then
                _One = New TMLoadProxy
            End If
            Return _One
        End Get
    End Property

    ''' <summary>
    ''' 储罐组信息
    ''' </summary>
    ''' <param name="pCombox"></param>
    ''' <remarks></remarks>
    Public Sub loadTankGroup(ByVal pCombox As ComboBox, Optional ByVal pAddAll As Boolean = False)
        If pCombox Is Nothing Then Exit Sub
        Dim xList As List(Of DalnoLix.Entity.TankGroupEntity)
        ' The access object is disposed right after the query; only the returned list is kept.
        Using xAccess As New TankGroupDBAccess
            xList = xAccess.getOrderGroupList()
        End Using
        ' Cleared before filling, so calling again replaces the groups rather than appending them.
        pCombox.Items.Clear()
        If xList IsNot Nothing AndAlso xList.Count > 0 Then
            For Each xRow As DalnoLix.Entity.TankGroupEntity In xList
                ' Each item shows the group name and carries the group GID as its value.
                pCombox.Items.Add(New Lorvinix.ShareModule.ValueObject(Of Guid)(xRow.fGroupName, xRow.fGID))
            Next
        End If
        ' The "all" entry uses Guid.Empty as its value, so callers can tell it apart from real
        ' groups; for example, three groups with pAddAll give four items, with "all" at index 0.
        If pAddAll = True Then
            pCombox.Items.Insert(0, New Lorvinix.ShareModule.ValueObject(Of Guid)("全部", Guid.Empty))
        End If
        ' Selects the first entry, which is the "all" item when one was added; an empty list
        ' leaves the selection unset.
        If pCombox.Items.Count > 0 Then
            pCombox.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' 时段类型
    ''' </summary>
    ''' <param name="xList"></param>
    ''' <remarks></remarks>
    Public Sub loadTimerType(ByVal xList As ListControl)
        If xList Is Nothing Then Exit Sub
        Dim xProvider As New TMEnumProvider()
        ' Display and value members are set before DataSource, so the first binding already shows
        ' the text property.
        xList.DisplayMember = "text"
        xList.ValueMember = "theValue"
        xList.DataSource = xProvider.getTimeTypeList
    End Sub

    ''' <summary>
    ''' 获得指定储罐组中的储罐
    ''' </summary>
    ''' <param name="pGroupGID"></param>
    ''' <param name="pCombox"></param>
    ''' <remarks></remarks>
    Public Sub loadTankByGroup(ByVal pGroupGID As Guid, ByVal pCombox As ComboBox)
        If pCombox Is Nothing Then Exit Sub

        Dim xList As List(Of DalnoLix.Entity.Config_Tank)
        Using xAccess As Config_TankDBAccess = New Config_TankDBAccess()
            xList = xAccess.loadByGroupGID(pGroupGID)
        End Using
        ' The list is bound even when it is Nothing, which clears the combo; display and value
        ' members are not set here.
        pCombox.DataSource = xList
    End Sub

    ''' <summary>
    ''' 加载计量任务的类别
    ''' </summary>
    ''' <param name="pList"></param>
    ''' <remarks></remarks>
    Public Sub loadTankTaskType(ByVal pList As ListControl)
        If pList Is Nothing Then Exit Sub
        Dim xProvider As New TMEnumProvider()
        pList.DisplayMember = "text"
        pList.ValueMember = "theValue"
        pList.DataSource = xProvider.getTankTaskTypeList
    End Sub

    ''' <summary>
    ''' 设置罐状态
    ''' </summary>
    ''' <param name="pList"></param>
    ''' <remarks></remarks>
    Public Sub loadTankSetStatus(ByVal pList As ComboBox)
        If pList Is Nothing Then Exit Sub
        Dim xProvider = New TMEnumProvider
        pList.DisplayMember = "text"
        pList.ValueMember = "theValue"
        Dim xItems = xProvider.getTankSetStatusList
        ' Items are added one by one instead of binding DataSource, so the two-argument overload
        ' can later insert into Items; the list is not cleared first, so a repeat call appends the
        ' statuses again.
        For Each xItem As Lorvinix.ShareModule.ValueObject In xItems
            pList.Items.Add(xItem)
        Next
        If pList.Items.Count > 0 Then
            pList.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' 运行状态
    ''' </summary>
    ''' <param name="pList"></param>
    ''' <remarks></remarks>
    Public Sub loadTankRunStatus(ByVal pList As ComboBox)
        If pList Is Nothing Then Exit Sub
        Dim xProvider = New TMEnumProvider
        pList.DisplayMember = "text"
        pList.ValueMember = "theValue"
        Dim xItems = xProvider.getTankRunStatusList
        For Each xItem As Lorvinix.ShareModule.ValueObject In xItems
            pList.Items.Add(xItem)
        Next
        If pList.Items.Count > 0 Then
            pList.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' 加载罐状态
    ''' </summary>
    ''' <param name="pList"></param>
    ''' <param name="pAddAll">是否添加全部的项</param>
    ''' <remarks></remarks>
    Public Sub loadTankSetStatus(ByVal pList As ComboBox, ByVal pAddAll As Boolean)
        loadTankSetStatus(pList)
        If pAddAll = True Then
            ' The "all" entry is a plain string, not a ValueObject, so code reading the selected
            ' item's value must handle index 0 separately.
            pList.Items.Insert(0, "全部")
            pList.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' 运行状态
    ''' </summary>
    ''' <param name="pList"></param>
    ''' <param name="pAddAll"></param>
    ''' <remarks></remarks>
    Public Sub loadTankRunStatus(ByVal pList As ComboBox, ByVal pAddAll As Boolean)
        loadTankRunStatus(pList)
        If pAddAll = True Then
            ' As in the set-status overload, a bare string is placed at index 0 and selected by
            ' default.
            pList.Items.Insert(0, "全部")
            pList.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' 加载系统中的所有设备
    ''' </summary>
    ''' <param name="pList"></param>
    ''' <remarks></remarks>
    Public Sub loadGauge2(ByVal pList As ListControl)
        Dim xDA As New TM_Gauge_ConfigDA(False)
        Dim xList As List(Of TM_Gauge_Config) = xDA.getListByStatus(DalnoLix.Contracts.Base.StatusEnum.Valid)
        ' A Nothing result leaves any existing binding in place.
        If xList IsNot Nothing Then
            pList.DataSource = xList
        End If
    End Sub

    ''' <summary>
    ''' 加载绑定到指定储罐上默认有效的设备
    ''' </summary>
    ''' <param name="pTankGID"></param>
    ''' <param name="pList"></param>
    ''' <remarks></remarks>
    Public Sub loadGaugeByTank(ByVal pTankGID As Guid, ByVal pList As ListControl)
        ' Only the gauges returned for this tank are bound, and the access object is disposed once
        ' binding is done.
        Using xDA As New TM_Gauge_ConfigDA(False)
            Dim xList As List(Of TM_Gauge_Config) = xDA.getListByTank(pTankGID)
            If xList IsNot Nothing Then
                pList.DataSource = xList
            End If
        End Using
    End Sub

    ''' <summary>
    ''' 加载罐雷达类型
    ''' </summary>
    ''' <param name="pList"></param>
    ''' <remarks></remarks>
    Public Overridable Sub loadGaugeClass(ByVal pList As ListControl)
        If pList Is Nothing Then Exit Sub
        pList.DisplayMember = "text"
        pList.ValueMember = "theValue"
        ' Passes -1 cast to EnumProtocolType instead of a real protocol value; the overload below
        ' passes the caller's protocol type through unchanged.
        pList.DataSource = TMEnumProvider.getGaugeTypeList(CType(-1, DalnoLix.Entity.EnumProtocolType))
    End Sub

    ''' <summary>
    ''' 加载设备类型
    ''' </summary>
    ''' <param name="pProtocolType"></param>
    ''' <param name="pList"></param>
    ''' <remarks></remarks>
    Public Sub loadGaugeClass(ByVal pProtocolType As DalnoLix.Entity.EnumProtocolType, ByVal pList As ListControl)
        If pList Is Nothing Then Exit Sub
        pList.DisplayMember = "text"
        pList.ValueMember = "theValue"

        pList.DataSource = TMEnumProvider.getGaugeTypeList(pProtocolType)
    End Sub

End Class
