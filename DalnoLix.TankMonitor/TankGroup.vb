' Caches tank groups and tank-to-group relations in memory and answers lookups, tree bindings and
' per-group totals from that cache. init loads both lists from the database and hooks calcGroup to
' the owning TankFarm's heartbeat, so init must run before any cache method; until then the lists
' are Nothing. Two ReaderWriterLockSlim instances guard the lists, and every method that takes one
' does so in read mode. The binding methods combine the cached groups with a synthetic ungrouped
' entry keyed by Guid.Empty. saveGroupConfig writes only to the database and leaves the cached
' lists as loaded.
Imports System.Threading
Imports Lorvinix.DBProxy
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity

''' <summary>
''' Built with its owning TankFarm (see New). Callers must call init before using any cache, lookup
''' or binding method.
''' </summary>
Public Class TankGroup
    Implements ILifecycle.IArm

#Region "属性"

    ''' <summary>
    ''' Guards _Groups. Lookups, binding and the heartbeat calculation all take it in read mode; no
    ''' method here enters the write lock.
    ''' </summary>
    Protected _RWLockGroups As New ReaderWriterLockSlim

    '注意 从缓冲中去除掉的分组不能删除掉
    Protected _Groups As List(Of DalnoLix.Entity.TankGroupEntity)

    ''' <summary>
    ''' Guards _TankGroupRelation. Like the group lock, it is only entered for reading in this
    ''' class.
    ''' </summary>
    Protected _RWLockRelation As New ReaderWriterLockSlim

    ''' <summary>
    ''' Relation rows loaded unfiltered by init. A tank with no row here is treated as ungrouped by
    ''' the NOGroup methods.
    ''' </summary>
    Protected _TankGroupRelation As List(Of DalnoLix.Entity.TankGroupRelation)

#End Region

