' Keeps the tank monitor's own list of product entities, read from the database on init and again
' whenever the base class raises eChanged. Each load swaps the list in under the base's
' mRWLockProduct write lock, and readers work on snapshots from getProductList. After run
' subscribes to the tank farm heartbeat, each beat resets every product's mTOV and mAvailableRoom
' and then sums them over the tanks whose fProductName equals its GoodsID. Per-group totals are
' built on cloned entities instead. The list also fills a ComboTree, grouped by product class.
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201

Public Class ProductManager
    Inherits ProductManagerBase

    Public Sub New()

    End Sub

    ''' <summary>
    ''' The products as the tank monitor reads them (the entity layer's ProductEntity, table ArcGoodsInfos),
    ''' loaded like the host's list (ProductManagerBase.load: products in the normal state of the known
    ''' classes) and again whenever the host's list changes (eChanged).
    ''' </summary>
    Protected Shadows _ProductList As New List(Of DalnoLix.Entity.ProductEntity)

    ''' <summary>
    ''' Because it is declared Shadows, a call through a ProductManagerBase-typed reference reaches
    ''' the base load, not this one.
    ''' </summary>
    Public Shadows Function load() As Boolean
        Try
            Dim lList As List(Of DalnoLix.Entity.ProductEntity)
            Using lDBAccess As New DbArmorBase(Of DalnoLix.Entity.ProductEntity)(SupportDb.SqlServer, MyHub.mBase.connectionString)
                ' Two filters are combined: State must equal g_eNatural, and GoodsType must be in
                ' the list from getProductClassList.
                lDBAccess.mDBAgent.addCondition2("State", CompareType.Equal, StatusEnum.g_eNatural, "状态")
                lDBAccess.mDBAgent.addCondition2("GoodsType", CompareType.In, DalnoLix.EnumProvider.getProductClassList, "")
                ' The query runs before the lock is taken, so readers are blocked only for the
                ' reference swap, not for the database round trip.
                lList = lDBAccess.mFunctions.getListByOuterCondition
            End Using
            mRWLockProduct.EnterWriteLock()
            Try
                ' The whole list is replaced rather than edited in place, so a snapshot already
                ' taken by getProductList keeps its old contents.
                _ProductList = lList
            Finally
                mRWLockProduct.ExitWriteLock()
            End Try
            Return True
        Catch ex As Exception
            ' On failure the error is logged and shown, _ProductList keeps its previous contents,
            ' and the caller gets False.
            MyHub.mBase.mDebugLog.writerAlsoShowError(Me, ex, "", "读取产品列表数据时出现错误")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns a new list built under the read lock, so callers can enumerate it without holding
    ''' the lock. The entries are the same entity objects that calcProduct writes totals into.
    ''' </summary>
    Public Shadows Function getProductList() As List(Of DalnoLix.Entity.ProductEntity)
        mRWLockProduct.EnterReadLock()
        Try
            Return (From p In _ProductList Select p).ToList
        Finally
            mRWLockProduct.ExitReadLock()
        End Try
    End Function

    Public Shadows Function getProductByName(pName As String) As DalnoLix.Entity.ProductEntity
        ' Matches on GoodsID, not on a separate name field, and returns Nothing when no product
        ' matches.
        Return getProductList().Find(Function(p) p.GoodsID = pName)
    End Function

    Public Shadows Function loadProductNameList() As List(Of String)
        Return getProductList().Select(Function(p) p.GoodsID).ToList
    End Function

    Public Function getProductByGID(pGID As Guid) As DalnoLix.Entity.ProductEntity
        Return getProductList().Find(Function(p) p.fProductGID = pGID)
    End Function

    Private Sub hostProductListChanged(sender As Object, e As EventArgs) Handles Me.eChanged
        ' The result of load is ignored here, so after a failed reload the previous list stays in
        ' use.
        load()
    End Sub

    Public Overrides Function init() As Boolean
        ' Handlers are bound before the first load, so a change raised during or after loading
        ' triggers a reload.
        bindEvent()
        load()

        ' mInitOK is set, and True returned, even when load reported False.
        mInitOK = True
        Return True
    End Function

    Public Overrides Function run() As Boolean
        ' Totals start updating only after this subscription. Until then mTOV and mAvailableRoom
        ' hold whatever they held before.
        AddHandler MyHub.mModuleMain.mTankFarm.eHeartBeat, AddressOf TankFarmHeartBeat

        Return True
    End Function

    Private Sub TankFarmHeartBeat(sender As Object, e As TankFarmHeartBeatEventArgs)
        calcProduct()
    End Sub

    ''' <summary>
    ''' Writes the totals straight into the entities in _ProductList, so every caller holding those
    ''' entities sees the new values.
    ''' </summary>
    Private Sub calcProduct()
        Dim lTankList = MyHub.mModuleMain.mTankFarm.getTankDataList()
        For Each p In _ProductList
            Dim tempProduct = p
            ' Both totals are zeroed first, so a product with no matching tank ends at 0 rather
            ' than keeping the last beat's sum.
            tempProduct.mTOV = 0
            tempProduct.mAvailableRoom = 0
            Dim tempList = (From tank As TankData In lTankList Where tank.fProductName = tempProduct.GoodsID).ToList

            For Each td In tempList
                ' A tank with a null fTOV or fAvaiableRoom adds 0. For example, tanks with TOV 100
                ' and room 50, and with TOV Nothing and room 30, give mTOV 100 and mAvailableRoom
                ' 80.
                tempProduct.mTOV += td.fTOV.GetValueOrDefault(0)
                tempProduct.mAvailableRoom += td.fAvaiableRoom.GetValueOrDefault(0)
            Next
        Next
    End Sub

    ''' <summary>
    ''' DataKey of the optional extra top node, letting a handler tell that node apart from product
    ''' nodes, whose keys are product GUID strings.
    ''' </summary>
    Public Shared sAllGID As New Guid("{CFC4943F-E496-4F5D-A754-D9B01F0BDD70}")
    ''' <summary>
    ''' Rebuilds the tree from scratch: an optional first node keyed by sAllGID, then one
    ''' unselectable parent per product class that has at least one product, in the fixed order of
    ''' the checks below.
    ''' </summary>
    Public Sub bindComboxTree(ByVal pTree As DevComponents.DotNetBar.Controls.ComboTree, ByVal pAddAll As Boolean)
        Dim lTree As DevComponents.DotNetBar.Controls.ComboTree = pTree
        Dim olds As DevComponents.AdvTree.Node = Nothing
        lTree.Nodes.Clear()
        Me.mRWLockProduct.EnterReadLock()
        Try
            If pAddAll Then
                olds = New DevComponents.AdvTree.Node("全部", DevComponents.DotNetBar.ElementStyle.GetDefaultSelectedCellStyle)
                olds.Selectable = True
                olds.DataKey = sAllGID
                ' This node is also made the tree's selection after the read lock is released.
                olds.RaiseClick()
                lTree.Nodes.Add(olds, DevComponents.AdvTree.eTreeAction.Code)
            End If
            ' A class gets a parent node only if some product belongs to it, so empty classes
            ' never appear.
            If Me._ProductList.Exists(Function(p) p.mProductClass = DalnoLix.ShareModule.EnumProductClass.轻油) Then
                Dim p1 As New DevComponents.AdvTree.Node(DalnoLix.Entity.EnumProvider.getProductClassString(DalnoLix.ShareModule.EnumProductClass.轻油), DevComponents.DotNetBar.ElementStyle.GetDefaultDisabledCellStyle)
                p1.Name = String.Format("{0}sfsfsfgssfgt3gsdg", DalnoLix.ShareModule.EnumProductClass.轻油.ToString)
                p1.Selectable = False
                Me.addProductToClassNode(p1, DalnoLix.ShareModule.EnumProductClass.轻油)
                lTree.Nodes.Add(p1, DevComponents.AdvTree.eTreeAction.Code)
            End If
            If Me._ProductList.Exists(Function(p) p.mProductClass = DalnoLix.ShareModule.EnumProductClass.褐色) Then
                Dim p2 As New DevComponents.AdvTree.Node(DalnoLix.Entity.EnumProvider.getProductClassString(DalnoLix.ShareModule.EnumProductClass.褐色), DevComponents.DotNetBar.ElementStyle.GetDefaultDisabledCellStyle)
                p2.Name = String.Format("{0}sfsfsfgssfgt3gsdg", DalnoLix.ShareModule.EnumProductClass.褐色.ToString)
                p2.Selectable = False
                Me.addProductToClassNode(p2, DalnoLix.ShareModule.EnumProductClass.褐色)
                lTree.Nodes.Add(p2, DevComponents.AdvTree.eTreeAction.Code)
            End If
            If Me._ProductList.Exists(Function(p) p.mProductClass = DalnoLix.ShareModule.EnumProductClass.凝结油) Then
                Dim p3 As New DevComponents.AdvTree.Node(DalnoLix.Entity.EnumProvider.getProductClassString(DalnoLix.ShareModule.EnumProductClass.凝结油), DevComponents.DotNetBar.ElementStyle.GetDefaultDisabledCellStyle)
                p3.Name = String.Format("{0}sfsfsfgssfgt3gsdg", DalnoLix.ShareModule.EnumProductClass.凝结油.ToString)
                p3.Selectable = False
                Me.addProductToClassNode(p3, DalnoLix.ShareModule.EnumProductClass.凝结油)
                lTree.Nodes.Add(p3, DevComponents.AdvTree.eTreeAction.Code)
            End If
            If Me._ProductList.Exists(Function(p) p.mProductClass = DalnoLix.ShareModule.EnumProductClass.蜡油) Then
                Dim p4 As New DevComponents.AdvTree.Node(DalnoLix.Entity.EnumProvider.getProductClassString(DalnoLix.ShareModule.EnumProductClass.蜡油), DevComponents.DotNetBar.ElementStyle.GetDefaultDisabledCellStyle)
                p4.Name = String.Format("{0}sfsfsfgssfgt3gsdgsdfs", DalnoLix.ShareModule.EnumProductClass.蜡油.ToString)
                p4.Selectable = False
                Me.addProductToClassNode(p4, DalnoLix.ShareModule.EnumProductClass.蜡油)
                lTree.Nodes.Add(p4, DevComponents.AdvTree.eTreeAction.Code)
            End If
            If Me._ProductList.Exists(Function(p) p.mProductClass = DalnoLix.ShareModule.EnumProductClass.汽油) Then
                Dim p5 As New DevComponents.AdvTree.Node(DalnoLix.Entity.EnumProvider.getProductClassString(DalnoLix.ShareModule.EnumProductClass.汽油), DevComponents.DotNetBar.ElementStyle.GetDefaultDisabledCellStyle)
                p5.Name = String.Format("{0}sfsfsfgssfgt3gsdg", DalnoLix.ShareModule.EnumProductClass.汽油.ToString)
                p5.Selectable = False
                Me.addProductToClassNode(p5, DalnoLix.ShareModule.EnumProductClass.汽油)
                lTree.Nodes.Add(p5, DevComponents.AdvTree.eTreeAction.Code)
            End If
            If Me._ProductList.Exists(Function(p) p.mProductClass = DalnoLix.ShareModule.EnumProductClass.渣油) Then
                Dim p6 As New DevComponents.AdvTree.Node(DalnoLix.Entity.EnumProvider.getProductClassString(DalnoLix.ShareModule.EnumProductClass.渣油), DevComponents.DotNetBar.ElementStyle.GetDefaultDisabledCellStyle)
                p6.Name = String.Format("{0}sfsfsfgssfgt3gsdgssdd", DalnoLix.ShareModule.EnumProductClass.渣油.ToString)
                p6.Selectable = False
                Me.addProductToClassNode(p6, DalnoLix.ShareModule.EnumProductClass.渣油)
                lTree.Nodes.Add(p6, DevComponents.AdvTree.eTreeAction.Code)
            End If

            If Me._ProductList.Exists(Function(p) p.mProductClass = DalnoLix.ShareModule.EnumProductClass.非油) Then
                Dim p7 As New DevComponents.AdvTree.Node(DalnoLix.Entity.EnumProvider.getProductClassString(DalnoLix.ShareModule.EnumProductClass.非油), DevComponents.DotNetBar.ElementStyle.GetDefaultDisabledCellStyle)
                p7.Name = String.Format("{0}sfsfsfgssfgt3gsdg", DalnoLix.ShareModule.EnumProductClass.非油.ToString)
                p7.Selectable = False
                Me.addProductToClassNode(p7, DalnoLix.ShareModule.EnumProductClass.非油)
                lTree.Nodes.Add(p7, DevComponents.AdvTree.eTreeAction.Code)
            End If

        Finally
            Me.mRWLockProduct.ExitReadLock()
        End Try
        ' With pAddAll False, olds stays Nothing and the tree's selection is not set here.
        If olds Is Nothing = False Then
            lTree.SelectedNode = olds
        End If
    End Sub
    ''' <summary>
    ''' Called only from bindComboxTree while its read lock is held, which is why it reads
    ''' _ProductList directly.
    ''' </summary>
    Private Sub addProductToClassNode(ByVal pNode As DevComponents.AdvTree.Node, ByVal pClass As DalnoLix.ShareModule.EnumProductClass)
        Dim lList = (From p As DalnoLix.Entity.ProductEntity In (Me._ProductList) Where p.mProductClass = pClass).ToList
        ' Sort has no comparer here, so the order comes from ProductEntity's own default
        ' comparison.
        lList.Sort()
        For Each p In lList
            Dim p1 As New DevComponents.AdvTree.Node(p.GoodsID)
            p1.Style = DevComponents.DotNetBar.ElementStyle.GetDefaultSelectedCellStyle
            p1.Name = p.GoodsID
            ' The product GUID is kept as a string in DataKeyString, while the extra top node uses
            ' a Guid in DataKey.
            p1.DataKeyString = p.fProductGID.ToString
            pNode.Nodes.Add(p1)
        Next
        pNode.Selectable = False
        ' From bindComboxTree the parent always has children, because a parent is created only
        ' after Exists found a product of its class.
        If pNode.HasChildNodes = True Then
            pNode.Expanded = True
        End If
    End Sub

    ''' <summary>
    ''' Returns the shared entities, in product-list order, of products that at least one tank in
    ''' the farm names in fProductName.
    ''' </summary>
    Public Function getUsedProductList() As List(Of DalnoLix.Entity.ProductEntity)
        Dim lProductList = getProductList()
        Dim lTankList = MyHub.mModuleMain.mTankFarm.getTankDataList()
        Dim lList As New Generic.List(Of DalnoLix.Entity.ProductEntity)
        For Each p In lProductList
            If lTankList.Exists(Function(tank) tank.fProductName = p.GoodsID) = True Then
                lList.Add(p)
            End If
        Next

        Return lList

    End Function

    ''' <summary>
    ''' Totals here cover only the tanks of the given group.
    ''' </summary>
    Public Function getUsedProductListInGroup(ByVal pGroupGID As Guid) As List(Of DalnoLix.Entity.ProductEntity)

        Dim lProductList = getProductList()
        Dim lTankList = MyHub.mModuleMain.mTankFarm.mTankGroup.getTankDataListByGroupGID(pGroupGID, False)
        Dim lList As New Generic.List(Of DalnoLix.Entity.ProductEntity)
        For Each p In lProductList
            ' Totals are reset and summed on the object Clone returns, not on the entity from
            ' getProductList that calcProduct updates.
            Dim temp As DalnoLix.Entity.ProductEntity = p.Clone
            If lTankList.Exists(Function(tank) tank.fProductName = temp.GoodsID) = True Then
                temp.mTOV = 0
                temp.mAvailableRoom = 0
                lList.Add(temp)
            End If
        Next

        ' For example, a group with two tanks of one product, with TOV 200 and 300 and rooms 40
        ' and Nothing, gives that clone mTOV 500 and mAvailableRoom 40.
        For Each tank In lTankList
            ' If two products share a GoodsID, FirstOrDefault adds each tank's amounts only to the
            ' first of them.
            Dim temp = lList.FirstOrDefault(Function(p) p.GoodsID = tank.fProductName)
            If temp Is Nothing = False Then
                temp.mTOV += tank.fTOV.GetValueOrDefault(0)
                temp.mAvailableRoom += tank.fAvaiableRoom.GetValueOrDefault(0)
            End If
        Next

        Return lList

    End Function


End Class
