' Fills Windows Forms list controls and combo boxes with lookup data: communication settings for a
' module, slots for a goods ID, departments, goods IDs, enum lists from EnumProvider, and tanks. A
' single shared instance is created on first read of mOne. Most loaders return at once when the
' target control is Nothing. Bound loaders set DisplayMember and ValueMember before DataSource,
' while others add entries to Items directly. Several tank loaders build their list inside a Using
' block and bind it only after the access object is disposed.
Imports System.Windows.Forms
Imports Lorvinix.DBProxy

Public Class DBLoadProxy
    Private mySelectBox As System.Windows.Forms.ListControl
    ''' <summary>
    ''' Within this class, only add writes to this list and only mList exposes it.
    ''' </summary>
    Private _dataList As New List(Of ValueObject)
    Protected ReadOnly Property mList() As List(Of ValueObject)
        Get
            Return _dataList
        End Get
    End Property
    ''' <summary>
    ''' Created on the first read of mOne and reused for every later read.
    ''' </summary>
    Private Shared _One As DBLoadProxy
    Public Shared ReadOnly Property mOne() As DBLoadProxy
        Get
            If _One Is Nothing Then
                _One = New DBLoadProxy()
            End If
            Return _One
        End Get
    End Property
    Public Sub add(ByVal text As String, ByVal theValue As Object)
        _dataList.Add(New ValueObject(text, theValue))
    End Sub
    '通信配置
    Public Sub loadConfigComm(ByVal pModule As ExtendModuleEnum, ByVal xList As ListControl)
        If xList Is Nothing Then Exit Sub
        Dim mDA As New Config_CommunicationDA()
        ' The module filter is registered on the access object's agent, and
        ' getListByOuterCondition runs the query with it.
        mDA.mDBAgent.addCondition2("fModule", CompareType.Equal, pModule, "")
        Dim dtSearch As List(Of Config_Communication) = mDA.mFunctions.getListByOuterCondition()
        ' The member names are set before DataSource, so the control uses them as soon as the list
        ' is attached.
        xList.ValueMember = Config_Communication.valueMember
        xList.DisplayMember = Config_Communication.displayMember
        xList.DataSource = dtSearch
    End Sub
    Public Sub LoadSlotByGoods(ByVal state As StatusEnum, ByVal goodsID As String, ByVal xSelect As ListControl)
        ' An empty goodsID leaves the control exactly as it was, including any earlier DataSource.
        If goodsID <> "" Then
            If xSelect Is Nothing Then Exit Sub
            xSelect.ValueMember = "SlotID"
            xSelect.DisplayMember = "SlotID"
            Dim adapter As New DalnoLix.Soms_SlotsDataSet1TableAdapters.ArcSlotsTableAdapter()
            adapter.Connection = MyHub.mBase.connection
            Dim table As DalnoLix.Soms_SlotsDataSet1.ArcSlotsDataTable = adapter.GetDataByGoods(goodsID)
            xSelect.DataSource = table
            ' The DataTable already holds the rows, so the connection can be closed; this closes
            ' the connection object taken from MyHub.mBase.
            adapter.Connection.Close()
        End If
    End Sub
    Public Sub loadDepartment(ByVal state As StatusEnum, ByVal xSelect As ListControl)
        If xSelect Is Nothing Then Exit Sub
        Using mDA As New DepartmentDA()
            ' The state goes on the condition object, and "fState" is passed as the field name to
            ' filter on.
            mDA.mCondition.fState = state
            ' No DisplayMember or ValueMember is set here, so the control shows each item's
            ' ToString text.
            xSelect.DataSource = mDA.mFunctions.getListByCondition("fState")
        End Using
    End Sub
    Public Sub LoadGoods(ByVal sintState As StatusEnum, ByVal xSelect As System.Windows.Forms.ComboBox)
        If xSelect Is Nothing Then Exit Sub
        Dim table As DSArcGoodsInfos.ArcGoodsInfosDataTable
        Dim row As DSArcGoodsInfos.ArcGoodsInfosRow
        Using adapter As New DalnoLix.DSArcGoodsInfosTableAdapters.ArcGoodsInfosTableAdapter()
            adapter.Connection = MyHub.mBase.connection
            ' CInt passes the enum's integer value to the adapter query.
            table = adapter.getByState(CInt(sintState))

            ' Clearing first stops repeated calls from adding duplicate goods IDs.
            xSelect.Items.Clear()

            For Each row In table
                xSelect.Items.Add(row.GoodsID)
            Next
        End Using
    End Sub


    Public Sub LoadGoods(ByVal pStatus As StatusEnum, ByVal pCombox As System.Windows.Forms.ComboBox, ByVal pAddAll As Boolean)
        LoadGoods(pStatus, pCombox)
        If pAddAll Then
            ' The entry is inserted after loading so that it comes first. For example, goods A and
            ' B give the items 全部, A, B, with 全部 selected.
            pCombox.Items.Insert(0, "全部")
            pCombox.SelectedIndex = 0
        End If
    End Sub

    Public Sub loadBaseStateList(ByVal xList As System.Windows.Forms.ListControl)
        If xList Is Nothing Then Exit Sub
        Dim myEnum As New EnumProvider
        xList.DisplayMember = "text"
        xList.ValueMember = "theValue"
        xList.DataSource = myEnum.getBaseState
    End Sub
    Public Sub loadStateList(ByVal xList As System.Windows.Forms.ListControl)
        If xList Is Nothing Then Exit Sub
        Dim myEnum As New EnumProvider
        xList.DisplayMember = "text"
        xList.ValueMember = "theValue"
        xList.DataSource = myEnum.getState
    End Sub
    Public Sub loadStateListForCheckList(ByVal xList As System.Windows.Forms.CheckedListBox)
        If xList Is Nothing Then Exit Sub
        Dim myEnum As New EnumProvider
        Dim dtSource As List(Of ValueObject) = myEnum.getState()
        ' Items are added as ValueObject instances without clearing first, so calling this twice
        ' lists every state twice.
        For Each row As ValueObject In dtSource
            xList.Items.Add(row)
        Next
    End Sub
    '加载所有罐
    Public Sub loadAllTank(ByVal pCombox As System.Windows.Forms.ComboBox, Optional pAddAll As Boolean = False)
        If pCombox Is Nothing Then Exit Sub
        Dim hValueList As New List(Of ValueObject(Of Guid))
        Using mDB As New Base_TankDBAccess()
            Dim dtSearch As List(Of DalnoLix.Config_Tank) = mDB.mFunctions.getAllList("")
            ' DataSource is cleared before Items.Clear because WinForms does not allow Items to
            ' change while a data source is bound.
            pCombox.DataSource = Nothing
            pCombox.Items.Clear()
            If pAddAll Then
                ' The "all" entry carries Nothing as its value, so callers can tell it apart from
                ' a real tank GID.
                hValueList.Add(New ValueObject(Of Guid)("全部", Nothing))
            End If
            For Each row As Config_Tank In dtSearch
                ' Each entry pairs the tank name shown to the user (mText) with its GID (mValue).
                hValueList.Add(New ValueObject(Of Guid)(row.fTankName, row.fGID))
            Next
        End Using
        pCombox.DisplayMember = "mText"
        pCombox.ValueMember = "mValue"
        pCombox.DataSource = hValueList
        ' Index 0 is selected only when the list has entries, because setting it on an empty combo
        ' throws.
        If pCombox.Items.Count > 0 Then
            pCombox.SelectedIndex = 0
        End If
    End Sub
    '加载正常罐（有外键关联的，如补加，要选择罐名和gid的）
    Public Sub loadTank(ByVal pStatus As StatusEnum, ByVal pCombox As System.Windows.Forms.ComboBox)
        If pCombox Is Nothing Then Exit Sub
        ' Same as loadTank2 without the "all" entry.
        loadTank2(pStatus, pCombox, False)
    End Sub
    '加载正常罐（有外键关联的，如补加，要选择罐名和gid的）,可选择是否“全部”
    Public Sub loadTank2(ByVal pStatus As StatusEnum, ByVal pCombox As System.Windows.Forms.ComboBox, ByVal pAddAll As Boolean)
        If pCombox Is Nothing Then Exit Sub
        Dim hValueList As New List(Of ValueObject(Of Guid))
        Using mDB As New Base_TankDBAccess()
            mDB.mCondition.fStatus = StatusEnum.g_eNatural
            ' addDefindCondition adds the fStatus value set just above to the query run by
            ' getListByOuterCondition.
            mDB.addDefindCondition("fStatus")
            Dim dtSearch As List(Of DalnoLix.Config_Tank) = mDB.mFunctions.getListByOuterCondition()
            pCombox.DataSource = Nothing
            pCombox.Items.Clear()
            If pAddAll Then
                hValueList.Add(New ValueObject(Of Guid)("全部", Nothing))
            End If
            For Each row As Config_Tank In dtSearch
                hValueList.Add(New ValueObject(Of Guid)(row.fTankName, row.fGID))
            Next

        End Using
        pCombox.DisplayMember = "mText"
        pCombox.ValueMember = "mValue"
        pCombox.DataSource = hValueList
        If pCombox.Items.Count > 0 Then
            pCombox.SelectedIndex = 0
        End If
    End Sub
    '加载正常罐（有外键关联的，如补加，要选择罐名和gid的）,可选择是否“全部”
    Public Sub loadTank3(ByVal pStatus As StatusEnum, ByVal pCombox As System.Windows.Forms.ComboBox, ByVal pAddAll As Boolean)
        If pCombox Is Nothing Then Exit Sub
        Using mDB As New Base_TankDBAccess()
            mDB.mCondition.fStatus = StatusEnum.g_eNatural
            mDB.addDefindCondition("fStatus")

            Dim dtSearch As List(Of DalnoLix.Config_Tank) = mDB.mFunctions.getListByOuterCondition()
            ' Unlike loadTank2, this adds ValueObject items to Items directly and never sets
            ' DataSource.
            pCombox.Items.Clear()
            If pAddAll Then
                pCombox.Items.Add(New ValueObject(Of Guid)("全部", Nothing))
            End If
            For Each row As Config_Tank In dtSearch
                pCombox.Items.Add(New ValueObject(Of Guid)(row.fTankName, row.fGID))
            Next
        End Using
        ' DisplayMember also applies to items added without a data source, so each entry shows its
        ' tank name.
        pCombox.DisplayMember = "mText"
        pCombox.ValueMember = "mValue"
        If pCombox.Items.Count > 0 Then
            pCombox.SelectedIndex = 0
        End If
    End Sub
    '加载正常罐（只有罐名）
    Public Sub loadTankOnlyName(ByVal pStatus As StatusEnum, ByVal pCombox As System.Windows.Forms.ComboBox)
        If pCombox Is Nothing Then Exit Sub
        Dim dtSearch As List(Of Config_Tank)
        Using mDB As New Base_TankDBAccess()
            mDB.mCondition.fStatus = StatusEnum.g_eNatural
            mDB.addDefindCondition("fStatus")
            dtSearch = mDB.mFunctions.getListByOuterCondition()
            pCombox.Items.Clear()
            For Each row As Config_Tank In dtSearch
                ' Only the name strings are added, so selecting an entry gives the name and not
                ' the GID.
                pCombox.Items.Add(row.fTankName)
            Next
        End Using
    End Sub
    '加载罐
    Public Sub loadTank(ByVal pStatus As StatusEnum, ByVal pCombox As System.Windows.Forms.ComboBox, ByVal pAddAll As Boolean)
        ' Loads the name-only list first, then puts "全部" at index 0 and selects it, as the goods
        ' overload does.
        loadTankOnlyName(pStatus, pCombox)
        If pAddAll Then
            pCombox.Items.Insert(0, "全部")
            pCombox.SelectedIndex = 0
        End If
    End Sub
    Public Sub loadTankType(ByVal pCombox As System.Windows.Forms.ComboBox)
        If pCombox Is Nothing Then Exit Sub
        Dim myEnum As New EnumProvider
        pCombox.DisplayMember = "text"
        pCombox.ValueMember = "theValue"
        pCombox.DataSource = myEnum.getTankTypeList()
    End Sub
    Public Sub loadExtendModule(ByVal pCombox As System.Windows.Forms.ComboBox)
        If pCombox Is Nothing Then Exit Sub
        Dim myEnum As New EnumProvider
        pCombox.DisplayMember = "text"
        pCombox.ValueMember = "theValue"
        pCombox.DataSource = myEnum.getExtendModual()
    End Sub

    ''' <summary>
    ''' These are the property names used by the ValueObject lists from EnumProvider; callers assign
    ''' DataSource after calling this.
    ''' </summary>
    Protected Sub bindControl(ByVal pListControl As System.Windows.Forms.ListControl)
        pListControl.DisplayMember = "text"
        pListControl.ValueMember = "theValue"
    End Sub
    '加载产品类型
    Public Sub loadProductClass(ByVal xSelect As ListControl)
        ' Unlike the other loaders, this one has no Nothing check before using xSelect.
        bindControl(xSelect)
        Dim myEnum As New EnumProvider
        xSelect.DataSource = myEnum.getProductClass(True)
    End Sub


End Class