#Region "属性-缓冲区数据"
    ''' <summary>
    ''' 该属性出于将来扩展其实一个罐可以属于多个分组，所以TankGroupRelation定义为LIST
    ''' 但是目前一个罐只能属于一个分组，所以返回改为List没有什么意义，下
    ''' </summary>
    ''' <param name="pTankGID"></param>
    ''' <returns></returns>
    Public Function getGroupGIDListByTankGIDFromDB(ByVal pTankGID As Guid) As List(Of DalnoLix.Entity.TankGroupRelation)
        ' Queries the relation table directly instead of the cache, so the result reflects the
        ' database at call time.
        Dim ls As List(Of DalnoLix.Entity.TankGroupRelation)

        Using lDA As New TankGroupRelationDBAccess
            ' Adds a single equality condition on fTankGID. getListByOuterCondition then applies
            ' it.
            lDA.mDBAgent.addCondition2("fTankGID", CompareType.Equal, pTankGID, "")

            ' The list is taken before the Using block ends and disposes the data-access object.
            ls = lDA.mFunctions.getListByOuterCondition
        End Using

        Return ls
    End Function

    ''' <summary>
    ''' 该属性出于将来扩展其实一个罐可以属于多个分组，所以TankGroupRelation定义为LIST
    ''' 但是目前一个罐只能属于一个分组，所以返回改为List没有什么意义
    ''' </summary>
    ''' <param name="pTankGID"></param>
    ''' <returns></returns>
    Public Function getGroupGIDListByTankGID(ByVal pTankGID As Guid) As List(Of Guid)
        ' Reads the cache, so the result reflects relations as loaded by init. A tank with no
        ' relations yields an empty list.
        Dim ls As New List(Of Guid)

        ' Count is read before the lock is entered. An empty cache returns the empty list without
        ' locking.
        If _TankGroupRelation.Count = 0 Then
            Return ls
        End If

        _RWLockRelation.EnterReadLock()
        Try
            ' Linear scan. Each matching row adds its group, so duplicate rows for the same tank
            ' and group add the GID twice.
            For Each groupRelation As DalnoLix.Entity.TankGroupRelation In _TankGroupRelation
                If groupRelation.fTankGID = pTankGID Then
                    ls.Add(groupRelation.fGroupGID)
                End If
            Next

            ' Returning inside Try still runs Finally, so the read lock is released on every exit.
            Return ls
        Finally
            _RWLockRelation.ExitReadLock()
        End Try

    End Function

    ''' <summary>
    ''' 返回某个罐所属的分组  分组GID ，分组名称
    ''' </summary>
    ''' <param name="pTankGID"></param>
    ''' <returns></returns>
    Public Function getGroupDictByTankGID(ByVal pTankGID As Guid) As Dictionary(Of Guid, String)
        ' Result is keyed by group GID with the group name as the value. It is empty when the tank
        ' has no cached relation.
        Dim diti As New Dictionary(Of Guid, String)

        If _TankGroupRelation.Count = 0 Then
            Return diti
        End If

        Dim group As DalnoLix.Entity.TankGroupEntity
        Dim name As String

        ' Only the group lock is entered here. It covers the _Groups lookup made for each matching
        ' relation.
        _RWLockGroups.EnterReadLock()
        Try
            For Each groupRelation As DalnoLix.Entity.TankGroupRelation In _TankGroupRelation
                If groupRelation.fTankGID = pTankGID Then
                    ' Resolves a relation to its cached group by GID. Relations whose group is not
                    ' in _Groups are dropped from the result.
                    group = _Groups.FirstOrDefault(Function(p1 As DalnoLix.Entity.TankGroupEntity) p1.fGID = groupRelation.fGroupGID)
                    If group IsNot Nothing Then
                        name = group.fGroupName
                        ' Dictionary.Add throws ArgumentException if the same group GID is related
                        ' to this tank twice.
                        diti.Add(groupRelation.fGroupGID, name)
                    End If
                End If
            Next

            Return diti
        Finally
            _RWLockGroups.ExitReadLock()
        End Try
    End Function

    ''' <summary>
    ''' Joins the names from getGroupDictByTankGID with commas. For example, groups A and B give
    ''' "A,B", and a tank with no groups gives an empty string.
    ''' </summary>
    Public Function getGroupNamesByTankGID(ByVal pTankGID As Guid) As String
        Dim diti As Dictionary(Of Guid, String) = getGroupDictByTankGID(pTankGID)

        If diti Is Nothing OrElse diti.Count = 0 Then
            Return String.Empty
        End If

        ' isFirst keeps a comma from being placed before the first name.
        Dim isFirst As Boolean = True
        Dim allName As String = String.Empty
        For Each groupName As String In diti.Values
            If isFirst Then
                allName &= groupName
                isFirst = False
            Else
                allName &= "," & groupName
            End If
        Next

        Return allName

    End Function
    Public Function getGroupDictByTankGIDFromDB(ByVal pTankGID As Guid) As Dictionary(Of Guid, String)
        Dim diti As New Dictionary(Of Guid, String)

        Using lDA As New TankGroupDBAccess

            ' Builds a select of fGroupGID from Relation_Tank_Group, filtered by the tank GID, to
            ' be used as a subquery.
            Using lSA As New SqlAgent(MyHub.mBase.connection)
                lSA.addSelect("fGroupGID")
                lSA.addConditionB("fTankGID", pTankGID, Lorvinix.DBProxy.CompareType.Equal, LogicType.And, "罐GID")


                Dim str1 As String
                ' createSelect returns the SQL text. That text is attached to the group table's
                ' fGID column as an IN condition.
                str1 = lSA.createSelect("Relation_Tank_Group")
                lDA.mDBAgent.addDBCondition2("fGID", Lorvinix.DBProxy.CompareType.In, str1, "")

                Return diti
            End Using

        End Using

    End Function

    ''' <summary>
    ''' Lists the tank GIDs related to a group, read from the cache. The group itself is not looked
    ''' up in _Groups.
    ''' </summary>
    Public Function getTankGIDListByGroupGID(ByVal pGroupGID As Guid) As List(Of Guid)
        Dim ls As New List(Of Guid)

        ' Returns empty when either cached list is empty, even if relation rows exist.
        If _Groups.Count = 0 OrElse _TankGroupRelation.Count = 0 Then
            Return ls
        End If

        _RWLockRelation.EnterReadLock()
        Try
            ' Each relation naming the group adds its tank, in relation-list order.
            For Each groupRelation As DalnoLix.Entity.TankGroupRelation In _TankGroupRelation
                If groupRelation.fGroupGID = pGroupGID Then
                    ls.Add(groupRelation.fTankGID)
                End If
            Next

            Return ls
        Finally
            _RWLockRelation.ExitReadLock()
        End Try

    End Function

    ''' <summary>
    ''' 获取到GROUP下面所有的TANK，KEY：TANKGID，Value：TANKNAME
    ''' </summary>
    ''' <param name="pGroupGID"></param>
    ''' <returns></returns>
    Public Function getTankDictByGroupGID(ByVal pGroupGID As Guid) As Dictionary(Of Guid, String)
        ' Keys are tank GIDs. Names are fetched from the tank farm at call time, while the
        ' relation read lock is still held.
        Dim diti As New Dictionary(Of Guid, String)

        If _Groups.Count = 0 OrElse _TankGroupRelation.Count = 0 Then
            Return diti
        End If

        _RWLockRelation.EnterReadLock()
        Try
            For Each groupRelation As DalnoLix.Entity.TankGroupRelation In _TankGroupRelation
                If groupRelation.fGroupGID = pGroupGID Then
                    ' A tank related to this group by two rows would make Add throw on the
                    ' duplicate key.
                    diti.Add(groupRelation.fTankGID, MyHub.mModuleMain.mTankFarm.getTankNameByGID(groupRelation.fTankGID))
                End If
            Next

            Return diti
        Finally
            _RWLockRelation.ExitReadLock()
        End Try
    End Function
#End Region

