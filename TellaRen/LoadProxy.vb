' Fills WinForms combo boxes and a DotNetBar item panel with tanks, products, user tasks and
' cached task objects. The data comes from the host reached through mMain.mHost and from
' mConfig.mUserTaskConfig, so both must be ready before any method runs. Each combo method builds
' its list first, then sets the member names, then assigns the DataSource, and finally selects the
' first entry if there is one. Every call rebuilds its list, so calling a method again refreshes
' the control.
Imports DevComponents.DotNetBar
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.AddView
Imports DalnoLix.ShareModuleV201

Public Class LoadProxy
    ''' <summary>
    ''' Binds every entry of the tank farm's config list, each as a pair of tank name and tank GUID.
    ''' </summary>
    Public Shared Sub loadAllTankAndbindCombox(pCombox As ComboBox)
        Dim mTankList As IList(Of ITankConfigInfoAddInView)
        mTankList = mMain.mHost.getHostTankFarm().getTankConfigList()

        Dim mBindingList As List(Of ValueObject(Of Guid))
        mBindingList = New List(Of ValueObject(Of Guid))
        For Each theItem In mTankList
            mBindingList.Add(New ValueObject(Of Guid)(theItem.mTankName, theItem.mTankGID))
        Next

        ' These names must match the ValueObject property names exactly, or the combo shows each
        ' object's ToString and SelectedValue is no longer the GUID.
        pCombox.ValueMember = "mValue"
        pCombox.DisplayMember = "mText"

        ' A plain List raises no change notices, so the control shows a snapshot until the method
        ' is called again.
        pCombox.DataSource = mBindingList

        If mBindingList.Count > 0 Then
            pCombox.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the method above, but it reads the tank farm's data list instead of its config
    ''' list.
    ''' </summary>
    Public Shared Sub loadActiveTankAndbindCombox(pCombox As ComboBox)
        Dim mTankList As IList(Of ITankDataInfoAddInView)
        mTankList = mMain.mHost.getHostTankFarm().getTankDataList()

        Dim mBindingList As List(Of ValueObject(Of Guid))
        mBindingList = New List(Of ValueObject(Of Guid))
        For Each theItem In mTankList
            mBindingList.Add(New ValueObject(Of Guid)(theItem.mTankName, theItem.mTankGID))
        Next

        pCombox.ValueMember = "mValue"
        pCombox.DisplayMember = "mText"

        pCombox.DataSource = mBindingList

        If mBindingList.Count > 0 Then
            pCombox.SelectedIndex = 0
        End If
    End Sub

    Public Shared Sub loadActiveTankAndBindItemPanel(pItemPanel As ItemPanel)
        Dim mTankList As IList(Of ITankDataInfoAddInView)
        mTankList = mMain.mHost.getHostTankFarm().getTankDataList()

        Dim mBindingList As List(Of ValueObject(Of Guid))
        mBindingList = New List(Of ValueObject(Of Guid))
        For Each theItem In mTankList
            mBindingList.Add(New ValueObject(Of Guid)(theItem.mTankName, theItem.mTankGID))
        Next

        ' Clearing first keeps repeated calls from stacking duplicate checkboxes.
        pItemPanel.Items.Clear()

        If mBindingList.Count > 0 Then
            For Each theItem In mBindingList
                ' Each item's Name holds the tank GUID as a string and its text holds the tank
                ' name. All items start checked, so callers read the selection back by Name.
                Dim mCheckItem As New CheckBoxItem(theItem.mValue.ToString(), theItem.mText)
                mCheckItem.Checked = True
                pItemPanel.Items.Add(mCheckItem)
            Next
        End If
    End Sub

    Public Shared Sub loadProductAndbindCombox(pCombox As ComboBox)
        Dim mList As IList(Of IProductAddInView)
        mList = mMain.mHost.getProductList()

        Dim mBindingList As List(Of ValueObject(Of Guid)) = mList.Select(Function(p) New ValueObject(Of Guid)(p.GoodsID, p.fProductGID)).ToList()

        pCombox.ValueMember = "mValue"
        pCombox.DisplayMember = "mText"

        pCombox.DataSource = mBindingList

        If mBindingList.Count > 0 Then
            pCombox.SelectedIndex = 0
        End If
    End Sub

    Public Shared Sub loadUserTaskAndbindCombox(pCombox As ComboBox)
        ' Detaches any earlier list so the new one binds afresh. No ValueMember is set, so
        ' SelectedValue is the UserTaskType object itself.
        pCombox.DataSource = Nothing

        pCombox.DisplayMember = "mUserTaskName"

        '只加载可用的任务
        pCombox.DataSource = mConfig.mUserTaskConfig.getNormalUserTaskList()

        If pCombox.Items.Count > 0 Then
            pCombox.SelectedIndex = 0
        End If
    End Sub

    Public Shared Sub loadxTankObjectAndbindCombox(pCombox As ComboBox)
        Dim mList As New List(Of ValueObject)

        Dim mTankTaskGIDList As DBList(Of ETListCache)
        Using mDA As New DAListCache(mMain.mHost.getConnectionProvider().connectionString)
            ' The cached rows come first, each with its whole ETListCache record as the value. The
            ' projection is finished inside Using, before mDA is disposed.
            mTankTaskGIDList = mDA.getNormalList("ListControlCache", "IXSARIATaskObject")
            mList.AddRange(mTankTaskGIDList.Select(Function(p) New ValueObject(p.strValue, p)).ToList())
        End Using

        Dim mTankList As IList(Of ITankConfigInfoAddInView)
        mTankList = mMain.mHost.getHostTankFarm().getTankConfigList()
        ' Tanks follow the cached rows with their GUID as the value, so SelectedValue is either an
        ' ETListCache or a Guid, depending on the entry picked.
        mList.AddRange(mTankList.Select(Function(p) New ValueObject(p.mTankName, p.mTankGID)).ToList())

        ' The non-generic ValueObject exposes theValue and text, unlike the mValue and mText names
        ' bound in the methods above.
        pCombox.ValueMember = "theValue"
        pCombox.DisplayMember = "text"

        pCombox.DataSource = mList
        If pCombox.Items.Count > 0 Then
            pCombox.SelectedIndex = 0
        End If

    End Sub

End Class