#Region "属性-缓冲区数据-模拟树结构"
    ''' <summary>
    ''' Returns the TankData objects of one group, optionally restricted to the globally filtered
    ''' tanks, and sorted.
    ''' </summary>
    Public Function getTankDataListByGroupGID(ByVal pGroupGID As Guid, Optional ByVal pApplyGlobalFilter As Boolean = False) As List(Of TankData)
        Dim ls As New List(Of TankData)

        ' Also guards against Nothing lists, so calls made before init return an empty list
        ' instead of throwing.
        If _Groups Is Nothing OrElse _Groups.Count = 0 OrElse _
            _TankGroupRelation Is Nothing OrElse _TankGroupRelation.Count = 0 Then
            Return ls
        End If

        ' Guid.Empty means no particular group, so the whole tank list or the filtered list is
        ' returned as is, unsorted. Because the check above runs first, an empty relation cache
        ' still yields an empty list, even here.
        If pGroupGID = Guid.Empty Then

            If pApplyGlobalFilter = True Then
                Return MyHub.mModuleMain.mTankView.mTankFileter.getFilterDataList
            Else
                Return MyHub.mModuleMain.mTankFarm.getTankDataList
            End If

        End If

        ' The filtered list is only fetched, and only consulted, when the global filter applies.
        Dim ls1 As List(Of TankData) = Nothing
        If pApplyGlobalFilter = True Then
            ls1 = MyHub.mModuleMain.mTankView.mTankFileter.getFilterDataList
        End If

        Dim ls2 As List(Of DalnoLix.Entity.TankGroupRelation)
        _RWLockRelation.EnterReadLock()
        Try
            ' Matching relations are copied under the lock so that the tank-farm lookups below run
            ' without holding it.
            ls2 = (From iTankRelation As DalnoLix.Entity.TankGroupRelation _
                        In _TankGroupRelation _
                        Where iTankRelation.fGroupGID = pGroupGID).ToList
        Finally
            _RWLockRelation.ExitReadLock()
        End Try

        If ls2 IsNot Nothing AndAlso ls2.Count > 0 Then
            Dim tankData As TankData
            For Each groupTankRelation As DalnoLix.Entity.TankGroupRelation In ls2

                If pApplyGlobalFilter = True Then

                    ' A tank is kept only if it is both in the group and in the filtered list. For
                    ' example, group tanks {T1,T2} with filter {T2,T3} give just T2.
                    If ls1.Exists(Function(p1 As TankData)
                                      Return p1.fTankGID = groupTankRelation.fTankGID
                                  End Function) = True Then

                        ' Relations pointing at a tank that the tank farm does not return are
                        ' skipped.
                        tankData = MyHub.mModuleMain.mTankFarm.getTankData(groupTankRelation.fTankGID)
                        If tankData IsNot Nothing Then
                            ls.Add(tankData)
                        End If
                    End If

                Else
                    tankData = MyHub.mModuleMain.mTankFarm.getTankData(groupTankRelation.fTankGID)
                    If tankData IsNot Nothing Then
                        ls.Add(tankData)
                    End If
                End If

            Next
        End If

        ' List.Sort with no comparer uses TankData's default comparison, so TankData must be
        ' comparable or Sort throws InvalidOperationException.
        ls.Sort()

        Return ls

    End Function

    ''' <summary>
    ''' Returns the tanks that have no cached relation row, taken from either the filtered or the
    ''' full tank list.
    ''' </summary>
    Public Function getTankDataListNOGroup(Optional ByVal pApplyGlobalFilter As Boolean = False) As List(Of TankData)
        Dim ls As New List(Of TankData)

        Dim tanks As List(Of TankData)
        If pApplyGlobalFilter = True Then
            tanks = MyHub.mModuleMain.mTankView.mTankFileter.getFilterDataList
        Else
            tanks = MyHub.mModuleMain.mTankFarm.getTankDataList
        End If

        _RWLockRelation.EnterReadLock()
        Try
            For Each tank As TankData In tanks
                ' A tank counts as ungrouped only when no relation names it, whether or not the
                ' related group is still cached. The cost grows with tanks × relations.
                If _TankGroupRelation.Exists(Function(p As DalnoLix.Entity.TankGroupRelation) p.fTankGID = tank.fTankGID) = False Then
                    ls.Add(tank)
                End If
            Next

            Return ls
        Finally
            _RWLockRelation.ExitReadLock()
        End Try

    End Function
    ''' <summary>
    ''' Uses the same membership test as getTankDataListNOGroup, but always over the unfiltered tank
    ''' list, producing tank GID → tank name.
    ''' </summary>
    Public Function getTankDictNoGroup() As Dictionary(Of Guid, String)
        Dim diti As New Dictionary(Of Guid, String)

        Dim ls As List(Of TankData) = MyHub.mModuleMain.mTankFarm.getTankDataList

        _RWLockRelation.EnterReadLock()
        Try
            For Each tank As TankData In ls
                If _TankGroupRelation.Exists(Function(p As DalnoLix.Entity.TankGroupRelation) p.fTankGID = tank.fTankGID) = False Then
                    diti.Add(tank.fTankGID, tank.fTankName)
                End If

            Next

            Return diti
        Finally
            _RWLockRelation.ExitReadLock()
        End Try
    End Function
#End Region

#Region "属性-DB数据"
    ''' <summary>
    ''' Replaces a tank's group relations in the database. Only the dictionary keys are used; the
    ''' name values are ignored.
    ''' </summary>
    Public Sub saveGroupConfig(ByVal pTankGID As Guid, ByVal pGroupDict As Dictionary(Of Guid, String))
        Using lDA As New TankGroupRelationDBAccess
            ' Deleting first makes the save a full replacement. An empty dictionary leaves nothing
            ' re-added for the tank.
            lDA.deleByTankGID(pTankGID)

            For Each groupGID As Guid In pGroupDict.Keys
                ' On each pass, mDefaultData is filled after createDefaultData and then queued by
                ' addDefaultToList.
                lDA.createDefaultData()
                lDA.mDefaultData.fTankGID = pTankGID
                lDA.mDefaultData.fGroupGID = groupGID
                lDA.mDefaultData.fCreator = MyHub.mBase.mUserName
                lDA.mDefaultData.fCreateTime = Date.Now
                lDA.addDefaultToList()
            Next

            ' A single submit writes the queued rows. The cached relation list is not touched, so
            ' cache lookups keep the loaded grouping until init runs again.
            lDA.submit("")
        End Using

    End Sub

#End Region

#Region "方法"

    ''' <summary>
    ''' ToList copies the list under the lock, so callers can enumerate without holding it. The
    ''' group entities themselves are shared with the cache.
    ''' </summary>
    Public Function getGroupList() As List(Of DalnoLix.Entity.TankGroupEntity)
        _RWLockGroups.EnterReadLock()
        Try
            Return _Groups.ToList
        Finally
            _RWLockGroups.ExitReadLock()
        End Try
    End Function

    ''' <summary>
    ''' Loads both caches, then subscribes to the heartbeat. Calling it again replaces the lists and
    ''' attaches a second handler, so calcGroup would then run twice per beat.
    ''' </summary>
    Public Function init() As HandleResult Implements ILifecycle.IArm.init

        '初始化从DB表缓冲数据
        Using lDA As New TankGroupDBAccess
            ' Ordering by fGroupIndex fixes the order in which groups appear in every lookup and
            ' binding method.
            lDA.mDBAgent.addOrder("fGroupIndex", True, 0)
            _Groups = lDA.mFunctions.getAllList("")
        End Using

        Using lDA As New TankGroupRelationDBAccess
            ' Relations are loaded with no condition or ordering added.
            _TankGroupRelation = lDA.mFunctions.getAllList("")
        End Using

        ' _Manager is set in New. If it were Nothing, AddHandler would throw
        ' NullReferenceException.
        AddHandler _Manager.eHeartBeat, AddressOf tankfarmHeartBeat

        Return HandleResult.mOKResult
    End Function

    ''' <summary>
    ''' Returns an empty string for an unknown GID, an empty cache, or a call before init. It reads
    ''' _Groups without entering the group lock.
    ''' </summary>
    Public Function getGroupNameByGroupGID(ByVal pGid As Guid) As String
        If _Groups IsNot Nothing AndAlso _Groups.Count > 0 Then
            Dim group As DalnoLix.Entity.TankGroupEntity = _Groups.Find(Function(p1 As DalnoLix.Entity.TankGroupEntity) p1.fGID = pGid)
            If group Is Nothing Then
                Return String.Empty
            Else
                Return group.fGroupName
            End If
        Else
            Return String.Empty
        End If
    End Function
#End Region

#Region "计算属性"
    ''' <summary>
    ''' Runs on each heartbeat. For every cached group it recomputes mTOV and mAvailableRoom from
    ''' the group's current tanks, writing into the shared cached entities.
    ''' </summary>
    Private Sub calcGroup()
        _RWLockGroups.EnterReadLock()
        Try
            Dim ls As List(Of TankData)
            For Each tankGroup As DalnoLix.Entity.TankGroupEntity In _Groups

                ' Goes through MyHub to the tank farm's mTankGroup rather than calling Me, and
                ' passes no filter.
                ls = MyHub.mModuleMain.mTankFarm.mTankGroup.getTankDataListByGroupGID(tankGroup.fGID)

                ' Totals are reset before summing so they do not accumulate across heartbeats.
                tankGroup.mTOV = 0
                tankGroup.mAvailableRoom = 0

                For Each tank As TankData In ls
                    ' Missing values count as 0. For example, tanks with fTOV 100, Nothing and 50
                    ' give mTOV 150.
                    tankGroup.mTOV += Convert.ToDouble(tank.fTOV.GetValueOrDefault(0))
                    tankGroup.mAvailableRoom += Convert.ToDouble(tank.fAvaiableRoom.GetValueOrDefault(0))
                Next
            Next

        Finally
            _RWLockGroups.ExitReadLock()
        End Try
    End Sub

    ''' <summary>
    ''' 注意 该方法信息拷贝了 缓存信息，不对缓存信息直接修改
    ''' </summary>
    ''' <param name="pProductName"></param>
    ''' <returns></returns>
    Public Function getGroupByProduct(ByVal pProductName As String) As List(Of DalnoLix.Entity.TankGroupEntity)
        ' Returns one entry per cached group, with mTOV summed only over that group's tanks
        ' holding the given product.
        Dim ls As New List(Of DalnoLix.Entity.TankGroupEntity)

        _RWLockGroups.EnterReadLock()

        Try
            Dim groupClone As DalnoLix.Entity.TankGroupEntity
            Dim tankList As List(Of TankData)

            '逐个分组重新计算
            For Each iGroup As DalnoLix.Entity.TankGroupEntity In _Groups

                ' Each group is cloned so the product-specific total goes on the copy, and the
                ' heartbeat totals in the cache stay untouched.
                groupClone = DirectCast(iGroup.Clone, DalnoLix.Entity.TankGroupEntity)
                tankList = getGroupTankByProduct(groupClone.fGID, pProductName)

                ' Only mTOV is recomputed on the clone. Other computed values keep whatever Clone
                ' copied.
                groupClone.mTOV = 0

                For Each tank As TankData In tankList
                    groupClone.mTOV += Convert.ToDouble(tank.fTOV.GetValueOrDefault(0))
                Next

                ' Groups with no tank of the product are still included, with mTOV 0.
                ls.Add(groupClone)
            Next
        Finally
            _RWLockGroups.ExitReadLock()
        End Try

        Return ls
    End Function

#End Region

#Region "绑定"

    '分组
    Public Sub bindCombox(ByVal pCombox As ComboBox)
        ' Adds one ValueObject per cached group, carrying the name as text and the GID as value,
        ' in cache order. There is no ungrouped entry here.
        _RWLockGroups.EnterReadLock()
        Try
            ' The box is cleared even when there are no groups to add.
            pCombox.Items.Clear()

            If _Groups IsNot Nothing AndAlso _Groups.Count > 0 Then
                For Each iGrid As DalnoLix.Entity.TankGroupEntity In _Groups
                    pCombox.Items.Add(New Lorvinix.ShareModule.ValueObject(Of Guid)(iGrid.fGroupName, iGrid.fGID))
                Next
            End If
        Finally
            _RWLockGroups.ExitReadLock()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid as a group → tank → gauge tree. Column 0 shows the name; hidden columns 1
    ''' to 3 hold the object GID, its EMObjectType and whether it is selectable.
    ''' </summary>
    Public Sub bindSuperGrid(ByVal pGridTree As DevComponents.DotNetBar.SuperGrid.SuperGridControl, _
                        ByVal pCurrentGID As Guid, _
                        ByVal pSelectAbleObjectType As DalnoLix.Entity.EMObjectType, _
                        ByVal pCheckAbleObjectType As DalnoLix.Entity.EMObjectType)

        Dim iPrimaryGrid As DevComponents.DotNetBar.SuperGrid.GridPanel = pGridTree.PrimaryGrid

        ' Both rows and columns are cleared, so repeated binding starts from an empty grid.
        iPrimaryGrid.Rows.Clear()
        iPrimaryGrid.Columns.Clear()

        Dim iColumn As DevComponents.DotNetBar.SuperGrid.GridColumn

        iColumn = New DevComponents.DotNetBar.SuperGrid.GridColumn
        iColumn.AutoSizeMode = DevComponents.DotNetBar.SuperGrid.ColumnAutoSizeMode.Fill
        iColumn.FillWeight = 100

        iPrimaryGrid.Columns.Add(iColumn)

        'GID
        'ObjectType
        'IsSeleted 
        iColumn = New DevComponents.DotNetBar.SuperGrid.GridColumn
        iColumn.Visible = False

        iPrimaryGrid.Columns.Add(iColumn)

        iColumn = New DevComponents.DotNetBar.SuperGrid.GridColumn
        iColumn.Visible = False

        iPrimaryGrid.Columns.Add(iColumn)

        iColumn = New DevComponents.DotNetBar.SuperGrid.GridColumn
        iColumn.Visible = False

        iPrimaryGrid.Columns.Add(iColumn)

        Dim ls As List(Of TankData)
        Dim iGauges As List(Of TM_Gauge_Config) = Nothing

        '获取所有的分组信息
        Dim iAllGroup As List(Of DalnoLix.Entity.TankGroupEntity) = getGroupList()

        Dim iSelectedRow As DevComponents.DotNetBar.SuperGrid.GridRow = Nothing

        ' The type arguments are tested as bit flags. Gauges are loaded once up front, and only
        ' when Gauge is selectable; otherwise iGauges stays Nothing.
        If (pSelectAbleObjectType And DalnoLix.Entity.EMObjectType.Gauge) > 0 Then
            iGauges = MyHub.mModuleMain.mTankFarm.getActiveGaugeConfigList()
        End If

        If iAllGroup IsNot Nothing AndAlso iAllGroup.Count > 0 Then
            Dim iGroupRow As DevComponents.DotNetBar.SuperGrid.GridRow
            Dim iTankRow As DevComponents.DotNetBar.SuperGrid.GridRow

            For Each iGroup As DalnoLix.Entity.TankGroupEntity In iAllGroup

                iGroupRow = New DevComponents.DotNetBar.SuperGrid.GridRow(iGroup.fGroupName)

                ' Row height 0 is set on every row built by this method.
                iGroupRow.RowHeight = 0
                iGroupRow.Cells(0).CellStyles.Default.Image = My.Resources.rTankGroup_24

                iGroupRow.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell())
                iGroupRow.Cells(1).Value = iGroup.fGID

                iGroupRow.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell())
                ' Group rows are tagged GaugeGroup in hidden column 2.
                iGroupRow.Cells(2).Value = DalnoLix.Entity.EMObjectType.GaugeGroup

                iGroupRow.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell())
                ' Non-selectable rows get a grey gradient and False in column 3. Selectable rows
                ' get True.
                If (pSelectAbleObjectType And DalnoLix.Entity.EMObjectType.GaugeGroup) > 0 Then
                    iGroupRow.Cells(3).Value = True
                Else
                    iGroupRow.CellStyles.Default.Background.Color1 = Color.Gainsboro
                    iGroupRow.CellStyles.Default.Background.Color2 = Color.Silver
                    iGroupRow.CellStyles.Default.Background.GradientAngle = 180
                    iGroupRow.Cells(3).Value = False
                End If

                ' The check box test uses =, not And, so it matches only an exact single type. For
                ' example, Tank Or Gauge shows no check boxes at all.
                iGroupRow.ShowCheckBox = (pCheckAbleObjectType = DalnoLix.Entity.EMObjectType.GaugeGroup)

                iPrimaryGrid.Rows.Add(iGroupRow)

                '罐列表
                If ((pSelectAbleObjectType And DalnoLix.Entity.EMObjectType.Tank) > 0) OrElse _
                   ((pSelectAbleObjectType And DalnoLix.Entity.EMObjectType.Gauge) > 0) Then
                    ' Tank rows are built only when Tank or Gauge is selectable, because gauge
                    ' rows hang under tank rows.
                    ls = getTankDataListByGroupGID(iGroup.fGID)

                    If ls IsNot Nothing AndAlso ls.Count > 0 Then

                        For Each iTank As TankData In ls
                            iTankRow = New DevComponents.DotNetBar.SuperGrid.GridRow(iTank.fTankName)

                            iTankRow.RowHeight = 0
                            iTankRow.Cells(0).CellStyles.Default.Image = My.Resources.rTank_24

                            iTankRow.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell())
                            iTankRow.Cells(1).Value = iTank.fTankGID

                            iTankRow.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell())
                            iTankRow.Cells(2).Value = DalnoLix.Entity.EMObjectType.Tank

                            iTankRow.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell())
                            If (pSelectAbleObjectType And DalnoLix.Entity.EMObjectType.Tank) > 0 Then
                                iTankRow.Cells(3).Value = True
                            Else
                                iTankRow.CellStyles.Default.Background.Color1 = Color.Gainsboro
                                iTankRow.CellStyles.Default.Background.Color2 = Color.Silver
                                iTankRow.CellStyles.Default.Background.GradientAngle = 180
                                iTankRow.Cells(3).Value = False
                            End If

                            iTankRow.ShowCheckBox = (pCheckAbleObjectType = DalnoLix.Entity.EMObjectType.Tank)

                            iGroupRow.Rows.Add(iTankRow)

                            ' Prefers the tank whose GID matches pCurrentGID. Otherwise the first
                            ' tank row built is kept as the fallback.
                            If iTank.fTankGID.Equals(pCurrentGID) Then
                                iSelectedRow = iTankRow
                            Else
                                If iSelectedRow Is Nothing Then
                                    iSelectedRow = iTankRow
                                End If
                            End If

                            '仪表
                            If (pSelectAbleObjectType And DalnoLix.Entity.EMObjectType.Gauge) > 0 Then
                                ' iGauges is non-Nothing here because this branch requires the
                                ' same Gauge flag that loaded it.
                                bindSuperGridSubGauge(iTankRow, iTank.fTankGID, iGauges, pCheckAbleObjectType)
                            End If
                        Next

                    End If
                End If

                ' Only groups that received child rows are marked expanded.
                If iGroupRow.Rows.Count > 0 Then
                    iGroupRow.Expanded = True
                End If
            Next
        End If

        ' The ungrouped row is added on every call, with Guid.Empty in column 1, even when there
        ' are no groups.
        Dim iNoGroupRow As New DevComponents.DotNetBar.SuperGrid.GridRow("未分组")

        iNoGroupRow.Cells(0).CellStyles.Default.Image = My.Resources.rTankGroup_24

        iNoGroupRow.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell)
        iNoGroupRow.Cells(1).Value = Guid.Empty

        iNoGroupRow.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell)
        iNoGroupRow.Cells(2).Value = DalnoLix.Entity.EMObjectType.GaugeGroup

        iNoGroupRow.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell)
        If (pSelectAbleObjectType And DalnoLix.Entity.EMObjectType.GaugeGroup) > 0 Then
            iNoGroupRow.Cells(3).Value = True
        Else
            iNoGroupRow.CellStyles.Default.Background.Color1 = Color.Gainsboro
            iNoGroupRow.CellStyles.Default.Background.Color2 = Color.Silver
            iNoGroupRow.CellStyles.Default.Background.GradientAngle = 180
            iNoGroupRow.Cells(3).Value = False
        End If

        iNoGroupRow.ShowCheckBox = (pCheckAbleObjectType = DalnoLix.Entity.EMObjectType.GaugeGroup)

        iPrimaryGrid.Rows.Add(iNoGroupRow)

        If (pSelectAbleObjectType And DalnoLix.Entity.EMObjectType.Tank) > 0 OrElse _
           (pSelectAbleObjectType And DalnoLix.Entity.EMObjectType.Gauge) > 0 Then

            ' Ungrouped tanks are taken from the unfiltered tank list.
            ls = getTankDataListNOGroup()

            If ls IsNot Nothing AndAlso ls.Count > 0 Then
                For Each iTankData As TankData In ls
                    Dim iTankRow As New DevComponents.DotNetBar.SuperGrid.GridRow(iTankData.fTankName)

                    iTankRow.RowHeight = 0
                    iTankRow.Cells(0).CellStyles.Default.Image = My.Resources.rTank_24

                    iTankRow.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell())
                    iTankRow.Cells(1).Value = iTankData.fTankGID

                    iTankRow.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell())
                    iTankRow.Cells(2).Value = DalnoLix.Entity.EMObjectType.Tank

                    iTankRow.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell())
                    If (pSelectAbleObjectType And DalnoLix.Entity.EMObjectType.Tank) > 0 Then
                        iTankRow.Cells(3).Value = True
                    Else
                        iTankRow.CellStyles.Default.Background.Color1 = Color.Gainsboro
                        iTankRow.CellStyles.Default.Background.Color2 = Color.Silver
                        iTankRow.CellStyles.Default.Background.GradientAngle = 180
                        iTankRow.Cells(3).Value = False
                    End If

                    iTankRow.ShowCheckBox = (pCheckAbleObjectType = DalnoLix.Entity.EMObjectType.Tank)

                    iNoGroupRow.Rows.Add(iTankRow)

                    ' Uses the same selection rule as the grouped tanks. A match here overrides a
                    ' fallback chosen earlier.
                    If iTankData.fTankGID.Equals(pCurrentGID) Then
                        iSelectedRow = iTankRow
                    Else

                        If iSelectedRow Is Nothing Then
                            iSelectedRow = iTankRow
                        End If
                    End If

                    '仪表
                    If (pSelectAbleObjectType And DalnoLix.Entity.EMObjectType.Gauge) > 0 Then
                        bindSuperGridSubGauge(iTankRow, iTankData.fTankGID, iGauges, pCheckAbleObjectType)
                    End If
                Next

            End If
        End If

        If iNoGroupRow.Rows.Count > 0 Then
            iNoGroupRow.Expanded = True
        End If

        iPrimaryGrid.ExpandAll(0)

        ' Only tank rows can become iSelectedRow. With no tank rows, nothing is activated.
        If iSelectedRow IsNot Nothing Then
            iSelectedRow.EnsureVisible(True)
            iSelectedRow.SetActive(True)
        End If

    End Sub

    ''' <summary>
    ''' Adds a child row under the tank for each gauge whose fTankGID matches, using the same
    ''' four-column layout.
    ''' </summary>
    Private Sub bindSuperGridSubGauge(ByVal pTankRow As DevComponents.DotNetBar.SuperGrid.GridRow, _
                                      ByVal pTankGID As Guid, _
                                      ByVal pGaugeAllList As List(Of TM_Gauge_Config), _
                                      ByVal pCheckAbleObjectType As DalnoLix.Entity.EMObjectType)

        ' Returns without adding rows when the gauge list is Nothing or empty, or when the tank
        ' GID is Guid.Empty.
        If pTankGID = Guid.Empty OrElse _
           pTankRow Is Nothing OrElse _
           pGaugeAllList Is Nothing OrElse pGaugeAllList.Count = 0 Then
            Return
        End If

        '仪表
        Dim ls As List(Of TM_Gauge_Config) = (From iGauge As TM_Gauge_Config In pGaugeAllList _
                                                Where iGauge.fTankGID = pTankGID).ToList

        Dim iTankGaugeRow As DevComponents.DotNetBar.SuperGrid.GridRow

        For Each iGauge As TM_Gauge_Config In ls

            iTankGaugeRow = New DevComponents.DotNetBar.SuperGrid.GridRow(iGauge.fGaugeName)

            iTankGaugeRow.RowHeight = 0
            iTankGaugeRow.Cells(0).CellStyles.Default.Image = My.Resources.rGauge_24

            '行ID
            iTankGaugeRow.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(iGauge.fGID))

            '行类型
            iTankGaugeRow.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(DalnoLix.Entity.EMObjectType.Gauge))

            '是否选中 
            iTankGaugeRow.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(True))

            iTankGaugeRow.ShowCheckBox = (pCheckAbleObjectType = DalnoLix.Entity.EMObjectType.Gauge)

            pTankRow.Rows.Add(iTankGaugeRow)
        Next

        If pTankRow.Rows.Count > 0 Then
            pTankRow.Expanded = True
        End If

    End Sub

    ''' <summary>
    ''' Fills a ComboTree with group nodes, their tanks and a final ungrouped node. Each node's Name
    ''' holds the GID as text so Nodes.Find can locate it, while DataKey holds the Guid.
    ''' </summary>
    Public Sub bindComboxTree(ByVal pComboxTree As DevComponents.DotNetBar.Controls.ComboTree, _
                              Optional ByVal pGroupSeleable As Boolean = False, _
                              Optional ByVal pApplyGlobalFilter As Boolean = False, Optional pCurrentGID As String = "")
        pComboxTree.Nodes.Clear()

        Dim ls As List(Of TankData)

        Dim lsGroup As List(Of DalnoLix.Entity.TankGroupEntity) = getGroupList()

        ' Starts as Guid.Empty and records the first tank node added, for use as the default
        ' selection.
        Dim firstTankGID As Guid

        If lsGroup IsNot Nothing AndAlso lsGroup.Count > 0 Then
            Dim iNode As DevComponents.AdvTree.Node
            Dim iNode2 As DevComponents.AdvTree.Node

            For Each iGroup As DalnoLix.Entity.TankGroupEntity In lsGroup
                iNode = New DevComponents.AdvTree.Node(iGroup.fGroupName)

                iNode.Name = iGroup.fGID.ToString

                ' Group nodes are selectable and styled as selected only when pGroupSeleable is
                ' True; otherwise they use the disabled style.
                If pGroupSeleable = True Then
                    iNode.Selectable = True
                    iNode.Style = DevComponents.DotNetBar.ElementStyle.GetDefaultSelectedCellStyle
                Else
                    iNode.Selectable = False
                    iNode.Style = DevComponents.DotNetBar.ElementStyle.GetDefaultDisabledCellStyle
                End If

                iNode.DataKey = iGroup.fGID

                '分组下面的罐
                ls = getTankDataListByGroupGID(iGroup.fGID, pApplyGlobalFilter)
                If ls IsNot Nothing AndAlso ls.Count > 0 Then
                    For Each iTank As TankData In ls

                        ' Only the first tank across all groups is recorded, because later tanks
                        ' see a non-empty value.
                        If firstTankGID = Guid.Empty Then
                            firstTankGID = iTank.fTankGID
                        End If

                        iNode2 = New DevComponents.AdvTree.Node(iTank.fTankName)
                        iNode2.Name = iTank.fTankGID.ToString
                        iNode2.Selectable = True
                        iNode2.Style = DevComponents.DotNetBar.ElementStyle.GetDefaultSelectedCellStyle()

                        iNode2.DataKey = iTank.fTankGID

                        iNode.Nodes.Add(iNode2)
                    Next
                End If

                If iNode.Nodes.Count > 0 Then
                    iNode.Expanded = True
                End If

                pComboxTree.Nodes.Add(iNode)
            Next
        End If

        Dim iNodeNo As New DevComponents.AdvTree.Node("未分组")

        ' Naming the ungrouped node with Guid.Empty's text lets Find locate it the same way as
        ' real groups.
        iNodeNo.Name = Guid.Empty.ToString()

        If pGroupSeleable = True Then
            iNodeNo.Selectable = True
            iNodeNo.Style = DevComponents.DotNetBar.ElementStyle.GetDefaultSelectedCellStyle
        Else
            iNodeNo.Selectable = False
            iNodeNo.Style = DevComponents.DotNetBar.ElementStyle.GetDefaultDisabledCellStyle
        End If

        iNodeNo.DataKey = Guid.Empty

        ' Unlike bindSuperGrid, the ungrouped tanks here respect pApplyGlobalFilter.
        ls = getTankDataListNOGroup(pApplyGlobalFilter)

        If ls IsNot Nothing AndAlso ls.Count > 0 Then
            For Each iTank As TankData In ls
                If firstTankGID = Guid.Empty Then
                    firstTankGID = iTank.fTankGID
                End If

                Dim iNode = New DevComponents.AdvTree.Node(iTank.fTankName)
                iNode.Name = iTank.fTankGID.ToString()
                iNode.Selectable = True
                iNode.Style = DevComponents.DotNetBar.ElementStyle.GetDefaultSelectedCellStyle()

                iNode.DataKey = iTank.fTankGID

                iNodeNo.Nodes.Add(iNode)
            Next
        End If

        If iNodeNo.Nodes.Count > 0 Then
            iNodeNo.Expanded = True
        End If

        pComboxTree.Nodes.Add(iNodeNo)

        ' Comparing a Guid with Nothing compares it with Guid.Empty, so a default is chosen only
        ' if some tank node was added. For example, pCurrentGID "" with first tank T1 selects T1.
        If String.IsNullOrEmpty(pCurrentGID) AndAlso firstTankGID <> Nothing Then
            pCurrentGID = firstTankGID.ToString()
        End If

        If Not String.IsNullOrEmpty(pCurrentGID) Then
            ' Find searches all levels by Name. A group GID string selects the group node, and the
            ' first match wins.
            Dim iNodes As DevComponents.AdvTree.Node() = pComboxTree.Nodes.Find(pCurrentGID, True)

            If iNodes IsNot Nothing AndAlso iNodes.Length > 0 Then
                pComboxTree.SelectedNode = iNodes(0)
            End If
        End If

    End Sub


#End Region

#Region "其他方法"
    ''' <summary>
    ''' Keeps the tanks whose fProductName equals pProductName, in the sorted order returned by
    ''' getTankDataListByGroupGID.
    ''' </summary>
    Public Function getGroupTankByProduct(ByVal pGroupGID As Guid, ByVal pProductName As String) As List(Of TankData)
        Return MyHub.mModuleMain.mTankFarm.mTankGroup.getTankDataListByGroupGID(pGroupGID) _
               .Where(Function(p As TankData) p.fProductName = pProductName).ToList
    End Function

#Region "IDisposable Support"
    ''' <summary>
    ''' Set after the first Dispose so that later calls do nothing.
    ''' </summary>
    Private disposedValue As Boolean = False        ' To detect redundant calls


    ''' <summary>
    ''' Clears the lists only when disposing, then disposes both locks and drops every reference.
    ''' Any later cache call will fail on the Nothing fields.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then

                If _Groups IsNot Nothing Then
                    _Groups.Clear()
                End If

                If _TankGroupRelation IsNot Nothing Then
                    _TankGroupRelation.Clear()
                End If

            End If

            ' Lock disposal runs whether or not disposing is True.
            If _RWLockGroups IsNot Nothing Then
                _RWLockGroups.Dispose()
            End If
            _RWLockGroups = Nothing
            If _RWLockRelation IsNot Nothing Then
                _RWLockRelation.Dispose()
            End If
            _RWLockRelation = Nothing
            _Groups = Nothing
            _TankGroupRelation = Nothing
        End If
        Me.disposedValue = True
    End Sub


    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        ' Tells the GC that no finalizer run is needed for this object.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    ''' <summary>
    ''' Heartbeat handler attached in init. It recomputes group totals on whatever thread raises the
    ''' event.
    ''' </summary>
    Private Sub tankfarmHeartBeat(sender As Object, e As TankFarmHeartBeatEventArgs)
        calcGroup()
    End Sub


#End Region

#Region "内部组件"
    ''' <summary>
    ''' The owning TankFarm, set once in New. init subscribes to its eHeartBeat event.
    ''' </summary>
    Private _Manager As TankFarm

    ''' <summary>
    ''' Only stores the manager. The caches stay Nothing until init runs.
    ''' </summary>
    Public Sub New(ByVal pManager As TankFarm)
        Me._Manager = pManager
    End Sub


#End Region

End Class
